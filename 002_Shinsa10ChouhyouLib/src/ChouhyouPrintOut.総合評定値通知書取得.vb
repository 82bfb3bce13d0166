' Adds one landscape page for the 総合評定値通知書 report to the horizontal print list and prepares it to
' be filled. GetData総合評定値通知書 advances the page counter intPageNumberYoko, grows PrintDataYoko by
' one entry, gives that entry its report type and report file name, and resets the text fields and
' table arrays of its SougouHyouteitiTuutisho record to empty strings. The 激変区分 field is the one
' exception. Only after that reset does it call SetData総合評定値通知書, so the filling step starts from a
' blank record on the newest page. Any exception is thrown on to the caller.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports Shinsa10CalcLib
Imports RprtCtrl.RprtCtrl  'Microsoft_Report_Viewer_Control_VS2008SP1を参照追加で使い方

Partial Public Class ChouhyouPrintOut

#Region "総合評定値通知書のデータを取得するメインルーチン"

    'メイン
    ''' <summary>総合評定値通知書のデータを取得するメインルーチン</summary>
    ''' <remarks></remarks>
    Private Sub GetData総合評定値通知書()

        ' A local ChouhyouStruct instance that lives only for this call; the Finally block
        ' releases it on both the normal and the error path.
        Dim ChouhyouStruct As New ChouhyouStruct()
        Try
            ' intPageNumberYoko is a class field, so it keeps its value between calls, and each
            ' call claims the next index. For example, a value of 2 becomes 3, and this page is
            ' then written at index 3.
            intPageNumberYoko = intPageNumberYoko + 1
            ' Preserve keeps the pages already built. With the counter at 3, the upper bound
            ' becomes 3: entries 0 to 2 are kept, and entry 3 is a new element that the lines
            ' below fill in.
            ReDim Preserve PrintDataYoko(intPageNumberYoko)

            ' Marks this page as landscape, which matches the horizontal list PrintDataYoko that
            ' it is stored in.
            PrintDataYoko(intPageNumberYoko).Landscape = True '横帳票かどうか
            '共通
            PrintDataYoko(intPageNumberYoko).IntChouhyouType = ChouhyouStruct.ChouhyouType.C_SougouHyouteitiTuutisho
            ' The report file name is looked up from the type set just above, so the two always
            ' agree. Changing that type changes which report layout this page is printed with.
            PrintDataYoko(intPageNumberYoko).ReportFileName = ChouhyouStruct.GetChouhyouTypeToReportFileName(PrintDataYoko(intPageNumberYoko).IntChouhyouType)


            ' The With block targets the record of the page just added, so the resets below touch
            ' only that page and leave earlier pages alone.
            With PrintDataYoko(intPageNumberYoko).SougouHyouteitiTuutisho

                '初期化処理
                .TextDate = ""                                  ' 日付
                ' The header text fields are cleared one by one, so SetData総合評定値通知書 only has to
                ' assign the values it actually has.
                .TextAtena = ""                                 '宛名
                .TextAtenaJyuusho = ""                          '住所
                .TextKyokabangou = ""                           '許可番号
                .TextYear = ""                                  '許可年月日
                .TextMonth = ""                                 '許可年月日
                .TextDay = ""                                   '許可年月日
                .TextTel = ""                                   'TEL
                .TextShikuchousonCode = ""                      '機構コード
                .TextShihonkingaku = ""                         '資本金額
                .TextKanseikoujidakaUriagedaka = ""             '完工高自己資本額/売上高
                ' Unlike its neighbours, this field is not cleared. It is set from Get激変区分簡易表記
                ' with argument 1, so it already holds a value before SetData総合評定値通知書 runs.
                .TextGekihen = Get激変区分簡易表記(1)              '激変区分
                .TextNNen1 = ""                                 ' N年1
                .TextNNen2 = ""                                 ' N年2


                '表1
                ReDim .Hyou1SougouHyouteitiValP(34)                             ' 総合評定値点数P/0.25(X2+Y)+0.15Z 
                ' These ReDim statements have no Preserve, so each 表1 column array is replaced by
                ' a new array with an upper bound of 34. Nothing from an earlier state of the
                ' record carries over into these rows.
                ReDim .Hyou1KanseikoujidakaNnenHeikin(34)                       ' 完成工事高N年 平均
                ReDim .Hyou1KanseikoujidakaHyoutenValX1(34)                     ' 完成工事高 評点数X1 
                ReDim .Hyou1MotoukeKanseikoujidakaNnenHeikin(34)                ' 元請完成工事高N年 平均
                ReDim .Hyou1GijutuShokuinSuu1Kyuu(34)                           ' 1級(人)
                ReDim .Hyou1GijutuShokuinsuuKenshuuUke(34)                      ' 研修[技術]受講者(人)
                ReDim .Hyou1GijutuShokuinsuuKanriHosa(34)                       ' 管理技術者補佐(人)
                ReDim .Hyou1GijutuShokuinSuuKikan(34)                           ' 機関(人)
                ReDim .Hyou1GijutuShokuinSuu2Kyuu(34)                           ' 2級(人)
                ReDim .Hyou1GijutuShokuinSuuSonota(34)                          ' その他(人)
                ReDim .Hyou1HyoutenValZ(34)                                     ' Z 評点数
                ' Stores empty strings at indexes 0 to 33 of each of the eleven 表1 row arrays
                ' re-created just above. The loop bound and the ReDim bounds must be kept in step
                ' if the number of rows changes.
                For i As Int32 = 0 To 33
                    .Hyou1SougouHyouteitiValP(i) = ""
                    .Hyou1KanseikoujidakaNnenHeikin(i) = ""
                    .Hyou1KanseikoujidakaHyoutenValX1(i) = ""
                    .Hyou1MotoukeKanseikoujidakaNnenHeikin(i) = ""
                    .Hyou1GijutuShokuinSuu1Kyuu(i) = ""
                    .Hyou1GijutuShokuinsuuKenshuuUke(i) = ""
                    .Hyou1GijutuShokuinsuuKanriHosa(i) = ""
                    .Hyou1GijutuShokuinSuuKikan(i) = ""
                    .Hyou1GijutuShokuinSuu2Kyuu(i) = ""
                    .Hyou1GijutuShokuinSuuSonota(i) = ""
                    .Hyou1HyoutenValZ(i) = ""
                Next
                ' The 表1 totals are single strings rather than arrays, so they are cleared outside
                ' the row loop.
                .Hyou1GoukeiKanseikoujidakaNnenHeikin = ""                      ' N年 平均
                .Hyou1GoukeiMotoukeKanseikoujidakaNnenHeikin = ""               ' 元請完成工事高N年 平均
                .Hyou1GoukeiGijutuShokuinSuu1Kyuu = ""                          ' 1級(人)
                .Hyou1GoukeiGijutuShokuinSuuKoushuuJukou = ""                   ' 講習受講者(人)
                .Hyou1GoukeiGijutuShokuinsuuKanriHosa = ""                      ' 管理技術者補佐(人)
                .Hyou1GoukeiGijutuShokuinSuuKikan = ""                          ' 機関(人)
                .Hyou1GoukeiGijutuShokuinSuu2Kyuu = ""                          ' 2級(人)
                .Hyou1GoukeiGijutuShokuinSuuSonota = ""                         ' その他(人)
                .Hyou1GoukeiHyoutenValZ = ""                                    ' Z 評点数

                '表2
                .Hyou2JikoShihonSuu = ""                                        ' 自己資本 件数
                ' 表2 has only four count and amount fields plus the X2 score, so it is reset field
                ' by field, with no arrays.
                .Hyou2JikoShihonTen = ""                                        ' 自己資本 自己資本
                .Hyou2RiekigakuSuu = ""                                         ' 利益額 件数
                .Hyou2RiekigakuTen = ""                                         ' 利益額 利益額
                .Hyou2HyoutenX2 = ""                                            ' 評点数X2

                '表3
                .Hyou3W1KoyouhokenUmu = ""                                      ' #N/A,有(  ),無(  ),有(  )
                ' In the 表3 block, the trailing comments list the text forms each field may later
                ' show. At this point every one of them is simply cleared, and the values are left
                ' to SetData総合評定値通知書.
                .Hyou3W1KenkouhokenKouseinenkinhokenUmu = ""                    ' #N/A,有(  ),無(  )
                .Hyou3W1KenkouhokenKouseinenkinhokenUmu2 = ""                   ' #N/A,有(  ),無(  )
                .Hyou3W1KensetugyouTaishokukinUmu = ""                          ' #N/A,有(  ),無(  ),有(  )
                .Hyou3W1TaishokukinKigyounenkinUmu = ""                         ' #N/A,有(  ),無(  ),有(  )
                .Hyou3W1HouteigaiRoudouSaigaiUmu = ""                           ' #N/A,有(  ),無(  ),有(  )
                .Hyou3W2EigyouNensuu = ""                                       ' #N/A,営業年数をセット
                .Hyou3W2MinjiSaiseiKaishakouseiUmu = ""                         ' #N/A,有(  ),無(  )
                .Hyou3W3BousaikyouteiUmu = ""                                   ' #N/A,有(  ),無(  ),有(  )
                .Hyou3W4EigyouTeisiShobunUmu = ""                               ' #N/A,有(  ),無(  )
                .Hyou3W4ShijiShobunUmu = ""                                     ' #N/A,有(  ),無(  )
                .Hyou3W5KansaJusin = ""                                         ' #N/A,有(  ),有(  ),有(  )
                .Hyou3W5KouninKaikeisiNinzuu = ""                               ' #N/A,公認会計士人数をセット
                .Hyou3W5KeiriSikenGoukakushaNinzuu = ""                         ' #N/A,経理事務の合格者人数をセット
                .Hyou3W6KenkyuuKaihatuHi = ""                                   ' #N/A,研究開発費をセット
                .Hyou3W7KensetuKikaiHoyuuSuu = ""                               ' #N/A,台数をセット
                .Hyou3W8Iso9001Umu = ""                                         ' #N/A,ISO9001:#N/A認証取得 #N/A,有
                .Hyou3W8Iso14001Umu = ""                                        ' #N/A,#N/A:14001:#N/A認証取得 #N/A,有
                .Hyou3W9YouthStaffSu = ""                                       ' #N/A,ヤングスタッフ人数をセット
                .Hyou3W9NewYouthStaffSu = ""                                    ' #N/A,NEWヤングスタッフ人数をセット
                .Hyou3W10CPDPts = ""                                            ' #N/A,CPDポイントをセット
                .Hyou3W10GijutuSu = ""                                          ' #N/A,技術者人数をセット
                .Hyou3W10LevelupSu = ""                                         ' #N/A,レベル向上未受講(人をセット
                .Hyou3W10GinouSu = ""                                           ' #N/A,技能者人数をセット
                .Hyou3W10KoujoSu = ""                                           ' #N/A,工場等の職員人数をセット
                .Hyou3W1_9JoseiNintei = ""                                      ' #N/A,有(  ),無(  )
                .Hyou3W1_9JisedaiNintei = ""                                    ' #N/A,有(  ),無(  )
                .Hyou3W1_9WakamonoKoyou = ""                                    ' #N/A,有(  ),無(  )
                .Hyou3W1_10SyuugyouRireki = ""                                  ' #N/A,有(  ),無(  )
                .Hyou3W8EcoAction21Umu = ""                                     ' #N/A,ｴｺｱｸｼｮﾝ21認証取得 #N/A,有
                .Hyou3W1_10SyuugyouRirekiTekiyo = ""                            ' #N/A,(  ),(   データなし  ),(   対象外  )
                ' Hyou3W1 to Hyou3W8 and Hyou3HyoutenW are item and score fields kept apart from
                ' the detail fields above. They are cleared here along with the rest.
                .Hyou3W1 = ""                                                   ' 項目　1
                .Hyou3W2 = ""                                                   ' 項目　2 （3W2）
                .Hyou3W3 = ""                                                   ' 項目　3
                .Hyou3W4 = ""                                                   ' 項目　4
                .Hyou3W5 = ""                                                   ' 項目　5
                .Hyou3W6 = ""                                                   ' 項目　6
                .Hyou3W7 = ""                                                   ' 項目　7
                .Hyou3W8 = ""                                                   ' 項目　8
                .Hyou3HyoutenW = ""                                             ' 評点数W

                '表4
                .Hyou4JunShiharaiRisokuHiritu = ""                              '純支払利息比率（100分比）
                ' The 表4 ratio and amount fields are kept as strings like everything else in the
                ' record. Units such as months or ten-thousand yen appear only in the comments; no
                ' formatting is done here.
                .Hyou4FusaiKaitenkikan = ""                                     '負債回転期間（月）
                .Hyou4SouShihonUriageSouriekiRitu = ""                          '総資本売上総利益率（100分比）
                .Hyou4UriagedakaKeijouRiekiritu = ""                            '売上高経常利益率（100分比）
                .Hyou4JikoshihonTaiKoteisisanRitu = ""                          '自己資本対固定資産比率（100分比）
                .Hyou4JikoShihonHiritu = ""                                     '自己資本比率（100分比）
                .Hyou4EigyouKyashuFurou = ""                                    '営業キャッシュフロー（万円）
                .Hyou4RiekiJouyokin = ""                                        '利益剰余金（万円）
                .Hyou4HyoutenY = ""                                             '評点数Y

                '表5
                .Hyou5KoteiShisan = ""                                          '固定資産
                ' The 表5 figures, including the current-period and previous-period pairs for total
                ' capital and operating cash flow, are reset here, before the data-filling call
                ' that follows the With block.
                .Hyou5RyuudouFusai = ""                                         '流動負債
                .Hyou5KoteiFusai = ""                                           '固定負債
                .Hyou5RiekiJouyokin = ""                                        '利益剰余金
                .Hyou5JikoShihon = ""                                           '自己資本
                .Hyou5SouShihonTouki = ""                                       '総資本（当期）
                .Hyou5SouShihonZenki = ""                                       '総資本（前期）
                .Hyou5Uriagedaka = ""                                           '売上高
                .Hyou5UriageSouRieki = ""                                       '売上総利益
                .Hyou5UketoriRisokuHaitoukin = ""                               '受取利息配当金
                .Hyou5SiharaiRisoku = ""                                        '支払利息
                .Hyou5KeijouRieki = ""                                          '経常利益
                .Hyou5EigyouKyashuFurouTouki = ""                               '営業キャッシュ・フロー（当期）
                .Hyou5EigyouKyashuFurouZenki = ""                               '営業キャッシュ・フロー（前期）

                'アプリケーション名
                .TextAppName = ""
                '年度
                .TextFiscalYear = ""
                '(1)～(10)の内容（様式P13）
                .TextW1_10Tekiyou = ""

            End With


            'データの取得開始
            SetData総合評定値通知書()
        Catch ex As System.Exception
            ' A failure in the resize, the reset or SetData総合評定値通知書 reaches the caller. The
            ' counter increment and the grown array are not undone, so the new page entry stays in
            ' PrintDataYoko.
            Throw ex
        Finally
            ' Runs on both the success and the exception path. It clears only the local reference
            ' and does not touch the page data that was built.
            ChouhyouStruct = Nothing
        End Try
    End Sub

#End Region

End Class
