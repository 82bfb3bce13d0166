' Fills print-page records for construction-business review forms from the review data held in
' ShinsaData. All methods work on the shared page array PrintDataTate through its current index
' intPageNumberTate. The page-append method advances that index, grows the array, sets the page's
' orientation, form type and report file, and blanks every field before calling the fill step. The
' analysis-application fill writes onto whichever page the index points at when it runs, so a page
' for that form must already have been appended. Each method hands any exception back to its
' caller.
Option Strict Off
Option Explicit On

Imports Shinsa10CalcLib.CalcExecute10
Imports Shinsa10CalcLib.Ruleclass10
Imports Shinsa10ChouhyouLib.ChouhyouStruct
Imports Shinsa10ChouhyouLib.Conv10
Imports Shinsa10ChouhyouLib.CommonChouhyouFunction
Imports Shinsa10ChouhyouLib.DbAccess10
Imports Shinsa10ChouhyouLib.DbTableBunsekiKikanMaster
Imports Shinsa10ChouhyouLib.GetValueItem10
Imports Shinsa10ChouhyouLib.SetValueItem10

Imports CalcShinsa10bKanryouLib

Partial Public Class ChouhyouPrintOut
    '審査データ
    '印刷データ

    ''' <summary>
    ''' Fills the management-status analysis application on the current page. Nothing is written
    ''' unless the analysis record exists (ShinsaCode &gt; 0). Any exception is passed on to the
    ''' caller.
    ''' </summary>
    Private Sub SetData経営状況分析申請書()
        Dim Cls経営状況分析申請書 As New Cls経営状況分析申請書
        Try
            Dim ret As Boolean
            ret = True
            Dim str申請者 As String = ""
            Dim str大臣Kyoku As String = ""
            Dim str知事Kyoku As String = ""
            Dim str許可年度 As String = ""
            Dim intIdx As Integer
            ' The fill writes to the page most recently appended, because intPageNumberTate is the
            ' upper bound that the append step leaves behind. If this runs before that page
            ' exists, the index is out of range; if it runs after another page is appended, it
            ' overwrites that page.
            intIdx = intPageNumberTate
            '2022/08/12 606-2 『経営状況分析』欄外の「承認○」は分析機関名を優先的に記載しなければならない　->　追記 start ------------------------------------------------------------------------------------
            If ShinsaData.KeieiKiboJoukyou.ShinsaCode > 0 Then
                '申請日 
                PrintDataTate(intIdx).KeieijoukyouBunsekiShinseisho.TextDate = Set年月日空対応平成付(PrintOutDate)

                '分析機関              
                If Get分析機関Data(Format(ShinsaData.KeieiKiboJoukyou.BunsekiKikan, "000")) = True Then
                    ' Get分析機関Data is given the agency code as three zero-padded digits, so 5
                    ' becomes "005". Only when that lookup returns True are the agency and
                    ' representative names copied from the DbTable分析機関 record it loads. On
                    ' failure, ShinsaKikan keeps its previous value, and the approval sentence
                    ' built at the end starts with that value.
                    PrintDataTate(intIdx).KeieijoukyouBunsekiShinseisho.ShinsaKikan = DbTable分析機関.BunsekikikanName
                    PrintDataTate(intIdx).KeieijoukyouBunsekiShinseisho.Riji = DbTable分析機関.DaihyoName
                End If
                '2022/08/12 606-2『経営状況分析』欄外の「承認○」は分析機関名を優先的に記載しなければならない　->　追記 end --------------------------------------------------------------------------------------

                '申請者名の取得
                Dim arydantai As String()
                ' Only elements 1 through 7 of the returned array are read, one for each applicant
                ' line, and element 0 is ignored. An array shorter than eight elements raises an
                ' index error here, which passes to the caller.
                arydantai = SetShinseishaName()

                PrintDataTate(intIdx).KeieijoukyouBunsekiShinseisho.TextShinseisya1 = arydantai(1)
                PrintDataTate(intIdx).KeieijoukyouBunsekiShinseisho.TextShinseisya2 = arydantai(2)
                PrintDataTate(intIdx).KeieijoukyouBunsekiShinseisho.TextShinseisya3 = arydantai(3)
                PrintDataTate(intIdx).KeieijoukyouBunsekiShinseisho.TextShinseisya4 = arydantai(4)
                PrintDataTate(intIdx).KeieijoukyouBunsekiShinseisho.TextShinseisya5 = arydantai(5)
                PrintDataTate(intIdx).KeieijoukyouBunsekiShinseisho.TextShinseisha6 = arydantai(6)
                PrintDataTate(intIdx).KeieijoukyouBunsekiShinseisho.TextShinseisha7 = arydantai(7)

                '2022/08/16 PG引継20220809-02 start ------------------------------------------------------------------------------------
                PrintDataTate(intIdx).KeieijoukyouBunsekiShinseisho.ShinseiDate = Set分解和暦年月日(ShinsaData.KeieiKiboJoukyou.ShinseiDate)
                '2022/08/16 PG引継20220809-02 end --------------------------------------------------------------------------------------

                If ShinsaData.KeieiKiboJoukyou.DaijinChijiCode > 0 Then
                    ' A positive code is printed in two positions with "0" as the padding
                    ' argument. The minister line is struck with Set消線(14), and the governor name
                    ' is looked up from the code. For a code of zero or below, 0 is printed and
                    ' the governor line is struck instead, so negative codes print the same as
                    ' zero.
                    PrintDataTate(intIdx).KeieijoukyouBunsekiShinseisho.ShinseijiKyokaData.DaiTi_code = cc.ConvNumberToStrAry(ShinsaData.KeieiKiboJoukyou.DaijinChijiCode, 2, "0")
                    PrintDataTate(intIdx).KeieijoukyouBunsekiShinseisho.ShinseijiKyokaData.LineKokudoKoutuuDaijin = Set消線(14)
                    PrintDataTate(intIdx).KeieijoukyouBunsekiShinseisho.ShinseijiKyokaData.Tijimei = Get大臣知事名称(ShinsaData.KeieiKiboJoukyou.DaijinChijiCode)
                Else
                    PrintDataTate(intIdx).KeieijoukyouBunsekiShinseisho.ShinseijiKyokaData.DaiTi_code = cc.ConvNumberToStrAry(0, 2, "0")
                    PrintDataTate(intIdx).KeieijoukyouBunsekiShinseisho.ShinseijiKyokaData.LineTiji = Set消線(4)
                End If

                ' A value of 1 strikes the Toku mark and 2 strikes the Han mark. Any other value
                ' leaves both marks untouched.
                If ShinsaData.KeieiKiboJoukyou.IppanTokusyu = 1 Then
                    PrintDataTate(intIdx).KeieijoukyouBunsekiShinseisho.ShinseijiKyokaData.Toku = Set消線(4)
                ElseIf ShinsaData.KeieiKiboJoukyou.IppanTokusyu = 2 Then
                    PrintDataTate(intIdx).KeieijoukyouBunsekiShinseisho.ShinseijiKyokaData.Han = Set消線(4)
                End If
                ' The license date is first turned into license-year text by Conv許可年To許可年度 and
                ' then spread over two positions. The license number goes through the zero-padding
                ' conversion to six positions, so a short number is filled with leading zeros.
                str許可年度 = Conv許可年To許可年度(ShinsaData.KeieiKiboJoukyou.KyokaDate)
                PrintDataTate(intIdx).KeieijoukyouBunsekiShinseisho.ShinseijiKyokaData.Hantoku = cc.ConvTextToStrAry(str許可年度, 2, True)
                PrintDataTate(intIdx).KeieijoukyouBunsekiShinseisho.ShinseijiKyokaData.Kyoka_no = cc.ConvTextToStrAryMaeZero(ShinsaData.KeieiKiboJoukyou.KyokaBangou, 6)

                PrintDataTate(intIdx).KeieijoukyouBunsekiShinseisho.ShinseijiKyokaData.KyokaDate = Set分解和暦年月日(ShinsaData.KeieiKiboJoukyou.KyokaDate)
                'データがある場合
                If ShinsaData.KeieiKiboJoukyou.ZenDaijinChijiCode > -1 Then

                    ' ZenDaijinChijiCode is -1 when there is no previous license. Both zero and
                    ' positive values enter this block. Inside it, a positive code strikes the
                    ' minister line and fills the governor name. Zero reprints the code as 0 and
                    ' strikes the governor line, mirroring the current-license branch above.
                    PrintDataTate(intIdx).KeieijoukyouBunsekiShinseisho.ZenkaiShinseijiKyokaData.DaiTi_code = cc.ConvNumberToStrAry(ShinsaData.KeieiKiboJoukyou.ZenDaijinChijiCode, 2, "0")
                    If ShinsaData.KeieiKiboJoukyou.ZenIppanTokusyu = 1 Then
                        PrintDataTate(intIdx).KeieijoukyouBunsekiShinseisho.ZenkaiShinseijiKyokaData.Toku = Set消線(4)
                    ElseIf ShinsaData.KeieiKiboJoukyou.ZenIppanTokusyu = 2 Then
                        PrintDataTate(intIdx).KeieijoukyouBunsekiShinseisho.ZenkaiShinseijiKyokaData.Han = Set消線(4)
                    End If

                    If ShinsaData.KeieiKiboJoukyou.ZenDaijinChijiCode > 0 Then
                        PrintDataTate(intIdx).KeieijoukyouBunsekiShinseisho.ZenkaiShinseijiKyokaData.LineKokudoKoutuuDaijin = Set消線(14)
                        PrintDataTate(intIdx).KeieijoukyouBunsekiShinseisho.ZenkaiShinseijiKyokaData.Tijimei = Get大臣知事名称(ShinsaData.KeieiKiboJoukyou.ZenDaijinChijiCode)
                    End If

                    If ShinsaData.KeieiKiboJoukyou.ZenDaijinChijiCode = 0 Then
                        PrintDataTate(intIdx).KeieijoukyouBunsekiShinseisho.ZenkaiShinseijiKyokaData.DaiTi_code = cc.ConvNumberToStrAry(0, 2, "0")
                        PrintDataTate(intIdx).KeieijoukyouBunsekiShinseisho.ZenkaiShinseijiKyokaData.LineTiji = Set消線(4)
                    End If

                    str許可年度 = Conv許可年To許可年度(ShinsaData.KeieiKiboJoukyou.ZenKyokaDate)
                    PrintDataTate(intIdx).KeieijoukyouBunsekiShinseisho.ZenkaiShinseijiKyokaData.Hantoku = cc.ConvTextToStrAry(str許可年度, 2, True)
                    ' Unlike the current license number, the previous number goes through
                    ' ConvTextToStrAry with True rather than the zero-padding conversion. Its
                    ' six-position layout therefore follows that function's rule.
                    PrintDataTate(intIdx).KeieijoukyouBunsekiShinseisho.ZenkaiShinseijiKyokaData.Kyoka_no = cc.ConvTextToStrAry(ShinsaData.KeieiKiboJoukyou.ZenKyokaBangou, 6, True)
                    PrintDataTate(intIdx).KeieijoukyouBunsekiShinseisho.ZenkaiShinseijiKyokaData.KyokaDate = Set分解和暦年月日(ShinsaData.KeieiKiboJoukyou.ZenKyokaDate)


                End If

                '2022/08/16 PG引継20220809-02 start ------------------------------------------------------------------------------------
                PrintDataTate(intIdx).KeieijoukyouBunsekiShinseisho.KijunDate = Set分解和暦年月日(ShinsaData.KeieiKiboJoukyou.ShinseiKijunDate)
                ' The first processing category is printed even when it is 0, giving two
                ' zero-padded digits. The second is printed only when positive. A negative first
                ' category leaves that field as the blank set by the page-append step.
                If ShinsaData.KeieiKiboJoukyou.SyoriKubun1 >= 0 Then
                    PrintDataTate(intIdx).KeieijoukyouBunsekiShinseisho.ShinsaTaishoujigyouNendo.Kubun1 = cc.ConvTextToStrAryMaeZero(ShinsaData.KeieiKiboJoukyou.SyoriKubun1, 2)
                End If
                If ShinsaData.KeieiKiboJoukyou.SyoriKubun2 > 0 Then
                    PrintDataTate(intIdx).KeieijoukyouBunsekiShinseisho.ShinsaTaishoujigyouNendo.Kubun2 = cc.ConvTextToStrAryMaeZero(ShinsaData.KeieiKiboJoukyou.SyoriKubun2, 2)
                End If
                ' The start and end dates of the target fiscal year are written whether or not the
                ' categories above were printed. The same category and date rules repeat below for
                ' the previous and the second-previous years.
                PrintDataTate(intIdx).KeieijoukyouBunsekiShinseisho.ShinsaTaishoujigyouNendo.Date1 = Set分解和暦年月日(ShinsaData.KeieiKiboJoukyou.KaishiDate)
                PrintDataTate(intIdx).KeieijoukyouBunsekiShinseisho.ShinsaTaishoujigyouNendo.Date2 = Set分解和暦年月日(ShinsaData.KeieiKiboJoukyou.SyuuryouDate)

                If ShinsaData.KeieiKiboJoukyou.ZenSyoriKubun1 >= 0 Then
                    PrintDataTate(intIdx).KeieijoukyouBunsekiShinseisho.ZenShinsaTaishoujigyouNendo.Kubun1 = cc.ConvTextToStrAryMaeZero(ShinsaData.KeieiKiboJoukyou.ZenSyoriKubun1, 2)
                End If
                If ShinsaData.KeieiKiboJoukyou.ZenSyoriKubun2 > 0 Then
                    PrintDataTate(intIdx).KeieijoukyouBunsekiShinseisho.ZenShinsaTaishoujigyouNendo.Kubun2 = cc.ConvTextToStrAryMaeZero(ShinsaData.KeieiKiboJoukyou.ZenSyoriKubun2, 2)
                End If
                PrintDataTate(intIdx).KeieijoukyouBunsekiShinseisho.ZenShinsaTaishoujigyouNendo.Date1 = Set分解和暦年月日(ShinsaData.KeieiKiboJoukyou.ZenKaishiDate)
                PrintDataTate(intIdx).KeieijoukyouBunsekiShinseisho.ZenShinsaTaishoujigyouNendo.Date2 = Set分解和暦年月日(ShinsaData.KeieiKiboJoukyou.ZenSyuuryouDate)

                If ShinsaData.KeieiKiboJoukyou.ZenzenSyoriKubun1 >= 0 Then
                    PrintDataTate(intIdx).KeieijoukyouBunsekiShinseisho.ZenZenShinsaTaishoujigyouNendo.Kubun1 = cc.ConvTextToStrAryMaeZero(ShinsaData.KeieiKiboJoukyou.ZenzenSyoriKubun1, 2)
                End If
                If ShinsaData.KeieiKiboJoukyou.ZenzenSyoriKubun2 > 0 Then
                    PrintDataTate(intIdx).KeieijoukyouBunsekiShinseisho.ZenZenShinsaTaishoujigyouNendo.Kubun2 = cc.ConvTextToStrAryMaeZero(ShinsaData.KeieiKiboJoukyou.ZenzenSyoriKubun2, 2)
                End If
                PrintDataTate(intIdx).KeieijoukyouBunsekiShinseisho.ZenZenShinsaTaishoujigyouNendo.Date1 = Set分解和暦年月日(ShinsaData.KeieiKiboJoukyou.ZenzenKaishiDate)
                PrintDataTate(intIdx).KeieijoukyouBunsekiShinseisho.ZenZenShinsaTaishoujigyouNendo.Date2 = Set分解和暦年月日(ShinsaData.KeieiKiboJoukyou.ZenzenSyuuryouDate)

                ' The corporate/individual flag and the two checkbox flags that follow are each
                ' stored as their number's text, and only when positive. A value of zero or less
                ' leaves the field blank.
                If ShinsaData.KeieiKiboJoukyou.HoujinKojin > 0 Then
                    PrintDataTate(intIdx).KeieijoukyouBunsekiShinseisho.HoujinKojin = ShinsaData.KeieiKiboJoukyou.HoujinKojin.ToString()
                End If
                '②複数の事業年度の決算を統合して申請する場合
                If ShinsaData.KeieiKiboJoukyou.ZenShinseiUmu > 0 Then
                    PrintDataTate(intIdx).KeieijoukyouBunsekiShinseisho.ZenShinseiUmu = ShinsaData.KeieiKiboJoukyou.ZenShinseiUmu.ToString()
                End If
                '③単体及び連結の決算を同時に申請する場合
                If ShinsaData.KeieiKiboJoukyou.TandokuRenketu > 0 Then
                    PrintDataTate(intIdx).KeieijoukyouBunsekiShinseisho.TandokuRenketu = ShinsaData.KeieiKiboJoukyou.TandokuRenketu.ToString()
                End If

                ' Every value is split into the fixed number of positions its printed boxes hold:
                ' 40 for trade names and address, 20 for the kana name and 10 for the name. Family
                ' and given names are joined with a full-width space before splitting. These sizes
                ' match the blanks the page-append step lays out for the same fields.
                PrintDataTate(intIdx).KeieijoukyouBunsekiShinseisho.SyougouKana = cc.ConvTextToStrAry(ShinsaData.KeieiKiboJoukyou.Syougou_kana, 40, False)
                PrintDataTate(intIdx).KeieijoukyouBunsekiShinseisho.Syougou = cc.ConvTextToStrAry(ShinsaData.KeieiKiboJoukyou.Syougou, 40, False)
                PrintDataTate(intIdx).KeieijoukyouBunsekiShinseisho.ShimeiKana = cc.ConvTextToStrAry(ShinsaData.KeieiKiboJoukyou.DaihyouSei_kana + "　" + ShinsaData.KeieiKiboJoukyou.DaihyouMei_kana, 20, False)
                PrintDataTate(intIdx).KeieijoukyouBunsekiShinseisho.Shimei = cc.ConvTextToStrAry(ShinsaData.KeieiKiboJoukyou.DaihyouSei + "　" + ShinsaData.KeieiKiboJoukyou.DaihyouMei, 10, False)
                ' The city code is zero-padded to five positions. Hyphens are stripped from the
                ' postal code so that, for example, "123-4567" becomes "1234567" and fills exactly
                ' seven boxes.
                PrintDataTate(intIdx).KeieijoukyouBunsekiShinseisho.SyozaiCode = cc.ConvTextToStrAryMaeZero(ShinsaData.KeieiKiboJoukyou.CityCode, 5)
                PrintDataTate(intIdx).KeieijoukyouBunsekiShinseisho.Syozai = cc.ConvTextToStrAry(ShinsaData.KeieiKiboJoukyou.Address, 40, False)
                PrintDataTate(intIdx).KeieijoukyouBunsekiShinseisho.Yuubin = cc.ConvTextToStrAry(ShinsaData.KeieiKiboJoukyou.PostCode.Replace("-", ""), 7, False)
                PrintDataTate(intIdx).KeieijoukyouBunsekiShinseisho.Tel = cc.ConvTextToStrAry(ShinsaData.KeieiKiboJoukyou.Tel, 13, False)

                ' Depreciation amounts for the base period and the previous period are each spread
                ' over ten positions, with an empty padding argument.
                PrintDataTate(intIdx).KeieijoukyouBunsekiShinseisho.GenkaSyoukyaku = cc.ConvNumberToStrAry(ShinsaData.KeieiKiboJoukyou.KijunGenkasyoukyaku, 10, "")
                PrintDataTate(intIdx).KeieijoukyouBunsekiShinseisho.ZenGenkaSyoukyaku = cc.ConvNumberToStrAry(ShinsaData.KeieiKiboJoukyou.ZenKijunGenkasyoukyaku, 10, "")

                '変更年月日情報
                PrintDataTate(intIdx).KeieijoukyouBunsekiShinseisho.Bikou = cc.ConvTextToStrAry(ShinsaData.KeieiKiboJoukyou.Bikou, 8, False)

                '連絡先
                If ShinsaData.FormPrintInfo.ShinsaCode > 0 Then
                    ' Contact details, the depreciation note and the scrivener field are copied
                    ' only when the form-print record exists, meaning its own ShinsaCode is
                    ' positive. Otherwise those fields keep their earlier values.
                    PrintDataTate(intIdx).KeieijoukyouBunsekiShinseisho.RenrakusakiSyozoku = ShinsaData.FormPrintInfo.RenrakuSyozoku
                    PrintDataTate(intIdx).KeieijoukyouBunsekiShinseisho.RenrakusakiShimei = ShinsaData.FormPrintInfo.RenrakuShimei
                    PrintDataTate(intIdx).KeieijoukyouBunsekiShinseisho.RenrakusakiTel = ShinsaData.FormPrintInfo.RenrakuTel
                    PrintDataTate(intIdx).KeieijoukyouBunsekiShinseisho.RenrakusakiFax = ShinsaData.FormPrintInfo.RenrakuFax

                    '減価償却実施状況
                    If ShinsaData.FormPrintInfo.GenkaFlag = 1 Then
                        ' "#,##0" adds thousands separators and always prints at least one digit.
                        ' For example, GenkaGaku 12345 prints as "前々期減価償却実施額  12,345千円", and 0
                        ' prints as "…  0千円".
                        PrintDataTate(intIdx).KeieijoukyouBunsekiShinseisho.ZenZenGenka = "前々期減価償却実施額  " + Format(ShinsaData.FormPrintInfo.GenkaGaku, "#,##0") + "千円"
                    End If

                    '行政書士
                    PrintDataTate(intIdx).KeieijoukyouBunsekiShinseisho.GyouseiSyoshi = ShinsaData.FormPrintInfo.Syoshi
                End If

                ' The approval sentence is prefixed with the agency name set from the agency
                ' lookup, so the analysis agency's name appears first. This line must stay after
                ' that lookup, or the sentence would carry a stale or empty name.
                PrintDataTate(intIdx).KeieijoukyouBunsekiShinseisho.Syounin = PrintDataTate(intIdx).KeieijoukyouBunsekiShinseisho.ShinsaKikan + "経営状況分析業務委託契約約款を承認のうえ申請します。"
                '2022/08/16 PG引継20220809-02 end --------------------------------------------------------------------------------------
            End If

        Catch ex As Exception
            '処理終了
            Throw ex
        Finally
            Cls経営状況分析申請書 = Nothing
        End Try

    End Sub


    ''' <summary>
    ''' 国土交通省版経営状況分析申請書データの取得
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub GetData国土交通省版_経営状況分析申請書()
        Dim ChouhyouStruct As New ChouhyouStruct
        Try


        Catch ex As Exception
            Throw ex

        Finally
            ChouhyouStruct = Nothing
        End Try
    End Sub

    '経営規模等評価申請書1
    Private Sub GetData経営規模等評価申請書1()
        ' Appends one portrait page for the business-scale evaluation application and leaves it
        ' blank for the fill step. Errors propagate to the caller, as in the analysis application
        ' fill.
        Const NEXT_PAGE As Integer = 1                              'ページのカウンタ

        ' This instance supplies the report file name for the form type and the cleared license
        ' and date structures used below.
        Dim ClsKeikakuteyoushinseisho As New Cls経営規模等評価申請書1
        Try

            '次用のワークをセット(デフォルトは　tate)
            intPageNumberTate = intPageNumberTate + NEXT_PAGE
            ' The index is bumped first and then used as the new upper bound. Preserve keeps every
            ' earlier page, and the array gains exactly one slot. For example, an index of 2
            ' becomes 3, and the array now spans 0 to 3.
            ReDim Preserve PrintDataTate(intPageNumberTate)

            '用紙の向き
            PrintDataTate(intPageNumberTate).Landscape = PORTRAIT

            ' The form type must be set before the report file name, because the name is looked up
            ' from the type just stored.
            PrintDataTate(intPageNumberTate).IntChouhyouType = ChouhyouStruct.ChouhyouType.C_KeieikiboHyoukaShinseisho1
            PrintDataTate(intPageNumberTate).ReportFileName = ClsKeikakuteyoushinseisho.GetChouhyouTypeToReportFileName(PrintDataTate(intPageNumberTate).IntChouhyouType)

            ' Every field is reset to an empty string, or to an empty array of the size the layout
            ' expects. This way the page holds correctly sized arrays even for fields the fill
            ' step never writes. The comment listing 2, 3, 5 and 8 is the existing note on the
            ' date field.
            With PrintDataTate(intPageNumberTate).KeieikiboHyoukaShinseisho1
                .TextDate = ""          '2,3,5,8
                .Keshi1_1 = ""
                .Keshi1_2 = ""
                .Keshi1_3 = ""
                .Keshi2_1 = ""
                .Keshi2_2 = ""
                .Keshi2_3 = ""
                .Keshi3_1 = ""
                .Keshi3_2 = ""
                .Keshi3_3 = ""
                .Chihokyoku = ""
                .Hokkaidokyoku = ""
                .Todouhuken = ""
                .Shinseisya = ""
                .DairininTitle = ""
                .Dairinin = ""
                .DairininIn = ""
                ' License blocks and the base date are reset through the form class's own Clear
                ' methods rather than field by field. This gives their nested parts the same empty
                ' state each time a page is appended.
                .ShinseijiKyokaData = ClsKeikakuteyoushinseisho.Clear審査許可データ()
                .ZenkaiShinseijiKyokaData = ClsKeikakuteyoushinseisho.Clear審査許可データ()
                .KijunDate = ClsKeikakuteyoushinseisho.Clear年月日()
                .Kubun = ""
                .Syori_kubun1 = cc.ConvTextToStrAry("", 2, False)
                .Syori_kubun2 = cc.ConvTextToStrAry("", 2, False)
                .Shihon = cc.ConvTextToStrAry("", 10, False)
                .HoujinKojin = "" '1法人 2個人
                .SyougouKana = cc.ConvTextToStrAry("", 40, False)
                .Syougou = cc.ConvTextToStrAry("", 40, False)
                .ShimeiKana = cc.ConvTextToStrAry("", 20, False)
                .Shimei = cc.ConvTextToStrAry("", 10, False)
                .SyozaiCode = cc.ConvTextToStrAry("", 5, False)
                .Syozai = cc.ConvTextToStrAry("", 40, False)
                .Yuubin = cc.ConvTextToStrAry("", 7, False)
                .Tel = cc.ConvTextToStrAry("", 13, False)
                .Kyoka_kensetu = cc.ConvTextToStrAry("", 29, False)
                .Hyouka_kensetu = cc.ConvTextToStrAry("", 29, False)
                .HoujinBangou = cc.ConvTextToStrAry("", 13, False)
            End With

            ' The fill runs only after blanking, so any field it leaves alone prints empty.
            ' Because intPageNumberTate now points at the page just appended, the fill writes onto
            ' that page.
            SetData経営規模等評価申請書1()

        Catch ex As Exception
            Throw ex
        Finally
            '解放
            ClsKeikakuteyoushinseisho = Nothing
        End Try
    End Sub


End Class
