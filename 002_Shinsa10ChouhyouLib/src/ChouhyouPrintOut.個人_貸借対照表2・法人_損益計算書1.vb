' Builds the print data for two portrait report pages: the individual balance sheet page 2, which
' covers liabilities and capital, and the corporate income statement page 1. Each value is read
' from a section of ShinsaData, and that section is used only when its ShinsaCode is greater than
' zero. Amounts are turned into display strings through KanmaNum and written into the
' PrintDataTate element selected by intPageNumberTate. GetData法人_損益計算書1 appends a new page, sets
' its type and report file, blanks every field, and then calls SetData法人_損益計算書1 to fill the
' fields. SetData個人_貸借対照表2 allocates no page of its own, so the caller must already have created
' and typed the current page. Signed profit or loss figures are printed as an absolute amount,
' with a separate label chosen by the sign.
Option Explicit On

Imports System.Data.SqlClient
Imports Shinsa16CalcLib

Partial Public Class ChouhyouPrintOut

#Region "変数定義"

#Region "印刷ﾃﾞｰﾀ作成関連"
#End Region
#End Region


#Region "「個人 貸借対照表２」印刷ﾃﾞｰﾀ設定"

    ''' <summary>
    ''' 「個人 貸借対照表２」印刷データの設定をする(個人)
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetData個人_貸借対照表2()

        Const ThisModuleName As String = "SetData個人_貸借対照表2"    'エラーメッセージ用

        Dim stcLocal As New ChouhyouStruct
        Try

            ' This method writes into whatever page intPageNumberTate currently points at, with no
            ' ReDim of its own. The element must already exist, because an index past the array
            ' bound throws and the exception goes on to the caller.
            With PrintDataTate(intPageNumberTate)

                With .KojinTaishakuTaishouHyou2
                    '貸借対照表用データ
                    If ShinsaData.KojinTaisyakuHusaiJunshisan.ShinsaCode > 0 Then

                        ' Each amount becomes a display string through KanmaNum, and the second
                        ' argument is True at every call in this file. The source value is passed
                        ' as it is, so a negative amount reaches KanmaNum with its sign.
                        .ShiharaiTegata = KanmaNum(ShinsaData.KojinTaisyakuHusaiJunshisan.ShiharaiTegata, True)                 '支払手形（Cx5	０）
                        .KoujiMibarai = KanmaNum(ShinsaData.KojinTaisyakuHusaiJunshisan.KoujiMibarai, True)                     '工事未払金（Cx5	０）
                        .Kariire = KanmaNum(ShinsaData.KojinTaisyakuHusaiJunshisan.Kariire, True)                               '借入金（Cx5	６・７）
                        .Kaikakekin = KanmaNum(ShinsaData.KojinTaisyakuHusaiJunshisan.KaikakeKin, True)                         '買掛金（Cx5	７）
                        .MibaraiShouhizei = KanmaNum(ShinsaData.KojinTaisyakuHusaiJunshisan.MibaraiShouhizei, True)             '未払消費税（Cx5	７ 別掲）
                        .MibaraiHiyou = KanmaNum(ShinsaData.KojinTaisyakuHusaiJunshisan.MibaraiHiyou, True)                     '未払費用（Cx5	７ 別掲）
                        .Mibaraikin = KanmaNum(ShinsaData.KojinTaisyakuHusaiJunshisan.Mibaraikin, True)                         '未払金（Cx5	７ 別掲）
                        .MiseiUkeire = KanmaNum(ShinsaData.KojinTaisyakuHusaiJunshisan.MiseiUkeire, True)                       '未成工事受入金（Cx5	８）
                        .Azukari = KanmaNum(ShinsaData.KojinTaisyakuHusaiJunshisan.Azukari, True)                               '預り金（Cx5	８ 別掲）
                        ' The allowance name is a label, not an amount, so it is copied as text
                        ' with no KanmaNum formatting. Its amount is set on the next line.
                        .HikiatekinMei = ShinsaData.KojinTaisyakuHusaiJunshisan.HikiatekinMei                                   '引当金（項目名）（Cx5	９	）
                        .Hikiatekin = KanmaNum(ShinsaData.KojinTaisyakuHusaiJunshisan.Hikiatekin, True)                         '引当金（重複しない金額打ち込み）（Cx5	１０	）
                        ' Ten free-text item names for the other current liabilities are copied
                        ' verbatim. Each name lines up by its index with the Ryuudou_Hu_GakuN
                        ' amount of the same number below, so names and amounts must be changed in
                        ' pairs.
                        .Ryuudou_Hu_Kamoku1 = ShinsaData.KojinTaisyakuHusaiJunshisan.Ryuudou_Kamoku1                            '流動負債その他（例３	項目名・日本語テキストｵﾝﾘｰ）
                        .Ryuudou_Hu_Kamoku2 = ShinsaData.KojinTaisyakuHusaiJunshisan.Ryuudou_Kamoku2                            '流動負債その他（例３	項目名・日本語テキストｵﾝﾘｰ）
                        .Ryuudou_Hu_Kamoku3 = ShinsaData.KojinTaisyakuHusaiJunshisan.Ryuudou_Kamoku3                            '流動負債その他（例３	項目名・日本語テキストｵﾝﾘｰ）
                        .Ryuudou_Hu_Kamoku4 = ShinsaData.KojinTaisyakuHusaiJunshisan.Ryuudou_Kamoku4                            '流動負債その他（例３	項目名・日本語テキストｵﾝﾘｰ）
                        .Ryuudou_Hu_Kamoku5 = ShinsaData.KojinTaisyakuHusaiJunshisan.Ryuudou_Kamoku5                            '流動負債その他（例３	項目名・日本語テキストｵﾝﾘｰ）
                        .Ryuudou_Hu_Kamoku6 = ShinsaData.KojinTaisyakuHusaiJunshisan.Ryuudou_Kamoku6                            '流動負債その他（例３	項目名・日本語テキストｵﾝﾘｰ）
                        .Ryuudou_Hu_Kamoku7 = ShinsaData.KojinTaisyakuHusaiJunshisan.Ryuudou_Kamoku7                            '流動負債その他（例３	項目名・日本語テキストｵﾝﾘｰ）
                        .Ryuudou_Hu_Kamoku8 = ShinsaData.KojinTaisyakuHusaiJunshisan.Ryuudou_Kamoku8                            '流動負債その他（例３	項目名・日本語テキストｵﾝﾘｰ）
                        .Ryuudou_Hu_Kamoku9 = ShinsaData.KojinTaisyakuHusaiJunshisan.Ryuudou_Kamoku9                            '流動負債その他（例３	項目名・日本語テキストｵﾝﾘｰ）
                        .Ryuudou_Hu_Kamoku10 = ShinsaData.KojinTaisyakuHusaiJunshisan.Ryuudou_Kamoku10                          '流動負債その他（例３	項目名・日本語テキストｵﾝﾘｰ）

                        ' These are the amounts for the ten named current-liability rows, with the
                        ' same index as the names above. A row whose name is empty still gets its
                        ' amount formatted, because nothing here checks the name.
                        .Ryuudou_Hu_Gaku1 = KanmaNum(ShinsaData.KojinTaisyakuHusaiJunshisan.Ryuudou_Gaku1, True)                '流動負債その他（例３	金額・日本語テキストｵﾝﾘｰ）
                        .Ryuudou_Hu_Gaku2 = KanmaNum(ShinsaData.KojinTaisyakuHusaiJunshisan.Ryuudou_Gaku2, True)                '流動負債その他（例３	金額・日本語テキストｵﾝﾘｰ）
                        .Ryuudou_Hu_Gaku3 = KanmaNum(ShinsaData.KojinTaisyakuHusaiJunshisan.Ryuudou_Gaku3, True)                '流動負債その他（例３	金額・日本語テキストｵﾝﾘｰ）
                        .Ryuudou_Hu_Gaku4 = KanmaNum(ShinsaData.KojinTaisyakuHusaiJunshisan.Ryuudou_Gaku4, True)                '流動負債その他（例３	金額・日本語テキストｵﾝﾘｰ）
                        .Ryuudou_Hu_Gaku5 = KanmaNum(ShinsaData.KojinTaisyakuHusaiJunshisan.Ryuudou_Gaku5, True)                '流動負債その他（例３	金額・日本語テキストｵﾝﾘｰ）
                        .Ryuudou_Hu_Gaku6 = KanmaNum(ShinsaData.KojinTaisyakuHusaiJunshisan.Ryuudou_Gaku6, True)                '流動負債その他（例３	金額・日本語テキストｵﾝﾘｰ）
                        .Ryuudou_Hu_Gaku7 = KanmaNum(ShinsaData.KojinTaisyakuHusaiJunshisan.Ryuudou_Gaku7, True)                '流動負債その他（例３	金額・日本語テキストｵﾝﾘｰ）
                        .Ryuudou_Hu_Gaku8 = KanmaNum(ShinsaData.KojinTaisyakuHusaiJunshisan.Ryuudou_Gaku8, True)                '流動負債その他（例３	金額・日本語テキストｵﾝﾘｰ）
                        .Ryuudou_Hu_Gaku9 = KanmaNum(ShinsaData.KojinTaisyakuHusaiJunshisan.Ryuudou_Gaku9, True)                '流動負債その他（例３	金額・日本語テキストｵﾝﾘｰ）
                        .Ryuudou_Hu_Gaku10 = KanmaNum(ShinsaData.KojinTaisyakuHusaiJunshisan.Ryuudou_Gaku10, True)              '流動負債その他（例３	金額・日本語テキストｵﾝﾘｰ）
                        ' The leftover current-liability amount is set apart from the numbered
                        ' rows. It is formatted the same way but has no matching name field.
                        .Ryuudou_Hu_Sonota = KanmaNum(ShinsaData.KojinTaisyakuHusaiJunshisan.Ryuudou_Sonota, True)              '流動負債その他（１０以降その他	半角数字打ち込み）（Cx5	１４	）
                        ' The subtotal is copied from the stored value and is not summed from the
                        ' rows above. If the stored data is inconsistent, the printed total can
                        ' differ from the sum of the printed rows.
                        .RyuudouHusai = KanmaNum(ShinsaData.KojinTaisyakuHusaiJunshisan.RyuudouHusai, True)                     '流動負債計（Cx5	１５	）
                        .TyoukiKariire = KanmaNum(ShinsaData.KojinTaisyakuHusaiJunshisan.TyoukiKariire, True)                   '長期借入金（Cx5	１９	）
                        ' Five name fields for the other fixed liabilities follow the same scheme
                        ' as the current ones, only with five slots. They pair by index with
                        ' Kotei_Gaku1 to Kotei_Gaku5.
                        .Kotei_Kamoku1 = ShinsaData.KojinTaisyakuHusaiJunshisan.Kotei_Kamoku1                                   '固定負債その他（例３	項目名・日本語テキストｵﾝﾘｰ）
                        .Kotei_Kamoku2 = ShinsaData.KojinTaisyakuHusaiJunshisan.Kotei_Kamoku2                                   '固定負債その他（例３	項目名・日本語テキストｵﾝﾘｰ）
                        .Kotei_Kamoku3 = ShinsaData.KojinTaisyakuHusaiJunshisan.Kotei_Kamoku3                                   '固定負債その他（例３	項目名・日本語テキストｵﾝﾘｰ）
                        .Kotei_Kamoku4 = ShinsaData.KojinTaisyakuHusaiJunshisan.Kotei_Kamoku4                                   '固定負債その他（例３	項目名・日本語テキストｵﾝﾘｰ）
                        .Kotei_Kamoku5 = ShinsaData.KojinTaisyakuHusaiJunshisan.Kotei_Kamoku5                                   '固定負債その他（例３	項目名・日本語テキストｵﾝﾘｰ）
                        .Kotei_Gaku1 = KanmaNum(ShinsaData.KojinTaisyakuHusaiJunshisan.Kotei_Gaku1, True)                       '固定負債その他（例3	金額・日本語テキストｵﾝﾘｰ）
                        .Kotei_Gaku2 = KanmaNum(ShinsaData.KojinTaisyakuHusaiJunshisan.Kotei_Gaku2, True)                       '固定負債その他（例3	金額・日本語テキストｵﾝﾘｰ）
                        .Kotei_Gaku3 = KanmaNum(ShinsaData.KojinTaisyakuHusaiJunshisan.Kotei_Gaku3, True)                       '固定負債その他（例3	金額・日本語テキストｵﾝﾘｰ）
                        .Kotei_Gaku4 = KanmaNum(ShinsaData.KojinTaisyakuHusaiJunshisan.Kotei_Gaku4, True)                       '固定負債その他（例3	金額・日本語テキストｵﾝﾘｰ）
                        .Kotei_Gaku5 = KanmaNum(ShinsaData.KojinTaisyakuHusaiJunshisan.Kotei_Gaku5, True)                       '固定負債その他（例3	金額・日本語テキストｵﾝﾘｰ）
                        ' The remainder beyond the five named fixed-liability rows works like
                        ' Ryuudou_Hu_Sonota.
                        .Kotei_Sonota = KanmaNum(ShinsaData.KojinTaisyakuHusaiJunshisan.Kotei_Sonota, True)                     '固定負債その他（６以降その他	半角数字打ち込み）（Cx5	２３	）
                        ' The fixed-liability subtotal and the total liabilities on the next line
                        ' are stored figures, not sums made here.
                        .KoteiHusai = KanmaNum(ShinsaData.KojinTaisyakuHusaiJunshisan.KoteiHusai, True)                         '固定負債計（Cx5	２４	）
                        .Husai = KanmaNum(ShinsaData.KojinTaisyakuHusaiJunshisan.Husai, True)                                   '負債合計（Cx5	２５	）
                        .KisyuShihon = KanmaNum(ShinsaData.KojinTaisyakuHusaiJunshisan.KisyuShihon, True)                       '資本金（Cx5	２６	）
                        .KariKanjou = KanmaNum(ShinsaData.KojinTaisyakuHusaiJunshisan.KariKanjou, True)                         '指標取得の０５２・０５３の	　合計（(l）仮勘定　　／・２６	
                        '指標取得のものから	　）（Cx5	３１	）
                        .KashiKanjou = KanmaNum(ShinsaData.KojinTaisyakuHusaiJunshisan.KashiKanjou, True)                       '指標取得の０５６の４	（(1)仮勘定	／・３２	）（Cx5	３２	）
                        ' Rieki and JunShisan are formatted with their sign kept. There is no
                        ' Math.Abs and no profit or loss label, unlike the income statement below,
                        ' so a loss reaches KanmaNum as a negative value.
                        .Rieki = KanmaNum(ShinsaData.KojinTaisyakuHusaiJunshisan.Rieki, True)                                   '（Cx5	３３	）
                        .JunShisan = KanmaNum(ShinsaData.KojinTaisyakuHusaiJunshisan.JunShisan, True)                           '（Cx5	３４	）
                        ' The grand total of liabilities and net assets is copied from the stored
                        ' figure, like the other totals in this block.
                        .HusaiJunshisan = KanmaNum(ShinsaData.KojinTaisyakuHusaiJunshisan.HusaiJunshisan, True)                 '負債純資産合計（Cx5	３５	）

                    End If

                    ' The note text comes from a separate section with its own gate. It is set
                    ' even when the balance-sheet section above was skipped, and skipped even when
                    ' the balance-sheet data is present.
                    If ShinsaData.Tyukihyo1.ShinsaCode > 0 Then
                        .ChuukiText = ShinsaData.Tyukihyo1.Tyu2_5_2
                    End If

                End With

            End With

        Catch ex As Exception
            ' Any exception is rethrown to the caller. This method does not log it or recover from
            ' it, and it leaves any fields it already wrote in place.
            Throw ex
        Finally
            stcLocal = Nothing
        End Try

    End Sub
