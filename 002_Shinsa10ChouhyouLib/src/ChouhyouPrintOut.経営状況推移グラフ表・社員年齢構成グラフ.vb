' Builds the print data for two report pages from period-by-period calculation objects held in
' ChartParam. The business-trend page runs each calculation, fills one row of formatted values per
' period, then fills a row of changes that compares each period with the next, ending with a dash
' row for the last period. The employee-age page is created by GetData社員年齢構成グラフ, which appends a
' portrait page and clears its fields, and then calls SetData社員年齢構成グラフ to copy chart images, table
' cells and derived ratios into that same page. Both builders index periods from 1 to intCalcObj
' and leave slot 0 unwritten. The formatting helpers turn amounts into thousands and changes into
' signed differences or percentages, and return an empty string when their calculation throws.
Imports Shinsa10CalcLib

Partial Public Class ChouhyouPrintOut

#Region "変数定義"

    ''' <summary>
    ''' Koushu is declared without a size, so it must be ReDim'd before any element is assigned.
    ''' </summary>
    Private Structure StrucKoushuCodeInPage
        Public Koushu() As StrucKoushuDataCodeName
    End Structure

    Private Structure StrucKoushuDataCodeName
        Public KoushuCode As String
        Public KoushuName As String
    End Structure

    Private Structure StruRow注記表
        Public Text As String
        Public IsTitle As Boolean
    End Structure

    ''' <summary>
    ''' Holds the same code/name pair as StrucKoushuDataCodeName, but the code is stored as an
    ''' Integer, not a String.
    ''' </summary>
    Private Structure strcKoushuData
        Public KoushuCode As Integer
        Public KoushuName As String
    End Structure

    ''' <summary>
    ''' Keeps the count as Integer and the four amounts as Long.
    ''' </summary>
    Private Structure StruKoujiRirekiGoukei
        Public Kensuu As Integer
        Public Ukeoi As Long
        Public UkeoiUtiwake As Long
        Public Motouke As Long
        Public MotoukeUtiwake As Long
    End Structure

    ''' <summary>
    ''' Members with these names are read from ChartParam below. The four image streams and
    ''' TableData feed the employee-age page, and CalcObj, indexed from 1, feeds both pages.
    ''' </summary>
    Public Structure StructChouhyouChart
        '経営状況推移グラフ用
        Public ChartImage As System.IO.MemoryStream
        Public ChartImage2 As System.IO.MemoryStream
        Public ChartImage3 As System.IO.MemoryStream
        Public ChartImage4 As System.IO.MemoryStream
        Public TableData(,) As String
        Public TaishouChiku As String
        Public KoushuName As String
        Public CalcObj() As KeisanHoujin
    End Structure

    ''' <summary>
    ''' Non takes the value 0, so Ninen and Sannen are 1 and 2 in declaration order.
    ''' </summary>
    Private Enum Int計算基準
        Non
        Ninen
        Sannen
    End Enum

    ''' <summary>
    ''' Declaration order makes I当期 = 0 and I前期 = 1. This is the same 0/1 order as the ShisanGoukei
    ''' indexes read below for BS総資本当期 and BS総資本前期.
    ''' </summary>
    Private Enum enum決算期
        I当期
        I前期
        I直3期
    End Enum

    ''' <summary>
    ''' Non takes 0, so the account items number from 1 in declaration order.
    ''' </summary>
    Private Enum I勘定科目
        Non
        I受取手形
        I完成工事未収金
        I未成工事支出金
        I材料貯蔵品
        I貸倒引当金
        I投資等貸倒引当金
        I固定資産合計
        I資産合計総資本
        I支払手形
        I工事未払金
        I未成工事受入金
        I流動負債合計
        I固定負債合計
        I利益剰余金合計
        I純資産合計
        I完成工事高売上高
        I兼業事業売上高
        I売上総利益
        I営業利益
        I受取利息配当金
        I支払利息
        I経常利益
        I法人住民税事業税
        I減価償却実施額
    End Enum

    ''' <summary>
    ''' By declaration order, 0 means not installed and 1 means installed.
    ''' </summary>
    Private Enum Int会計監査人
        Int設置していない
        Int設置している
    End Enum

#End Region

#Region "経営状況推移グラフ表"

    'データセット－経営状況推移グラフ表
    Private Sub SetData経営状況推移グラフ表()

        Try

            ' Writes into the page already at intPageNumberYoko; nothing here allocates it. That
            ' page's HyouDataSuuti and HyouDataPsent arrays must reach index intCalcObj.
            With PrintDataYoko(intPageNumberYoko)
                .KeieiJyoukyouSuiiHyou.TextDate = GetShutsuryokubi() & " 出力"
                .KeieiJyoukyouSuiiHyou.TextAppName = AppName
                .KeieiJyoukyouSuiiHyou.TextTitle = "【　経営状況推移グラフ　】"

                ' With no calculation objects, only the header texts are set and no rows are
                ' written.
                If intCalcObj > 0 Then
                    Dim i As Integer
                    Dim ii As Integer
                    ' CalcALL must run first, because the ratio and balance fields are read from
                    ' the same object immediately afterwards.
                    For i = 1 To intCalcObj
                        '計算
                        ChartParam.CalcObj(i).CalcALL()

                        '表データ
                        .KeieiJyoukyouSuiiHyou.HyouDataSuuti(i).KigyouMei = ChartParam.CalcObj(i).Shougou
                        .KeieiJyoukyouSuiiHyou.HyouDataSuuti(i).KessanKi = ChartParam.CalcObj(i).Kessanki
                        .KeieiJyoukyouSuiiHyou.HyouDataSuuti(i).Y純支払利息率 = KanmaNum(ChartParam.CalcObj(i).Y1, True)
                        .KeieiJyoukyouSuiiHyou.HyouDataSuuti(i).Y負債回転期間 = KanmaNum(ChartParam.CalcObj(i).Y2, True)
                        .KeieiJyoukyouSuiiHyou.HyouDataSuuti(i).Y総資本売上総利益率 = KanmaNum(ChartParam.CalcObj(i).Y3, True)
                        .KeieiJyoukyouSuiiHyou.HyouDataSuuti(i).Y売上高経常利益率 = KanmaNum(ChartParam.CalcObj(i).Y4, True)
                        .KeieiJyoukyouSuiiHyou.HyouDataSuuti(i).Y自己資本対固定資産率 = KanmaNum(ChartParam.CalcObj(i).Y5, True)
                        .KeieiJyoukyouSuiiHyou.HyouDataSuuti(i).Y自己資本比率 = KanmaNum(ChartParam.CalcObj(i).Y6, True)
                        .KeieiJyoukyouSuiiHyou.HyouDataSuuti(i).Y営業キャッシュフロー = KanmaNum(ChartParam.CalcObj(i).Y7, True)
                        .KeieiJyoukyouSuiiHyou.HyouDataSuuti(i).Y利益剰余金 = KanmaNum(ChartParam.CalcObj(i).Y8, True)
                        ' Y is rounded to a whole number with CLng before formatting, for example
                        ' 2.5 becomes 2 because CLng rounds ties to even.
                        .KeieiJyoukyouSuiiHyou.HyouDataSuuti(i).Y = KanmaNum(CLng(ChartParam.CalcObj(i).Y), True)
                        ' Amounts go through CalcSuuti and are shown in thousands. Index 0 is read
                        ' for every item except BS総資本前期, which reads index 1.
                        .KeieiJyoukyouSuiiHyou.HyouDataSuuti(i).BS固定資産 = CalcSuuti(ChartParam.CalcObj(i).KoteishisanGoukei(0))
                        .KeieiJyoukyouSuiiHyou.HyouDataSuuti(i).BS流動負債 = CalcSuuti(ChartParam.CalcObj(i).RyudoFusaiGoukei(0))
                        .KeieiJyoukyouSuiiHyou.HyouDataSuuti(i).BS固定負債 = CalcSuuti(ChartParam.CalcObj(i).KoteiFusaiGoukei(0))
                        .KeieiJyoukyouSuiiHyou.HyouDataSuuti(i).BS利益剰余金 = CalcSuuti(ChartParam.CalcObj(i).RiekiJoyokinGokei(0))
                        .KeieiJyoukyouSuiiHyou.HyouDataSuuti(i).BS自己資本 = CalcSuuti(ChartParam.CalcObj(i).JunShisanGoukei(0))
                        .KeieiJyoukyouSuiiHyou.HyouDataSuuti(i).BS総資本当期 = CalcSuuti(ChartParam.CalcObj(i).ShisanGoukei(0))
                        .KeieiJyoukyouSuiiHyou.HyouDataSuuti(i).BS総資本前期 = CalcSuuti(ChartParam.CalcObj(i).ShisanGoukei(1))
                        .KeieiJyoukyouSuiiHyou.HyouDataSuuti(i).PL売上高 = CalcSuuti(ChartParam.CalcObj(i).Uriagedaka)
                        .KeieiJyoukyouSuiiHyou.HyouDataSuuti(i).PL売上総利益 = CalcSuuti(ChartParam.CalcObj(i).Uriagesorieki(0))
                        .KeieiJyoukyouSuiiHyou.HyouDataSuuti(i).PL受取利益配当金 = CalcSuuti(ChartParam.CalcObj(i).UketoriRisokuHaitoukin(0))
                        .KeieiJyoukyouSuiiHyou.HyouDataSuuti(i).PL支払利息 = CalcSuuti(ChartParam.CalcObj(i).ShiharaiRisoku(0))
                        .KeieiJyoukyouSuiiHyou.HyouDataSuuti(i).PL経常利益 = CalcSuuti(ChartParam.CalcObj(i).Keijorieki(0))

                        .KeieiJyoukyouSuiiHyou.HyouDataSuuti(i).PL営業キャッシュフロー当期 = CalcSuuti(ChartParam.CalcObj(i).ToukiCash)
                        .KeieiJyoukyouSuiiHyou.HyouDataSuuti(i).PL営業キャッシュフロー前期 = CalcSuuti(ChartParam.CalcObj(i).ZenkiCash)

                    Next

                    ' Row ii compares period ii with period ii + 1, so n periods give n - 1
                    ' comparison rows. With a single period this loop does not run.
                    For ii = 1 To intCalcObj - 1

                        '増減パーセント
                        .KeieiJyoukyouSuiiHyou.HyouDataPsent(ii).Y純支払利息率 = CalcPsentA _
                            (ChartParam.CalcObj(ii).Y1, ChartParam.CalcObj(ii + 1).Y1)
                        .KeieiJyoukyouSuiiHyou.HyouDataPsent(ii).Y負債回転期間 = CalcPsentA _
                            (ChartParam.CalcObj(ii).Y2, ChartParam.CalcObj(ii + 1).Y2)
                        .KeieiJyoukyouSuiiHyou.HyouDataPsent(ii).Y総資本売上総利益率 = CalcPsentA _
                            (ChartParam.CalcObj(ii).Y3, ChartParam.CalcObj(ii + 1).Y3)
                        .KeieiJyoukyouSuiiHyou.HyouDataPsent(ii).Y売上高経常利益率 = CalcPsentA _
                            (ChartParam.CalcObj(ii).Y4, ChartParam.CalcObj(ii + 1).Y4, True)
                        .KeieiJyoukyouSuiiHyou.HyouDataPsent(ii).Y自己資本対固定資産率 = CalcPsentA _
                            (ChartParam.CalcObj(ii).Y5, ChartParam.CalcObj(ii + 1).Y5, True)
                        .KeieiJyoukyouSuiiHyou.HyouDataPsent(ii).Y自己資本比率 = CalcPsentA _
                            (ChartParam.CalcObj(ii).Y6, ChartParam.CalcObj(ii + 1).Y6, True)
                        .KeieiJyoukyouSuiiHyou.HyouDataPsent(ii).Y営業キャッシュフロー = CalcPsentA _
                            (ChartParam.CalcObj(ii).Y7, ChartParam.CalcObj(ii + 1).Y7)
                        .KeieiJyoukyouSuiiHyou.HyouDataPsent(ii).Y利益剰余金 = CalcPsentA _
                            (ChartParam.CalcObj(ii).Y8, ChartParam.CalcObj(ii + 1).Y8, True)
                        ' Both sides are rounded with CLng, so the Long overload of CalcPsentA is
                        ' chosen here.
                        .KeieiJyoukyouSuiiHyou.HyouDataPsent(ii).Y = CalcPsentA _
                            (CLng(ChartParam.CalcObj(ii).Y), CLng(ChartParam.CalcObj(ii + 1).Y), True)

                        ' Amount items use CalcPsentB, which gives the percent change of period ii
                        ' measured against period ii + 1.
                        .KeieiJyoukyouSuiiHyou.HyouDataPsent(ii).BS固定資産 = CalcPsentB _
                            (ChartParam.CalcObj(ii).KoteishisanGoukei(0), ChartParam.CalcObj(ii + 1).KoteishisanGoukei(0))
                        .KeieiJyoukyouSuiiHyou.HyouDataPsent(ii).BS流動負債 = CalcPsentB _
                            (ChartParam.CalcObj(ii).RyudoFusaiGoukei(0), ChartParam.CalcObj(ii + 1).RyudoFusaiGoukei(0))
                        .KeieiJyoukyouSuiiHyou.HyouDataPsent(ii).BS固定負債 = CalcPsentB _
                            (ChartParam.CalcObj(ii).KoteiFusaiGoukei(0), ChartParam.CalcObj(ii + 1).KoteiFusaiGoukei(0))
                        .KeieiJyoukyouSuiiHyou.HyouDataPsent(ii).BS利益剰余金 = CalcPsentB _
                            (ChartParam.CalcObj(ii).RiekiJoyokinGokei(0), ChartParam.CalcObj(ii + 1).RiekiJoyokinGokei(0))
                        .KeieiJyoukyouSuiiHyou.HyouDataPsent(ii).BS自己資本 = CalcPsentB _
                            (ChartParam.CalcObj(ii).JunShisanGoukei(0), ChartParam.CalcObj(ii + 1).JunShisanGoukei(0))
                        .KeieiJyoukyouSuiiHyou.HyouDataPsent(ii).BS総資本当期 = CalcPsentB _
                            (ChartParam.CalcObj(ii).ShisanGoukei(0), ChartParam.CalcObj(ii + 1).ShisanGoukei(0))
                        .KeieiJyoukyouSuiiHyou.HyouDataPsent(ii).BS総資本前期 = CalcPsentB _
                            (ChartParam.CalcObj(ii).ShisanGoukei(1), ChartParam.CalcObj(ii + 1).ShisanGoukei(1))
                        .KeieiJyoukyouSuiiHyou.HyouDataPsent(ii).PL売上高 = CalcPsentB _
                            (ChartParam.CalcObj(ii).Uriagedaka, ChartParam.CalcObj(ii + 1).Uriagedaka)
                        .KeieiJyoukyouSuiiHyou.HyouDataPsent(ii).PL売上総利益 = CalcPsentB _
                            (ChartParam.CalcObj(ii).Uriagesorieki(0), ChartParam.CalcObj(ii + 1).Uriagesorieki(0))
                        .KeieiJyoukyouSuiiHyou.HyouDataPsent(ii).PL受取利益配当金 = CalcPsentB _
                            (ChartParam.CalcObj(ii).UketoriRisokuHaitoukin(0), ChartParam.CalcObj(ii + 1).UketoriRisokuHaitoukin(0))
                        .KeieiJyoukyouSuiiHyou.HyouDataPsent(ii).PL支払利息 = CalcPsentB _
                            (ChartParam.CalcObj(ii).ShiharaiRisoku(0), ChartParam.CalcObj(ii + 1).ShiharaiRisoku(0))
                        .KeieiJyoukyouSuiiHyou.HyouDataPsent(ii).PL経常利益 = CalcPsentB _
                            (ChartParam.CalcObj(ii).Keijorieki(0), ChartParam.CalcObj(ii + 1).Keijorieki(0))
                        .KeieiJyoukyouSuiiHyou.HyouDataPsent(ii).PL営業キャッシュフロー当期 = CalcPsentB _
                            (ChartParam.CalcObj(ii).ToukiCash, ChartParam.CalcObj(ii + 1).ToukiCash)
                        .KeieiJyoukyouSuiiHyou.HyouDataPsent(ii).PL営業キャッシュフロー前期 = CalcPsentB _
                            (ChartParam.CalcObj(ii).ZenkiCash, ChartParam.CalcObj(ii + 1).ZenkiCash)

                    Next

                    ' The last period has no following period to compare with, so every one of its
                    ' change cells gets the dash placeholder.
                    .KeieiJyoukyouSuiiHyou.HyouDataPsent(intCalcObj).Y純支払利息率 = "－　　"
                    .KeieiJyoukyouSuiiHyou.HyouDataPsent(intCalcObj).Y負債回転期間 = "－　　"
                    .KeieiJyoukyouSuiiHyou.HyouDataPsent(intCalcObj).Y総資本売上総利益率 = "－　　"
                    .KeieiJyoukyouSuiiHyou.HyouDataPsent(intCalcObj).Y売上高経常利益率 = "－　　"
                    .KeieiJyoukyouSuiiHyou.HyouDataPsent(intCalcObj).Y自己資本対固定資産率 = "－　　"
                    .KeieiJyoukyouSuiiHyou.HyouDataPsent(intCalcObj).Y自己資本比率 = "－　　"
                    .KeieiJyoukyouSuiiHyou.HyouDataPsent(intCalcObj).Y営業キャッシュフロー = "－　　"
                    .KeieiJyoukyouSuiiHyou.HyouDataPsent(intCalcObj).Y利益剰余金 = "－　　"
                    .KeieiJyoukyouSuiiHyou.HyouDataPsent(intCalcObj).Y = "－　　"
                    .KeieiJyoukyouSuiiHyou.HyouDataPsent(intCalcObj).BS固定資産 = "－　　"
                    .KeieiJyoukyouSuiiHyou.HyouDataPsent(intCalcObj).BS流動負債 = "－　　"
                    .KeieiJyoukyouSuiiHyou.HyouDataPsent(intCalcObj).BS固定負債 = "－　　"
                    .KeieiJyoukyouSuiiHyou.HyouDataPsent(intCalcObj).BS利益剰余金 = "－　　"
                    .KeieiJyoukyouSuiiHyou.HyouDataPsent(intCalcObj).BS自己資本 = "－　　"
                    .KeieiJyoukyouSuiiHyou.HyouDataPsent(intCalcObj).BS総資本当期 = "－　　"
                    .KeieiJyoukyouSuiiHyou.HyouDataPsent(intCalcObj).BS総資本前期 = "－　　"
                    .KeieiJyoukyouSuiiHyou.HyouDataPsent(intCalcObj).PL売上高 = "－　　"
                    .KeieiJyoukyouSuiiHyou.HyouDataPsent(intCalcObj).PL売上総利益 = "－　　"
                    .KeieiJyoukyouSuiiHyou.HyouDataPsent(intCalcObj).PL受取利益配当金 = "－　　"
                    .KeieiJyoukyouSuiiHyou.HyouDataPsent(intCalcObj).PL支払利息 = "－　　"
                    .KeieiJyoukyouSuiiHyou.HyouDataPsent(intCalcObj).PL経常利益 = "－　　"
                    .KeieiJyoukyouSuiiHyou.HyouDataPsent(intCalcObj).PL営業キャッシュフロー当期 = "－　　"
                    .KeieiJyoukyouSuiiHyou.HyouDataPsent(intCalcObj).PL営業キャッシュフロー前期 = "－　　"


                End If
            End With

        Catch ex As Exception
            ' Any failure is passed on to the caller.
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Dividing a Long by 1000 yields a Double, and Int floors it toward negative infinity before
    ''' it is formatted with separators and no decimals. For example 1,234,567 gives "1,234", and
    ''' -1,500 gives -1.5, then -2, then "-2". Any exception leaves "".
    ''' </summary>
    Private Function CalcSuuti(numVal As Long) As String
        Dim ReturnVal As String = ""

        Try
            ReturnVal = Format(Int(numVal / 1000), "#,##0")

        Catch ex As Exception
        End Try

        Return ReturnVal

    End Function

    ''' <summary>
    ''' Returns numVal1 - numVal2, negated when boolFu is True, formatted by KanmaNum. For example
    ''' 3.2 and 2.5 give 0.7, or -0.7 with boolFu. Any exception leaves "".
    ''' </summary>
    Private Function CalcPsentA(numVal1 As Double, numVal2 As Double, Optional boolFu As Boolean = False) As String
        Dim ReturnVal As String = ""

        Try
            Dim temp As Double = numVal1 - numVal2
            If boolFu = True Then
                temp = temp * (-1)
            End If
            ReturnVal = KanmaNum(temp, True)

        Catch ex As Exception
        End Try

        Return ReturnVal

    End Function

    ''' <summary>
    ''' Long overload with the same rule. An overflow in the subtraction or negation throws, is
    ''' caught, and yields "".
    ''' </summary>
    Private Function CalcPsentA(numVal1 As Long, numVal2 As Long, Optional boolFu As Boolean = False) As String
        Dim ReturnVal As String = ""

        Try
            Dim temp As Long = numVal1 - numVal2
            If boolFu = True Then
                temp = temp * (-1)
            End If
            ReturnVal = KanmaNum(temp, True)

        Catch ex As Exception
        End Try

        Return ReturnVal

    End Function

    ''' <summary>
    ''' Returns the change of numVal1 over numVal2 as a percentage of the magnitude of numVal2, with
    ''' one decimal. For example 120 and 100 give 20 / 100 * 1000 / 10 = 20, shown as "20.0".
    ''' Because Abs is used, -50 against -100 gives +50.0.
    ''' </summary>
    Private Function CalcPsentB(numVal1 As Long, numVal2 As Long) As String
        Dim ReturnVal As String = ""

        Try
            Dim temp As Double = 0

            ' A zero base skips the division, so temp stays 0 and the result is "0.0".
            If numVal2 <> 0 Then
                temp = Int(numVal1 - numVal2) / Math.Abs(numVal2) * 1000 / 10
            End If

            ' Results are clamped so they print in at most four digits. For example 2,500 against
            ' 100 gives 2400, which becomes "1000.0".
            If temp > 999.9 Then temp = 1000
            If temp < -999.9 Then temp = -1000

            ReturnVal = Format(temp, "#0.0")
        Catch ex As Exception
        End Try

        Return ReturnVal

    End Function
#End Region

#Region "社員年齢構成グラフ"

    ''' <summary>
    ''' Appends one employee-age page, resets all its fields, then fills it through
    ''' SetData社員年齢構成グラフ.
    ''' </summary>
    Private Sub GetData社員年齢構成グラフ()

        Dim impCls As New Cls社員年齢構成グラフ

        Dim i As Integer
        Dim ii As Integer

        Try

            ' ReDim Preserve keeps the earlier pages, so the new page becomes the last element at
            ' intPageNumberTate.
            intPageNumberTate = intPageNumberTate + 1
            ReDim Preserve PrintDataTate(intPageNumberTate)
            With PrintDataTate(intPageNumberTate)
                .Landscape = False
                .IntChouhyouType = ChouhyouStruct.ChouhyouType.C_ShainNenreiKouseiGraph
                ' The report file is looked up from the chart type just assigned, so
                ' IntChouhyouType must be set first.
                .ReportFileName = impCls.GetChouhyouTypeToReportFileName(.IntChouhyouType)

                With .ShainNenreiKouseiGraph
                    .TextDate = ""
                    .TextTitle = ""
                    .TextAppName = ""

                    ' Gives intCalcObj + 1 slots, so SetData社員年齢構成グラフ can fill indexes 1 through
                    ' intCalcObj.
                    ReDim .Kessannki(intCalcObj)
                    .ChartImage1 = Nothing
                    .ChartImage2 = Nothing
                    .ChartImage3 = Nothing
                    .ChartImage4 = Nothing
                    .RatioAllYNG = ""
                    .RatioAllOLD = ""
                    .RatioTecYNG = ""
                    .RatioTecOLD = ""
                    ' The table is 14 rows by 23 columns, all blanked first. Cells that
                    ' SetData社員年齢構成グラフ never copies (row 0 and columns 0, 11 and 22) therefore
                    ' stay "".
                    ReDim .Table1(13, 22)
                    For i = 0 To 13
                        For ii = 0 To 22
                            .Table1(i, ii) = ""
                        Next
                    Next


                    .TargetDate = ""
                End With

                ' Must run after the page is allocated and its arrays sized, because it writes
                ' into PrintDataTate(intPageNumberTate) by index.
                Call SetData社員年齢構成グラフ()

            End With

        Catch ex As Exception
            Throw ex
        Finally
            ' Runs whether or not an exception occurred.
            impCls = Nothing

        End Try

    End Sub

    Private Sub SetData社員年齢構成グラフ()

        Dim i As Integer
        Dim ii As Integer

        Try

            With PrintDataTate(intPageNumberTate)
                ' The text goes into the page appended by GetData社員年齢構成グラフ, since
                ' intPageNumberTate already points at it.
                .ShainNenreiKouseiGraph.TextDate = "出力:" & GetShutsuryokubi()
                .ShainNenreiKouseiGraph.TextAppName = AppName
                .ShainNenreiKouseiGraph.TextTitle = "【　社員年齢構成グラフ　】"

                .ShainNenreiKouseiGraph.TargetDate = TargetDate

                'グラフデータの作成
                If intCalcObj > 0 Then
                    ' Each calculation is run before its Kessanki is read into the matching slot.
                    For i = 1 To intCalcObj
                        '計算
                        ChartParam.CalcObj(i).CalcALL()

                        .ShainNenreiKouseiGraph.Kessannki(i) = ChartParam.CalcObj(i).Kessanki

                    Next
                End If

                ' MemoryStream is a reference type, so the page holds the same stream objects as
                ' ChartParam, not copies.
                .ShainNenreiKouseiGraph.ChartImage1 = ChartParam.ChartImage
                .ShainNenreiKouseiGraph.ChartImage2 = ChartParam.ChartImage2
                .ShainNenreiKouseiGraph.ChartImage3 = ChartParam.ChartImage3
                .ShainNenreiKouseiGraph.ChartImage4 = ChartParam.ChartImage4
                ' Copies rows 1 to 13, taking the left table from columns 1 to 10 and the right
                ' table from columns 12 to 21.
                For ii = 1 To 13
                    '左側表
                    For i = 1 To 10
                        .ShainNenreiKouseiGraph.Table1(ii, i) = ChartParam.TableData(ii, i)
                    Next
                    '右側表
                    For i = 12 To 21
                        .ShainNenreiKouseiGraph.Table1(ii, i) = ChartParam.TableData(ii, i)
                    Next
                Next
                'パーセント
                Dim db全社平均 As Double = 0
                Dim db技術系平均 As Double = 0

                ' Rows 2 to 5 of column 9 (left table) and column 20 (right table) are summed. The
                ' String cells are converted to Double, so each cell must hold numeric text or the
                ' conversion throws and is rethrown.
                For i = 2 To 5
                    db全社平均 = db全社平均 + ChartParam.TableData(i, 9)
                    db技術系平均 = db技術系平均 + ChartParam.TableData(i, 20)
                Next
                ' Divides by the row 13 cell of the same column, scales by 1000, adds 0.5 and
                ' floors, then divides by 10, giving a percentage rounded half up to one decimal.
                ' For example 30 of 120 gives 250.5, floored to 250, which is 25.0.
                db全社平均 = Math.Floor(db全社平均 / ChartParam.TableData(13, 9) * 1000 + 0.5) / 10
                db技術系平均 = Math.Floor(db技術系平均 / ChartParam.TableData(13, 20) * 1000 + 0.5) / 10

                ' F1 keeps exactly one decimal, and "%" is appended.
                .ShainNenreiKouseiGraph.RatioAllYNG = String.Format("{0:F1}", db全社平均) & "%"
                .ShainNenreiKouseiGraph.RatioTecYNG = String.Format("{0:F1}", db技術系平均) & "%"

                ' The OLD ratios are the complements, so 25.0 gives "75.0%".
                .ShainNenreiKouseiGraph.RatioAllOLD = String.Format("{0:F1}", 100 - db全社平均) & "%"
                .ShainNenreiKouseiGraph.RatioTecOLD = String.Format("{0:F1}", 100 - db技術系平均) & "%"

            End With

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

#End Region


End Class
