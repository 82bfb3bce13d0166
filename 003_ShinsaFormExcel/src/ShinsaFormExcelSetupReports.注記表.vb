' Fills the cells of a notes-table worksheet from three data sources loaded by one integer code.
' SetupTyukiHyo requires the two notes records to exist, treats the related-party list as
' optional, and routes each text field through PastDataChukihyo. PastDataChukihyo uses SplitString
' to put the first three lines of a field in the named cell and any remaining lines in the cell
' one row below, whose address comes from getNextPosition. The related-party block goes to one of
' two cell ranges, chosen by the Kaikeikansanin flag. ExecFormLoad opens a separate main form,
' passing it the code and name properties.
Imports System.Data
Imports ShinsaFormExcel.ShinsaFormExcelCommon
Imports System.Security.Cryptography
Imports System.Text

Partial Public Class ShinsaFormExcelSetupReports
    Inherits ShinsaFormExeclMainForm

    ''' <summary>
    ''' Throws if either notes record is missing, so a caller gets no partly filled sheet from a
    ''' code with no data. A missing related-party list only leaves that block blank.
    ''' </summary>
    Private Sub SetupTyukiHyo(ByVal shinsaCode As Integer, ByVal sheet As Object)
        Dim tyukihyo1 As New Shinsa10ChouhyouLib.DbTableTyukihyo1
        Dim tyukihyo2 As New Shinsa10ChouhyouLib.DbTableTyukihyo2
        Dim torihikisaki As New Shinsa10ChouhyouLib.DbTableTyukiTorihiki
        Dim foundTorihikisaki As Boolean
        Dim workTyuki8 As Integer
        Dim tempInt As Integer
        Try
            If Not tyukihyo1.GetData(shinsaCode) Then
                'エラー
                Throw New Exception("データが存在しません (注記表1)")
            End If

            If Not tyukihyo2.GetData(shinsaCode) Then
                'エラー
                Throw New Exception("データが存在しません (注記表2)")
            End If

            foundTorihikisaki = torihikisaki.GetDataList(shinsaCode)


            With tyukihyo1
                ' Each resource string is a cell address such as "B12". Every PastDataChukihyo
                ' call below writes two cells: the given one and the one directly under it.
                PastDataChukihyo(sheet, My.Resources.S07_01, .DataTyukihyo1Data.Tyu1)
                PastDataChukihyo(sheet, My.Resources.S07_02_1, .DataTyukihyo1Data.Tyu2_1)
                PastDataChukihyo(sheet, My.Resources.S07_02_2, .DataTyukihyo1Data.Tyu2_2)
                PastDataChukihyo(sheet, My.Resources.S07_02_3, .DataTyukihyo1Data.Tyu2_3)
                PastDataChukihyo(sheet, My.Resources.S07_02_4, .DataTyukihyo1Data.Tyu2_4)
                PastDataChukihyo(sheet, My.Resources.S07_02_5, .DataTyukihyo1Data.Tyu2_5)
                PastDataChukihyo(sheet, My.Resources.S07_02_6, .DataTyukihyo1Data.Tyu2_6)
                PastDataChukihyo(sheet, My.Resources.S07_03_1_1, .DataTyukihyo1Data.Tyu3_1_1)
                PastDataChukihyo(sheet, My.Resources.S07_03_1_2, .DataTyukihyo1Data.Tyu3_1_2)
                PastDataChukihyo(sheet, My.Resources.S07_03_2, .DataTyukihyo1Data.Tyu3_2)
                PastDataChukihyo(sheet, My.Resources.S07_03_3, .DataTyukihyo1Data.Tyu3_3)
                PastDataChukihyo(sheet, My.Resources.S07_03_4, .DataTyukihyo1Data.Tyu3_4)
                PastDataChukihyo(sheet, My.Resources.S07_03_5, .DataTyukihyo1Data.Tyu3_5)
                PastDataChukihyo(sheet, My.Resources.S07_03_6, .DataTyukihyo1Data.Taishaku_Miseikouji)
                PastDataChukihyo(sheet, My.Resources.S07_20301, .DataTyukihyo1Data.Tyu20301)
                PastDataChukihyo(sheet, My.Resources.S07_20401, .DataTyukihyo1Data.Tyu20401)
                PastDataChukihyo(sheet, My.Resources.S07_20501, .DataTyukihyo1Data.Tyu20501)
                PastDataChukihyo(sheet, My.Resources.S07_20601, .DataTyukihyo1Data.Tyu20601)
            End With

            With tyukihyo2
                PastDataChukihyo(sheet, My.Resources.S07_04_1, .DataTyukihyo2Data.Tyu4_1)
                PastDataChukihyo(sheet, My.Resources.S07_04_2, .DataTyukihyo2Data.Tyu4_2)
                PastDataChukihyo(sheet, My.Resources.S07_04_3, .DataTyukihyo2Data.Tyu4_3)
                ' The resource suffixes and field names do not run in parallel from here. S07_04_4
                ' takes Soneki_Kuriagegaku, and S07_04_5 and S07_04_6 take Tyu4_4 and Tyu4_5.
                PastDataChukihyo(sheet, My.Resources.S07_04_4, .DataTyukihyo2Data.Soneki_Kuriagegaku)
                PastDataChukihyo(sheet, My.Resources.S07_04_5, .DataTyukihyo2Data.Tyu4_4)
                PastDataChukihyo(sheet, My.Resources.S07_04_6, .DataTyukihyo2Data.Tyu4_5)
                PastDataChukihyo(sheet, My.Resources.S07_05_1, .DataTyukihyo2Data.Tyu5_1)
                PastDataChukihyo(sheet, My.Resources.S07_05_2, .DataTyukihyo2Data.Tyu5_2)
                PastDataChukihyo(sheet, My.Resources.S07_05_3, .DataTyukihyo2Data.Tyu5_3)
                PastDataChukihyo(sheet, My.Resources.S07_05_4, .DataTyukihyo2Data.Tyu5_4)
                PastDataChukihyo(sheet, My.Resources.S07_06, .DataTyukihyo2Data.Tyu6)
                PastDataChukihyo(sheet, My.Resources.S07_07, .DataTyukihyo2Data.Tyu7)
                PastDataChukihyo(sheet, My.Resources.S07_08_1, .DataTyukihyo2Data.Kinyu_Jokyo)
                PastDataChukihyo(sheet, My.Resources.S07_08_2, .DataTyukihyo2Data.Kinyu_Jika)
                PastDataChukihyo(sheet, My.Resources.S07_09_1, .DataTyukihyo2Data.Taishaku_Jokyo)
                PastDataChukihyo(sheet, My.Resources.S07_09_2, .DataTyukihyo2Data.Taishaku_Jika)

            End With

            With torihikisaki
                ' Stays 0 when nothing qualifies, so index 0 is the fallback entry. The
                ' ChkTorihikiData(tempInt) checks below still guard that fallback.
                tempInt = 0

                If foundTorihikisaki Then
                    ' Picks the first of indices 0 to 99 that holds data with a non-empty Zokusei.
                    ' For example, if entries 0 and 1 have an empty Zokusei and entry 2 has one,
                    ' tempInt becomes 2. Only that single entry is written to the sheet.
                    For workTyuki8 = 0 To 99

                        If .ChkTorihikiData(workTyuki8) Then

                            If .DataTyukiTorihikiDataList(workTyuki8).Zokusei.Length > 0 Then
                                tempInt = workTyuki8
                                Exit For
                            End If
                        End If

                    Next
                End If
            End With

            ' Both candidate ranges are blanked first, so whichever branch runs below, the range
            ' it does not use is left empty.
            SetCellValue(sheet, My.Resources.S07_10_0_1, "")
            SetCellValue(sheet, My.Resources.S07_10_0_2, "")
            SetCellValue(sheet, My.Resources.S07_10_0_3, "")
            SetCellValue(sheet, My.Resources.S07_10_0_4, "")
            SetCellValue(sheet, My.Resources.S07_10_0_5, "")
            SetCellValue(sheet, My.Resources.S07_10_0_6, "")

            SetCellValue(sheet, My.Resources.S07_10_1_1, "")
            SetCellValue(sheet, My.Resources.S07_10_1_2, "")
            SetCellValue(sheet, My.Resources.S07_10_1_3, "")
            SetCellValue(sheet, My.Resources.S07_10_1_4, "")
            SetCellValue(sheet, My.Resources.S07_10_1_5, "")
            SetCellValue(sheet, My.Resources.S07_10_1_6, "")
            SetCellValue(sheet, My.Resources.S07_10_1_7, "")
            SetCellValue(sheet, My.Resources.S07_10_1_8, "")

            ' A flag of 1 selects the eight-cell S07_10_1 range, which includes TorihikiNaiyou and
            ' TorihikiKingaku, and fills S07_10_2 and S07_10_3. Any other value uses the six-cell
            ' S07_10_0 range and clears those two cells.
            If tyukihyo2.DataTyukihyo2Data.Kaikeikansanin = 1 Then
                If foundTorihikisaki AndAlso torihikisaki.ChkTorihikiData(tempInt) Then

                    ' Zokusei goes to S07_10_1_1 in this branch, so S07_10_0_1 keeps the blank
                    ' written above.
                    SetCellValue(sheet, My.Resources.S07_10_1_1, torihikisaki.DataTyukiTorihikiDataList(tempInt).Zokusei)
                    SetCellValue(sheet, My.Resources.S07_10_1_2, torihikisaki.DataTyukiTorihikiDataList(tempInt).Meisyou)
                    SetCellValue(sheet, My.Resources.S07_10_1_3, torihikisaki.DataTyukiTorihikiDataList(tempInt).Giketuken)
                    SetCellValue(sheet, My.Resources.S07_10_1_4, torihikisaki.DataTyukiTorihikiDataList(tempInt).KankeiNaiyou)
                    SetCellValue(sheet, My.Resources.S07_10_1_5, torihikisaki.DataTyukiTorihikiDataList(tempInt).TorihikiNaiyou)
                    SetCellValue(sheet, My.Resources.S07_10_1_6, torihikisaki.DataTyukiTorihikiDataList(tempInt).TorihikiKingaku)
                    SetCellValue(sheet, My.Resources.S07_10_1_7, torihikisaki.DataTyukiTorihikiDataList(tempInt).Kamoku)
                    SetCellValue(sheet, My.Resources.S07_10_1_8, torihikisaki.DataTyukiTorihikiDataList(tempInt).KimatuZandaka)
                End If
                ' Tyu8_2 and Tyu8_3 go straight to one cell each, without the three-line split
                ' into a second cell.
                SetCellValue(sheet, My.Resources.S07_10_2, tyukihyo2.DataTyukihyo2Data.Tyu8_2)
                SetCellValue(sheet, My.Resources.S07_10_3, tyukihyo2.DataTyukihyo2Data.Tyu8_3)
            Else
                If foundTorihikisaki AndAlso torihikisaki.ChkTorihikiData(tempInt) Then

                    SetCellValue(sheet, My.Resources.S07_10_0_1, torihikisaki.DataTyukiTorihikiDataList(tempInt).Zokusei)
                    SetCellValue(sheet, My.Resources.S07_10_0_2, torihikisaki.DataTyukiTorihikiDataList(tempInt).Meisyou)
                    SetCellValue(sheet, My.Resources.S07_10_0_3, torihikisaki.DataTyukiTorihikiDataList(tempInt).Giketuken)
                    SetCellValue(sheet, My.Resources.S07_10_0_4, torihikisaki.DataTyukiTorihikiDataList(tempInt).KankeiNaiyou)
                    SetCellValue(sheet, My.Resources.S07_10_0_5, torihikisaki.DataTyukiTorihikiDataList(tempInt).Kamoku)
                    SetCellValue(sheet, My.Resources.S07_10_0_6, torihikisaki.DataTyukiTorihikiDataList(tempInt).KimatuZandaka)
                End If
                SetCellValue(sheet, My.Resources.S07_10_2, "")
                SetCellValue(sheet, My.Resources.S07_10_3, "")
            End If

            ' These last fields are written after the related-party block regardless of which
            ' branch ran.
            PastDataChukihyo(sheet, My.Resources.S07_11_1, tyukihyo2.DataTyukihyo2Data.Tyu9_1)
            PastDataChukihyo(sheet, My.Resources.S07_11_2, tyukihyo2.DataTyukihyo2Data.Tyu9_2)
            PastDataChukihyo(sheet, My.Resources.S07_12, tyukihyo2.DataTyukihyo2Data.Tyu10)
            PastDataChukihyo(sheet, My.Resources.S07_13, tyukihyo2.DataTyukihyo2Data.Tyu11)
            PastDataChukihyo(sheet, My.Resources.S07_14, tyukihyo2.DataTyukihyo2Data.Tyu12)

        Catch ex As Exception
            ' Rethrows to the caller. The Finally block then drops the three table references on
            ' both the success path and the error path.
            Throw ex
        Finally
            tyukihyo1 = Nothing
            tyukihyo2 = Nothing
            torihikisaki = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' The position must be one letter followed by a row number, because getNextPosition splits it
    ''' that way. SplitString always returns two entries, so index 1 exists even for one-line text.
    ''' </summary>
    Private Sub PastDataChukihyo(ByVal sheet As Object, ByVal position As String, ByVal mongon As String)
        Dim lstMongons As List(Of String)
        lstMongons = SplitString(mongon)
        SetCellValue(sheet, position, lstMongons(0))
        SetCellValue(sheet, getNextPosition(position), lstMongons(1))
    End Sub

    ''' <summary>
    ''' Treats the first character as the column and the rest as the row. For example, "C9" becomes
    ''' "C10". An address with a two-letter column such as "AB5" leaves "B5" for Integer.Parse,
    ''' which throws a FormatException.
    ''' </summary>
    Private Function getNextPosition(ByVal position As String) As String
        Dim retValue As String = ""

        Dim str1 As String = Strings.Left(position, 1)
        Dim str2 As Integer = Integer.Parse(Mid(position, 2))

        retValue = str1 & (str2 + 1).ToString

        Return retValue
    End Function

    Private Function SplitString(ByVal str As String) As List(Of String)
        ' Splits on carriage return only, and then strips any CR or LF left in each piece. CRLF
        ' and bare-CR breaks both count as line breaks, but LF-only text stays a single line with
        ' its LFs removed.
        Dim strSplit As String() = str.Split(New [Char]() {Chr(&HD)})
        Dim lstText As New List(Of String)

        Dim sbText As New StringBuilder
        Dim sbNextText As New StringBuilder
        Dim work As String = ""
        For i = 0 To strSplit.Length - 1
            work = strSplit(i).Replace(Chr(&HD), "").Replace(Chr(&HA), "")
            ' Pieces 0 to 2 are joined with CrLf into the first result, and all later pieces into
            ' the second. For example, "a", "b", "c", "d", "e" gives "a\r\nb\r\nc" and "d\r\ne".
            ' Text with three or fewer lines gives an empty second entry.
            If i < 3 Then
                ' Joining only when the builder already has text means leading empty lines add no
                ' separator. For example, "\r\nx" yields "x" rather than a blank line followed by
                ' "x".
                If sbText.ToString.Length > 0 Then
                    sbText.Append(ControlChars.CrLf)
                End If
                sbText.Append(work)
            Else
                If sbNextText.ToString.Length > 0 Then
                    sbNextText.Append(ControlChars.CrLf)
                End If
                sbNextText.Append(work)
            End If
        Next

        ' Exactly two entries are added whatever the input length, which PastDataChukihyo relies
        ' on when it reads index 1.
        lstText.Add(sbText.ToString)
        lstText.Add(sbNextText.ToString)

        Return lstText
    End Function

    'メニューから　呼び出した場合にフォームに渡すプロパティー
    ' コード
    Public Property MyShinsaCode As Integer
    ' コードの名称
    Public Property MySoftNameVer As String

    ' メニューより起動されしだい、動いてしまいます。
    Public Sub ExecFormLoad()
        ' A new ShinsaFormExeclMainForm instance is created rather than this one being shown. The
        ' properties must be copied before Show so the new form has the code and name when it
        ' appears, and Show does not wait for the form to close.
        Dim f As ShinsaFormExeclMainForm = New ShinsaFormExeclMainForm
        f.ShinsaCode = MyShinsaCode
        f.SoftNameVer = MySoftNameVer
        f.Show()
    End Sub

End Class
