Imports Shinsa10ChouhyouLib

''' <summary>
''' 例：ホストプログラム（002 を使う本体の代わり）。本体の画面がすることだけをする。
'''   Shinsa10Host &lt;審査コード&gt;            … その審査の印刷設定画面（PrintOutShinseiForm）を開く
'''   Shinsa10Host copy &lt;元コード&gt; &lt;新コード&gt; … 審査データを新しい審査コードへ複写する（DbTableCopyCls）
'''   Shinsa10Host docs &lt;審査コード[,審査コード…]&gt; [sim] &lt;帳票&gt;… … 本体だけが選ぶ帳票（評点一覧・分析・グラフ）を出す
''' </summary>
Module Host

    ''' <summary>
    ''' Only these argument shapes are handled: exactly three with "copy", at least three with
    ''' "docs", or a single review code. Any other shape prints the usage line and reaches Return 1.
    ''' A non-numeric code makes CInt throw, and the catch also ends in 1.
    ''' </summary>
    Function Main(ByVal args As String()) As Integer
        ' Passing False leaves out the byte-order mark, so the Japanese messages go out as plain
        ' UTF-8.
        Console.OutputEncoding = New Text.UTF8Encoding(False)
        Try
            If args.Length = 3 AndAlso args(0) = "copy" Then
                Return Copy(CInt(args(1)), CInt(args(2)))
            ElseIf args.Length >= 3 AndAlso args(0) = "docs" Then
                ' For example, "docs 12,11 sim ＪＶ評点計算結果" gives codes {12, 11} and names {"sim",
                ' "ＪＶ評点計算結果"}.
                Return Documents(args(1).Split(","c).Select(Function(c) CInt(c)).ToArray(), args.Skip(2).ToArray())
            ElseIf args.Length = 1 Then
                Application.EnableVisualStyles()
                Using frm As New PrintOutShinseiForm
                    frm.ShinsaCode = CInt(args(0))
                    frm.UsedFormOption = True
                    frm.ShowDialog()
                End Using
                ' ShowDialog returns when the print form closes, but previews it opened can still
                ' be open, so they are waited for here.
                Return ShowPreviews()
            End If
            Console.Error.WriteLine("使い方: Shinsa10Host <審査コード> | copy <元コード> <新コード> | docs <審査コード[,審査コード…]> [sim] <帳票>…")
        Catch ex As Exception
            Console.Error.WriteLine(ex.Message)
        End Try
        Return 1
    End Function

    ''' <summary>印刷画面から開いたプレビュー（ライブラリのフォーム）が閉じられるまで待つ。Mono の印刷中の窓は待たない。</summary>
    Private Function ShowPreviews() As Integer
        ' Application.Run on a preview blocks until that form closes, and then the list is checked
        ' again. Previews are therefore waited for one at a time until none remain, and only then
        ' is 0 returned.
        Do While Application.OpenForms.OfType(Of Sinsa10PreviewForm).Any()
            Application.Run(Application.OpenForms.OfType(Of Sinsa10PreviewForm).First())
        Loop
        Return 0
    End Function

    ''' <summary>
    ''' 本体の画面がする分だけ: 審査のデータを印刷画面（PrintOutShinseiForm.GetData）と同じに読み、帳票の Bool… フラグ
    ''' （名前は Bool を除いたもの）、計算オブジェクト、グラフの画像（空白）を渡して PrintOut する。
    ''' codes の先頭がその審査、全部が JV の構成員と推移グラフの各年（新しい順）。sim でシミュレーションモード。
    ''' </summary>
    Private Function Documents(ByVal codes As Integer(), ByVal names As String()) As Integer
        Dim code As Integer = codes(0)
        Dim db As New DbTableShinsa10
        db.GetDataShinsaTouroku(code)
        ' HoujinKojin is copied from the registration record, so GetDataShinsaTouroku has to run
        ' before this line.
        db.HoujinKojin = db.DataShinsa10.ShinsaTouroku.HoujinKojin
        db.GetDataShinseiSettei(code) : db.GetDataFormPrintInfo(code) : db.GetDataGijutusyaLiteData(code)
        db.GetDataGijutusyaData(code) : db.GetDataIninjouData(code) : db.GetDataKanseiKoujidaka(code)
        db.GetDataMotoukeKanseiKoujidaka(code) : db.GetDataKanseiKoujiGenka(code) : db.GetData株主資本変更計画書(code)
        db.GetData注記表(code) : db.GetDataKeieiKiboIchiran(code) : db.GetDataKeieiKiboJoukyouLite(code)
        db.GetDataKeieiKiboJoukyou(code) : db.GetData法人財務(code) : db.GetData個人財務(code)
        db.GetDataKengyouUriageGenkaData(code) : db.GetDataKojiseko(code) : db.GetDataKojisekoMeisai(code)
        db.GetDataKoujiKeireki(code) : db.GetDataKoujiKeirekiGoukei(code) : db.GetDataKoujiKeirekiSonota(code)
        db.GetDataHenkotodokeData(code) : db.GetDataSonotaShinsaKoumoku(code)

        ' "sim" can appear anywhere among the names. It only turns on simulation mode and is
        ' skipped when fields are set.
        Dim out As New ChouhyouPrintOut With {.ShinsaCode = code, .ShinsaData = db.DataShinsa10, .IsSimulationMode = names.Contains("sim")}
        For Each name As String In names.Where(Function(n) n <> "sim")
            ' Each name selects the public field "Bool" & name by reflection, so "ＪＶ評点計算結果" sets
            ' BoolＪＶ評点計算結果. An unknown name returns 1 before anything is printed.
            Dim flag = GetType(ChouhyouPrintOut).GetField("Bool" & name)
            If flag Is Nothing Then
                Console.Error.WriteLine("帳票 " & name & " はありません。")
                Return 1
            End If
            flag.SetValue(out, True)
        Next

        Dim factory As New KeisanFactory
        ' The codes are padded with four -1 so that indexes 0 to 4 always exist. For example, {12,
        ' 11} becomes {12, 11, -1, -1, -1, -1}, and KeisanJV receives 12, 11, -1, -1, -1. Any code
        ' after the fifth is not passed to it.
        Dim all = codes.Concat({-1, -1, -1, -1}).ToArray()
        out.Keisan = If(out.BoolＪＶ評点計算結果, New KeisanJV(all(0), all(1), all(2), all(3), all(4)), factory.GetKeisanClass(code))
        out.Keisan.CalcALL()
        ' The first of 10, 20, … 290 for which Gyoushu is true is used. If none is true,
        ' FirstOrDefault gives 0.
        out.KoushuCode = Enumerable.Range(1, 29).Select(Function(i) i * 10).FirstOrDefault(Function(n) out.Keisan.Gyoushu(n))
        ' One chart calculation object is added per code, in the order the codes were given on the
        ' command line.
        For Each c As Integer In codes
            out.AddChartParamCalc(factory.GetKeisanClass(c))
        Next
        out.IsFiscalYearCheck = False       ' 設立1年未満ではない
        out.TargetDate = Today.ToString("yyyy年M月d日")
        ' 本体が描くグラフの代わりに空白の画像。ポジショニンググラフの地区と工種
        out.ChartParam.ChartImage = BlankChart() : out.ChartParam.ChartImage2 = BlankChart()
        out.ChartParam.ChartImage3 = BlankChart() : out.ChartParam.ChartImage4 = BlankChart()
        out.ChartParam.TaishouChiku = out.ChartParam.CalcObj(1).GetTodofukenName(CStr(db.DataShinsa10.ShinsaTouroku.DaijinChijiCode))
        out.ChartParam.KoushuName = out.ChartParam.CalcObj(1).GyoushuName(out.KoushuCode)
        ' 社員年齢構成の表（本体は社員調査から作る）: ここでは技術者を5歳刻みの行（1: 20歳未満 … 12: 70歳以上、13: 計）に数え、全社（列9）と技術系（列20）へ
        Dim counts(13) As Integer
        ' A missing technician list becomes an empty sequence, and entries with an empty NameCode
        ' are not counted.
        For Each g In If(db.DataShinsa10.GijutusyaList, {}).Where(Function(x) x.NameCode <> "")
            ' DateDiff by year counts calendar-year boundaries, not birthdays passed. The row is
            ' (years − 10) \ 5, clamped to 1..12. For example, 37 gives 27 \ 5 = 5, 19 gives 1,
            ' and 75 gives 13, which is clamped to 12.
            counts(Math.Min(12, Math.Max(1, (CInt(DateDiff(DateInterval.Year, g.Birthday, Today)) - 10) \ 5))) += 1
            counts(13) += 1
        Next
        ' New String(13, 21) has 14 × 22 slots. Row 0 and every column except 9 and 20 stay
        ' Nothing.
        out.ChartParam.TableData = New String(13, 21) {}
        For r As Integer = 1 To 13
            out.ChartParam.TableData(r, 9) = CStr(counts(r)) : out.ChartParam.TableData(r, 20) = CStr(counts(r))
        Next
        out.PrintOut()
        Return ShowPreviews()
    End Function

    Private Function BlankChart() As IO.MemoryStream
        ' Each call builds its own stream, so the four chart images never share one.
        Dim ms As New IO.MemoryStream
        Using bmp As New Drawing.Bitmap(300, 200)
            Drawing.Graphics.FromImage(bmp).Clear(Drawing.Color.Gainsboro)
            bmp.Save(ms, Drawing.Imaging.ImageFormat.Png)
        End Using
        Return ms
    End Function

    ''' <summary>申請登録の行を新コードで作り、その他の表は DbTableCopyCls が複写する。</summary>
    Private Function Copy(ByVal oldCode As Integer, ByVal newCode As Integer) As Integer
        Dim touroku As New DbTableShinsaTouroku
        ' Both codes are checked before anything is written. The source must exist and the target
        ' must be unused, and either failure returns 1.
        If Not touroku.GetData(oldCode) Then
            Console.Error.WriteLine("審査コード " & oldCode & " がありません。")
            Return 1
        End If
        If New DbTableShinsaTouroku().GetData(newCode) Then
            Console.Error.WriteLine("審査コード " & newCode & " は使われています。")
            Return 1
        End If
        ' The loaded registration row is given the new code, and its insert SQL is handed to
        ' DbTableCopyCls. That class writes this row and copies the other tables. A False result
        ' prints its ErrMsg.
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
