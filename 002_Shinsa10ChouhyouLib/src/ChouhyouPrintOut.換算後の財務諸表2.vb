' Copies figures from ShinsaData into print page entries held in the shared array PrintDataTate,
' where intPageNumberTate selects the current page. SetData換算後の財務諸表2 fills income statement rows,
' cost-of-construction, cost-of-sales and manufacturing-cost rows, and a depreciation pair on the
' page already at that index. It hands each row to SetCalcData with the previous-period value
' before the current-period value, and computes the two ordinary income and ordinary loss rows
' itself from five components each. GetDataその他の審査項目 instead appends a new page, tags it with a
' report type and file name, loads default values and then calls SetDataその他の審査項目. Setその他審査項目コード範囲
' converts an integer code to text only when it lies within an inclusive range.
Imports System
Imports System.Data.SqlServerCe
Imports Shinsa14CalcLib.Shinsa14Calculate
Imports Shinsa14CalcLib.Shinsa14Calculate.KessanCalculate
Imports Shinsa14CalcLib.Shinsa14Calculate.GyoumuCalculate
Imports CommonModule.CommonConst
Imports CommonModule.CommonFunction
Imports CommonModule.CommonStruct
Imports Shinsa10ChouhyouLib.ChouhyouStruct

Partial Public Class ChouhyouPrintOut

#Region "帳票メンバー宣言"
#End Region

