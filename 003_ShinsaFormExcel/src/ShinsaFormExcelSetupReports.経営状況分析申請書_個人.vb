' Fills one worksheet from the stored records of a single review code, as a partial of the
' setup-reports form class. The method first loads four record sets (review registration,
' management items, print settings and note table 1) and stops with an exception if any load
' returns False, so no cell is written unless every source is present. It then writes
' current-period data, previous and before-previous license and period data, business details,
' contact details, notes, today's date and the applicant and agent lines. Every write goes through
' SetCellValue, with the target taken from an S05 entry in My.Resources.
Imports Microsoft.Office.Interop
Imports System.Windows.Forms

Partial Public Class ShinsaFormExcelSetupReports
    Inherits ShinsaFormExeclMainForm

#Region "シートへの書き込み"


    ''' <summary>
    ''' 経営状況分析シートへの書き込み(個人)
    ''' </summary>
    Private Sub SetupKeieiJoukyouBunsekiShinseiShoKojin(ByVal shinsaCode As Integer, ByVal sheet As Object)
        ' Each loader is a fresh instance and is filled only by its Get call below; the fields
        ' read later stay unset until then.
        Dim sinsatra As New Shinsa10ChouhyouLib.ShinsaTourokuLib
        Dim rstKeiei As New Shinsa10ChouhyouLib.KeieiJikouLib
        Dim rstPrint As New Shinsa10ChouhyouLib.FormPrintInfoLib
        Dim RecShinsa As New Shinsa10ChouhyouLib.ShinsaTourokuLib.ShinsaTouroku
        Dim rstTyuki As New Shinsa10ChouhyouLib.DbTableTyukihyo1

        Try
            ' The four loads run in a fixed order, and the first one that returns False throws
            ' with the name of its data set in the message. RecShinsa is filled here but none of
            ' its fields are written to the sheet.
            If False = sinsatra.GetShinsaTouroku(shinsaCode, RecShinsa, "印刷") Then
                Throw New Exception("データが存在しません (審査登録)")
            End If
            If False = rstKeiei.GetKeieiJikou(shinsaCode, False) Then
                Throw New Exception("データが存在しません (経営事項)")
            End If
            If False = rstPrint.GetPrintInfo(shinsaCode) Then
                Throw New Exception("データが存在しません (申請出力画面)")
            End If
            If False = rstTyuki.GetData(shinsaCode) Then
                Throw New Exception("データが存在しません (注記表1)")
            End If

            ' From here on, every value comes from records that loaded successfully, so the sheet
            ' is written only in full or after an exception part way through.
            SetCellValue(sheet, My.Resources.S05_ShinseiYMD, joinYMD(rstKeiei.strctKeieiJikou.strShinseiDateY, rstKeiei.strctKeieiJikou.strShinseiDateM, rstKeiei.strctKeieiJikou.strShinseiDateD))
            SetCellValue(sheet, My.Resources.S05_Current_ShinseijiDaijinChijiCode, leftZero(rstKeiei.strctKeieiJikou.shtDaijinChijiCode, 2))
            SetCellValue(sheet, My.Resources.S05_Current_IppanTokutei, rstKeiei.strctKeieiJikou.shtIppanTokusyu)
            ' The license year is derived from the three license date parts and written both as
            ' this year value and, two lines below, as the joined date.
            Dim kyokaNendo As String = cc.ConvKyokaNenToKyokaNendo(rstKeiei.strctKeieiJikou.strKyokaDateY, rstKeiei.strctKeieiJikou.strKyokaDateM, rstKeiei.strctKeieiJikou.strKyokaDateD)
            SetCellValue(sheet, My.Resources.S05_Current_KyokaNendo, kyokaNendo)
            SetCellValue(sheet, My.Resources.S05_Current_KyokaBangou, leftZero(rstKeiei.strctKeieiJikou.strKyokaBangou, 6))
            SetCellValue(sheet, My.Resources.S05_Current_KyokaYMD, joinYMD(rstKeiei.strctKeieiJikou.strKyokaDateY, rstKeiei.strctKeieiJikou.strKyokaDateM, rstKeiei.strctKeieiJikou.strKyokaDateD))

            Dim strCityCode As String = ""
            ' A negative previous code skips the whole previous-license block, so those five cells
            ' stay empty; zero or above writes all five.
            If rstKeiei.strctKeieiJikou.shtZenDaijinChijiCode >= 0 Then
                strCityCode = leftZero(rstKeiei.strctKeieiJikou.shtZenDaijinChijiCode, 2)
                SetCellValue(sheet, My.Resources.S05_Previous_ShinseijiDaijinChijiCode, strCityCode)
                SetCellValue(sheet, My.Resources.S05_Previous_IppanTokutei, rstKeiei.strctKeieiJikou.shtZenIppanTokusyu)
                SetCellValue(sheet, My.Resources.S05_Previous_KyokaNendo, cc.ConvKyokaNenToKyokaNendo(rstKeiei.strctKeieiJikou.strZenKyokaDateY, rstKeiei.strctKeieiJikou.strZenKyokaDateM, rstKeiei.strctKeieiJikou.strZenKyokaDateD))
                SetCellValue(sheet, My.Resources.S05_Previous_KyokaBangou, leftZero(rstKeiei.strctKeieiJikou.strZenKyokaBangou, 6))
                SetCellValue(sheet, My.Resources.S05_Previous_KyokaYMD, joinYMD(rstKeiei.strctKeieiJikou.strZenKyokaDateY, rstKeiei.strctKeieiJikou.strZenKyokaDateM, rstKeiei.strctKeieiJikou.strZenKyokaDateD))
            End If

            SetCellValue(sheet, My.Resources.S05_ShinsaKijyunBi, joinYMD(rstKeiei.strctKeieiJikou.strShinseiKijunDateY, rstKeiei.strctKeieiJikou.strShinseiKijunDateM, rstKeiei.strctKeieiJikou.strShinseiKijunDateD))

            SetCellValue(sheet, My.Resources.S05_Current_ShinsaTaishouJigyouNendoJi, joinYMD(rstKeiei.strctKeieiJikou.strKaishiDateY, rstKeiei.strctKeieiJikou.strKaishiDateM, rstKeiei.strctKeieiJikou.strKaishiDateD))
            SetCellValue(sheet, My.Resources.S05_Current_ShinsaTaishouJigyouNendoShi, joinYMD(rstKeiei.strctKeieiJikou.strSyuuryouDateY, rstKeiei.strctKeieiJikou.strSyuuryouDateM, rstKeiei.strctKeieiJikou.strSyuuryouDateD))
            SetCellValue(sheet, My.Resources.S05_Current_ShoriKubun01, leftZero(rstKeiei.strctKeieiJikou.shtSyoriKubun1, 2))
            ' A second processing class of zero or less is left blank rather than written as a
            ' padded value.
            If rstKeiei.strctKeieiJikou.shtSyoriKubun2 > 0 Then
                SetCellValue(sheet, My.Resources.S05_Current_ShoriKubun02, leftZero(rstKeiei.strctKeieiJikou.shtSyoriKubun2, 2))
            End If

            Dim sDate As String = ""
            Dim eDate As String = ""
            '前期
            sDate = joinYMD(rstKeiei.strctKeieiJikou.strZenKaishiDateY, rstKeiei.strctKeieiJikou.strZenKaishiDateM, rstKeiei.strctKeieiJikou.strZenKaishiDateD)
            ' The joined text "000000" counts as an unset date here, so each date cell for the
            ' previous period is written only when its date is set.
            If sDate <> "000000" Then
                SetCellValue(sheet, My.Resources.S05_Previous_ShinsaTaishouJigyouNendoJi, sDate)
            End If
            eDate = joinYMD(rstKeiei.strctKeieiJikou.strZenSyuuryouDateY, rstKeiei.strctKeieiJikou.strZenSyuuryouDateM, rstKeiei.strctKeieiJikou.strZenSyuuryouDateD)
            If eDate <> "000000" Then
                SetCellValue(sheet, My.Resources.S05_Previous_ShinsaTaishouJigyouNendoShi, eDate)
            End If
            ' Processing classes for the previous period are written when at least one of its two
            ' dates is set. For example, a start date alone still writes them, and only when both
            ' are "000000" is the block left empty.
            If sDate = "000000" And eDate = "000000" Then
                '空表
            Else
                SetCellValue(sheet, My.Resources.S05_Previous_ShoriKubun01, leftZero(rstKeiei.strctKeieiJikou.shtZenSyoriKubun1, 2))
                If rstKeiei.strctKeieiJikou.shtZenSyoriKubun2 > 0 Then
                    SetCellValue(sheet, My.Resources.S05_Previous_ShoriKubun02, leftZero(rstKeiei.strctKeieiJikou.shtZenSyoriKubun2, 2))
                End If
            End If
            '前々期
            sDate = joinYMD(rstKeiei.strctKeieiJikou.strZenzenKaishiDateY, rstKeiei.strctKeieiJikou.strZenzenKaishiDateM, rstKeiei.strctKeieiJikou.strZenzenKaishiDateD)
            ' Before-previous period uses the same rules as the previous one, reusing sDate and
            ' eDate.
            If sDate <> "000000" Then
                SetCellValue(sheet, My.Resources.S05_MorePrevious_ShinsaTaishouJigyouNendoJi, sDate)
            End If
            eDate = joinYMD(rstKeiei.strctKeieiJikou.strZenzenSyuuryouDateY, rstKeiei.strctKeieiJikou.strZenzenSyuuryouDateM, rstKeiei.strctKeieiJikou.strZenzenSyuuryouDateD)
            If eDate <> "000000" Then
                SetCellValue(sheet, My.Resources.S05_MorePrevious_ShinsaTaishouJigyouNendoShi, eDate)
            End If
            If sDate = "000000" And eDate = "000000" Then
                '空表
            Else
                SetCellValue(sheet, My.Resources.S05_MorePrevious_ShoriKubun01, leftZero(rstKeiei.strctKeieiJikou.shtZenzenSyoriKubun1, 2))
                If rstKeiei.strctKeieiJikou.shtZenzenSyoriKubun2 > 0 Then
                    SetCellValue(sheet, My.Resources.S05_MorePrevious_ShoriKubun02, leftZero(rstKeiei.strctKeieiJikou.shtZenzenSyoriKubun2, 2))
                End If
            End If

            SetCellValue(sheet, My.Resources.S05_ZenkaiShinseiUmu, rstKeiei.strctKeieiJikou.shtZenShinseiUmu)

            SetCellValue(sheet, My.Resources.S05_ShougouKana, rstKeiei.strctKeieiJikou.strSyougou_Kana)

            '屋号
            SetCellValue(sheet, My.Resources.S05_Shougou, rstKeiei.strctKeieiJikou.strSyougou)
            ' Surname and given name are joined with a full-width space, for both the written and
            ' the kana form.
            SetCellValue(sheet, My.Resources.S05_DauhyouSha, rstKeiei.strctKeieiJikou.strDaihyouSei & "　" & rstKeiei.strctKeieiJikou.strDaihyouMei)
            SetCellValue(sheet, My.Resources.S05_DauhyouShaKana, rstKeiei.strctKeieiJikou.strDaihyouSei_kana & "　" & rstKeiei.strctKeieiJikou.strDaihyouMei_kana)

            SetCellValue(sheet, My.Resources.S05_EigyouShoShozaichiShiKuChouSonCode, leftZero(rstKeiei.strctKeieiJikou.strCityCode, 5))
            Dim strAddress As String
            ' Only the first 40 characters of the address are kept; shorter text is written
            ' unchanged.
            strAddress = Mid(rstKeiei.GetShozaitiFromShiKuChouSonCodeAndAddress(), 1, 40)
            SetCellValue(sheet, My.Resources.S05_EigyouSho_ShozaiChi, strAddress)

            Dim strPostCode As String
            ' Hyphens are stripped, so "123-4567" is written as "1234567".
            strPostCode = Replace(rstKeiei.strctKeieiJikou.strPostCode, "-", "")
            SetCellValue(sheet, My.Resources.S05_EigyouSho_YuubinBangou, strPostCode)
            SetCellValue(sheet, My.Resources.S05_EigyouSho_DenwaBangou, rstKeiei.strctKeieiJikou.strTel)

            SetCellValue(sheet, My.Resources.S05_ToukiGenkaShoukyakuJisshiGaku, rstKeiei.strctKeieiJikou.lKijunGenkasyoukyaku)
            SetCellValue(sheet, My.Resources.S05_ZenkiGenkaShoukyakuJisshiGaku, rstKeiei.strctKeieiJikou.lZenKijunGenkasyoukyaku)

            SetCellValue(sheet, My.Resources.S05_RenrakusakiShozoku, rstPrint.strctPrintInfo.strRenrakuSyozoku)
            SetCellValue(sheet, My.Resources.S05_RenrakusakiShimei, rstPrint.strctPrintInfo.strRenrakuShimei)
            SetCellValue(sheet, My.Resources.S05_RenrakusakiDenwaBangou, rstPrint.strctPrintInfo.strRenrakuTel)
            SetCellValue(sheet, My.Resources.S05_RenrakusakiFax, rstPrint.strctPrintInfo.strRenrakuFax)
            ' The before-previous depreciation amount is written only when the print settings flag
            ' equals 1; any other value leaves that cell untouched.
            If rstPrint.strctPrintInfo.shtGenkaFlag = 1 Then
                SetCellValue(sheet, My.Resources.S05_ZenZenKiGenkaShoukyakuJisshiGaku, rstPrint.strctPrintInfo.lGenkaGaku)
            End If

            SetCellValue(sheet, My.Resources.S05_Chuuijikou01, rstTyuki.DataTyukihyo1Data.Tyu2_1)
            SetCellValue(sheet, My.Resources.S05_Chuuijikou02, rstTyuki.DataTyukihyo1Data.Tyu2_2)

            Dim yy As Integer = cc.GetWarekiNen(Now)
            ' The year part is formatted with "0#", so a year value of 5 becomes "05", and month
            ' and day come from the current clock.
            Dim yymmdd As String = joinYMD(Format(yy, "0#"), Format(Now(), "MM"), Format(Now(), "dd"))
            SetCellValue(sheet, My.Resources.S05_KinyuuBi, yymmdd)


            ' Applicant text is split on carriage returns and line feeds are removed, so "A" CR LF
            ' "B" gives "A", "B" and an empty third slot. Lines after the third are ignored, and
            ' missing lines stay empty.
            Dim names() As String = {"", "", ""}
            Dim setusinfo() As String = rstPrint.strctPrintInfo.strShinseisya.Split(vbCr)
            If setusinfo.Length > 0 Then
                For i As Integer = 0 To setusinfo.Length - 1
                    If i > 2 Then Exit For
                    names(i) = setusinfo(i).Replace(Chr(10), "")
                Next
            End If
            SetCellValue(sheet, My.Resources.S05_ShinseiSha01, names(0))
            SetCellValue(sheet, My.Resources.S05_ShinseiSha02, names(1))
            SetCellValue(sheet, My.Resources.S05_ShinseiSha03, names(2))

            ' Agent names follow the same splitting rule as the applicants, but only the first two
            ' lines are kept.
            Dim dairiNames() As String = {"", ""}

            '署名が複数の場合
            Dim syoshiInfo() As String = rstPrint.strctPrintInfo.strSyoshi.Split(vbCr)
            If syoshiInfo.Length > 0 Then
                For i As Integer = 0 To syoshiInfo.Length - 1
                    If i > 1 Then Exit For
                    dairiNames(i) = syoshiInfo(i).Replace(Chr(10), "")
                Next
            End If
            SetCellValue(sheet, My.Resources.S05_DairiNi01, dairiNames(0))
            SetCellValue(sheet, My.Resources.S05_DairiNi02, dairiNames(1))
            '申告（課税売上割合に準ずる割合）
            If rstTyuki.DataTyukihyo1Data.Tyu2_5_2.Length > 0 Then
                ' This cell is written only when the note text is not empty.
                SetCellValue(sheet, My.Resources.S05_ShouhiZeiKaikeiShoriHou, rstTyuki.DataTyukihyo1Data.Tyu2_5_2)
            End If

        Catch ex As Exception
            ' Any failure, including the missing-data exceptions above, is passed on to the
            ' caller.
            Throw ex
        Finally
            ' References are cleared on both the success path and the failure path.
            sinsatra = Nothing
            rstKeiei = Nothing
            rstPrint = Nothing
            RecShinsa = Nothing
            rstTyuki = Nothing
        End Try

    End Sub
#End Region

End Class
