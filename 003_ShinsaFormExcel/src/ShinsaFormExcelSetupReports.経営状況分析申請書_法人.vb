' Fills one Excel worksheet, passed in late-bound as Object, with a corporate applicant's form
' data for a single shinsa code. The method first loads four data sets: the registration record,
' the management-item record, print settings and note table 1. Only after all four load does it
' write any cell. Each value goes to a cell named by a My.Resources key through the inherited
' SetCellValue helper. Current, previous and before-previous periods are handled as separate
' blocks, and a block's cells are skipped when its dates or codes mark it as absent.
Option Strict Off
Option Explicit On

Partial Public Class ShinsaFormExcelSetupReports
    Inherits ShinsaFormExeclMainForm

    ''' <summary>
    ''' Reads every value from the library objects created below. Nothing is returned; the only
    ''' output is what is written into the sheet, and any load failure or error is thrown to the
    ''' caller.
    ''' </summary>
    Private Sub SetupKeieiJoukyouBunsekiShinseiShoHoujin(ByVal shinsaCode As Integer, ByVal sheet As Object)
        Dim clsShinsaTourokuLib As New Shinsa10ChouhyouLib.ShinsaTourokuLib
        Dim clsKeieiJikouLib As New Shinsa10ChouhyouLib.KeieiJikouLib
        Dim clsFormPrintInfoLib As New Shinsa10ChouhyouLib.FormPrintInfoLib
        Dim dstShinsaTouroku As Shinsa10ChouhyouLib.ShinsaTourokuLib.ShinsaTouroku
        Dim clstyuki As New Shinsa10ChouhyouLib.DbTableTyukihyo1
        Dim YMD As String

        Try
            ' The four loads run in this order, and the first one that reports False throws with a
            ' message naming the missing data. Because of this, a failed load never leaves a
            ' partly filled sheet.
            If clsShinsaTourokuLib.GetShinsaTouroku(shinsaCode, dstShinsaTouroku, "印刷") = False Then
                Throw New Exception("データが存在しません (審査登録)")
            End If
            If clsKeieiJikouLib.GetKeieiJikou(shinsaCode, False) = False Then
                Throw New Exception("データが存在しません (経営事項)")
            End If
            If clsFormPrintInfoLib.GetPrintInfo(shinsaCode) = False Then
                Throw New Exception("データが存在しません (申請出力画面)")
            End If
            If clstyuki.GetData(shinsaCode) = False Then
                Throw New Exception("データが存在しません (注記表1)")
            End If
            'NOTE: ND_申請日
            SetCellValue(sheet, My.Resources.S01_ShinseiYMD, joinYMD(clsKeieiJikouLib.strctKeieiJikou.strShinseiDateY, clsKeieiJikouLib.strctKeieiJikou.strShinseiDateM, clsKeieiJikouLib.strctKeieiJikou.strShinseiDateD))
            ' The current permit authority code is padded with leading zeros to width 2 by
            ' leftZero before it is written.
            SetCellValue(sheet, My.Resources.S01_Current_DaijinChijiCode, leftZero(clsKeieiJikouLib.strctKeieiJikou.shtDaijinChijiCode, 2))
            SetCellValue(sheet, My.Resources.S01_Current_IppanTokutei, clsKeieiJikouLib.strctKeieiJikou.shtIppanTokusyu)
            YMD = cc.ConvKyokaNenToKyokaNendo(clsKeieiJikouLib.strctKeieiJikou.strKyokaDateY, clsKeieiJikouLib.strctKeieiJikou.strKyokaDateM, clsKeieiJikouLib.strctKeieiJikou.strKyokaDateD)
            ' When the permit-year conversion returns an empty string, the fiscal-year cell is not
            ' written, so any content already in it stays.
            If (YMD.Length > 0) Then
                SetCellValue(sheet, My.Resources.S01_Current_KyokaNendo, YMD)
            End If
            '２ｐセル
            ' ※7/2追加
            ' 許可番号
            SetCellValue(sheet, My.Resources.S01_Current_KyokaBangou, leftZero(clsKeieiJikouLib.strctKeieiJikou.strKyokaBangou, 6))
            ' 許可年月日
            SetCellValue(sheet, My.Resources.S01_Current_KyokaYMD, joinYMD(clsKeieiJikouLib.strctKeieiJikou.strKyokaDateY, clsKeieiJikouLib.strctKeieiJikou.strKyokaDateM, clsKeieiJikouLib.strctKeieiJikou.strKyokaDateD))
            '２ｙセル
            '前回
            If clsKeieiJikouLib.strctKeieiJikou.shtZenDaijinChijiCode >= 0 Then
                ' All five previous-permit cells are written only when the previous authority code
                ' is zero or more. A negative code skips the whole group together.
                SetCellValue(sheet, My.Resources.S01_Previous_DaijinChijiCode, leftZero(clsKeieiJikouLib.strctKeieiJikou.shtZenDaijinChijiCode, 2))
                SetCellValue(sheet, My.Resources.S01_Previous_IppanTokutei, clsKeieiJikouLib.strctKeieiJikou.shtZenIppanTokusyu)
                SetCellValue(sheet, My.Resources.S01_Previous_KyokaNendo, cc.ConvKyokaNenToKyokaNendo(clsKeieiJikouLib.strctKeieiJikou.strZenKyokaDateY, clsKeieiJikouLib.strctKeieiJikou.strZenKyokaDateM, clsKeieiJikouLib.strctKeieiJikou.strZenKyokaDateD))
                ' ※7/2追加
                ' 許可番号
                SetCellValue(sheet, My.Resources.S01_Previous_KyokaBangou, leftZero(clsKeieiJikouLib.strctKeieiJikou.strZenKyokaBangou, 6))
                SetCellValue(sheet, My.Resources.S01_Previous_KyokaYMD, joinYMD(clsKeieiJikouLib.strctKeieiJikou.strZenKyokaDateY, clsKeieiJikouLib.strctKeieiJikou.strZenKyokaDateM, clsKeieiJikouLib.strctKeieiJikou.strZenKyokaDateD))
            End If
            'NOTE: ND_審査基準日
            SetCellValue(sheet, My.Resources.S01_ShinsaKijunBi, joinYMD(clsKeieiJikouLib.strctKeieiJikou.strShinseiKijunDateY, clsKeieiJikouLib.strctKeieiJikou.strShinseiKijunDateM, clsKeieiJikouLib.strctKeieiJikou.strShinseiKijunDateD))
            'NOTE: ND_審査対象事業年度 自 （申請確認表の事業年度の自）
            SetCellValue(sheet, My.Resources.S01_Current_ShinsaTaishouJigyouNendoJi, joinYMD(clsKeieiJikouLib.strctKeieiJikou.strKaishiDateY, clsKeieiJikouLib.strctKeieiJikou.strKaishiDateM, clsKeieiJikouLib.strctKeieiJikou.strKaishiDateD))
            'NOTE: ND_審査対象事業年度 至　（申請確認表の事業年度の至）
            SetCellValue(sheet, My.Resources.S01_Current_ShinsaTaishouJigyouNendoShi, joinYMD(clsKeieiJikouLib.strctKeieiJikou.strSyuuryouDateY, clsKeieiJikouLib.strctKeieiJikou.strSyuuryouDateM, clsKeieiJikouLib.strctKeieiJikou.strSyuuryouDateD))
            'NOTE: ND_処理区分01（コードでよい）
            SetCellValue(sheet, My.Resources.S01_Current_ShoriKubun01, leftZero(clsKeieiJikouLib.strctKeieiJikou.shtSyoriKubun1, 2))
            ' The second processing category is optional: it is written only when positive, so
            ' zero or a negative value leaves its cell untouched.
            If clsKeieiJikouLib.strctKeieiJikou.shtSyoriKubun2 > 0 Then
                'NOTE: ND_処理区分02（コードでよい）
                SetCellValue(sheet, My.Resources.S01_Current_ShoriKubun02, leftZero(clsKeieiJikouLib.strctKeieiJikou.shtSyoriKubun2, 2))
            End If


            '２ｙセル
            '前回
            Dim zenYMD As String
            ' The same two variables are reused for the previous period and then for the
            ' before-previous period. Each block's checks therefore see only that block's dates.
            Dim shuryoYMD As String
            zenYMD = ""
            shuryoYMD = ""
            ' 審査対象事業年度自
            zenYMD = joinYMD(clsKeieiJikouLib.strctKeieiJikou.strZenKaishiDateY, clsKeieiJikouLib.strctKeieiJikou.strZenKaishiDateM, clsKeieiJikouLib.strctKeieiJikou.strZenKaishiDateD)
            ' Each date is suppressed on its own when the joined result is "000000". The category
            ' cells below are skipped only when both dates equal "000000", so one valid date is
            ' enough to print the categories.
            If zenYMD <> "000000" Then
                SetCellValue(sheet, My.Resources.S01_Previous_ShinsaTaishouJigyouNendoJi, zenYMD)
            End If

            ' 審査対象事業年度至
            shuryoYMD = joinYMD(clsKeieiJikouLib.strctKeieiJikou.strZenSyuuryouDateY, clsKeieiJikouLib.strctKeieiJikou.strZenSyuuryouDateM, clsKeieiJikouLib.strctKeieiJikou.strZenSyuuryouDateD)
            If shuryoYMD <> "000000" Then
                SetCellValue(sheet, My.Resources.S01_Previous_ShinsaTaishouJigyouNendoShi, shuryoYMD)
            End If

            ' 処理区分は両方『000000』の場合は表示しない
            If Not (zenYMD = "000000" And shuryoYMD = "000000") Then
                'NOTE: ND_処理区分01（コードでよい）
                SetCellValue(sheet, My.Resources.S01_Previous_ShoriKubun01, leftZero(clsKeieiJikouLib.strctKeieiJikou.shtZenSyoriKubun1, 2))
                ' Same optional rule as the current period: the second previous category appears
                ' only when greater than zero.
                If clsKeieiJikouLib.strctKeieiJikou.shtZenSyoriKubun2 > 0 Then
                    'NOTE: ND_処理区分02（コードでよい）
                    SetCellValue(sheet, My.Resources.S01_Previous_ShoriKubun02, leftZero(clsKeieiJikouLib.strctKeieiJikou.shtZenSyoriKubun2, 2))
                End If
            End If

            '２ｚセル
            '前々回以前
            zenYMD = joinYMD(clsKeieiJikouLib.strctKeieiJikou.strZenzenKaishiDateY, clsKeieiJikouLib.strctKeieiJikou.strZenzenKaishiDateM, clsKeieiJikouLib.strctKeieiJikou.strZenzenKaishiDateD)
            ' The before-previous block repeats the previous-period logic against its own fields.
            ' It overwrites zenYMD and shuryoYMD before the combined check below.
            If zenYMD <> "000000" Then
                SetCellValue(sheet, My.Resources.S01_MorePrevious_ShinsaTaishouJigyouNendoJi, zenYMD)
            End If

            shuryoYMD = joinYMD(clsKeieiJikouLib.strctKeieiJikou.strZenzenSyuuryouDateY, clsKeieiJikouLib.strctKeieiJikou.strZenzenSyuuryouDateM, clsKeieiJikouLib.strctKeieiJikou.strZenzenSyuuryouDateD)
            If shuryoYMD <> "000000" Then
                SetCellValue(sheet, My.Resources.S01_MorePrevious_ShinsaTaishouJigyouNendoShi, shuryoYMD)
            End If

            ' 処理区分は両方『000000』の場合は表示しない
            If Not (zenYMD = "000000" And shuryoYMD = "000000") Then
                'NOTE: ND_処理区分01（コードでよい）
                SetCellValue(sheet, My.Resources.S01_MorePrevious_ShoriKubun01, leftZero(clsKeieiJikouLib.strctKeieiJikou.shtZenzenSyoriKubun1, 2))
                ' The before-previous second category is likewise written only when positive.
                If clsKeieiJikouLib.strctKeieiJikou.shtZenzenSyoriKubun2 > 0 Then
                    'NOTE: ND_処理区分02（コードでよい）
                    SetCellValue(sheet, My.Resources.S01_MorePrevious_ShoriKubun02, leftZero(clsKeieiJikouLib.strctKeieiJikou.shtZenzenSyoriKubun2, 2))
                End If
            End If

            ' The prior-application flag and the single/consolidated flag are written as the raw
            ' stored codes, with no padding.
            SetCellValue(sheet, My.Resources.S01_ShinseiUmu, clsKeieiJikouLib.strctKeieiJikou.shtZenShinseiUmu)
            SetCellValue(sheet, My.Resources.S01_TandokuRenketsu, clsKeieiJikouLib.strctKeieiJikou.shtTandokuRenketu)
            'NOTE: ND_商号又は名称（かな)は、カナを入れる（別のエクセルシートから抜き出す）
            SetCellValue(sheet, My.Resources.S01_ShougouKana, clsKeieiJikouLib.strctKeieiJikou.strSyougou_Kana)
            'NOTE: ND_商号又は名称
            SetCellValue(sheet, My.Resources.S01_Shougou, clsKeieiJikouLib.strctKeieiJikou.strSyougou)
            ' Surname and given name are joined with a full-width space. If both are empty, the
            ' cell receives just that space.
            SetCellValue(sheet, My.Resources.S01_Shimei, clsKeieiJikouLib.strctKeieiJikou.strDaihyouSei + "　" + clsKeieiJikouLib.strctKeieiJikou.strDaihyouMei)
            SetCellValue(sheet, My.Resources.S01_ShimeiKana, clsKeieiJikouLib.strctKeieiJikou.strDaihyouSei_kana + "　" + clsKeieiJikouLib.strctKeieiJikou.strDaihyouMei_kana)
            Dim wkChouSonKanaCode As String
            ' The municipality code comes already zero-prefixed from the library, so it is written
            ' as returned.
            wkChouSonKanaCode = clsKeieiJikouLib.GetShiKuChouSonCodeWithMaeZero()
            SetCellValue(sheet, My.Resources.S01_ShiKuChouSonCode, wkChouSonKanaCode)
            'NOTE: ND_所在地
            SetCellValue(sheet, My.Resources.S01_ShozaiChi, clsKeieiJikouLib.strctKeieiJikou.strAddress)
            'NOTE: ND_郵便番号
            Dim postcode As String = Replace(clsKeieiJikouLib.strctKeieiJikou.strPostCode, "-", "")
            ' Hyphens were removed above, so for example "123-4567" is written as "1234567".
            SetCellValue(sheet, My.Resources.S01_YuubinBangou, postcode)

            'NOTE: ND_電話番号
            SetCellValue(sheet, My.Resources.S01_DenwaBangou, clsKeieiJikouLib.strctKeieiJikou.strTel)
            'NOTE: ND_登記完了後の資本金額（or常に非表示)
            If clsKeieiJikouLib.strctKeieiJikou.lKijunGenkasyoukyaku = -1 Then
                ' -1 is the stored marker for no amount, and it is turned into an empty cell. Any
                ' other value, including 0, is written as a number.
                SetCellValue(sheet, My.Resources.S01_ToukiKashoukyakuJisshiGaku, "")
            Else
                SetCellValue(sheet, My.Resources.S01_ToukiKashoukyakuJisshiGaku, clsKeieiJikouLib.strctKeieiJikou.lKijunGenkasyoukyaku)
            End If
            ' The prior-period amount follows the same -1 rule as the base-date amount above.
            If clsKeieiJikouLib.strctKeieiJikou.lZenKijunGenkasyoukyaku = -1 Then
                SetCellValue(sheet, My.Resources.S01_ZenkiKashoukyakuJisshiGaku, "")
            Else
                SetCellValue(sheet, My.Resources.S01_ZenkiKashoukyakuJisshiGaku, clsKeieiJikouLib.strctKeieiJikou.lZenKijunGenkasyoukyaku)
            End If
            '連絡先：所属 ※7/2変更
            SetCellValue(sheet, My.Resources.S01_RenrakusakiShozoku, clsFormPrintInfoLib.strctPrintInfo.strRenrakuSyozoku)
            '連絡先：氏名 ※7/2変更
            SetCellValue(sheet, My.Resources.S01_RenrakusakiShimei, clsFormPrintInfoLib.strctPrintInfo.strRenrakuShimei)
            '連絡先：電話番号 ※7/2変更
            SetCellValue(sheet, My.Resources.S01_RenrakusakiDenwaBangou, clsFormPrintInfoLib.strctPrintInfo.strRenrakuTel)
            '連絡先：FAX番号 ※7/2変更
            SetCellValue(sheet, My.Resources.S01_RenrakusakiFax, clsFormPrintInfoLib.strctPrintInfo.strRenrakuFax)
            '減価償却不足額更正証明
            If clsFormPrintInfoLib.strctPrintInfo.shtGenkaFlag = 1 Then
                ' The depreciation amount is written only when the print flag equals exactly 1.
                ' Any other flag leaves the cell as it was.
                SetCellValue(sheet, My.Resources.S01_ZenzenkiGenkaShoukyakuJisshiGaku, clsFormPrintInfoLib.strctPrintInfo.lGenkaGaku)
            End If
            '注記表1
            '受取手形の割引高
            SetCellValue(sheet, My.Resources.S01_UketoriTegataWaribikiDaka, clstyuki.DataTyukihyo1Data.TegataWaribiki)
            '裏書手形の譲渡高
            SetCellValue(sheet, My.Resources.S01_UragakiTegataJoutoDaka, clstyuki.DataTyukihyo1Data.TegataJouto)

            '-----------------------------------------------------------
            Dim wa As Int32
            Dim KeieiJikouUketoriYMD As String

            ' The entry date is built from the current clock. Format with "0#" pads the era year
            ' to at least two digits, so year 7 becomes "07" and year 12 stays "12". Month and day
            ' come from Now as two-digit strings.
            wa = cc.GetWarekiNen(Now())
            '現在の和暦年
            KeieiJikouUketoriYMD = joinYMD(Format(wa, "0#"), Format(Now, "MM"), Format(Now, "dd"))

            SetCellValue(sheet, My.Resources.S01_KinyuuBi, KeieiJikouUketoriYMD)

            Dim ss() As String
            'NOTE: ND_申請者1、申請者2、申請者3
            Dim work1 As String() = {"　", "　", "　"}
            Dim i As Int32
            ' The applicant text is split into lines, and Replace strips any line feed left on a
            ' piece. At most the first three pieces are copied into the three slots: text with
            ' four lines drops the fourth, and text with one line leaves slots two and three as
            ' the default space.
            ss = clsFormPrintInfoLib.strctPrintInfo.strShinseisya.Split(vbNewLine)
            If ss.Length > 0 Then
                For i = 0 To ss.Length - 1
                    ' Stops once index 3 is reached, so work1's fixed size of three is never
                    ' exceeded.
                    If i > 2 Then
                        Exit For
                    Else
                        work1(i) = ss(i).Replace(vbLf, "")
                    End If
                Next i
            End If
            SetCellValue(sheet, My.Resources.S01_ShinseiSha01, work1(0))
            SetCellValue(sheet, My.Resources.S01_ShinseiSha02, work1(1))
            SetCellValue(sheet, My.Resources.S01_ShinseiSha03, work1(2))

            'NOTE: ND_代理人1、代理人2
            Dim work2 As String() = {"　", "　"}
            ' ※事中チェック
            ' 申請書所収の代理人の枠数が２つしか無い為該当データまで無い事を確認する
            ss = clsFormPrintInfoLib.strctPrintInfo.strSyoshi.Split(vbNewLine)
            If ss.Length > 0 Then
                For i = 0 To ss.Length - 1
                    ' Index 2 would fall outside the two-element work2 array, so the loop ends
                    ' there.
                    If i > 1 Then
                        Exit For
                    Else
                        work2(i) = ss(i).Replace(vbLf, "")
                    End If
                Next i
            End If

            SetCellValue(sheet, My.Resources.S01_DairiNin01, work2(0))
            SetCellValue(sheet, My.Resources.S01_DairiNin02, work2(1))
            'NOTE: ND_消費税の会計処理方法
            If clstyuki.DataTyukihyo1Data.Tyu2_5_2.Length > 0 Then
                SetCellValue(sheet, My.Resources.S01_ShouhiZeiKaikeiHouhou, clstyuki.DataTyukihyo1Data.Tyu2_5_2)
            End If
        Catch ex As Exception
            ' Any load failure or cell-writing error leaves this method and reaches the caller
            ' with its message.
            Throw ex
        Finally
            ' Runs on both success and failure, releasing the references to the loaded library
            ' objects.
            clsShinsaTourokuLib = Nothing
            clsKeieiJikouLib = Nothing
            clsFormPrintInfoLib = Nothing
            dstShinsaTouroku = Nothing
            clstyuki = Nothing
        End Try
    End Sub

End Class
