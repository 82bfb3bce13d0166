' Lets a caller tick any mix of report flags and then call PrintOut, which gathers the pages for
' those reports and opens previews. GetDBData resets two page arrays, one portrait and one
' landscape, and calls one GetData routine per set flag in a fixed order. Exec then opens a
' preview form for each array that holds pages, and can pass landscape pages of one report type to
' an Excel export form. ShinsaCode and ShinsaData should be set before PrintOut, because Exec
' rejects a code at or below zero and Keisan is created from ShinsaCode on first read. The
' remaining helpers look up account values, load company data and format numbers with commas.
Imports System.Data.SqlServerCe
Imports Shinsa10CalcLib
Partial Public Class ChouhyouPrintOut

    ''' <summary>
    ''' Each flag is checked on its own in GetDBData, so several can be set together. Pages come out
    ''' in the fixed order of GetDBData, not in the order the flags were set.
    ''' </summary>
    Public Bool経営事項審査入力データリスト As Boolean = False
    Public Bool連結経営事項審査入力データリスト As Boolean = False
    ''' <summary>
    ''' GetDBData calls GetData総合評定値通知書 both for this flag and for Bool博士10総合評定値通知書, at two
    ''' different points. Setting both runs that routine twice.
    ''' </summary>
    Public Bool総合評定値通知書 As Boolean = False
    Public Bool博士10総合評定値通知書 As Boolean = False
    Public Bool激変緩和評点一覧 As Boolean = False
    Public BoolＪＶ評点計算結果 As Boolean = False

    ''' <summary>
    ''' In GetDBData, the input-list flags in this group call the same routines as the flags without
    ''' 決算期変更, but pass True instead of False.
    ''' </summary>
    Public Bool経営事項審査入力データリスト決算期変更 As Boolean = False
    Public Bool連結経営事項審査入力データリスト決算期変更 As Boolean = False
    Public Bool経営事項審査予想データリスト決算期変更 As Boolean = False
    Public Bool連結経営事項審査予想データリスト決算期変更 As Boolean = False

    Public Bool経営状況分析申請書 As Boolean = False
    Public Bool国土交通省版_経営状況分析申請書 As Boolean = False

    Public Bool法人_貸借対照表1 As Boolean = False
    Public Bool法人_貸借対照表2 As Boolean = False
    Public Bool法人_貸借対照表3 As Boolean = False
    Public Bool法人_貸借対照表4 As Boolean = False

    Public Bool個人_貸借対照表1 As Boolean = False
    Public Bool個人_貸借対照表2 As Boolean = False

    Public Bool法人_損益計算書1 As Boolean = False
    Public Bool法人_損益計算書2 As Boolean = False

    Public Bool個人_損益計算書1 As Boolean = False
    Public Bool個人_損益計算書2 As Boolean = False

    Public Bool完成工事原価報告書 As Boolean = False
    Public Bool株主資本等変動計算書 As Boolean = False
    Public Bool注記表 As Boolean = False
    Public Bool兼業事業売上原価報告書 As Boolean = False
    Public Bool換算後の財務諸表1 As Boolean = False
    Public Bool換算後の財務諸表2 As Boolean = False

    Public Bool委任状 As Boolean = False
    Public Bool経営規模等評価申請書 As Boolean = False
    Public Bool工事種類別完成工事高 As Boolean = False
    Public Bool技術職員名簿 As Boolean = False
    ''' <summary>
    ''' In GetDBData this flag takes effect only when Bool技術職員名簿 is also True. It then calls
    ''' GetData滋賀県版_技術職員名簿 in place of GetData技術職員名簿.
    ''' </summary>
    Public Bool滋賀県版_技術職員名簿 As Boolean = False
    Public Bool関東整備局版_技術職員名簿 As Boolean = False
    Public Boolその他の審査項目 As Boolean = False
    Public Bool工事経歴書 As Boolean = False
    ''' <summary>
    ''' GetDBData never reads this flag, so it adds no pages. Exec reads it only after a landscape
    ''' preview has been shown, and it exports only C_KoujiKeirekisho pages already built by other
    ''' selected reports.
    ''' </summary>
    Public Bool工事経歴書EXCEL As Boolean = False
    Public Bool工事経歴書内訳チェック As Boolean = False
    Public Bool工事経歴書内訳ゼロ As Boolean = False
    Public Bool工事経歴書経審申請無 As Boolean = False
    Public Bool変更届出書 As Boolean = False
    Public Bool工事施工金額 As Boolean = False
    Public Bool継続雇用制度の適用を受けている技術職員名簿 As Boolean = False
    Public Bool通番にページ挿入_継続雇用制度の適用を受けている技術職員名簿 As Boolean = False
    Public Bool経理処理の適正を確認した旨の書類 As Boolean = False

    Public Bool申請者工事種類別完工高 As Boolean = False
    Public Bool申請者技術職員名簿 As Boolean = False
    Public Bool申請者その他の審査項目 As Boolean = False
    Public Bool代理人は下 As Boolean = False

    Public Bool経営状況チャート As Boolean = False
    Public Bool経営状況診断表 As Boolean = False
    Public Bool経審の総合診断 As Boolean = False
    Public Bool項目別シミュレーション完工高表 As Boolean = False
    Public Bool項目別シミュレーション技術者表 As Boolean = False
    Public Bool項目別シミュレーション自己資本表 As Boolean = False
    Public Bool項目別シミュレーション完工高グラフ As Boolean = False
    Public Bool項目別シミュレーション技術者グラフ As Boolean = False
    Public Bool項目別シミュレーション自己資本グラフ As Boolean = False
    Public Bool評点ポジショニンググラフ As Boolean = False
    Public Bool年次評点推移グラフ As Boolean = False
    Public Bool経営状況推移グラフ As Boolean = False
    Public Bool経営状況推移グラフ表 As Boolean = False
    Public Bool技術職員名簿詳細 As Boolean = False
    Public Bool年号ローマ字表記_技術職員名簿 As Boolean = False
    Public Bool社員年齢構成グラフ As Boolean = False
    Public BoolCPD単位を取得した取得技術者名簿 As Boolean = False
    Public Bool技能者名簿 As Boolean = False

    Private cc As New BsCommon
    '用紙の向き（縦）
    Private Const PORTRAIT As Boolean = False
    '申請コード 
    Private _ShinsaCode As Integer
    ''' <summary>
    ''' The value goes through cc.bsVal both when it is stored and when it is read. Exec refuses to
    ''' run while this is zero or below. The Keisan getter also uses it to build the calculation
    ''' object.
    ''' </summary>
    Public Property ShinsaCode() As Integer
        Get
            ShinsaCode = cc.bsVal(_ShinsaCode)
        End Get
        Set(ByVal value As Integer)
            _ShinsaCode = cc.bsVal(value)
        End Set
    End Property
    '工種コード配列
    Private arrayKoshuCode() As Integer = {10, _
                                           11, _
                                           20, _
                                           30, _
                                           40, _
                                           50, _
                                           51, _
                                           60, _
                                           70, _
                                           80, _
                                           90, _
                                           100, _
                                           110, _
                                           111, _
                                           120, _
                                           130, _
                                           140, _
                                           150, _
                                           160, _
                                           170, _
                                           180, _
                                           190, _
                                           200, _
                                           210, _
                                           220, _
                                           230, _
                                           240, _
                                           250, _
                                           260, _
                                           270, _
                                           280, _
                                           290, _
                                           970, _
                                           980, _
                                           990}
    ''' <summary>
    ''' All five codes in this list also appear in arrayKoshuCode.
    ''' </summary>
    Private lstIgnoreKoshuCode As New List(Of Integer)(New Integer() {11, 51, 111, 970, 990})

    '申請データ
    Public ShinsaData As DbTableShinsa10.TableShinsaData
    '印刷処理日付
    Public PrintOutDate As Date = Now

    'いわゆるバージョンＮＯを持ちます。
    Public AppName As String = "経審博士10 Ver.10.000"

    '経審計算オブジェクト（法人）
    Private _Keisan As Shinsa10CalcLib.KeisanHoujin
    ''' <summary>
    ''' Lazily created: on the first read with no object set, KeisanFactory.GetKeisanClass builds
    ''' one from the current ShinsaCode, and it is cached in _Keisan. Changing ShinsaCode afterwards
    ''' does not rebuild it. The setter replaces the cached object, and compReal shares the same
    ''' backing field.
    ''' </summary>
    Public Property Keisan() As KeisanHoujin
        Get

            If _Keisan Is Nothing Then
                'ファクトリクラスを作成
                Dim Obj As New Shinsa10CalcLib.KeisanFactory
                _Keisan = Obj.GetKeisanClass(ShinsaCode)
            End If
            Return _Keisan
        End Get
        Set(ByVal Value As KeisanHoujin)
            _Keisan = Value
        End Set
    End Property
    ''' <summary>
    ''' Reads and writes the same _Keisan field as Keisan, but never creates it. It therefore
    ''' returns Nothing until Keisan has been read or set.
    ''' </summary>
    Private Property compReal() As KeisanHoujin
        Get
            Return _Keisan
        End Get
        Set(ByVal Value As KeisanHoujin)
            _Keisan = Value
        End Set
    End Property

    'シミュレーションモードの有効無効
    Private _IsSimulatonMode As Boolean = False
    ''' <summary>
    ''' Passed to both the portrait and the landscape preview forms in Exec.
    ''' </summary>
    Public Property IsSimulationMode() As Boolean
        Get
            Return _IsSimulatonMode
        End Get
        Set(ByVal value As Boolean)
            _IsSimulatonMode = value
        End Set
    End Property
    '決算年度が前年度、当年度である
    Private _IsFscalYearCheck As Boolean = False
    ''' <summary>
    ''' Exec passes this only to the landscape preview form, as IsFiscarYearCheck.
    ''' </summary>
    Public Property IsFiscalYearCheck() As Boolean
        Get
            Return _IsFscalYearCheck
        End Get
        Set(ByVal value As Boolean)
            _IsFscalYearCheck = value
        End Set
    End Property
    ''' <summary>
    ''' Holds the highest filled index of ChartParam.CalcObj. It starts at 0, matching the ReDim
    ''' CalcObj(0) in New, so slot 0 stays empty and the first added object lands at index 1.
    ''' </summary>
    Private intCalcObj As Integer = 0
    ''' <summary>
    ''' Appends one calculation object to ChartParam.CalcObj. The counter is raised first, then the
    ''' array is resized with Preserve so earlier entries stay. Example: after New, two calls leave
    ''' objects at indices 1 and 2 with an upper bound of 2. Any exception is swallowed, so a failed
    ''' add is silent.
    ''' </summary>
    Public Sub AddChartParamCalc(ByVal CalcObj As Shinsa10CalcLib.KeisanHoujin)
        Try

            intCalcObj += 1
            ReDim Preserve ChartParam.CalcObj(intCalcObj)
            ChartParam.CalcObj(intCalcObj) = CalcObj
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' New clears its four chart images and resizes CalcObj to a single empty slot before
    ''' AddChartParamCalc is used.
    ''' </summary>
    Public ChartParam As StructChouhyouChart
    Public TargetDate As String

    '工種コード　・・ＥＸＣＥＬ出力用
    Private _KoushuCode As Integer = 0
    Public Property KoushuCode() As Integer
        Get
            Return _KoushuCode
        End Get

        Set(ByVal Value As Integer)
            _KoushuCode = Value
        End Set
    End Property

    '縦出し
    Private intPageNumberTate As Integer = 0
    '横出し
    Private intPageNumberYoko As Integer = 0
    '印刷データ（縦出し）
    Private PrintDataTate() As ChouhyouStruct.StruPrintOutData
    '印刷データ（横出し）
    Private PrintDataYoko() As ChouhyouStruct.StruPrintOutData

    '工種マスタ
    Private KousyuOnOff() As Boolean
    ''' <summary>
    ''' InitKousyuOnOff sizes KousyuOnOff with this bound, giving 301 entries at indices 0 through
    ''' 300.
    ''' </summary>
    Private Const KousyuValMax As Integer = 300


    'クラス 企業
    Private DataKigyou As DbTableKigyou.TableKigyouData

    'クラス 分析機関
    Private DbTable分析機関 As New DbTableBunsekiKikanMaster.TableBunsekiKikanMasterData

    Private IntCommentText As Integer = 0
    Private strCommentText() As String = Nothing
    Private IntCommentKeta As Integer = 0

    ''' <summary>
    ''' Heading texts for the notes, numbered 1 to 18 with sub-items. Headings 3 to 6 are held in
    ''' the Tie0203xx to Tie0206xx fields, and Title0300 onward carry 7 to 18, so the digits in a
    ''' name do not match the number in its text.
    ''' </summary>
    Private Title0100 As String = "１　継続企業の前提に重要な疑義を生じさせるような事象又は状況"
    Private Title0200 As String = "２　重要な会計方針"
    Private Title0210 As String = " （1） 資産の評価基準及び評価方法"
    Private Title0220 As String = " （2） 固定資産の減価償却の方法"
    Private Title0230 As String = " （3） 引当金の計上基準"
    Private Title0240 As String = " （4） 収益及び費用の計上基準"
    Private Title0250 As String = " （5） 消費税及び地方消費税に相当する額の会計処理の方法"
    Private Title0260 As String = " （6） その他貸借対照表、損益計算書、株主資本等変動計算書、注記表作成のための基本となる重要な事項"
    Private Tie020300 As String = "３　会計方針の変更"
    Private Tie020400 As String = "４　表示方法の変更"
    Private Tie020500 As String = "５　会計上の見積の変更"
    Private Tie020600 As String = "６．誤謬の訂正"
    Private Title0300 As String = "７　貸借対照表関係"
    Private Title0310 As String = " （1） 担保に供している資産及び担保付債務"
    Private Title0311 As String = "    ①担保に供している資産の内容及びその金額"
    Private Title0312 As String = "    ②担保に係る債務の金額"
    Private Title0320 As String = " （2） 保証債務、手形遡及債務、重要な係争事件に係る損害賠償義務等の内容及び金額"
    Private Title0330 As String = " （3） 関係会社に対する短期金銭債権及び長期金銭債権並びに短期金銭債務及び長期金銭債務"
    Private Title0341 As String = " （4） 取締役、監査役及び執行役との間の取引による取締役、監査役及び執行役に対する"
    Private Title0342 As String = "       金銭債権及び金銭債務"
    Private Title0350 As String = " （5） 親会社株式の各表示区分別の金額"
    Private Title0360 As String = " （6） 工事損失引当金に対応する未成工事支出金の金額"
    Private Title0400 As String = "８　損益計算書関係"
    Private Title0410 As String = " （1） 工事進行基準による完成工事高"
    Private Title0420 As String = " （2） 売上高のうち関係会社に対する部分"
    Private Title0430 As String = " （3） 売上原価のうち関係会社からの仕入高"
    Private Title0440 As String = " （4） 売上原価のうち工事損失引当金繰入額"
    Private Title0450 As String = " （5） 関係会社との営業取引以外の取引高"
    Private Title0460 As String = " （6） 研究開発費の総額（会計監査人を設置している会社に限る。）"
    Private Title0500 As String = "９　株主資本等変動計算書関係"
    Private Title0510 As String = " （1） 事業年度末日における発行済株式の種類及び数"
    Private Title0520 As String = " （2） 事業年度末日における自己株式の種類及び数"
    Private Title0530 As String = " （3） 剰余金の配当"
    Private Title0540 As String = " （4） 事業年度末において発行している新株予約権の目的となる株式の種類及び数"
    Private Title0600 As String = "10　税効果会計"
    Private Title0700 As String = "11　リースにより使用する固定資産"
    Private Title0800 As String = "12　金融商品関係"
    Private Title0810 As String = " （1） 金融商品の状況"
    Private Title0820 As String = " （2） 金融商品の時価等"
    Private Title0900 As String = "13　賃貸等不動産関係"
    Private Title0910 As String = " （1） 賃貸等不動産の状況"
    Private Title0920 As String = " （2） 賃貸等不動産の時価"
    Private Title1000 As String = "14　関連当事者との取引"
    Private Title1011 As String = "  取引の内容"
    Private Title1010 As String = " （1） 取引の内容"
    Private Title1020 As String = " （2） 取引条件及び取引条件の決定方針"
    Private Title1030 As String = " （3） 取引条件の変更の内容及び変更が貸借対照表、損益計算書に与える影響の内容"
    Private Title1100 As String = "15　一株当たり情報"
    Private Title1110 As String = " （1） 一株当たりの純資産額"
    Private Title1120 As String = " （2） 一株当たりの当期純利益又は当期純損失"
    Private Title1200 As String = "16　重要な後発事象"
    Private Title1300 As String = "17　連結配当規制適用の有無"
    Private Title1400 As String = "18　その他"

    Private Data注記表() As StruRow注記表
    Private IntDataRow As Integer = 0
    Private IntSetedLastRow As Integer = 0

    ''' <summary>
    ''' Starts as an empty array rather than Nothing, so UBound on it returns -1 instead of throwing
    ''' before any entry is added.
    ''' </summary>
    Private KoushuCodeInPage() As StrucKoushuCodeInPage = New StrucKoushuCodeInPage() {}
    Private KoushuCodeInPageNo As Integer = 0
    Private lGoukeiKansei As Long = 0
    Private lGoukeiZenKansei As Long = 0
    Private lGoukeiMotoKansei As Long = 0
    Private lGoukeiMotoZenKansei As Long = 0
    Private IntListPos As Integer = 0
    Private Const IntKoushuMax As Integer = 1001

    Private TableData工事施工金額() As Cls工事施行金額.JigyouNendoData
    Private IntTableData工事施工金額 As Integer = 0

    Private IntKoushuDataMax As Integer = 0
    ''' <summary>
    ''' Also starts as an empty array, so UBound can be read before any entry is added.
    ''' </summary>
    Private KoushuData() As strcKoushuData = New strcKoushuData() {}
    Private Bool未成工事 As Boolean = False
    Private IntRowInPage As Integer = 0
    Private KoujiRirekiその他 As StruKoujiRirekiGoukei
    Private KoujiRireki小計 As StruKoujiRirekiGoukei
    Private KoujiRireki合計 As StruKoujiRirekiGoukei
    Private IntKoujiRirekiPageNo As Integer = 0
    Private PageDataKoujiRireki() As Cls工事経歴書.StruPageData

    Private int前期月数 As Integer = 0
    Private int換算月数 As Integer = 0
    Private int決算月数 As Integer = 0

    ''' <summary>
    ''' Resets the page counters and the chart parameters. CalcObj is left with one empty slot,
    ''' index 0, which matches intCalcObj = 0.
    ''' </summary>
    Public Sub New()
        intPageNumberTate = 0
        intPageNumberYoko = 0
        intCalcObj = 0
        ChartParam.ChartImage = Nothing
        ChartParam.ChartImage2 = Nothing
        ChartParam.ChartImage3 = Nothing
        ChartParam.ChartImage4 = Nothing
        ReDim ChartParam.CalcObj(0)
    End Sub

    ''' <summary>
    ''' Validates the request, collects pages through GetDBData and opens the previews. Every
    ''' exception, including the two thrown here on purpose, ends as an information message box
    ''' titled with AppName, so nothing reaches the caller.
    ''' </summary>
    Private Sub Exec()

        Try

            If ShinsaCode <= 0 Then
                Throw New Exception("申請情報が正しくありません。")
            End If

            ' GetDBData handles its own errors. If one report fails, it shows a message and stops
            ' collecting, and Exec still previews the pages gathered before the failure.
            Call GetDBData()

            ' Both arrays keep index 0 empty, so each upper bound equals the number of pages
            ' stored from index 1. Example: 3 portrait pages and 0 landscape pages give 3 + 0 > 0,
            ' so only the portrait preview opens. If both are 0, the select-a-report message is
            ' shown.
            If UBound(PrintDataTate) + UBound(PrintDataYoko) > 0 Then

                If UBound(PrintDataTate) > 0 Then
                    Dim frmPreview As New Sinsa10PreviewForm
                    With frmPreview
                        .PrintData = PrintDataTate
                        .Landscape = False
                        ' The second assignment goes through the Keisan getter. If _Keisan is
                        ' still Nothing, that getter builds it from ShinsaCode, so the form
                        ' receives the lazily created object.
                        .Keisan = Me._Keisan
                        .Keisan = Keisan
                        .AppName = AppName
                        .IsSimulationMode = Me._IsSimulatonMode
                        ' Show is not modal, so the portrait and landscape previews can be open
                        ' together and Exec continues without waiting for either.
                        .Show()
                    End With
                End If

                If UBound(PrintDataYoko) > 0 Then
                    Dim frmPreview As New Sinsa10PreviewForm
                    With frmPreview
                        .PrintData = PrintDataYoko
                        .Landscape = True
                        .Keisan = Me._Keisan
                        .Keisan = Keisan
                        .IsSimulationMode = Me._IsSimulatonMode
                        .AppName = AppName
                        .IsFiscarYearCheck = Me._IsFscalYearCheck

                        .Show()
                    End With


                    ' This check sits inside the landscape branch, so the Excel export runs only
                    ' when there is at least one landscape page.
                    If Bool工事経歴書EXCEL = True Then
                        Dim frmOE As New OutExcelForm
                        frmOE.AppName = AppName

                        frmOE.intMaxPageNo = 0
                        ' Walks pages 1 through intPageNumberYoko and skips the empty slot 0. This
                        ' relies on intPageNumberYoko matching the last filled index of
                        ' PrintDataYoko.
                        For i As Integer = 1 To intPageNumberYoko
                            Select Case PrintDataYoko(i).IntChouhyouType
                                Case ChouhyouStruct.ChouhyouType.C_KoujiKeirekisho
                                    ' Matching pages are packed from index 1 upward. Example:
                                    ' landscape pages 1 to 5 with work-history pages at 2 and 4
                                    ' become frmOE.PrintData(1) and (2), with intMaxPageNo = 2.
                                    frmOE.intMaxPageNo += 1
                                    ReDim Preserve frmOE.PrintData(frmOE.intMaxPageNo)
                                    frmOE.PrintData(frmOE.intMaxPageNo) = PrintDataYoko(i)
                            End Select
                        Next
                        ' Modal, unlike the previews, so Exec waits here until the export form is
                        ' closed.
                        frmOE.ShowDialog()
                    End If
                End If

            Else
                Throw New Exception("印刷する帳票を選択して下さい。")
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, AppName)
        End Try
    End Sub
    ''' <summary>
    ''' Builds all page data for the selected reports. Both arrays are first reset to one empty slot
    ''' at index 0 with their counters at 0, so each PrintOut starts fresh and pages are stored from
    ''' index 1. The order of the calls below sets the page order inside each array.
    ''' </summary>
    Private Sub GetDBData()
        Try

            intPageNumberTate = 0
            ReDim PrintDataTate(intPageNumberTate)
            intPageNumberYoko = 0
            ReDim PrintDataYoko(intPageNumberYoko)

            If Bool経営事項審査入力データリスト = True Then
                GetData経営事項審査入力データリスト(False)
            End If
            If Bool連結経営事項審査入力データリスト = True Then
                GetData連結経営事項審査入力データリスト(False)
            End If
            If Bool経営事項審査入力データリスト決算期変更 = True Then
                GetData経営事項審査入力データリスト(True)
            End If
            If Bool連結経営事項審査入力データリスト決算期変更 = True Then
                GetData連結経営事項審査入力データリスト(True)
            End If

            If Bool博士10総合評定値通知書 = True Then
                GetData総合評定値通知書()
            End If

            If Bool激変緩和評点一覧 = True Then
                GetData激変緩和評点一覧()
            End If

            If BoolＪＶ評点計算結果 = True Then
                GetDataＪＶ評点計算結果()
            End If

            If Bool経営状況分析申請書 = True Then
                GetData経営状況分析申請書()
            End If

            If Bool法人_貸借対照表1 = True Then
                GetData法人_貸借対照表1()
            End If
            If Bool法人_貸借対照表2 = True Then
                GetData法人_貸借対照表2()
            End If
            If Bool法人_貸借対照表3 = True Then
                GetData法人_貸借対照表3()
            End If
            If Bool法人_貸借対照表4 = True Then
                GetData法人_貸借対照表4()
            End If

            If Bool個人_貸借対照表1 = True Then
                GetData個人_貸借対照表1()
            End If
            If Bool個人_貸借対照表2 = True Then
                GetData個人_貸借対照表2()
            End If

            If Bool法人_損益計算書1 = True Then
                GetData法人_損益計算書1()
            End If
            If Bool法人_損益計算書2 = True Then
                GetData法人_損益計算書2()
            End If

            If Bool個人_損益計算書1 = True Then
                GetData個人_損益計算書1()
            End If
            If Bool個人_損益計算書2 = True Then
                GetData個人_損益計算書2()
            End If


            If Bool完成工事原価報告書 = True Then
                GetData完成工事原価報告書()
            End If
            If Bool株主資本等変動計算書 = True Then
                GetData株主資本等変動計算書()
            End If
            If Bool注記表 = True Then
                Get注記表Main()
            End If
            If Bool兼業事業売上原価報告書 = True Then
                GetData兼業事業売上原価報告書()
            End If
            If Bool換算後の財務諸表1 = True Then
                GetData換算後の財務諸表1()
            End If
            If Bool換算後の財務諸表2 = True Then
                GetData換算後の財務諸表2()
            End If

            If Bool委任状 = True Then
                GetData委任状()
            End If
            ' This one flag runs two routines, 申請書1 and then 申請書2, so both parts are always
            ' produced together.
            If Bool経営規模等評価申請書 = True Then
                GetData経営規模等評価申請書1()
                GetData経営規模等評価申請書2()

            End If
            If Bool工事種類別完成工事高 = True Then
                GetData工事種類別完成工事高()
            End If
            ' Only one of the two staff-list versions is added: the 滋賀県 version when its flag is
            ' set, otherwise the standard one.
            If Bool技術職員名簿 = True Then
                If Bool滋賀県版_技術職員名簿 = True Then
                    GetData滋賀県版_技術職員名簿()
                Else
                    GetData技術職員名簿()
                End If
            End If
            If Bool技術職員名簿詳細 = True Then
                GetData技術職員名簿詳細()
            End If

            If Boolその他の審査項目 = True Then
                GetDataその他の審査項目()
            End If

            If Bool工事経歴書 = True Then
                GetData工事経歴書()
            End If

            If Bool総合評定値通知書 Then
                GetData総合評定値通知書()
            End If
            If Bool変更届出書 = True Then
                GetData変更届出書()
            End If
            If Bool工事施工金額 Then
                GetData工事施工金額()
            End If

            If Bool継続雇用制度の適用を受けている技術職員名簿 Then
                GetData継続雇用制度の適用を受けている技術職員名簿()
            End If
            If Bool経理処理の適正を確認した旨の書類 Then
                GetData経理処理の適正を確認した旨の書類()
            End If
            If Bool経営状況チャート Then
                GetData経営状況チャート()
            End If
            If Bool経営状況診断表 Then
                GetData経営状況診断表()
            End If
            If Bool経審の総合診断 Then
                GetData経審の総合診断()
            End If
            If Bool項目別シミュレーション完工高表 Then
                GetData項目別シミュレーション完工高表()
            End If
            If Bool項目別シミュレーション技術者表 Then
                GetData項目別シミュレーション技術者表()
            End If
            If Bool項目別シミュレーション自己資本表 Then
                GetData項目別シミュレーション自己資本表()
            End If
            If Bool項目別シミュレーション完工高グラフ Then
                GetData項目別シミュレーション完工高グラフ()
            End If
            If Bool項目別シミュレーション技術者グラフ Then
                GetData項目別シミュレーション技術者グラフ()
            End If
            If Bool項目別シミュレーション自己資本グラフ Then
                GetData項目別シミュレーション自己資本グラフ()

            End If
            If Bool評点ポジショニンググラフ Then
                GetData評点ポジショニンググラフ()
            End If
            If Bool年次評点推移グラフ Then
                GetData年次評点推移グラフ()
            End If
            If Bool経営状況推移グラフ表 Then
                GetData経営状況推移グラフ表()
            End If
            If Bool経営状況推移グラフ Then
                GetData経営状況推移グラフ()
            End If
            If Bool社員年齢構成グラフ Then
                GetData社員年齢構成グラフ()
            End If
            If BoolCPD単位を取得した取得技術者名簿 = True Then
                GetDataCPD単位を取得した取得技術者名簿()
            End If
            If Bool技能者名簿 = True Then
                GetData技能者名簿()
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, AppName)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Passes the current clock time, not PrintOutDate, to Set年月日空対応平成付.
    ''' </summary>
    Private Function GetShutsuryokubi() As String

        Return Set年月日空対応平成付(Now)

    End Function



    ''' <summary>
    ''' Reallocates KousyuOnOff with 301 entries and sets every one to False, so each call starts
    ''' with no entry marked.
    ''' </summary>
    Private Sub InitKousyuOnOff()
        ReDim KousyuOnOff(KousyuValMax)
        For intcnt As Integer = 0 To KousyuValMax
            KousyuOnOff(intcnt) = False
        Next intcnt
    End Sub

    ''' <summary>
    ''' Linear search of KeieiKiboJoukyou_LiteList for the first entry whose Kanjokamoku equals the
    ''' given code, returning its index. The loop stops at UBound - 1, so the element at the upper
    ''' bound is not examined; with an upper bound of 3, only indices 0 to 2 are checked. It returns
    ''' -1 when there is no match, and also when any exception, such as a missing list, is
    ''' swallowed.
    ''' </summary>
    Private Function GetKanjouKamokuCodeToRecNo(ByVal intKanjouKamokuCode As Integer) As Integer
        GetKanjouKamokuCodeToRecNo = -1
        Try
            Dim i As Integer
            For i = 0 To UBound(ShinsaData.KeieiKiboJoukyou_LiteList) - 1
                If intKanjouKamokuCode = ShinsaData.KeieiKiboJoukyou_LiteList(i).Kanjokamoku Then
                    GetKanjouKamokuCodeToRecNo = i
                    Exit For
                End If
            Next
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Returns one amount for the account code: col 1 gives AtaiTouki, 2 gives AtaiChoku2 and 3
    ''' gives AtaiChoku3. Any other col matches no Case, so the search continues and ends at 0. It
    ''' scans indices 0 to UBound - 1 and returns the first match. A missing code, or a swallowed
    ''' exception, also yields 0, so a zero result cannot be told apart from a stored zero.
    ''' </summary>
    Private Function Get勘定科目の値(ByVal intKanjouKamokuCode As Integer, Optional ByVal col As Integer = 1) As Long
        Get勘定科目の値 = 0
        Try
            Dim i As Integer
            For i = 0 To UBound(ShinsaData.KeieiKiboJoukyou_LiteList) - 1
                If intKanjouKamokuCode = ShinsaData.KeieiKiboJoukyou_LiteList(i).Kanjokamoku Then
                    Select Case col
                        Case 1
                            Return ShinsaData.KeieiKiboJoukyou_LiteList(i).AtaiTouki

                        Case 2
                            Return ShinsaData.KeieiKiboJoukyou_LiteList(i).AtaiChoku2

                        Case 3
                            Return ShinsaData.KeieiKiboJoukyou_LiteList(i).AtaiChoku3
                    End Select
                End If
            Next
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Returns the result of DbTableKigyou.GetData and copies its DataKigyouData into DataKigyou
    ''' even when that result is False. If GetData throws, the function returns False and DataKigyou
    ''' keeps whatever it held before.
    ''' </summary>
    Private Function Get企業情報(ByVal KigyouCode As Integer) As Boolean
        Get企業情報 = False
        Dim DbTable企業 As New DbTableKigyou
        Try

            Get企業情報 = DbTable企業.GetData(KigyouCode)
            DataKigyou = DbTable企業.DataKigyouData
        Catch ex As Exception

        Finally
            DbTable企業 = Nothing
        End Try

    End Function

    '金額をカンマ編集する
    Private Function KanmaNum(ByVal NumberData As Integer, Optional ByVal zeroview As Boolean = True) As String
        ' Non-zero values get thousands separators: 1234567 becomes "1,234,567" and -1500 becomes
        ' "-1,500". Zero gives "0", or an empty string when zeroview is False.
        KanmaNum = ""
        If NumberData <> 0 Then
            KanmaNum = Format(NumberData, "#,##0")
        ElseIf zeroview = True Then
            KanmaNum = "0"
        End If
    End Function

    '金額をカンマ編集する
    Private Function KanmaNum(ByVal NumberData As Long, Optional ByVal zeroview As Boolean = True) As String
        ' Same rule as the Integer overload, so Long amounts beyond the Integer range are
        ' formatted without conversion. Zero gives "0", or an empty string when zeroview is False.
        KanmaNum = ""
        If NumberData <> 0 Then
            KanmaNum = Format(NumberData, "#,##0")
        ElseIf zeroview = True Then
            KanmaNum = "0"
        End If
    End Function

    '金額をカンマ編集する
    Private Function KanmaNum(ByVal NumberData As Double, Optional ByVal zeroview As Boolean = True) As String
        ' Non-zero values are rounded to at most three decimals, so 1234.5678 becomes "1,234.568".
        ' Zero gives "0.000" by default, or an empty string when zeroview is False.
        KanmaNum = ""
        If NumberData <> 0 Then
            KanmaNum = Format(NumberData, "#,##0.##0")
        ElseIf zeroview = True Then
            KanmaNum = "0.000"
        End If
    End Function

    ''' <summary>
    ''' The only public way to run the whole collect-and-preview sequence. Errors are reported by
    ''' message box inside Exec, so callers never receive an exception from it.
    ''' </summary>
    Public Sub PrintOut()
        Call Exec()
    End Sub
End Class
