' Builds landscape print pages for per-item score simulations: completed-work amount, technician
' count and equity tables, plus graph pages. Each GetData method appends one page to
' PrintDataYoko, blanks its header and, for tables, 101 rows, then calls its SetData partner. The
' table SetData methods fill the header from a calculation object and drive a percentage sweep
' through the matching SetCalc method. Each step scales one input of a working object (compSimu)
' from the unscaled value kept in compReal, reruns CalcALL and records the scores and the P
' difference. Every step writes to the page at intPageNumberYoko, so the page must be appended
' before its SetData runs.
Imports System.Data.SqlServerCe
Imports Shinsa10CalcLib
Imports System.Windows.Forms


Partial Public Class ChouhyouPrintOut



    ''                       項目別シミュレーション完成工事高表

    Private Sub GetData項目別シミュレーション完工高表()
        ' The helper instance is only used here for the report file name and the blank rows.
        Dim c As New Cls項目別シミュレーション完成工事高

        Try

            ' ReDim Preserve grows the page array by one and keeps earlier pages. The incremented
            ' counter becomes the new page's index, which the SetData and SetCalc methods read
            ' later.
            intPageNumberYoko += 1
            ReDim Preserve PrintDataYoko(intPageNumberYoko)

            PrintDataYoko(intPageNumberYoko).Landscape = True
            PrintDataYoko(intPageNumberYoko).IntChouhyouType = ChouhyouStruct.ChouhyouType.C_KoumokubetuSimuKanseikoujidakaHyou

            PrintDataYoko(intPageNumberYoko).ReportFileName = c.GetChouhyouTypeToReportFileName(PrintDataYoko(intPageNumberYoko).IntChouhyouType)

            With PrintDataYoko(intPageNumberYoko).SimuKoumokubetuKanseikoujidataHyou
                .TextDate = ""

                .Kigyoumei = ""
                .KyokaBangou = ""
                .Kessannki = ""
                .KoushuName = ""

                .TextAppName = ""

                ' This gives 101 rows, indexes 0 to 100. Row 0 holds the unchanged case, and rows
                ' 1–50 and 51–100 hold the decrease and increase steps.
                ReDim .TableRow(100)
                For i As Integer = 0 To 100
                    .TableRow(i) = c.ClearRow()
                Next
                .TextHeikinTitle = ""
            End With

            '        ４　ﾃﾞｰﾀｿｰｽ()表作成
            SetData項目別シミュレーション完工高表()

        Catch ex As Exception
            Throw ex
        Finally
            c = Nothing
        End Try
    End Sub


    Private Sub SetCalc完成工事高(ByVal I As Integer, ByVal nVal As Integer, _
        ByVal compReal As Shinsa10CalcLib.KeisanHoujin, ByRef compSimu As Shinsa10CalcLib.KeisanHoujin)

        Dim ratio As Double
        Dim ZikanAsFinance As Integer

        ' Snapshot of the page appended by the latest GetData call; every cell this method writes
        ' goes to that page.
        Dim intP As Integer = intPageNumberYoko
        ratio = 0

        ' Only positive rates get an explicit plus sign, so 0 shows without a sign and negatives
        ' keep their minus.
        If nVal > 0 Then
            PrintDataYoko(intP).SimuKoumokubetuKanseikoujidataHyou.TableRow(I).ZougenRitu = Format(nVal, "+#0％")
        Else
            PrintDataYoko(intP).SimuKoumokubetuKanseikoujidataHyou.TableRow(I).ZougenRitu = Format(nVal, "#0％")
        End If

        ' For example, nVal -4 gives 1 + (-4/100) = 0.96, and nVal 25 gives 1.25. The zero branch
        ' yields the same 1 the formula would.
        ratio = IIf(nVal = 0, 1, 1 + (nVal / 100))              ' 0.96

        ' If no row has the current KoushuCode, row 0 is used.
        ZikanAsFinance = 0
        ' The index found in compSimu's cache is also used on compReal's cache. This relies on
        ' both caches listing trades in the same order, since both come from the same ShinsaCode
        ' or from Copy.
        For ii As Integer = 0 To compSimu.KankodakaCache.Rows.Count - 1
            If Me.KoushuCode = cc.bsVal(compSimu.KankodakaCache.Rows(ii)("KousyuCode"), 0) Then
                ZikanAsFinance = ii
                Exit For
            End If
        Next
        ' The value is always scaled from compReal's unscaled value, so steps do not compound.
        ' With a base of 10,000,000 and nVal -4, the simulated value is 9,600,000 and ZougenTi
        ' shows -400,000.
        compSimu.KankodakaCache.Rows(ZikanAsFinance)("KIJUN") = cc.bsVal(compReal.KankodakaCache.Rows(ZikanAsFinance)("KIJUN"), 0L) * ratio
        PrintDataYoko(intP).SimuKoumokubetuKanseikoujidataHyou.TableRow(I).ZougenTi = _
                            Format(compSimu.KankodakaCache.Rows(ZikanAsFinance)("KIJUN") - compReal.KankodakaCache.Rows(ZikanAsFinance)("KIJUN"), "#,##0")
        PrintDataYoko(intP).SimuKoumokubetuKanseikoujidataHyou.TableRow(I).Kankoudaka = _
                            Format(compSimu.KankodakaCache.Rows(ZikanAsFinance)("KIJUN"), "#,##0")

        ' Recalculates so that the average, X1, W and P read below reflect the scaled base.
        compSimu.CalcALL()

        PrintDataYoko(intP).SimuKoumokubetuKanseikoujidataHyou.TableRow(I).Heikin = Format(compSimu.X1KankoudakaHeikin(KoushuCode), "#,##0")
        PrintDataYoko(intP).SimuKoumokubetuKanseikoujidataHyou.TableRow(I).X1 = Format(compSimu.X1(KoushuCode), "#,##0")
        PrintDataYoko(intP).SimuKoumokubetuKanseikoujidataHyou.TableRow(I).W = Format(compSimu.W, "#,##0")

        PrintDataYoko(intP).SimuKoumokubetuKanseikoujidataHyou.TableRow(I).P = Format(compSimu.P(KoushuCode), "#,##0")

        ' Sai is stored unformatted, as the numeric P difference against the unscaled object.
        PrintDataYoko(intP).SimuKoumokubetuKanseikoujidataHyou.TableRow(I).Sai = (compSimu.P(KoushuCode) - compReal.P(KoushuCode))


    End Sub


    ''' <summary>
    ''' Prepares both calculation objects, fills the completed-work table header and runs the
    ''' 101-step sweep into the current page.
    ''' </summary>
    Private Sub SetData項目別シミュレーション完工高表()
        Dim c As New Cls項目別シミュレーション完成工事高

        Dim rECo As New Shinsa10CalcLib.KeisanFactory
        Dim compSimu As Shinsa10CalcLib.KeisanHoujin = Nothing

        Try
            ' Two separate objects: in simulation mode compSimu is a copy of the host's compReal,
            ' otherwise both are loaded. compReal then keeps the unscaled values that each step
            ' scales from and that Sai is measured against.
            If IsSimulationMode Then
                compSimu = compReal.Copy()
            Else
                ' Outside simulation mode this replaces the host's compReal field with a fresh
                ' load, so host code that runs afterwards sees this object.
                Me.compReal = rECo.GetKeisanClass(Me.ShinsaCode)
                compSimu = rECo.GetKeisanClass(Me.ShinsaCode)
            End If
            '   compRealの全てを、例えば比率表でcalcALLに「かけて」しまったら、それ以降は使えない。
            '   別の部屋に、別のobjを作って、そちらを変更していくのでなければ、
            '   coulmn単位での「かけ算」はできない。

            compReal.CalcALL()
            ' Both objects are calculated before the header is read and before the sweep changes
            ' compSimu.
            compSimu.CalcALL()

            With PrintDataYoko(intPageNumberYoko)

                .SimuKoumokubetuKanseikoujidataHyou.TextDate = cc.bsWAREKI(Now).str年月日 + " 出力"

                .SimuKoumokubetuKanseikoujidataHyou.Kigyoumei = compSimu.Shougou
                .SimuKoumokubetuKanseikoujidataHyou.KyokaBangou = cc.bsVal(compSimu.Kyokabangou, "         ") + "号"
                .SimuKoumokubetuKanseikoujidataHyou.Kessannki = cc.bsVal(compSimu.Kessanki, "　　  年  月  期")
                .SimuKoumokubetuKanseikoujidataHyou.KoushuName = compSimu.GyoushuName(KoushuCode)

                .SimuKoumokubetuKanseikoujidataHyou.TextAppName = AppName

            End With

            ' Rows 1–50 get -50% to -1% (i - 51), row 0 gets 0%, and rows 51–100 get +1% to +50%
            ' (i - 50). For example, row 1 is -50% and row 100 is +50%.
            Dim nValue As Integer = 0
            For i As Integer = 1 To 50
                nValue = i - 51
                SetCalc完成工事高(i, nValue, compReal, compSimu)
            Next
            ' The 0% step sits between the two sweeps and puts compSimu's base back to the
            ' unscaled value before the increases begin.
            SetCalc完成工事高(0, 0, compReal, compSimu)
            For i As Integer = 51 To 100
                nValue = i - 50
                SetCalc完成工事高(i, nValue, compReal, compSimu)
            Next

            ' A Gekihen_Kankodaka of 2 labels the average column as a three-year average; any
            ' other value labels it as two-year.
            Select Case compSimu.Gekihen_Kankodaka
                Case 2
                    PrintDataYoko(intPageNumberYoko).SimuKoumokubetuKanseikoujidataHyou.TextHeikinTitle = "３年平均"
                Case Else
                    PrintDataYoko(intPageNumberYoko).SimuKoumokubetuKanseikoujidataHyou.TextHeikinTitle = "２年平均"
            End Select

        Catch ex As Exception
            Throw ex

        Finally
            compSimu = Nothing
            rECo = Nothing
            c = Nothing
        End Try

    End Sub

    ''                       項目別シミュレーション技術者表

    Private Sub GetData項目別シミュレーション技術者表()

        Dim c As New Cls項目別シミュレーション技術者資格

        Try

            intPageNumberYoko += 1
            ReDim Preserve PrintDataYoko(intPageNumberYoko)

            PrintDataYoko(intPageNumberYoko).Landscape = True
            PrintDataYoko(intPageNumberYoko).IntChouhyouType = ChouhyouStruct.ChouhyouType.C_KoumokubetuSimuGijutushaShikakuSuuHyou

            ' The report file is looked up from the page type that was just set.
            PrintDataYoko(intPageNumberYoko).ReportFileName = c.GetChouhyouTypeToReportFileName(PrintDataYoko(intPageNumberYoko).IntChouhyouType)

            With PrintDataYoko(intPageNumberYoko).SimuGijutushaShikakuSuuHyou
                .TextDate = ""

                .Kigyoumei = ""
                .KyokaBangou = ""
                .Kessannki = ""
                .KoushuName = ""

                .TextAppName = ""

                ReDim .TableRow(100)
                For i As Integer = 0 To 100         ' 空行セット
                    .TableRow(i) = c.ClearRow()
                Next


            End With

            '        ４　ﾃﾞｰﾀｿｰｽ()表作成
            SetData項目別シミュレーション技術者表()

        Catch ex As Exception
            Throw ex
        Finally

            c = Nothing
        End Try
    End Sub


    Private Sub SetCalc技術者資格数(ByVal I As Integer, ByVal nVal As Integer, _
        ByVal compReal As Shinsa10CalcLib.KeisanHoujin, ByRef compSimu As Shinsa10CalcLib.KeisanHoujin)

        Dim ratio As Double
        Dim intP As Integer = intPageNumberYoko

        Dim drA As DataRow

        ratio = 0

        If nVal > 0 Then
            PrintDataYoko(intP).SimuGijutushaShikakuSuuHyou.TableRow(I).ZougenRitu = Format(nVal, "+#0％")
        Else
            PrintDataYoko(intP).SimuGijutushaShikakuSuuHyou.TableRow(I).ZougenRitu = Format(nVal, "#0％")
        End If

        ' Uses the same ratio rule as the completed-work sweep; for example, -10 gives 0.9.
        ratio = IIf(nVal = 0, 1, 1 + (nVal / 100))

        '     a）変動後総数=変動前総数 * 比率　   **Z1Total() は四捨五入

        compSimu.Z1GijtsushaTotal(KoushuCode) = CLng(compReal.Z1GijtsushaTotal(KoushuCode) * ratio)

        ' Only the first cache row for the trade is changed. Its qualification columns are zeroed
        ' and the whole scaled total goes into SONOTA, so the row matches the new total. For
        ' example, a total of 40 at -10% gives CLng(36.0) = 36, and CLng rounds halves to even. If
        ' no row matches, the cache is left as it was.
        For Each drA In compSimu.GijutushaCache.Select("KousyuCode = " & Me.KoushuCode)

            drA("IKKYU") = 0
            drA("KOUSHUUKE") = 0
            drA("KIKAN") = 0
            drA("NIKYU") = 0
            drA("KANRIHOSA") = 0

            drA("SONOTA") = compSimu.Z1GijtsushaTotal(KoushuCode)

            Exit For
        Next


        '     b）総数増減数=変動後総数-変動前総数
        PrintDataYoko(intP).SimuGijutushaShikakuSuuHyou.TableRow(I).ZougenTi = _
                            (compSimu.Z1GijtsushaTotal(KoushuCode) - compReal.Z1GijtsushaTotal(KoushuCode))

        '     c）技術者資格総数=Z1GijtsushaTotal()

        PrintDataYoko(intP).SimuGijutushaShikakuSuuHyou.TableRow(I).GijutushaShikakuSuu = _
                            Format(compSimu.Z1GijtsushaTotal(KoushuCode), "#,##0")
        ' Recalculates after both the total property and the cache row have been updated.
        compSimu.CalcALL()

        PrintDataYoko(intP).SimuGijutushaShikakuSuuHyou.TableRow(I).Z1 = Format(compSimu.Z1(KoushuCode), "#,##0")
        PrintDataYoko(intP).SimuGijutushaShikakuSuuHyou.TableRow(I).Z = Format(compSimu.Z(KoushuCode), "#,##0")
        PrintDataYoko(intP).SimuGijutushaShikakuSuuHyou.TableRow(I).P = Format(compSimu.P(KoushuCode), "#,##0")
        PrintDataYoko(intP).SimuGijutushaShikakuSuuHyou.TableRow(I).Sai = _
                            compSimu.P(KoushuCode) - compReal.P(KoushuCode)

    End Sub


    ''' <summary>
    ''' Same setup as the completed-work table, but the sweep drives technician counts.
    ''' </summary>
    Private Sub SetData項目別シミュレーション技術者表()

        Dim c As New Cls項目別シミュレーション技術者資格

        Dim rECo As New Shinsa10CalcLib.KeisanFactory
        Dim compSimu As Shinsa10CalcLib.KeisanHoujin = Nothing
        Try
            ' In simulation mode the sweep runs on a copy, so the host's compReal keeps its
            ' values.
            If IsSimulationMode Then
                compSimu = compReal.Copy()
            Else
                Me.compReal = rECo.GetKeisanClass(Me.ShinsaCode)
                compSimu = rECo.GetKeisanClass(Me.ShinsaCode)
            End If

            compReal.CalcALL()
            compSimu.CalcALL()

            With PrintDataYoko(intPageNumberYoko)

                .SimuGijutushaShikakuSuuHyou.TextDate = cc.bsWAREKI(Now).str年月日 + " 出力"

                .SimuGijutushaShikakuSuuHyou.Kigyoumei = compSimu.Shougou
                .SimuGijutushaShikakuSuuHyou.KyokaBangou = cc.bsVal(compSimu.Kyokabangou, "         ") + "号"
                .SimuGijutushaShikakuSuuHyou.Kessannki = cc.bsVal(compSimu.Kessanki, "　　  年  月  期")
                .SimuGijutushaShikakuSuuHyou.KoushuName = compSimu.GyoushuName(KoushuCode)

                .SimuGijutushaShikakuSuuHyou.TextAppName = AppName

            End With
            Dim nValue As Integer = 0
            ' When both loops have finished, the rows hold the same rates as the completed-work
            ' table: -50% to -1% in rows 1–50, 0% in row 0 and +1% to +50% in rows 51–100.
            For i As Integer = 1 To 51
                nValue = i - 51
                SetCalc技術者資格数(i, nValue, compReal, compSimu)
            Next
            SetCalc技術者資格数(0, 0, compReal, compSimu)
            For i As Integer = 51 To 100
                nValue = i - 50
                SetCalc技術者資格数(i, nValue, compReal, compSimu)
            Next


        Catch ex As Exception
            Throw ex
        Finally
            compSimu = Nothing
            rECo = Nothing
            c = Nothing
        End Try
    End Sub

    ''                       項目別シミュレーション自己資本表

    Private Sub GetData項目別シミュレーション自己資本表()

        Dim c As New Cls項目別シミュレーション自己資本額

        Try

            intPageNumberYoko += 1
            ReDim Preserve PrintDataYoko(intPageNumberYoko)

            PrintDataYoko(intPageNumberYoko).Landscape = True
            PrintDataYoko(intPageNumberYoko).IntChouhyouType = ChouhyouStruct.ChouhyouType.C_KoumokubetuSimuJikoShihonGakuHyou

            ' The report file is chosen from the equity page type.
            PrintDataYoko(intPageNumberYoko).ReportFileName = c.GetChouhyouTypeToReportFileName(PrintDataYoko(intPageNumberYoko).IntChouhyouType)

            With PrintDataYoko(intPageNumberYoko).SimuKoumokubetuJikoShihonHyou
                .TextDate = ""

                .Kigyoumei = ""
                .KyokaBangou = ""
                .Kessannki = ""
                .KoushuName = ""

                .TextAppName = ""

                ReDim .TableRow(100)
                For i As Integer = 0 To 100         ' 空行セット
                    .TableRow(i) = c.ClearRow()
                Next


            End With

            '        ４　ﾃﾞｰﾀｿｰｽ()表作成
            SetData項目別シミュレーション自己資本表()

        Catch ex As Exception
            Throw ex
        Finally

            c = Nothing
        End Try
    End Sub


    Private Sub SetCalc自己資本額(ByVal I As Integer, ByVal nVal As Integer, _
        ByVal compReal As Shinsa10CalcLib.KeisanHoujin, ByRef compSimu As Shinsa10CalcLib.KeisanHoujin)

        Dim ratio As Double
        Dim ii As Integer
        Dim intP As Integer = intPageNumberYoko

        ratio = 0

        If nVal > 0 Then
            PrintDataYoko(intP).SimuKoumokubetuJikoShihonHyou.TableRow(I).ZougenRitu = Format(nVal, "+#0％")
        Else
            PrintDataYoko(intP).SimuKoumokubetuJikoShihonHyou.TableRow(I).ZougenRitu = Format(nVal, "#0％")
        End If

        ratio = IIf(nVal = 0, 1, 1 + (nVal / 100))

        ' The search uses compReal's account codes, but the write goes to compSimu's row at the
        ' same index, and only the first match is changed. If nothing matches, ZougenTi and
        ' JikoShihinGaku keep their blank-row values, while the score columns below are still
        ' filled.
        For ii = 0 To compSimu.KeieijokyoCache.Rows.Count - 1
            If 15 = cc.bsVal(compReal.KeieijokyoCache.Rows(ii)("KANJOKAMOKU"), 0) Then

                ' The value is scaled from compReal, so steps do not compound. For example,
                ' 5,000,000 at +10% gives 5,500,000 and a ZougenTi of 500,000.
                compSimu.KeieijokyoCache.Rows(ii)("ATAITOUKI") = _
                    cc.bsVal(compReal.KeieijokyoCache.Rows(ii)("ATAITOUKI"), 0) * ratio

                PrintDataYoko(intP).SimuKoumokubetuJikoShihonHyou.TableRow(I).ZougenTi = _
                                    Format(compSimu.KeieijokyoCache.Rows(ii)("ATAITOUKI") - compReal.KeieijokyoCache.Rows(ii)("ATAITOUKI"), "#,##0")

                PrintDataYoko(intP).SimuKoumokubetuJikoShihonHyou.TableRow(I).JikoShihinGaku = _
                                    Format(compSimu.KeieijokyoCache.Rows(ii)("ATAITOUKI"), "#,##0")

                Exit For
            End If
        Next

        ' Recalculates so that X2, X21, Y and P reflect the scaled equity value.
        compSimu.CalcALL()

        PrintDataYoko(intP).SimuKoumokubetuJikoShihonHyou.TableRow(I).X2 = Format(compSimu.X2, "#,##0")
        PrintDataYoko(intP).SimuKoumokubetuJikoShihonHyou.TableRow(I).X21 = Format(compSimu.X21, "#,##0")
        PrintDataYoko(intP).SimuKoumokubetuJikoShihonHyou.TableRow(I).Y = Format(compSimu.Y, "#,##0")

        PrintDataYoko(intP).SimuKoumokubetuJikoShihonHyou.TableRow(I).P = Format(compSimu.P(KoushuCode), "#,##0")

        PrintDataYoko(intP).SimuKoumokubetuJikoShihonHyou.TableRow(I).Sai = _
                    compSimu.P(KoushuCode) - compReal.P(KoushuCode)
    End Sub


    ''' <summary>
    ''' Prepares the two objects and runs the equity sweep into the current page, using the same
    ''' order of steps as the other tables.
    ''' </summary>
    Private Sub SetData項目別シミュレーション自己資本表()

        Dim c As New Cls項目別シミュレーション自己資本額

        Dim rECo As New Shinsa10CalcLib.KeisanFactory
        Dim compSimu As Shinsa10CalcLib.KeisanHoujin = Nothing
        Try
            If IsSimulationMode Then
                compSimu = compReal.Copy()
            Else
                Me.compReal = rECo.GetKeisanClass(Me.ShinsaCode)
                compSimu = rECo.GetKeisanClass(Me.ShinsaCode)
            End If

            '   compRealの全てを、例えば比率表でcalcALLに「かけて」しまったら、それ以降は使えない。
            '   別の部屋に、別のobjを作って、そちらを変更していくのでなければ、
            '   coulmn単位での「かけ算」はできない。

            compReal.CalcALL()
            compSimu.CalcALL()

            With PrintDataYoko(intPageNumberYoko)

                .SimuKoumokubetuJikoShihonHyou.TextDate = cc.bsWAREKI(Now).str年月日 + " 出力"

                .SimuKoumokubetuJikoShihonHyou.Kigyoumei = compSimu.Shougou
                .SimuKoumokubetuJikoShihonHyou.KyokaBangou = cc.bsVal(compSimu.Kyokabangou, "         ") + "号"
                .SimuKoumokubetuJikoShihonHyou.Kessannki = cc.bsVal(compSimu.Kessanki, "　　  年  月  期")
                .SimuKoumokubetuJikoShihonHyou.KoushuName = compSimu.GyoushuName(KoushuCode)

                .SimuKoumokubetuJikoShihonHyou.TextAppName = AppName

            End With

            Dim nValue As Integer = 0

            ' This gives the same final row layout as the other two sweeps.
            For i As Integer = 1 To 51
                nValue = i - 51
                SetCalc自己資本額(i, nValue, compReal, compSimu)
            Next
            SetCalc自己資本額(0, 0, compReal, compSimu)
            For i As Integer = 51 To 100
                nValue = i - 50
                SetCalc自己資本額(i, nValue, compReal, compSimu)
            Next


        Catch ex As Exception
            Throw ex
        Finally
            compSimu = Nothing
            rECo = Nothing
            c = Nothing
        End Try
    End Sub

    ''                       項目別シミュレーショングラフ完工高

    Private Sub GetData項目別シミュレーション完工高グラフ()


        Dim c As New Cls項目別シミュレーショングラフ

        Try

            intPageNumberYoko += 1
            ReDim Preserve PrintDataYoko(intPageNumberYoko)

            PrintDataYoko(intPageNumberYoko).Landscape = True
            PrintDataYoko(intPageNumberYoko).IntChouhyouType = ChouhyouStruct.ChouhyouType.C_KoumokubetuSimuKanseikoujidakaGraph

            PrintDataYoko(intPageNumberYoko).ReportFileName = c.GetChouhyouTypeToReportFileName(PrintDataYoko(intPageNumberYoko).IntChouhyouType)

            ' Graph pages have no table rows; only the header text and the chart image are
            ' cleared.
            With PrintDataYoko(intPageNumberYoko).SimuKoumokubetuGraph
                .TextDate = ""
                .TextTitle = ""

                .TextAppName = ""
                .Kigyoumei = ""
                .KyokaBangou = ""
                .Kessannki = ""
                .KoushuName = ""
                .ChartImage = Nothing
            End With

            SetData項目別シミュレーション完工高グラフ()

        Catch ex As Exception
            Throw ex
        Finally
            c = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Fills the completed-work graph page header and attaches the chart image already held in
    ''' ChartParam. No sweep or scaling is done here.
    ''' </summary>
    Private Sub SetData項目別シミュレーション完工高グラフ()

        Dim c As New Cls項目別シミュレーション完成工事高

        Dim rECo As New Shinsa10CalcLib.KeisanFactory
        Dim compSimu As Shinsa10CalcLib.KeisanHoujin = Nothing

        Try
            If IsSimulationMode Then
                ' In simulation mode compSimu is the same object as compReal, not a copy. This
                ' method only reads from it.
                compSimu = compReal
            Else
                Me.compReal = rECo.GetKeisanClass(Me.ShinsaCode)
                compSimu = rECo.GetKeisanClass(Me.ShinsaCode)
            End If
            '   compRealの全てを、例えば比率表でcalcALLに「かけて」しまったら、それ以降は使えない。
            '   別の部屋に、別のobjを作って、そちらを変更していくのでなければ、
            '   coulmn単位での「かけ算」はできない。

            compReal.CalcALL()
            ' In simulation mode both calls recalculate the one shared object.
            compSimu.CalcALL()

            With PrintDataYoko(intPageNumberYoko)

                With .SimuKoumokubetuGraph
                    .TextDate = cc.bsWAREKI(Now).str年月日 + " 出力"
                    .TextTitle = "【　項目別グラフシミュレーション（完成工事高）　】"
                    .TextAppName = AppName
                    .Kigyoumei = compSimu.Shougou
                    .KyokaBangou = cc.bsVal(compSimu.Kyokabangou, "         ") + "号"
                    .Kessannki = cc.bsVal(compSimu.Kessanki, "　　  年  月  期")

                    .KoushuName = compSimu.GyoushuName(KoushuCode)
                    ' The image is taken as ChartParam holds it when this runs; it is not drawn
                    ' here.
                    .ChartImage = Me.ChartParam.ChartImage
                End With

            End With

        Catch ex As Exception
            Throw ex
        Finally
            compSimu = Nothing
            rECo = Nothing
            c = Nothing
        End Try
    End Sub

    ''                       項目別シミュレーションｸﾞﾗﾌ技術者資格表

    Private Sub GetData項目別シミュレーション技術者グラフ()

        Dim c As New Cls項目別シミュレーション技術者資格

        Try

            intPageNumberYoko += 1
            ReDim Preserve PrintDataYoko(intPageNumberYoko)

            PrintDataYoko(intPageNumberYoko).Landscape = True
            ' The page type selects the technician-count graph report.
            PrintDataYoko(intPageNumberYoko).IntChouhyouType = ChouhyouStruct.ChouhyouType.C_KoumokubetuSimuGijutushaShikakuSuuGraph

            PrintDataYoko(intPageNumberYoko).ReportFileName = c.GetChouhyouTypeToReportFileName(PrintDataYoko(intPageNumberYoko).IntChouhyouType)

            With PrintDataYoko(intPageNumberYoko).SimuKoumokubetuGraph
                .TextDate = ""
                .TextTitle = ""
                .TextAppName = ""
                .Kigyoumei = ""
                .KyokaBangou = ""
                .Kessannki = ""
                .KoushuName = ""
                .ChartImage = Nothing
            End With
            ' Fills this graph page's header and image through the technician graph's SetData
            ' method.
            SetData項目別シミュレーション技術者グラフ()

        Catch ex As Exception
            Throw ex
        Finally
            c = Nothing
        End Try
    End Sub


End Class
