' Fills landscape print-page records in PrintDataYoko for a set of simulation and trend graph
' reports. Each GetData method appends one page by raising intPageNumberYoko by one and growing
' PrintDataYoko to match. It then sets the page's orientation, report type and report file name,
' and blanks that report's fields before calling its SetData partner. The SetData methods write to
' the entry at intPageNumberYoko, so they must run only after the matching GetData step has
' created that entry. Header text comes from calculation objects, and the chart image always comes
' from ChartParam.ChartImage.
Imports System.Data.SqlServerCe
Imports Shinsa10ChouhyouLib.ChouhyouStruct
Imports Shinsa10CalcLib

Partial Public Class ChouhyouPrintOut

#Region " グラフ関連の変数 "
    ' グラフに渡すデータ
#End Region

#Region " 項目別シミュレーション技術者グラフ "

    ''' <summary>
    ''' Writes into the entry at the current intPageNumberYoko and creates no new page, so the
    ''' caller must already have appended and prepared that entry.
    ''' </summary>
    Private Sub SetData項目別シミュレーション技術者グラフ()

#Region " 変数定義 "
        Dim clsC As New Cls項目別シミュレーション技術者資格      ' グラフ用クラス変数
        Dim compIn As New KeisanFactory   ' 計算factory
        Dim csImportedComp As KeisanHoujin        ' 計算クラス（インポート用）
#End Region

        Try
            ' 計算クラスの生成
            If Me.IsSimulationMode = True Then
                ' In simulation mode the already-held compReal object is reused as is, so any
                ' simulated values already set on it are what get printed.
                csImportedComp = Me.compReal
            Else
                ' Outside simulation mode compReal is replaced by a fresh calculation object for
                ' ShinsaCode, and csImportedComp is obtained by a second, separate factory call.
                Me.compReal = compIn.GetKeisanClass(ShinsaCode) 'MainFrm
                csImportedComp = compIn.GetKeisanClass(Me.ShinsaCode)
            End If

            ' In simulation mode both references point to the same object, so CalcALL runs twice
            ' on it. The header fields below are read only after these calculations.
            Me.compReal.CalcALL()      'MainFrm
            csImportedComp.CalcALL()

            ' kpe captures the page index once so every field below lands on the same entry.
            Dim kpe As Integer = intPageNumberYoko

            ' 日付を和暦表示
            PrintDataYoko(kpe).SimuKoumokubetuGraph.TextDate = cc.bsWAREKI(Now).str年月日 & " 出力"
            '(3)表題
            PrintDataYoko(kpe).SimuKoumokubetuGraph.TextTitle = "【　項目別グラフシミュレーション（技術者資格）　】"
            'appname
            PrintDataYoko(kpe).SimuKoumokubetuGraph.TextAppName = AppName

            ' 企業名
            PrintDataYoko(kpe).SimuKoumokubetuGraph.Kigyoumei = csImportedComp.Shougou
            ' 許可番号
            PrintDataYoko(kpe).SimuKoumokubetuGraph.KyokaBangou = cc.bsVal(csImportedComp.Kyokabangou, "         ") & "号"
            ' 決算期
            PrintDataYoko(kpe).SimuKoumokubetuGraph.Kessannki = cc.bsVal(csImportedComp.Kessanki, "　　  年  月  期")
            ' 工種
            PrintDataYoko(kpe).SimuKoumokubetuGraph.KoushuName = csImportedComp.GyoushuName(KoushuCode)

            ' グラフイメージ追加
            PrintDataYoko(kpe).SimuKoumokubetuGraph.ChartImage = (ChartParam.ChartImage)

        Catch ex As Exception
            ' The exception is rethrown to the caller after the Finally block clears the local
            ' references.
            Throw ex
        Finally
            csImportedComp = Nothing
            compIn = Nothing
            clsC = Nothing
        End Try
    End Sub

#End Region

#Region " 項目別シミュレーション自己資本グラフ "

    ''' <summary>
    ''' Appends a new landscape page for the equity-amount simulation graph and then fills it
    ''' through SetData項目別シミュレーション自己資本グラフ.
    ''' </summary>
    Private Sub GetData項目別シミュレーション自己資本グラフ()

