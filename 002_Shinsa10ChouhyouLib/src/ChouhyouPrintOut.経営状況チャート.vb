' Adds landscape pages to the shared PrintDataYoko array for the 経営状況チャート and 経営状況診断表 reports.
' Each GetData routine grows the array by one, sets the report type and file name, blanks the
' page's fields and then calls its SetData routine. The SetData routine fills the same page. The
' shared counter intPageNumberYoko must be advanced before SetData runs, because SetData writes to
' whatever page that counter indexes. For the chart, the values come from a calculated KeisanY
' object, and CalcChartVal turns each one into a bar length.
Option Strict Off
Option Explicit On

Imports System.Data.SqlServerCe
Imports Shinsa10CalcLib


Partial Public Class ChouhyouPrintOut

#Region "専用の共有関数"

#End Region

#Region "経営状況チャート"

    ''' <summary>
    ''' Appends one chart page and blanks every field on it, so that SetData経営状況チャート starts from
    ''' empty strings and zero lengths.
    ''' </summary>
    Private Sub GetData経営状況チャート()
        Dim cls As New ChouhyouStruct
        Try
            '経営状況チャート情報を印刷データに合せる（PrintData(intPage)へセット）
            intPageNumberYoko += 1
            ' ReDim Preserve keeps the pages already built, so the new element at index
            ' intPageNumberYoko is the only one touched below.
            ReDim Preserve PrintDataYoko(intPageNumberYoko)
            PrintDataYoko(intPageNumberYoko).Landscape = True
            PrintDataYoko(intPageNumberYoko).IntChouhyouType = ChouhyouStruct.ChouhyouType.C_KeieiJoukyouChart
            PrintDataYoko(intPageNumberYoko).ReportFileName = cls.GetChouhyouTypeToReportFileName(PrintDataYoko(intPageNumberYoko).IntChouhyouType)

            With PrintDataYoko(intPageNumberYoko)
                .KeieiJoukyouChart.TextDate = ""
                .KeieiJoukyouChart.Kigyoumei = ""
                .KeieiJoukyouChart.KyokaBangou = ""
                .KeieiJoukyouChart.Kessannki = ""
                .KeieiJoukyouChart.Tiku = ""
                .KeieiJoukyouChart.UriagedakaKubun = ""
                .KeieiJoukyouChart.TextArea = ""
                .KeieiJoukyouChart.TextAppName = ""
                ' Each array is sized 0 to 8, but only indices 1 to 8 are used, one per value Y1
                ' to Y8; index 0 stays unset.
                ReDim .KeieiJoukyouChart.Jissuti(8)
                ReDim .KeieiJoukyouChart.Heikinti(8)
                ReDim .KeieiJoukyouChart.Wariai(8)

                For i As Integer = 1 To 8
                    .KeieiJoukyouChart.Jissuti(i) = ""
                    .KeieiJoukyouChart.Heikinti(i) = ""
                    .KeieiJoukyouChart.Wariai(i) = 0
                Next

            End With

            ' Must follow the increment and the blanking, because SetData writes into
            ' PrintDataYoko(intPageNumberYoko) without checking it.
            Call SetData経営状況チャート()
        Catch ex As Exception
            Throw (ex)
        Finally
            cls = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Fills the page just added by GetData経営状況チャート. It fills the header text first, then the eight
    ''' actual values, their averages and their chart lengths.
    ''' </summary>
    Private Sub SetData経営状況チャート()

        Dim cls As New Shinsa10CalcLib.KeisanY
        Dim clsFactory As New Shinsa10CalcLib.KeisanFactory
        Try

            ' In simulation mode the already-held _Keisan object is charted; otherwise the factory
            ' builds one from ShinsaCode.
            If IsSimulationMode = True Then
                cls.Comp = _Keisan
            Else
                cls.Comp = clsFactory.GetKeisanClass(ShinsaCode)
            End If
            ' Calc runs before any of the KeisanY values below are read.
            cls.Calc()

            'データ設定
            With PrintDataYoko(intPageNumberYoko)
                .KeieiJoukyouChart.TextDate = cc.bsWAREKI(Now()).str年月日 & " 出力"
                .KeieiJoukyouChart.Kigyoumei = cls.Comp.Shougou
                .KeieiJoukyouChart.KyokaBangou = cc.bsVal(cls.Comp.Kyokabangou, "         ") & "号"
                .KeieiJoukyouChart.Kessannki = cc.bsVal(cls.Comp.Kessanki, "　　  年  月  期")
                .KeieiJoukyouChart.TextAppName = AppName
                .KeieiJoukyouChart.Tiku = cls.TodofukenName
                .KeieiJoukyouChart.UriagedakaKubun = cls.KibobetsuString
            End With

            '実数値設定
            With PrintDataYoko(intPageNumberYoko)
                ' Actual values are shown to three decimals and averages to two; for example
                ' 1.23456 prints as "1.235", while an average of 1.2 prints as "1.20".
                .KeieiJoukyouChart.Jissuti(1) = Format(cls.Comp.Y1, "#0.000")
                .KeieiJoukyouChart.Jissuti(2) = Format(cls.Comp.Y2, "#0.000")
                .KeieiJoukyouChart.Jissuti(3) = Format(cls.Comp.Y3, "#0.000")
                .KeieiJoukyouChart.Jissuti(4) = Format(cls.Comp.Y4, "#0.000")
                .KeieiJoukyouChart.Jissuti(5) = Format(cls.Comp.Y5, "#0.000")
                .KeieiJoukyouChart.Jissuti(6) = Format(cls.Comp.Y6, "#0.000")
                .KeieiJoukyouChart.Jissuti(7) = Format(cls.Comp.Y7, "#0.000")
                .KeieiJoukyouChart.Jissuti(8) = Format(cls.Comp.Y8, "#0.000")

                .KeieiJoukyouChart.Heikinti(1) = Format(cls.HeikinY1, "#0.00")
                .KeieiJoukyouChart.Heikinti(2) = Format(cls.HeikinY2, "#0.00")
                .KeieiJoukyouChart.Heikinti(3) = Format(cls.HeikinY3, "#0.00")
                .KeieiJoukyouChart.Heikinti(4) = Format(cls.HeikinY4, "#0.00")
                .KeieiJoukyouChart.Heikinti(5) = Format(cls.HeikinY5, "#0.00")
                .KeieiJoukyouChart.Heikinti(6) = Format(cls.HeikinY6, "#0.00")
                .KeieiJoukyouChart.Heikinti(7) = Format(cls.HeikinY7, "#0.00")
                .KeieiJoukyouChart.Heikinti(8) = Format(cls.HeikinY8, "#0.00")

                ' Wariai holds numbers, not text. Each Y value is paired with the YChartParams
                ' entry of the same index.
                .KeieiJoukyouChart.Wariai(1) = CalcChartVal(cls.Comp.Y1, cls.YChartParams(1))
                .KeieiJoukyouChart.Wariai(2) = CalcChartVal(cls.Comp.Y2, cls.YChartParams(2))
                .KeieiJoukyouChart.Wariai(3) = CalcChartVal(cls.Comp.Y3, cls.YChartParams(3))
                .KeieiJoukyouChart.Wariai(4) = CalcChartVal(cls.Comp.Y4, cls.YChartParams(4))
                .KeieiJoukyouChart.Wariai(5) = CalcChartVal(cls.Comp.Y5, cls.YChartParams(5))
                .KeieiJoukyouChart.Wariai(6) = CalcChartVal(cls.Comp.Y6, cls.YChartParams(6))
                .KeieiJoukyouChart.Wariai(7) = CalcChartVal(cls.Comp.Y7, cls.YChartParams(7))
                .KeieiJoukyouChart.Wariai(8) = CalcChartVal(cls.Comp.Y8, cls.YChartParams(8))
            End With
        Catch ex As Exception
            Throw (ex)
        Finally
            clsFactory = Nothing
            cls = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Clamps nVal to the range Min to Max and maps it piecewise linearly onto 0 to 1. Ave maps to
    ''' 0.5, the better extreme to 1 and the worse extreme to 0. The result is then scaled by 60.
    ''' </summary>
    Private Function CalcChartVal(ByVal nVal As Double, ByVal YChartParams As KeisanY.W04K08CHARTData) As Double
        Dim dVal As Double = 0 '計算後の値
        Try
            ' Full bar length: results run from 0 to 60, with the average at 30.
            Dim lngMemoriVal As Integer = 60

            Dim dTarget As Double = 0 'データの値
            Dim dCalcTarget As Double = 0 '計算対象数値

            dTarget = nVal

            '最大値調整
            If dTarget > YChartParams.Max Then dTarget = YChartParams.Max
            '最小値調整
            If dTarget < YChartParams.Min Then dTarget = YChartParams.Min

            ' Clamping first also keeps every denominator below above zero whenever its branch
            ' runs, provided Min is not above Max. For example, dTarget above Ave after clamping
            ' implies Max is above Ave.
            If YChartParams.isUp Then '値が大きい方が良好
                If dTarget > YChartParams.Ave Then
                    ' Example with Min 0, Ave 10, Max 30 and value 20: (20-10)*0.5/(30-10)+0.5 =
                    ' 0.75, giving 45.
                    dCalcTarget = ((dTarget - YChartParams.Ave) * 0.5) / (YChartParams.Max - YChartParams.Ave) + 0.5
                ElseIf dTarget < YChartParams.Ave Then
                    ' Same parameters with value 5: (5-0)*0.5/(10-0) = 0.25, giving 15.
                    dCalcTarget = (dTarget - YChartParams.Min) * 0.5 / (YChartParams.Ave - YChartParams.Min)
                Else
                    dCalcTarget = 0.5
                End If
            Else '値が小さい方が良好
                If dTarget < YChartParams.Ave Then
                    ' Mirror case where a smaller value is better. With Min 0, Ave 10, Max 30 and
                    ' value 4: (10-4)*0.5/10+0.5 = 0.8, giving 48.
                    dCalcTarget = ((YChartParams.Ave - dTarget) * 0.5) / (YChartParams.Ave - YChartParams.Min) + 0.5
                ElseIf dTarget > YChartParams.Ave Then
                    ' Same parameters with value 20: (30-20)*0.5/(30-10) = 0.25, giving 15.
                    dCalcTarget = (YChartParams.Max - dTarget) * 0.5 / (YChartParams.Max - YChartParams.Ave)
                Else
                    dCalcTarget = 0.5
                End If
            End If

            YChartParams.Suc = dCalcTarget
            dVal = YChartParams.Suc * lngMemoriVal
        Catch ex As Exception

        End Try
        ' If an exception is raised in the Try block before dVal is assigned, it is caught and the
        ' function returns 0, so that index's bar is drawn empty.
        Return dVal
    End Function

