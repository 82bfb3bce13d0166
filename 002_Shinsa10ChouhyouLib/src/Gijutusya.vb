' Prints one applicant's engineer list on a 30-row table form, one page per call. Show loads the
' business details through KeieiJikouLib and the engineer rows through GijutusyaLib, and records
' their count. Print_Gijutusya then resumes after the last printed row, fills up to 30 rows
' through PrintData, and sets the page number and applicant name. The counters carry over between
' calls, so the caller repeats Print_Gijutusya until CheckPrintEnd is True and calls ResetAll
' before another run.
Imports Musashi.RprtNET
Public Class Gijutusya

    Private st As New ShinsaTourokuLib
    Private g As New GijutusyaLib
    Private cd As New CodeDataLib
    Private cu As New CommonUtil
    Private kj As New KeieiJikouLib

    ''' <summary>
    ''' Set by Show from g.GetDataCnt; it is the last record number of the print loop.
    ''' </summary>
    Private shtDataCnt As Short = 0         '申請者数合計
    Private shtPrintedCnt As Short = 0      '印刷済み項目数
    Private shtPrintPage As Short = 0       '印刷済みページ数

    Private bPrintEnd As Boolean = False   '印刷終了フラグ
    ''' <summary>
    ''' Copied from the bFlag argument of Print_Gijutusya. When True, PrintData shifts every column
    ''' after the row number two places to the right.
    ''' </summary>
    Private bShiga As Boolean = False

    '全データリセット
    Public Sub ResetAll()
        '印刷済み数リセット
        shtPrintedCnt = 0
        bPrintEnd = False
        shtPrintPage = 0
    End Sub

    Public ReadOnly Property GetPrintedCnt()
        Get
            Return shtPrintedCnt
        End Get
    End Property

    Public ReadOnly Property CheckPrintEnd()
        Get
            Return bPrintEnd
        End Get
    End Property

    '対象建設業者のデータ取得
    Public Function Show(ByVal ShinsaCode As Integer) As Boolean
        Dim blnRtn As Boolean = False

        Try
            kj.GetKeieiJikou(ShinsaCode, False)          '編集
            '技術者事項対象データ取得
            If g.GetGijutusya(ShinsaCode) = False Then
                bPrintEnd = True
                Return False
            End If

            shtDataCnt = g.GetDataCnt

            blnRtn = True
        Catch ex As Exception
            Throw ex
        End Try
        Return blnRtn

    End Function

    '技術者事項項目印刷
    Public Sub Print_Gijutusya(ByRef prntCtrl As PrintControl, ByVal bFlag As Boolean)
        Dim PrintRow As Integer = 0     '1ページ当たり30行
        Dim PrinTedData As Integer
        Dim strPage As String
        bPrintEnd = False

        bShiga = bFlag
        PrinTedData = 0
        Try
            '未印刷分を印刷
            '-------------------

            Dim intRowNo As Integer = shtPrintedCnt + 1
            ' Record numbers run across pages, while GetOneData takes a zero-based index, hence i
            ' - 1.
            For i = intRowNo To shtDataCnt

                g.GetOneData(i - 1)         '指定データ取得
                '同一項目名で印刷
                PrintData(prntCtrl, PrintRow, PrintRow + 1)
                PrinTedData = PrintRow + 1
                PrintRow = PrintRow + 1
                shtPrintedCnt += 1


                If PrintRow = 30 Then
                    Exit For
                End If
            Next

            ' Unused rows on the last page get only their number. For example, with 45 records
            ' page 1 prints rows 1-30. Page 2 prints records 31-45 into rows 0-14, numbered 1-15,
            ' then numbers rows 15-29 as 16-30; shtPrintedCnt reaches 45 and the run ends.
            If PrintRow < 30 Then
                For i = PrintRow To 29
                    PrinTedData = PrinTedData + 1
                    prntCtrl.SetTableCellText("Table1", i, 0, PrinTedData)
                Next
            End If

            shtPrintPage += 1
            'ページを印刷
            strPage = cu.PadLeft(shtPrintPage, 3, "0")
            For i = 1 To 3
                prntCtrl.SetText("Page" & CStr(i), Mid(strPage, i, 1))
            Next

            prntCtrl.SetText("Sinseisya", kj.strctKeieiJikou.strSyougou)

            ' With no records, both counts are 0, so one page of numbered empty rows is printed
            ' and the run ends.
            If shtDataCnt = shtPrintedCnt Then
                bPrintEnd = True
            End If


        Catch ex As Exception
            ' The end flag is raised on any error so the caller's page loop does not retry the
            ' failing page.
            bPrintEnd = True
            Throw ex
        End Try

    End Sub

    '技術者事項項目印刷
    Private Sub PrintData(ByRef prntCtrl As PrintControl, ByVal pos As Integer, ByVal no As Integer)

        Dim strtekiyou As String
        Dim i As Integer = 0
        Try
            ' Offset of 2 for the bShiga layout, added to every column after the row number.
            If bShiga = True Then
                i = 2
            Else
                i = 0
            End If

            prntCtrl.SetTableCellText("Table1", pos, 0, no)
            '技術者名

            prntCtrl.SetTableCellText("Table1", pos, 1 + i, g.strctGijutusya.strGijutusyaName)

            '生年月日
            prntCtrl.SetTableCellText("Table1", pos, 2 + i, g.strctGijutusya.strBirthday)

            '一般1
            If g.strctGijutusya.shtKousyuCode1 > 0 Then
                strtekiyou = cu.PadLeft(g.strctGijutusya.shtKousyuCode1, 2, "0")
                For j = 1 To 2
                    prntCtrl.SetTableCellText("Table1", pos, 4 + i + j, Mid(strtekiyou, j, 1))
                Next
            End If

            '資格名１
            If g.strctGijutusya.shtShikakuCode1 > 0 Then
                ' Three-character code spread over columns 7+i to 9+i.
                strtekiyou = cu.PadLeft(g.strctGijutusya.shtShikakuCode1, 3, "0")
                For j = 1 To 3
                    prntCtrl.SetTableCellText("Table1", pos, 6 + i + j, Mid(strtekiyou, j, 1))
                Next
            End If

            '工事数　１

            If g.strctGijutusya.shtKousyuu1 > 0 Then
                prntCtrl.SetTableCellText("Table1", pos, 10 + i, g.strctGijutusya.shtKousyuu1)
            End If

            '2コード
            If g.strctGijutusya.shtKousyuCode2 > 0 Then
                ' The second set mirrors the first: two characters in 11+i and 12+i, three in 13+i
                ' to 15+i, and the count in 16+i.
                strtekiyou = cu.PadLeft(g.strctGijutusya.shtKousyuCode2, 2, "0")
                For j = 1 To 2
                    prntCtrl.SetTableCellText("Table1", pos, 10 + i + j, Mid(strtekiyou, j, 1))
                Next
            End If

            ' 資格名 その２

            If g.strctGijutusya.shtshikakuCode2 > 0 Then
                strtekiyou = cu.PadLeft(g.strctGijutusya.shtshikakuCode2, 3, "0")
                For j = 1 To 3
                    prntCtrl.SetTableCellText("Table1", pos, 12 + i + j, Mid(strtekiyou, j, 1))
                Next
            End If

            ' 工事　２
            If g.strctGijutusya.shtKousyuu2 > 0 Then
                prntCtrl.SetTableCellText("Table1", pos, 16 + i, g.strctGijutusya.shtKousyuu2)
            End If

            '交付番号
            prntCtrl.SetTableCellText("Table1", pos, 17 + i, g.strctGijutusya.strKouhuNo)

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

End Class