#Region " 変数定義 "

        Dim clsC As New Cls項目別シミュレーション自己資本額      ' グラフ用クラス変数

#End Region

        Try
            ' 新ページ　or ヨコ⇒タテの場合は、カウントを１つ足す
            intPageNumberYoko = intPageNumberYoko + 1
            ' Preserve keeps all earlier pages. For example, if the index was 2 it becomes 3, the
            ' array then spans 0 to 3, and the new page is element 3.
            ReDim Preserve PrintDataYoko(intPageNumberYoko)

            ' 新しいページに横印刷なのかどうか
            PrintDataYoko(intPageNumberYoko).Landscape = True

            ' 書類タイプ
            PrintDataYoko(intPageNumberYoko).IntChouhyouType = ChouhyouType.C_KoumokubetuSimuJikoShihonGakuGraph


            ' レポートファイル名取得
            PrintDataYoko(intPageNumberYoko).ReportFileName = clsC.GetChouhyouTypeToReportFileName(PrintDataYoko(intPageNumberYoko).IntChouhyouType)

            ' Clears every field of the new page's section so that a field the SetData step does
            ' not reach prints as empty rather than as leftover data.
            With PrintDataYoko(intPageNumberYoko)
                .SimuKoumokubetuGraph.TextDate = ""
                .SimuKoumokubetuGraph.TextTitle = ""
                .SimuKoumokubetuGraph.TextAppName = ""
                .SimuKoumokubetuGraph.Kigyoumei = ""
                .SimuKoumokubetuGraph.KyokaBangou = ""
                .SimuKoumokubetuGraph.Kessannki = ""
                .SimuKoumokubetuGraph.KoushuName = ""
                .SimuKoumokubetuGraph.ChartImage = Nothing
            End With

            ' This title is overwritten with the same text in SetData, so the later assignment is
            ' the one that takes effect.
            PrintDataYoko(intPageNumberYoko).SimuKoumokubetuGraph.TextTitle = "【　項目別グラフシミュレーション（自己資本額）　】"

            ' Must follow the ReDim above, because SetData indexes PrintDataYoko by
            ' intPageNumberYoko.
            SetData項目別シミュレーション自己資本グラフ()

        Catch ex As Exception
            Throw ex
        Finally
            clsC = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Follows the same sequence as the engineer-qualification version. It picks or creates the
    ''' calculation objects, recalculates them, and then fills the header fields and the chart image
    ''' at the current page.
    ''' </summary>
    Private Sub SetData項目別シミュレーション自己資本グラフ()

#Region " 変数定義 "
        Dim clsC As New Cls項目別シミュレーション自己資本額      ' グラフ用クラス変数
        Dim compIn As New KeisanFactory   ' 計算factory
        Dim csImportedComp As KeisanHoujin        ' 計算クラス（インポート用）
#End Region

        Try

            ' 計算クラスの生成
            If Me.IsSimulationMode = True Then
                csImportedComp = Me.compReal
            Else
                Me.compReal = compIn.GetKeisanClass(ShinsaCode) 'MainFrm
                csImportedComp = compIn.GetKeisanClass(Me.ShinsaCode)
            End If

            ' compReal is recalculated even though only csImportedComp supplies the printed header
            ' values.
            Me.compReal.CalcALL()      'MainFrm
            csImportedComp.CalcALL()

            Dim kpe As Integer = intPageNumberYoko

            ' 日付を和暦表示
            PrintDataYoko(kpe).SimuKoumokubetuGraph.TextDate = cc.bsWAREKI(Now).str年月日 & " 出力"
            '(3)表題
            PrintDataYoko(kpe).SimuKoumokubetuGraph.TextTitle = "【　項目別グラフシミュレーション（自己資本額）　】"
            'appname
            PrintDataYoko(kpe).SimuKoumokubetuGraph.TextAppName = AppName

            ' 企業名
            PrintDataYoko(kpe).SimuKoumokubetuGraph.Kigyoumei = csImportedComp.Shougou
            ' 許可番号
            PrintDataYoko(kpe).SimuKoumokubetuGraph.KyokaBangou = cc.bsVal(csImportedComp.Kyokabangou, "         ") & "号"
            ' 決算期
            PrintDataYoko(kpe).SimuKoumokubetuGraph.Kessannki = cc.bsVal(csImportedComp.Kessanki, "　　  年  月  期")
            ' 工種
            PrintDataYoko(kpe).SimuKoumokubetuGraph.KoushuName = csImportedComp.GyoushuName(KoushuCode)

            ' グラフイメージ追加
            PrintDataYoko(kpe).SimuKoumokubetuGraph.ChartImage = (ChartParam.ChartImage)
        Catch ex As Exception
            Throw ex
        Finally
            csImportedComp = Nothing
            compIn = Nothing
            clsC = Nothing
        End Try
    End Sub

#End Region

#Region " 評点ポジショニンググラフ "

    ''' <summary>
    ''' Appends a landscape page for the score positioning graph. The title is left empty here
    ''' because SetData builds it from ChartParam.
    ''' </summary>
    Private Sub GetData評点ポジショニンググラフ()

#Region " 変数定義 "

        Dim clsC As New Cls評点ポジショニンググラフ      ' グラフ用クラス変数

#End Region

        Try
            ' 新ページ　or ヨコ⇒タテの場合は、カウントを１つ足す
            intPageNumberYoko = intPageNumberYoko + 1
            ' Grows the page array by one while keeping the existing pages, as in the other
            ' GetData methods.
            ReDim Preserve PrintDataYoko(intPageNumberYoko)

            ' 新しいページに横印刷なのかどうか
            PrintDataYoko(intPageNumberYoko).Landscape = True

            ' 書類タイプ
            PrintDataYoko(intPageNumberYoko).IntChouhyouType = ChouhyouType.C_HyoutenPositioningGraph

            ' レポートファイル名取得
            PrintDataYoko(intPageNumberYoko).ReportFileName = clsC.GetChouhyouTypeToReportFileName(PrintDataYoko(intPageNumberYoko).IntChouhyouType)

            ' The positioning section has no trade-name field, so unlike the simulation graphs
            ' only six fields are cleared.
            With PrintDataYoko(intPageNumberYoko)
                .HyoutenPositioningGraph.TextDate = ""
                .HyoutenPositioningGraph.TextTitle = ""
                .HyoutenPositioningGraph.TextAppName = ""
                .HyoutenPositioningGraph.Kigyoumei = ""
                .HyoutenPositioningGraph.KyokaBangou = ""
                .HyoutenPositioningGraph.Kessannki = ""
                .HyoutenPositioningGraph.ChartImage = Nothing
            End With

            PrintDataYoko(intPageNumberYoko).HyoutenPositioningGraph.TextTitle = ""

            ' SetData reads intPageNumberYoko as it stands after the increment above.
            SetData評点ポジショニンググラフ()

        Catch ex As Exception
            Throw ex
        Finally
            clsC = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the simulation-graph setters, this one never replaces compReal and calls CalcALL only
    ''' once. Its date comes from GetShutsuryokubi rather than from formatting Now.
    ''' </summary>
    Private Sub SetData評点ポジショニンググラフ()

#Region " 変数定義 "
        Dim clsC As New Cls項目別シミュレーション自己資本額      ' グラフ用クラス変数
        Dim compIn As New KeisanFactory   ' 計算factory
        Dim csImportedComp As KeisanHoujin        ' 計算クラス（インポート用）
#End Region

        Try

            ' 計算クラスの生成
            If Me.IsSimulationMode = True Then
                csImportedComp = Me.compReal
            Else
                ' Outside simulation mode only a local calculation object is created, so the value
                ' of compReal is left untouched.
                csImportedComp = compIn.GetKeisanClass(Me.ShinsaCode)
            End If

            csImportedComp.CalcALL()

            ' The title embeds ChartParam.TaishouChiku and ChartParam.KoushuName, so both must be
            ' set before this call.
            Dim kpe As Integer = intPageNumberYoko

            ' 日付を和暦表示
            PrintDataYoko(kpe).HyoutenPositioningGraph.TextDate = GetShutsuryokubi() & " 出力"
            '(3)表題
            PrintDataYoko(kpe).HyoutenPositioningGraph.TextTitle = "【　評点ポジショニンググラフ（" & ChartParam.TaishouChiku & "・" & ChartParam.KoushuName & "）　】"

            'appname
            PrintDataYoko(kpe).HyoutenPositioningGraph.TextAppName = AppName

            ' 企業名
            PrintDataYoko(kpe).HyoutenPositioningGraph.Kigyoumei = csImportedComp.Shougou
            ' 許可番号
            PrintDataYoko(kpe).HyoutenPositioningGraph.KyokaBangou = cc.bsVal(csImportedComp.Kyokabangou, "         ") & "号"
            ' 決算期
            PrintDataYoko(kpe).HyoutenPositioningGraph.Kessannki = cc.bsVal(csImportedComp.Kessanki, "　　  年  月  期")

            ' グラフイメージ追加
            PrintDataYoko(kpe).HyoutenPositioningGraph.ChartImage = (ChartParam.ChartImage)

        Catch ex As Exception
            Throw ex
        Finally
            csImportedComp = Nothing
            compIn = Nothing
            clsC = Nothing
        End Try
    End Sub

#End Region


#Region " 年次評点推移グラフ "

    ''' <summary>
    ''' Prepares a landscape page for the yearly score trend graph. It sizes the per-period table
    ''' from intCalcObj, the number of calculation objects held in ChartParam.CalcObj.
    ''' </summary>
    Private Sub GetData年次評点推移グラフ()

#Region " 変数定義 "
        Dim clsC As New Cls年次評点推移グラフ      ' グラフ用クラス変数
#End Region

        Try
            ' 新ページ　or ヨコ⇒タテの場合は、カウントを１つ足す
            intPageNumberYoko = intPageNumberYoko + 1
            ' Adds the new page at the next index while keeping earlier pages.
            ReDim Preserve PrintDataYoko(intPageNumberYoko)

            ' 新しいページに横印刷なのかどうか
            PrintDataYoko(intPageNumberYoko).Landscape = True

            ' 書類タイプ
            PrintDataYoko(intPageNumberYoko).IntChouhyouType = ChouhyouType.C_NenjiHyoutenSuiiGraph

            ' レポートファイル名取得
            PrintDataYoko(intPageNumberYoko).ReportFileName = clsC.GetChouhyouTypeToReportFileName(PrintDataYoko(intPageNumberYoko).IntChouhyouType)

            With PrintDataYoko(intPageNumberYoko)
                .NenjiHyoutenSuiiGraph.TextDate = ""
                .NenjiHyoutenSuiiGraph.TextTitle = ""
                .NenjiHyoutenSuiiGraph.TextAppName = ""
                .NenjiHyoutenSuiiGraph.TextKoushuName = ""
                ' ReDim gives HyouData indexes 0 to intCalcObj. SetData fills only 1 to
                ' intCalcObj, so slot 0 stays at its default. For example, intCalcObj = 3 gives
                ' four slots, and slots 1 to 3 are filled.
                ReDim .NenjiHyoutenSuiiGraph.HyouData(intCalcObj)
                .NenjiHyoutenSuiiGraph.ChartImage = Nothing
            End With

            PrintDataYoko(intPageNumberYoko).NenjiHyoutenSuiiGraph.TextTitle = ""

            ' Must run after HyouData is sized, because SetData writes HyouData(i) for each i up
            ' to intCalcObj.
            SetData年次評点推移グラフ()

        Catch ex As Exception
            Throw ex
        Finally
            clsC = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Reads its data from ChartParam.CalcObj and the shared KoushuCode rather than from a factory,
    ''' so ChartParam must be loaded before this runs.
    ''' </summary>
    Private Sub SetData年次評点推移グラフ()

        Try
            Dim kpe As Integer = intPageNumberYoko

            ' 日付を和暦表示
            PrintDataYoko(kpe).NenjiHyoutenSuiiGraph.TextDate = GetShutsuryokubi() & " 出力"
            'appname
            PrintDataYoko(kpe).NenjiHyoutenSuiiGraph.TextAppName = AppName

            '(3)表題
            PrintDataYoko(kpe).NenjiHyoutenSuiiGraph.TextTitle = "【　年次評点推移グラフ　】"

            ' When intCalcObj is 0 the table and the trade name stay empty, and only the header
            ' and the chart image are set.
            If intCalcObj > 0 Then
                ' 対象工種「工事名」を選択
                PrintDataYoko(kpe).NenjiHyoutenSuiiGraph.TextKoushuName = "対象工種：" & ChartParam.CalcObj(1).GyoushuName(KoushuCode) 'MainFrm

                ' CalcObj is used 1-based, matching the HyouData slots. Each object is
                ' recalculated before its values are read.
                For i As Integer = 1 To intCalcObj
                    ' 計算クラスの生成
                    ChartParam.CalcObj(i).CalcALL() 'MainFrm （工種で行列を変換している）
                    ' Ｐ≒完成工事高 
                    PrintDataYoko(kpe).NenjiHyoutenSuiiGraph.HyouData(i).TextTourokumei = ChartParam.CalcObj(i).ShinsaName    'MainFrm;  評点ポジショニンググラフと同じく登録名の代入に変更
                    ' Each row takes the registered name and the fiscal period from the same
                    ' calculation object. P, X1 and Z are indexed by KoushuCode, while X2, Y and W
                    ' are not.
                    PrintDataYoko(kpe).NenjiHyoutenSuiiGraph.HyouData(i).TextKessanki = ChartParam.CalcObj(i).Kessanki    'MainFrm
                    PrintDataYoko(kpe).NenjiHyoutenSuiiGraph.HyouData(i).TextP = KanmaNum(ChartParam.CalcObj(i).P(KoushuCode), True)   'MainFrm
                    PrintDataYoko(kpe).NenjiHyoutenSuiiGraph.HyouData(i).TextX1 = KanmaNum(ChartParam.CalcObj(i).X1(KoushuCode), True)   'MainFrm
                    PrintDataYoko(kpe).NenjiHyoutenSuiiGraph.HyouData(i).TextX2 = KanmaNum(ChartParam.CalcObj(i).X2, True)   'MainFrm
                    ' Y is converted to Long before formatting, unlike the other figures, which
                    ' are passed to KanmaNum as returned.
                    PrintDataYoko(kpe).NenjiHyoutenSuiiGraph.HyouData(i).TextY = KanmaNum(CLng(ChartParam.CalcObj(i).Y), True)
                    PrintDataYoko(kpe).NenjiHyoutenSuiiGraph.HyouData(i).TextZ = KanmaNum(ChartParam.CalcObj(i).Z(KoushuCode), True)   'MainFrm
                    PrintDataYoko(kpe).NenjiHyoutenSuiiGraph.HyouData(i).TextW = KanmaNum(ChartParam.CalcObj(i).W, True)
                Next
            End If

            ' グラフイメージ追加
            PrintDataYoko(kpe).NenjiHyoutenSuiiGraph.ChartImage = (ChartParam.ChartImage)

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

#End Region


#Region " 経営状況推移グラフ "

    ''' <summary>
    ''' Appends a landscape page for the management-condition trend graph. Its only per-period data
    ''' is the fiscal-period label of each calculation object.
    ''' </summary>
    Private Sub GetData経営状況推移グラフ()

#Region " 変数定義 "
        Dim clsC As New Cls経営状況推移グラフ      ' グラフ用クラス変数
#End Region
        Try
            ' 新ページ　or ヨコ⇒タテの場合は、カウントを１つ足す
            intPageNumberYoko = intPageNumberYoko + 1
            ReDim Preserve PrintDataYoko(intPageNumberYoko)

            ' 新しいページに横印刷なのかどうか
            PrintDataYoko(intPageNumberYoko).Landscape = True

            ' 書類タイプ
            PrintDataYoko(intPageNumberYoko).IntChouhyouType = ChouhyouType.C_KeieiJyoukyouSuiiGraph

            ' レポートファイル名取得
            PrintDataYoko(intPageNumberYoko).ReportFileName = clsC.GetChouhyouTypeToReportFileName(PrintDataYoko(intPageNumberYoko).IntChouhyouType)

            With PrintDataYoko(intPageNumberYoko)
                .KeieiJyoukyouSuiiGraph.TextDate = ""
                .KeieiJyoukyouSuiiGraph.TextTitle = ""
                .KeieiJyoukyouSuiiGraph.TextAppName = ""
                ' Sizes Kessannki to 0 through intCalcObj so that indexes 1 through intCalcObj
                ' line up with ChartParam.CalcObj.
                ReDim .KeieiJyoukyouSuiiGraph.Kessannki(intCalcObj)
                .KeieiJyoukyouSuiiGraph.ChartImage = Nothing
            End With

            ' Called after Kessannki is sized, since SetData writes Kessannki(i) directly.
            SetData経営状況推移グラフ()

        Catch ex As Exception
            Throw ex
        Finally
            clsC = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Sets the header text, one fiscal-period label per calculation object, and the chart image on
    ''' the current page.
    ''' </summary>
    Private Sub SetData経営状況推移グラフ()

        Try

            Dim kpe As Integer = intPageNumberYoko

            ' 日付を和暦表示
            PrintDataYoko(kpe).KeieiJyoukyouSuiiGraph.TextDate = GetShutsuryokubi() & " 出力"
            'appname
            PrintDataYoko(kpe).KeieiJyoukyouSuiiGraph.TextAppName = AppName

            '(3)表題
            PrintDataYoko(kpe).KeieiJyoukyouSuiiGraph.TextTitle = "【　経営状況推移グラフ　】"

            ' With zero calculation objects no period labels are written and Kessannki keeps only
            ' its empty slot 0.
            If intCalcObj > 0 Then
                ' Runs CalcALL on each object before reading Kessanki, in the same order as the
                ' year index.
                For i As Integer = 1 To intCalcObj
                    ' 計算クラスの生成
                    ChartParam.CalcObj(i).CalcALL()
                    ' 決算期
                    PrintDataYoko(kpe).KeieiJyoukyouSuiiGraph.Kessannki(i) = ChartParam.CalcObj(i).Kessanki
                Next
            End If

            ' グラフイメージ追加
            PrintDataYoko(kpe).KeieiJyoukyouSuiiGraph.ChartImage = (ChartParam.ChartImage)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

#End Region


#Region " 経営状況推移表(2014/11 振り返り会用)"

    ''' <summary>
    ''' Appends a landscape page for the management-condition trend table. It prepares the numeric
    ''' and percentage row arrays before handing off to SetData経営状況推移グラフ表.
    ''' </summary>
    Private Sub GetData経営状況推移グラフ表()

#Region " 変数定義 "
        Dim clsC As New Cls経営状況推移グラフ表      ' グラフ用クラス変数
#End Region
        Try
            '新ページ　or ヨコ⇒タテの場合は、カウントを１つ足す
            intPageNumberYoko = intPageNumberYoko + 1
            ReDim Preserve PrintDataYoko(intPageNumberYoko)

            '新しいページに横印刷なのかどうか
            PrintDataYoko(intPageNumberYoko).Landscape = True

            '書類タイプ
            PrintDataYoko(intPageNumberYoko).IntChouhyouType = ChouhyouType.C_KeieiJyoukyouSuiiHyou

            ' レポートファイル名取得
            PrintDataYoko(intPageNumberYoko).ReportFileName = clsC.GetChouhyouTypeToReportFileName(PrintDataYoko(intPageNumberYoko).IntChouhyouType)

            With PrintDataYoko(intPageNumberYoko)
                .KeieiJyoukyouSuiiHyou.TextDate = ""
                .KeieiJyoukyouSuiiHyou.TextTitle = ""
                .KeieiJyoukyouSuiiHyou.TextAppName = ""
                .KeieiJyoukyouSuiiHyou.TextTitle = ""
                ' Both row arrays get upper bound intCalcObj, giving one slot per calculation
                ' object plus index 0.
                ReDim .KeieiJyoukyouSuiiHyou.HyouDataSuuti(intCalcObj)
                ReDim .KeieiJyoukyouSuiiHyou.HyouDataPsent(intCalcObj)
            End With

            ' Runs after both arrays are sized, because the table data is written into them by
            ' index.
            SetData経営状況推移グラフ表()

        Catch ex As Exception
            Throw ex
        Finally
            clsC = Nothing
        End Try
    End Sub

#End Region


End Class
