Imports Shinsa10ChouhyouLib

''' <summary>
''' 例：ホストプログラム（002 を使う本体の代わり）。本体の画面がすることだけをする。
'''   Shinsa10Host &lt;審査コード&gt;            … その審査の印刷設定画面（PrintOutShinseiForm）を開く
'''   Shinsa10Host copy &lt;元コード&gt; &lt;新コード&gt; … 審査データを新しい審査コードへ複写する（DbTableCopyCls）
''' </summary>
Module Host

    Function Main(ByVal args As String()) As Integer
        Try
            If args.Length = 3 AndAlso args(0) = "copy" Then
                Return Copy(CInt(args(1)), CInt(args(2)))
            ElseIf args.Length = 1 Then
                Application.EnableVisualStyles()
                Using frm As New PrintOutShinseiForm
                    frm.ShinsaCode = CInt(args(0))
                    frm.UsedFormOption = True
                    frm.ShowDialog()
                End Using
                ' 印刷画面から開いたプレビューは閉じられるまで残る
                Do While Application.OpenForms.Count > 0
                    Application.Run(Application.OpenForms(0))
                Loop
                Return 0
            End If
            Console.Error.WriteLine("使い方: Shinsa10Host <審査コード> | copy <元コード> <新コード>")
        Catch ex As Exception
            Console.Error.WriteLine(ex.Message)
        End Try
        Return 1
    End Function

    ''' <summary>申請登録の行を新コードで作り、その他の表は DbTableCopyCls が複写する。</summary>
    Private Function Copy(ByVal oldCode As Integer, ByVal newCode As Integer) As Integer
        Dim touroku As New DbTableShinsaTouroku
        If Not touroku.GetData(oldCode) Then
            Console.Error.WriteLine("審査コード " & oldCode & " がありません。")
            Return 1
        End If
        touroku.DataShinsaTourokuData.ShinsaCode = newCode
        Dim copyCls As New DbTableCopyCls
        copyCls.ShinsaCodeOld = oldCode
        copyCls.ShinsaCodeNew = newCode
        copyCls.SqlShinsaTouroku = touroku.GetSqlInsert()
        If Not copyCls.ExecTableDataCopy() Then
            Console.Error.WriteLine(copyCls.ErrMsg)
            Return 1
        End If
        Console.WriteLine("審査コード " & oldCode & " を " & newCode & " へ複写しました。")
        Return 0
    End Function

End Module