#Region "換算後の財務諸表２"
    ''' <summary>
    ''' Writes into the page at intPageNumberTate without advancing or resizing anything, so the
    ''' caller must already have allocated that slot and set its index. Every SetCalcData call
    ''' passes the target field, then the Zen-prefixed (previous-period) source, then the
    ''' current-period source.
    ''' </summary>
    Private Sub SetData換算後の財務諸表2()
        Dim CS As New ChouhyouStruct
        Try
            ' Two Int64 accumulators are reused: first for the ordinary profit sums, then for the
            ' ordinary loss sums. Each is set back to 0 before its second use, or the loss rows
            ' would also include the profit totals.
            Dim tempcurrentEKI, tempzenkiEKI As Int64

            Try
                tempzenkiEKI = 0
                tempcurrentEKI = 0

                With PrintDataTate(intPageNumberTate).KansangonoZaimuShohyou2

                    '当期修正後と前期修正後
                    SetCalcData(PrintDataTate(intPageNumberTate).KansangonoZaimuShohyou2.Soneki(1),
                        ShinsaData.ZenSonekiKeisanSyo.ZenkiSyuuseiEki,
                        ShinsaData.SonekiKeisanSyo.ZenkiSyuuseiEki)

                    '経常利益(当期)
                    tempcurrentEKI = 0
                    ' The current-period ordinary profit row has no single source field here; it
                    ' is the sum of Rieki_Sonota and Rieki_Gaku1 through Rieki_Gaku4. For example,
                    ' 100 + 200 + 0 + 50 + 0 gives 350 for Soneki(2).
                    tempcurrentEKI += ShinsaData.SonekiKeisanSyo.Rieki_Sonota
                    tempcurrentEKI += ShinsaData.SonekiKeisanSyo.Rieki_Gaku1
                    tempcurrentEKI += ShinsaData.SonekiKeisanSyo.Rieki_Gaku2
                    tempcurrentEKI += ShinsaData.SonekiKeisanSyo.Rieki_Gaku3
                    tempcurrentEKI += ShinsaData.SonekiKeisanSyo.Rieki_Gaku4
                    '経常利益(前期)
                    tempzenkiEKI = 0
                    ' The same five components are read from the previous-period source, so both
                    ' columns of Soneki(2) are built the same way.
                    tempzenkiEKI += ShinsaData.ZenSonekiKeisanSyo.Rieki_Sonota
                    tempzenkiEKI += ShinsaData.ZenSonekiKeisanSyo.Rieki_Gaku1
                    tempzenkiEKI += ShinsaData.ZenSonekiKeisanSyo.Rieki_Gaku2
                    tempzenkiEKI += ShinsaData.ZenSonekiKeisanSyo.Rieki_Gaku3
                    tempzenkiEKI += ShinsaData.ZenSonekiKeisanSyo.Rieki_Gaku4

                    '経常利益
                    SetCalcData(PrintDataTate(intPageNumberTate).KansangonoZaimuShohyou2.Soneki(2),
                        tempzenkiEKI, tempcurrentEKI)

                    '特別利益
                    SetCalcData(PrintDataTate(intPageNumberTate).KansangonoZaimuShohyou2.Soneki(3),
                        ShinsaData.ZenSonekiKeisanSyo.TokubetuRieki,
                        ShinsaData.SonekiKeisanSyo.TokubetuRieki)
                    '当期修正後と前期修正後
                    SetCalcData(PrintDataTate(intPageNumberTate).KansangonoZaimuShohyou2.Soneki(4),
                        ShinsaData.ZenSonekiKeisanSyo.ZenkiSyuuseiSon,
                        ShinsaData.SonekiKeisanSyo.ZenkiSyuuseiSon)

                    '経常損失(当期)
                    tempcurrentEKI = 0
                    ' Mirrors the profit sum using the Sonshitu fields. The reset just above
                    ' clears the profit total: without it, a profit of 350 plus losses of 40 + 10
                    ' would show 400 instead of 50.
                    tempcurrentEKI += ShinsaData.SonekiKeisanSyo.Sonshitu_Sonota
                    tempcurrentEKI += ShinsaData.SonekiKeisanSyo.Sonshitu_Gaku1
                    tempcurrentEKI += ShinsaData.SonekiKeisanSyo.Sonshitu_Gaku2
                    tempcurrentEKI += ShinsaData.SonekiKeisanSyo.Sonshitu_Gaku3
                    tempcurrentEKI += ShinsaData.SonekiKeisanSyo.Sonshitu_Gaku4

                    '経常損失（前期）
                    tempzenkiEKI = 0
                    tempzenkiEKI += ShinsaData.ZenSonekiKeisanSyo.Sonshitu_Sonota
                    tempzenkiEKI += ShinsaData.ZenSonekiKeisanSyo.Sonshitu_Gaku1
                    tempzenkiEKI += ShinsaData.ZenSonekiKeisanSyo.Sonshitu_Gaku2
                    tempzenkiEKI += ShinsaData.ZenSonekiKeisanSyo.Sonshitu_Gaku3
                    tempzenkiEKI += ShinsaData.ZenSonekiKeisanSyo.Sonshitu_Gaku4

                    ' The loss sums are passed previous-period first, matching the argument order
                    ' of every other row.
                    SetCalcData(PrintDataTate(intPageNumberTate).KansangonoZaimuShohyou2.Soneki(5), tempzenkiEKI, tempcurrentEKI)

                    '特別損失
                    SetCalcData(PrintDataTate(intPageNumberTate).KansangonoZaimuShohyou2.Soneki(6),
                        ShinsaData.ZenSonekiKeisanSyo.TokubetuSonshitu,
                        ShinsaData.SonekiKeisanSyo.TokubetuSonshitu)

                    '税前当期純利益又は当期発生損失（△）
                    SetCalcData(PrintDataTate(intPageNumberTate).KansangonoZaimuShohyou2.Soneki(7),
                        ShinsaData.ZenSonekiKeisanSyo.ZeimaeJunRiekiSon,
                        ShinsaData.SonekiKeisanSyo.ZeimaeJunRiekiSon)

                    '法人税額等
                    SetCalcData(PrintDataTate(intPageNumberTate).KansangonoZaimuShohyou2.Soneki(8),
                        ShinsaData.ZenSonekiKeisanSyo.Houjinzei,
                        ShinsaData.SonekiKeisanSyo.Houjinzei)

                    '法人税等調整額
                    SetCalcData(PrintDataTate(intPageNumberTate).KansangonoZaimuShohyou2.Soneki(9),
                        ShinsaData.ZenSonekiKeisanSyo.Tyouseigaku,
                        ShinsaData.SonekiKeisanSyo.Tyouseigaku)

                    '当期純利益又は当期発生損失（△）
                    SetCalcData(PrintDataTate(intPageNumberTate).KansangonoZaimuShohyou2.Soneki(10),
                        ShinsaData.ZenSonekiKeisanSyo.ToukiJunRiekiSon,
                        ShinsaData.SonekiKeisanSyo.ToukiJunRiekiSon)

                    '完成工事原価の内訳
                    '材料費
                    SetCalcData(PrintDataTate(intPageNumberTate).KansangonoZaimuShohyou2.Kansei(1),
                     ShinsaData.ZenKanseiKoujiGenka.Zairyouhi, ShinsaData.KanseiKoujiGenka.Zairyouhi)
                    '労務費
                    SetCalcData(PrintDataTate(intPageNumberTate).KansangonoZaimuShohyou2.Kansei(2),
                        ShinsaData.ZenKanseiKoujiGenka.Roumuhi, ShinsaData.KanseiKoujiGenka.Roumuhi)
                    '(うち外注労務費）
                    SetCalcData(PrintDataTate(intPageNumberTate).KansangonoZaimuShohyou2.Kansei(3),
                       ShinsaData.ZenKanseiKoujiGenka.RoumuGaityuuhi, ShinsaData.KanseiKoujiGenka.RoumuGaityuuhi)
                    '(うち外注費)
                    SetCalcData(PrintDataTate(intPageNumberTate).KansangonoZaimuShohyou2.Kansei(4),
                       ShinsaData.ZenKanseiKoujiGenka.Gaityuuhi, ShinsaData.KanseiKoujiGenka.Gaityuuhi)
                    '経費
                    SetCalcData(PrintDataTate(intPageNumberTate).KansangonoZaimuShohyou2.Kansei(5),
                        ShinsaData.ZenKanseiKoujiGenka.Keihi, ShinsaData.KanseiKoujiGenka.Keihi)
                    '(うち人件費)
                    SetCalcData(PrintDataTate(intPageNumberTate).KansangonoZaimuShohyou2.Kansei(6),
                       ShinsaData.ZenKanseiKoujiGenka.Jinkenhi, ShinsaData.KanseiKoujiGenka.Jinkenhi)
                    '工事原価計
                    SetCalcData(PrintDataTate(intPageNumberTate).KansangonoZaimuShohyou2.Kansei(7),
                        ShinsaData.ZenKanseiKoujiGenka.KanseiKoujiGenka, ShinsaData.KanseiKoujiGenka.KanseiKoujiGenka)

                    '売上原価の内訳
                    '期首棚卸高
                    SetCalcData(PrintDataTate(intPageNumberTate).KansangonoZaimuShohyou2.Uriag_genka(1),
                     ShinsaData.ZenKengyouUriageGenka.KisyuTanaorosi, ShinsaData.KengyouUriageGenka.KisyuTanaorosi)
                    '当期仕入高
                    SetCalcData(PrintDataTate(intPageNumberTate).KansangonoZaimuShohyou2.Uriag_genka(2),
                        ShinsaData.ZenKengyouUriageGenka.ToukiShiire, ShinsaData.KengyouUriageGenka.ToukiShiire)
                    '期末棚卸高
                    SetCalcData(PrintDataTate(intPageNumberTate).KansangonoZaimuShohyou2.Uriag_genka(3),
                       ShinsaData.ZenKengyouUriageGenka.KimatuTanaorosi, ShinsaData.KengyouUriageGenka.KimatuTanaorosi)
                    '	売上原価
                    SetCalcData(PrintDataTate(intPageNumberTate).KansangonoZaimuShohyou2.Uriag_genka(4),
                        ShinsaData.ZenKengyouUriageGenka.KengyouUriageGenka, ShinsaData.KengyouUriageGenka.KengyouUriageGenka)

                    '製造原価の内訳
                    '材料費
                    SetCalcData(PrintDataTate(intPageNumberTate).KansangonoZaimuShohyou2.Seizou_genka(1),
                     ShinsaData.ZenKengyouUriageGenka.Zairyouhi, ShinsaData.KengyouUriageGenka.Zairyouhi)
                    '労務費
                    SetCalcData(PrintDataTate(intPageNumberTate).KansangonoZaimuShohyou2.Seizou_genka(2),
                        ShinsaData.ZenKengyouUriageGenka.Roumuhi, ShinsaData.KengyouUriageGenka.Roumuhi)
                    '経費
                    SetCalcData(PrintDataTate(intPageNumberTate).KansangonoZaimuShohyou2.Seizou_genka(3),
                       ShinsaData.ZenKengyouUriageGenka.Keihi, ShinsaData.KengyouUriageGenka.Keihi)
                    '（うち外注加工費）
                    SetCalcData(PrintDataTate(intPageNumberTate).KansangonoZaimuShohyou2.Seizou_genka(4),
                        ShinsaData.ZenKengyouUriageGenka.GaityuuKakouhi, ShinsaData.KengyouUriageGenka.GaityuuKakouhi)
                    '（期首仕掛品棚卸高）
                    SetCalcData(PrintDataTate(intPageNumberTate).KansangonoZaimuShohyou2.Seizou_genka(5),
                       ShinsaData.ZenKengyouUriageGenka.KisyuShikakari, ShinsaData.KengyouUriageGenka.KisyuShikakari)
                    '（期末仕掛品棚卸高）
                    SetCalcData(PrintDataTate(intPageNumberTate).KansangonoZaimuShohyou2.Seizou_genka(6),
                       ShinsaData.ZenKengyouUriageGenka.KimatuShikakari, ShinsaData.KengyouUriageGenka.KimatuShikakari)
                    '当期製造原価
                    SetCalcData(PrintDataTate(intPageNumberTate).KansangonoZaimuShohyou2.Seizou_genka(7),
                        ShinsaData.ZenKengyouUriageGenka.ToukiSeizouGenka2, ShinsaData.KengyouUriageGenka.ToukiSeizouGenka2)

                    ' Only this row uses the With shorthand. Its pair comes from KeieiKiboJoukyou
                    ' rather than the income statement and cost sources, again with the
                    ' previous-period value first.
                    SetCalcData(.Genkasyoukyaku,
                        ShinsaData.KeieiKiboJoukyou.ZenKijunGenkasyoukyaku, ShinsaData.KeieiKiboJoukyou.KijunGenkasyoukyaku)

                End With

            Catch ex As Exception
                ' Any failure goes to the caller. Rows already passed to SetCalcData before the
                ' failing one stay written on the page.
                Throw ex

            End Try

        Finally
            CS = Nothing

        End Try
    End Sub