#End Region


#Region "「法人 損益計算書１」印刷ﾃﾞｰﾀ取得"
    ''' <summary>
    ''' 「法人 損益計算書１」印刷データの取得
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub GetData法人_損益計算書1()

        Const ThisModuleName As String = "GetData法人_損益計算書1"         'エラーメッセージ用

        Dim stcLocal As New ChouhyouStruct
        Try
            'ページ番号のプラス
            intPageNumberTate += 1
            ' The page counter is raised first, so that ReDim Preserve then grows the array to
            ' include the new index and keeps the earlier pages. For example, a counter of 2
            ' becomes 3, the array is resized to indices 0 through 3, and the new page is element
            ' 3.
            ReDim Preserve PrintDataTate(intPageNumberTate)

            'A4縦印刷
            PrintDataTate(intPageNumberTate).Landscape = False
            'フォーマット種別
            PrintDataTate(intPageNumberTate).IntChouhyouType = ChouhyouStruct.ChouhyouType.C_HoujinSonekiKeisansho1
            ' The report file name is derived from IntChouhyouType, so the type must be set on the
            ' line before. Swapping the two lines would look up the file name of the element's
            ' previous type value.
            PrintDataTate(intPageNumberTate).ReportFileName = stcLocal.GetChouhyouTypeToReportFileName(PrintDataTate(intPageNumberTate).IntChouhyouType)

            ' Every field is first set to an empty string. Then, when SetData法人_損益計算書1 skips a
            ' section because its ShinsaCode is not positive, those fields print blank rather than
            ' staying unset on the newly added page.
            With PrintDataTate(intPageNumberTate)
                '損益計算書
                .HoujinSonekiKeisansho1.KaishiDate = ""                         '業務開始年月日
                .HoujinSonekiKeisansho1.SyuuryouDate = ""                       '業務終了年月日
                .HoujinSonekiKeisansho1.Kaisyamei = ""                          '会社名称
                .HoujinSonekiKeisansho1.KanseiKouji = ""                        '完成工事高
                .HoujinSonekiKeisansho1.KengyouUriage = ""                      '兼業事業売上高
                .HoujinSonekiKeisansho1.Uriagedaka = ""                         '売上高
                .HoujinSonekiKeisansho1.KanseiKoujiGenka = ""                   '完成工事原価
                .HoujinSonekiKeisansho1.KengyouUriageGenka = ""                 '兼業事業売上原価
                .HoujinSonekiKeisansho1.UriageGenka = ""                        '売上原価
                ' SouUriage, SouKanseiKouji and SouKengyouJigyou hold label text (profit or loss
                ' wording). The matching amounts are in UriageSouRiekiSon, KanseiSouRiekiSon and
                ' KengyouSouRiekiSon below.
                .HoujinSonekiKeisansho1.SouUriage = ""                          '売上総利益（或は売上総損失）・１３	
                .HoujinSonekiKeisansho1.SouKanseiKouji = ""                     '完成工事総利益（又は完成工事総損失）・１４	
                .HoujinSonekiKeisansho1.SouKengyouJigyou = ""                   '兼業事業総利益（又は兼業事業総損失）・１５	
                .HoujinSonekiKeisansho1.KanseiSouRiekiSon = ""               '完成工事総利益（損失）・１４	
                .HoujinSonekiKeisansho1.KengyouSouRiekiSon = ""              '兼業事業総利益（損失）・１５	
                .HoujinSonekiKeisansho1.UriageSouRiekiSon = ""               '売上総利益（総損失）・１３	
                .HoujinSonekiKeisansho1.YakuinHousyuu = ""                      '役員報酬・１６	
                .HoujinSonekiKeisansho1.Kyuuryou = ""                           '給料手当　・１６	
                .HoujinSonekiKeisansho1.Taisyokukin = ""                        '退職金　・１６	
                .HoujinSonekiKeisansho1.HouteiHukuri = ""                       '法定福利費　　・１６	
                .HoujinSonekiKeisansho1.HukuriKousei = ""                       '福利厚生費　　・１６	
                .HoujinSonekiKeisansho1.Syuuzeniji = ""                         '修繕費　・１６	
                .HoujinSonekiKeisansho1.Jimuyouhin = ""                         '事務用品費　　・１６	
                .HoujinSonekiKeisansho1.TuushinKoutuu = ""                      '通信交通費　・１６	
                .HoujinSonekiKeisansho1.Kounetuhi = ""                          '動力用水光熱費　・１６	
                .HoujinSonekiKeisansho1.TyousaKenkyuu = ""                      '調査研究費　　・１６	
                .HoujinSonekiKeisansho1.KoukokuSenden = ""                      '広告宣伝費 　　・１６	
                .HoujinSonekiKeisansho1.HikiateKuriire = ""                     '貸倒引当金繰入　・１６	
                .HoujinSonekiKeisansho1.KashidaoreSonshitu = ""                 '貸倒損失　・１６	
                .HoujinSonekiKeisansho1.Kousaihi = ""                           '交際費　・１６	
                .HoujinSonekiKeisansho1.Kihukin = ""                            '寄付金　・１６	
                .HoujinSonekiKeisansho1.TidaiYatin = ""                         '地代家賃　・１６	
                .HoujinSonekiKeisansho1.GenkaSyoukyaku = ""                     '減価償却費　・１６	
                .HoujinSonekiKeisansho1.KaihatuhiSyoukyaku = ""                 '開発費償却　・１６	
                .HoujinSonekiKeisansho1.Sozeikouka = ""                         '租税公課　・１６	
                .HoujinSonekiKeisansho1.Hokenryou = ""                          '保険料　・１６	
                '項目（１０項目まで打ち込み可）
                .HoujinSonekiKeisansho1.HanbaiKanri_Kamoku1 = ""                '項目（日本語テキストｵﾝﾘｰ）
                .HoujinSonekiKeisansho1.HanbaiKanri_Kamoku2 = ""                '項目（日本語テキストｵﾝﾘｰ）
                .HoujinSonekiKeisansho1.HanbaiKanri_Kamoku3 = ""                '項目（日本語テキストｵﾝﾘｰ）
                .HoujinSonekiKeisansho1.HanbaiKanri_Kamoku4 = ""                '項目（日本語テキストｵﾝﾘｰ）
                .HoujinSonekiKeisansho1.HanbaiKanri_Kamoku5 = ""                '項目（日本語テキストｵﾝﾘｰ）
                .HoujinSonekiKeisansho1.HanbaiKanri_Kamoku6 = ""                '項目（日本語テキストｵﾝﾘｰ）
                .HoujinSonekiKeisansho1.HanbaiKanri_Kamoku7 = ""                '項目（日本語テキストｵﾝﾘｰ）
                '金額（半角数字打ち込み）
                .HoujinSonekiKeisansho1.HanbaiKanri_Gaku1 = ""                  '金額（日本語テキストｵﾝﾘｰ）
                .HoujinSonekiKeisansho1.HanbaiKanri_Gaku2 = ""                  '金額（日本語テキストｵﾝﾘｰ）
                .HoujinSonekiKeisansho1.HanbaiKanri_Gaku3 = ""                  '金額（日本語テキストｵﾝﾘｰ）
                .HoujinSonekiKeisansho1.HanbaiKanri_Gaku4 = ""                  '金額（日本語テキストｵﾝﾘｰ）
                .HoujinSonekiKeisansho1.HanbaiKanri_Gaku5 = ""                  '金額（日本語テキストｵﾝﾘｰ）
                .HoujinSonekiKeisansho1.HanbaiKanri_Gaku6 = ""                  '金額（日本語テキストｵﾝﾘｰ）
                .HoujinSonekiKeisansho1.HanbaiKanri_Gaku7 = ""                  '金額（日本語テキストｵﾝﾘｰ）
                .HoujinSonekiKeisansho1.Zappi = ""                              '雑費　・１６	
                .HoujinSonekiKeisansho1.HanbaiKanri = ""                        '販売費及び一般管理費計　・１７	
                ' EigyouRiekiSon holds the unsigned amount and EigyouSoneki holds the operating
                ' profit or loss label. The two are filled together later.
                .HoujinSonekiKeisansho1.EigyouRiekiSon = ""               '営業利益（損失）　・１８	
                .HoujinSonekiKeisansho1.EigyouSoneki = ""                       '営業利益（又は営業損失）　・１８	
            End With

            '印刷データの取得
            SetData法人_損益計算書1()

        Catch ex As Exception
            ' Exceptions from this method, including those from the SetData法人_損益計算書1 call, are
            ' rethrown unchanged to the caller. The page that was already appended stays in
            ' PrintDataTate.
            Throw ex
        Finally
            stcLocal = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' 「法人 損益計算書１」印刷データの設定
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetData法人_損益計算書1()

        Const ThisModuleName As String = "SetData法人_損益計算書1"         'エラーメッセージ用

        Dim stcLocal As New ChouhyouStruct
        Try
            ' This method writes into the page that GetData法人_損益計算書1 has just appended and
            ' blanked. Calling it on its own would overwrite whichever page intPageNumberTate
            ' points at.
            With PrintDataTate(intPageNumberTate)
                '審査対象
                If ShinsaData.ShinsaTouroku.ShinsaCode > 0 Then
                    Dim wareki As New BsCommon.WAREKI

                    ' When the scale section exists, both period dates come from it and are
                    ' formatted by Set年月日空対応 with False. Otherwise the start date is built from
                    ' three empty strings through a separate overload, and the end date comes from
                    ' KessanDate with True.
                    If ShinsaData.KeieiKiboJoukyou.ShinsaCode > 0 Then
                        .HoujinSonekiKeisansho1.KaishiDate = Set年月日空対応(ShinsaData.KeieiKiboJoukyou.KaishiDate, False)
                        .HoujinSonekiKeisansho1.SyuuryouDate = Set年月日空対応(ShinsaData.KeieiKiboJoukyou.SyuuryouDate, False)
                    Else
                        .HoujinSonekiKeisansho1.KaishiDate = Set年月日空対応("", "", "")
                        .HoujinSonekiKeisansho1.SyuuryouDate = Set年月日空対応(ShinsaData.ShinsaTouroku.KessanDate, True)
                    End If
                    ' The company name is copied as text, with no formatting.
                    .HoujinSonekiKeisansho1.Kaisyamei = ShinsaData.ShinsaTouroku.Syougou
                End If


                '損益計算書
                If ShinsaData.SonekiKeisanSyo.ShinsaCode > 0 Then
                    ' All income statement amounts depend on this one gate. Without the section,
                    ' the page keeps the empty strings set in GetData法人_損益計算書1.
                    .HoujinSonekiKeisansho1.KanseiKouji = KanmaNum(ShinsaData.SonekiKeisanSyo.KanseiKouji, True)                                          '完成工事高
                    .HoujinSonekiKeisansho1.KengyouUriage = KanmaNum(ShinsaData.SonekiKeisanSyo.KengyouUriage, True)                                      '兼業事業売上高
                    .HoujinSonekiKeisansho1.Uriagedaka = KanmaNum(ShinsaData.SonekiKeisanSyo.Uriagedaka, True)                                            '売上高
                    .HoujinSonekiKeisansho1.KanseiKoujiGenka = KanmaNum(ShinsaData.SonekiKeisanSyo.KanseiKoujiGenka, True)                                '完成工事原価
                    .HoujinSonekiKeisansho1.KengyouUriageGenka = KanmaNum(ShinsaData.SonekiKeisanSyo.KengyouUriageGenka, True)                            '兼業事業売上原価
                    .HoujinSonekiKeisansho1.UriageGenka = KanmaNum(ShinsaData.SonekiKeisanSyo.UriageGenka, True)                                          '売上原価
                    ' The label is chosen by sign, and zero counts as profit. For example,
                    ' UriageSouRiekiSon = -1500 selects the loss label "売上総損失", while 0 selects
                    ' the profit label "売上総利益".
                    If ShinsaData.SonekiKeisanSyo.UriageSouRiekiSon >= 0 Then
                        .HoujinSonekiKeisansho1.SouUriage = "売上総利益"
                    Else
                        .HoujinSonekiKeisansho1.SouUriage = "売上総損失"
                    End If
                    ' The same sign test picks the label for completed-works gross profit. The
                    ' next block does the same for side-business gross profit, so each of the
                    ' three totals has its own label.
                    If ShinsaData.SonekiKeisanSyo.KanseiSouRiekiSon >= 0 Then
                        .HoujinSonekiKeisansho1.SouKanseiKouji = "完成工事総利益"
                    Else
                        .HoujinSonekiKeisansho1.SouKanseiKouji = "完成工事総損失"
                    End If
                    If ShinsaData.SonekiKeisanSyo.KengyouSouRiekiSon >= 0 Then
                        .HoujinSonekiKeisansho1.SouKengyouJigyou = "兼業事業総利益"
                    Else
                        .HoujinSonekiKeisansho1.SouKengyouJigyou = "兼業事業総損失"
                    End If

                    ' The sign is carried by the labels above, so the amounts are printed with
                    ' Math.Abs. Traced through the code, -1500 gives the label "売上総損失" and
                    ' KanmaNum(1500), so the page never shows a minus sign next to a loss label.
                    .HoujinSonekiKeisansho1.KanseiSouRiekiSon = KanmaNum(Math.Abs(ShinsaData.SonekiKeisanSyo.KanseiSouRiekiSon), True)                    '完成工事総利益（損失）
                    .HoujinSonekiKeisansho1.KengyouSouRiekiSon = KanmaNum(Math.Abs(ShinsaData.SonekiKeisanSyo.KengyouSouRiekiSon), True)                  '兼業事業総利益（損失）
                    .HoujinSonekiKeisansho1.UriageSouRiekiSon = KanmaNum(Math.Abs(ShinsaData.SonekiKeisanSyo.UriageSouRiekiSon), True)                    '売上総利益（総損失）
                    ' The expense lines are copied one to one, each through KanmaNum with its sign
                    ' kept. None of them is checked or recomputed here.
                    .HoujinSonekiKeisansho1.YakuinHousyuu = KanmaNum(ShinsaData.SonekiKeisanSyo.YakuinHousyuu, True)                                      '役員報酬
                    .HoujinSonekiKeisansho1.Kyuuryou = KanmaNum(ShinsaData.SonekiKeisanSyo.Kyuuryou, True)                                                '給料手当
                    .HoujinSonekiKeisansho1.Taisyokukin = KanmaNum(ShinsaData.SonekiKeisanSyo.Taisyokukin, True)                                          '退職金
                    .HoujinSonekiKeisansho1.HouteiHukuri = KanmaNum(ShinsaData.SonekiKeisanSyo.HouteiHukuri, True)                                        '法定福利費
                    .HoujinSonekiKeisansho1.HukuriKousei = KanmaNum(ShinsaData.SonekiKeisanSyo.HukuriKousei, True)                                        '福利厚生費
                    .HoujinSonekiKeisansho1.Syuuzeniji = KanmaNum(ShinsaData.SonekiKeisanSyo.Syuuzeniji, True)                                            '修繕費
                    .HoujinSonekiKeisansho1.Jimuyouhin = KanmaNum(ShinsaData.SonekiKeisanSyo.Jimuyouhin, True)                                            '事務用品費
                    .HoujinSonekiKeisansho1.TuushinKoutuu = KanmaNum(ShinsaData.SonekiKeisanSyo.TuushinKoutuu, True)                                      '通信交通費
                    .HoujinSonekiKeisansho1.Kounetuhi = KanmaNum(ShinsaData.SonekiKeisanSyo.Kounetuhi, True)                                              '動力用水光熱費
                    .HoujinSonekiKeisansho1.TyousaKenkyuu = KanmaNum(ShinsaData.SonekiKeisanSyo.TyousaKenkyuu, True)                                      '調査研究費
                    .HoujinSonekiKeisansho1.KoukokuSenden = KanmaNum(ShinsaData.SonekiKeisanSyo.KoukokuSenden, True)                                      '広告宣伝費
                    .HoujinSonekiKeisansho1.HikiateKuriire = KanmaNum(ShinsaData.SonekiKeisanSyo.HikiateKuriire, True)                                    '貸倒引当金繰入
                    .HoujinSonekiKeisansho1.KashidaoreSonshitu = KanmaNum(ShinsaData.SonekiKeisanSyo.KashidaoreSonshitu, True)                            '貸倒損失
                    .HoujinSonekiKeisansho1.Kousaihi = KanmaNum(ShinsaData.SonekiKeisanSyo.Kousaihi, True)                                                '交際費
                    .HoujinSonekiKeisansho1.Kihukin = KanmaNum(ShinsaData.SonekiKeisanSyo.Kihukin, True)                                                  '寄付金
                    .HoujinSonekiKeisansho1.TidaiYatin = KanmaNum(ShinsaData.SonekiKeisanSyo.TidaiYatin, True)                                            '地代家賃
                    .HoujinSonekiKeisansho1.GenkaSyoukyaku = KanmaNum(ShinsaData.SonekiKeisanSyo.GenkaSyoukyaku, True)                                    '減価償却費
                    .HoujinSonekiKeisansho1.KaihatuhiSyoukyaku = KanmaNum(ShinsaData.SonekiKeisanSyo.KaihatuhiSyoukyaku, True)                            '開発費償却
                    .HoujinSonekiKeisansho1.Sozeikouka = KanmaNum(ShinsaData.SonekiKeisanSyo.Sozeikouka, True)                                            '租税公課
                    .HoujinSonekiKeisansho1.Hokenryou = KanmaNum(ShinsaData.SonekiKeisanSyo.Hokenryou, True)                                              '保険料
                    '項目（１０項目まで打ち込み可）
                    .HoujinSonekiKeisansho1.HanbaiKanri_Kamoku1 = ShinsaData.SonekiKeisanSyo.HanbaiKanri_Kamoku1                                    '項目（日本語テキストｵﾝﾘｰ）
                    .HoujinSonekiKeisansho1.HanbaiKanri_Kamoku2 = ShinsaData.SonekiKeisanSyo.HanbaiKanri_Kamoku2                                    '項目（日本語テキストｵﾝﾘｰ）
                    .HoujinSonekiKeisansho1.HanbaiKanri_Kamoku3 = ShinsaData.SonekiKeisanSyo.HanbaiKanri_Kamoku3                                    '項目（日本語テキストｵﾝﾘｰ）
                    .HoujinSonekiKeisansho1.HanbaiKanri_Kamoku4 = ShinsaData.SonekiKeisanSyo.HanbaiKanri_Kamoku4                                    '項目（日本語テキストｵﾝﾘｰ）
                    .HoujinSonekiKeisansho1.HanbaiKanri_Kamoku5 = ShinsaData.SonekiKeisanSyo.HanbaiKanri_Kamoku5                                    '項目（日本語テキストｵﾝﾘｰ）
                    .HoujinSonekiKeisansho1.HanbaiKanri_Kamoku6 = ShinsaData.SonekiKeisanSyo.HanbaiKanri_Kamoku6                                    '項目（日本語テキストｵﾝﾘｰ）
                    .HoujinSonekiKeisansho1.HanbaiKanri_Kamoku7 = ShinsaData.SonekiKeisanSyo.HanbaiKanri_Kamoku7                                    '項目（日本語テキストｵﾝﾘｰ）
                    '金額（半角数字打ち込み）
                    .HoujinSonekiKeisansho1.HanbaiKanri_Gaku1 = KanmaNum(ShinsaData.SonekiKeisanSyo.HanbaiKanri_Gaku1, True)                              '金額（日本語テキストｵﾝﾘｰ）
                    .HoujinSonekiKeisansho1.HanbaiKanri_Gaku2 = KanmaNum(ShinsaData.SonekiKeisanSyo.HanbaiKanri_Gaku2, True)                              '金額（日本語テキストｵﾝﾘｰ）
                    .HoujinSonekiKeisansho1.HanbaiKanri_Gaku3 = KanmaNum(ShinsaData.SonekiKeisanSyo.HanbaiKanri_Gaku3, True)                              '金額（日本語テキストｵﾝﾘｰ）
                    .HoujinSonekiKeisansho1.HanbaiKanri_Gaku4 = KanmaNum(ShinsaData.SonekiKeisanSyo.HanbaiKanri_Gaku4, True)                              '金額（日本語テキストｵﾝﾘｰ）
                    .HoujinSonekiKeisansho1.HanbaiKanri_Gaku5 = KanmaNum(ShinsaData.SonekiKeisanSyo.HanbaiKanri_Gaku5, True)                              '金額（日本語テキストｵﾝﾘｰ）
                    .HoujinSonekiKeisansho1.HanbaiKanri_Gaku6 = KanmaNum(ShinsaData.SonekiKeisanSyo.HanbaiKanri_Gaku6, True)                              '金額（日本語テキストｵﾝﾘｰ）
                    .HoujinSonekiKeisansho1.HanbaiKanri_Gaku7 = KanmaNum(ShinsaData.SonekiKeisanSyo.HanbaiKanri_Gaku7, True)                              '金額（日本語テキストｵﾝﾘｰ）
                    .HoujinSonekiKeisansho1.Zappi = KanmaNum(ShinsaData.SonekiKeisanSyo.Zappi, True)                                                      '雑費
                    ' The selling and administrative total is the stored figure, not the sum of
                    ' the lines above.
                    .HoujinSonekiKeisansho1.HanbaiKanri = KanmaNum(ShinsaData.SonekiKeisanSyo.HanbaiKanri, True)                                          '販売費及び一般管理費計
                    ' The operating result follows the same pattern as the gross profit figures:
                    ' an absolute amount plus a label picked by sign. Here the amount is written
                    ' before the label, but both read the same source value, so the order does not
                    ' change the result.
                    .HoujinSonekiKeisansho1.EigyouRiekiSon = KanmaNum(Math.Abs(ShinsaData.SonekiKeisanSyo.EigyouRiekiSon), True)                          '営業利益（損失）
                    ' Zero counts as operating profit. So an EigyouRiekiSon of 0 prints the label
                    ' "営業利益" with the amount KanmaNum(0).
                    If ShinsaData.SonekiKeisanSyo.EigyouRiekiSon >= 0 Then
                        .HoujinSonekiKeisansho1.EigyouSoneki = "営業利益"
                    Else
                        .HoujinSonekiKeisansho1.EigyouSoneki = "営業損失"
                    End If

                End If
            End With

        Catch ex As Exception
            ' Exceptions are rethrown to the caller. The fields already assigned on this page stay
            ' as they were written.
            Throw ex
        Finally
            stcLocal = Nothing
        End Try

    End Sub

#End Region

End Class