#End Region

#Region "経営状況診断表"
    ''' <summary>
    ''' Follows the same pattern for the 経営状況診断表 page: append a landscape page, set the type and
    ''' report file, reset the header text and the nine rows, then fill them.
    ''' </summary>
    Private Sub GetData経営状況診断表()
        Dim cls As New Cls経営状況診断表
        Try
            '経営状況診断表情報を印刷データに合せる（PrintData(intPage)へセット）
            intPageNumberYoko += 1
            ReDim Preserve PrintDataYoko(intPageNumberYoko)
            PrintDataYoko(intPageNumberYoko).Landscape = True
            PrintDataYoko(intPageNumberYoko).IntChouhyouType = ChouhyouStruct.ChouhyouType.C_KeieiJoukyouShindanHyou
            PrintDataYoko(intPageNumberYoko).ReportFileName = cls.GetChouhyouTypeToReportFileName(PrintDataYoko(intPageNumberYoko).IntChouhyouType)
            With PrintDataYoko(intPageNumberYoko)
                .KeieiJoukyouShindanHyou.TextDate = ""
                .KeieiJoukyouShindanHyou.Kigyoumei = ""
                .KeieiJoukyouShindanHyou.KyokaBangou = ""
                .KeieiJoukyouShindanHyou.Kessannki = ""
                .KeieiJoukyouShindanHyou.TextAppName = ""
                ' All nine rows are set from ClearKeieiJyoukyouShindanHyouRow, so SetData経営状況診断表
                ' starts from the same reset state for every row.
                .KeieiJoukyouShindanHyou.Hyouten = cls.ClearKeieiJyoukyouShindanHyouRow
                .KeieiJoukyouShindanHyou.JyunShiharaiRisokuHiritu = cls.ClearKeieiJyoukyouShindanHyouRow
                .KeieiJoukyouShindanHyou.FusaiKaitenKikan = cls.ClearKeieiJyoukyouShindanHyouRow
                .KeieiJoukyouShindanHyou.SouShihonUriageSouRiekiritu = cls.ClearKeieiJyoukyouShindanHyouRow
                .KeieiJoukyouShindanHyou.UriagedakaKeijyouriekiritu = cls.ClearKeieiJyoukyouShindanHyouRow
                .KeieiJoukyouShindanHyou.JikoShihonTaiKoteiShisanHiritu = cls.ClearKeieiJyoukyouShindanHyouRow
                .KeieiJoukyouShindanHyou.JikoShihonHiritu = cls.ClearKeieiJyoukyouShindanHyouRow
                .KeieiJoukyouShindanHyou.EigyouKyasshuFurou = cls.ClearKeieiJyoukyouShindanHyouRow
                .KeieiJoukyouShindanHyou.RiekiJyouyoKin = cls.ClearKeieiJyoukyouShindanHyouRow
            End With

            ' As with the chart, this call must come after the page is appended, since it fills
            ' the element at intPageNumberYoko.
            Call SetData経営状況診断表()
        Catch ex As Exception
            Throw (ex)
        Finally
            cls = Nothing
        End Try
    End Sub
#End Region

End Class