#End Region

#Region "その他の審査項目"
    ''' <summary>
    ''' Builds a new page, so intPageNumberTate ends one higher than on entry. The page's data is
    ''' then filled in two stages: fixed defaults here, followed by SetDataその他の審査項目.
    ''' </summary>
    Private Sub GetDataその他の審査項目()
        Dim CS As New ChouhyouStruct
        Try

            ' The index is advanced before the array is resized, so the new upper bound equals the
            ' new page's index.
            intPageNumberTate += 1

            ' Preserve keeps the data of every earlier page. A plain ReDim would clear the pages
            ' already prepared before this one.
            ReDim Preserve PrintDataTate(intPageNumberTate)

            ' This page is laid out in portrait orientation.
            PrintDataTate(intPageNumberTate).Landscape = False

            PrintDataTate(intPageNumberTate).IntChouhyouType = ChouhyouType.C_SonotaShinsaKoumoku
            ' The file name is looked up from IntChouhyouType, so the type must be assigned before
            ' this line.
            PrintDataTate(intPageNumberTate).ReportFileName = CS.GetChouhyouTypeToReportFileName(PrintDataTate(intPageNumberTate).IntChouhyouType)

            ' Every member gets a starting value: free-text, date and name fields become empty
            ' strings, while selection-style fields receive fixed code strings.
            With PrintDataTate(intPageNumberTate).SonotaShinsaKoumoku
                ''申請者名
                .Sinseisya = ""
                ''申請者名(帳票タイトル) 2行目
                .SinseisyaTitle = ""

                .TextLine = ""

                ' These six insurance and pension selections all start as the code string "1".
                .KoyouHoken = "1"
                .KenpoNenkin = "1"
                .KenpoNenkin2 = "1"
                .TaisyokuKyousai = "1"
                .ItijikinNenkin = "1"
                .RousaiHosyou = "1"

                .EigyouNensuu1 = ""
                .EigyouNensuu2 = ""
                .EigyouNensuu3 = ""

                .KyokaGengou = ""
                .Kyoka_y = ""
                .Kyoka_m = ""
                .Kyoka_d = ""
                .KyuugyouNen = ""
                .KyuugyouTuki = ""

                .Bikou = ""

                .HouTekiyouUmu = "1"
                .HouTetudukiGengou = ""
                .HouTetudukiYear = ""
                .HouTetudukiMonth = ""
                .HouTetudukiDay = ""
                .HouKeikakuGengou = ""
                .HouKeikakuYear = ""
                .HouKeikakuMonth = ""
                .HouKeikakuDay = ""

                .HouShuuketuGengou = ""
                .HouShuuketuYear = ""
                .HouShuuketuMonth = ""
                .HouShuuketuDay = ""

                ' Unlike the neighbouring selections, these four start with differing codes ("1",
                ' "2", "2", "4"). Changing them alters what appears on the page wherever SetDataな
                ' assignment is absent.
                .Bousai = "1"
                .EigyouTeishi = "2"
                .ShijiSyobun = "2"
                .KansaJuri = "4"

                .Kaikeishi1 = ""
                .Kaikeishi2 = ""
                .Kaikeishi3 = ""
                .Kaikeishi4 = ""
                .Keiri1 = ""
                .Keiri2 = ""
                .Keiri3 = ""
                .Keiri4 = ""

                .KenkyuuKaihatu1 = ""
                .KenkyuuKaihatu2 = ""
                .KenkyuuKaihatu3 = ""
                .KenkyuuKaihatu4 = ""
                .KenkyuuKaihatu5 = ""
                .KenkyuuKaihatu6 = ""
                .KenkyuuKaihatu7 = ""
                .KenkyuuKaihatu8 = ""
                .KenkyuuKaihatu9 = ""
                .KenkyuuKaihatu10 = ""

                .Taisyou1 = ""
                .Taisyou2 = ""
                .Taisyou3 = ""
                .Taisyou4 = ""
                .Taisyou5 = ""
                .Taisyou6 = ""
                .Taisyou7 = ""
                .Taisyou8 = ""
                .Taisyou9 = ""
                .Taisyou10 = ""
                .ZenTaisyou1 = ""
                .ZenTaisyou2 = ""
                .ZenTaisyou3 = ""
                .ZenTaisyou4 = ""
                .ZenTaisyou5 = ""
                .ZenTaisyou6 = ""
                .ZenTaisyou7 = ""
                .ZenTaisyou8 = ""
                .ZenTaisyou9 = ""
                .ZenTaisyou10 = ""

                .KikaiDaisuu1 = ""
                .KikaiDaisuu2 = ""
                .KikaiDaisuu3 = ""

                .Iso9001 = "2"
                .Iso14001 = "2"

                .YouthStaff = "2"
                .NewYouthStaff = "2"

                ' Counts and rates start as the text "0" rather than an empty string, so the page
                ' shows a zero when nothing later overwrites them.
                .StaffSu = "0"
                .YouthStaffSu = "0"
                .YouthStaffRate = "0"
                .NewYouthStaffSu = "0"
                .NewYouthStaffRate = "0"

                .CPD1 = ""
                .CPD2 = ""
                .CPD3 = ""
                .CPD4 = ""
                .CPD5 = ""
                .CPD6 = ""
                .CPD7 = ""
                .CPD8 = ""

                .Jutsu1 = ""
                .Jutsu2 = ""
                .Jutsu3 = ""
                .Jutsu4 = ""
                .Jutsu5 = ""
                .Jutsu6 = ""

                .LevelUp1 = ""
                .LevelUp2 = ""
                .LevelUp3 = ""
                .LevelUp4 = ""
                .LevelUp5 = ""
                .LevelUp6 = ""

                .Nou1 = ""
                .Nou2 = ""
                .Nou3 = ""
                .Nou4 = ""
                .Nou5 = ""
                .Nou6 = ""

                .Koujo1 = ""
                .Koujo2 = ""
                .Koujo3 = ""
                .Koujo4 = ""
                .Koujo5 = ""
                .Koujo6 = ""

                ' These members are assigned integer codes instead of strings, unlike the rest of
                ' this block.
                .EcoAction21 = 2
                .JoseiNintei = 5
                .JisedaiNintei = 4
                .WakamonoKoyou = 2

                .SyuugyouRireki = 3

            End With

            ' Runs only after all defaults are in place, so any member this call leaves untouched
            ' keeps the value assigned above.
            Call SetDataその他の審査項目()

        Catch ex As Exception
            ' Errors from the setup or from SetDataその他の審査項目 reach the caller. The page slot
            ' already added stays in PrintDataTate, and intPageNumberTate stays advanced.
            Throw ex

        Finally
            CS = Nothing

        End Try
    End Sub

    ''' <summary>
    ''' Returns intCode as text when it falls within intStart..intEnd inclusive. Otherwise it
    ''' returns intDef as text if intDef is positive, or an empty string. For example, code 3 with
    ''' range 1..5 gives "3"; code 7 with range 1..5 and default 2 gives "2"; code 7 with no default
    ''' gives "".
    ''' </summary>
    Private Function Setその他審査項目コード範囲(ByVal intCode As Integer _
                                            , ByVal intStart As Integer _
                                            , ByVal intEnd As Integer _
                                            , Optional ByVal intDef As Integer = 0) As String

        ' The empty string is the result whenever the code is out of range and no positive default
        ' was given.
        Setその他審査項目コード範囲 = ""

        Try
            ' Both bounds are inclusive. If intStart is greater than intEnd, no code can match and
            ' only the default path applies.
            If intCode >= intStart And intCode <= intEnd Then
                ' The integer is implicitly converted to its decimal text, so 12 becomes "12".
                Setその他審査項目コード範囲 = intCode
            Else
                ' A default of 0 (the optional value) or any negative number means no fallback.
                ' For example, intDef = -1 leaves the result as "".
                If intDef > 0 Then
                    Setその他審査項目コード範囲 = intDef
                End If
            End If
        Catch ex As Exception

        End Try

    End Function
#End Region

End Class
