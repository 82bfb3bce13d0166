' Serves as the base class for application-form data: Cls工事種類別完成工事高 and Cls経営規模等評価申請書1 inherit it.
' It provides the protected cc helper, the shared StruWarekiNenGatuHi, StruShinseiKyokaData and
' StruShinsaNendoData types, and Clear functions that build blank instances of them. Clear年月日
' fills every date part, Clear審査許可データ calls it for KyokaDate, and Clear審査年度データ calls it for both
' dates. A date cleared this way is shaped the same wherever it is used.
Imports Shinsa16CalcLib

''' --------------------------------------------------------------------------------
'''　クラス名    ：Cls経営状況分析申請書
'''　クラス概要  ：帳票印刷クラス（経営状況分析申請書）
''' --------------------------------------------------------------------------------
Public Class Cls経営状況分析申請書
    Inherits ChouhyouStruct

    ''' <summary>
    ''' Created once per instance and protected so that subclasses can reuse it. Cls工事種類別完成工事高
    ''' relies on it in Clear工事高データ.
    ''' </summary>
    Protected cc As New BsCommon

    ''' 帳票出力情報
    Public Structure StruPrintData
        Dim TextDate As String
        Dim ShinsaKikan As String
        Dim Riji As String
        Dim TextShinseisya1 As String
        Dim TextShinseisya2 As String
        Dim TextShinseisya3 As String
        Dim TextShinseisya4 As String
        Dim TextShinseisya5 As String
        Dim TextShinseisha6 As String
        Dim TextShinseisha7 As String
        ''' <summary>
        ''' The date, 許可 and 年度 fields are nested structures whose arrays start as Nothing. Assign
        ''' them from Clear年月日, Clear審査許可データ or Clear審査年度データ before writing into their elements.
        ''' </summary>
        Dim ShinseiDate As StruWarekiNenGatuHi
        Dim ShinseijiKyokaData As StruShinseiKyokaData
        Dim ZenkaiShinseijiKyokaData As StruShinseiKyokaData
        Dim KijunDate As StruWarekiNenGatuHi
        Dim ShinsaTaishoujigyouNendo As StruShinsaNendoData
        Dim ZenShinsaTaishoujigyouNendo As StruShinsaNendoData
        Dim ZenZenShinsaTaishoujigyouNendo As StruShinsaNendoData
        Dim HoujinKojin As String
        Dim ZenShinseiUmu As String
        Dim TandokuRenketu As String
        Dim SyougouKana() As String
        Dim Syougou() As String
        Dim ShimeiKana() As String
        Dim Shimei() As String
        Dim SyozaiCode() As String
        Dim Syozai() As String
        Dim Yuubin() As String
        Dim Tel() As String
        Dim GenkaSyoukyaku() As String
        Dim ZenGenkaSyoukyaku() As String
        Dim Bikou() As String
        Dim RenrakusakiSyozoku As String
        Dim RenrakusakiShimei As String
        Dim RenrakusakiTel As String
        Dim RenrakusakiFax As String
        Dim Syounin As String
        Dim ZenZenGenka As String '2020/01/29 ADD〔注記表４.４（技）（建）_①《前事業年度》〕方向転換対応 
        Dim GyouseiSyoshi As String
    End Structure

    ''' --------------------------------------------------------------------------------
    '''　機能：審査許可データの初期化
    ''' --------------------------------------------------------------------------------
    Public Function Clear審査許可データ() As StruShinseiKyokaData
        ' Every array field is filled through cc.ConvTextToStrAry: DaiTi_code and Hantoku with a
        ' count of 2 and Kyoka_no with 6. The plain String fields are set to "", and KyokaDate is
        ' built by Clear年月日.
        Dim rtn As StruShinseiKyokaData

        rtn.DaiTi_code = cc.ConvTextToStrAry("", 2, False)
        rtn.LineKokudoKoutuuDaijin = ""
        rtn.Tijimei = ""
        rtn.LineTiji = ""
        rtn.Han = ""
        rtn.Toku = ""
        rtn.Hantoku = cc.ConvTextToStrAry("", 2, False)
        rtn.Kyoka_no = cc.ConvTextToStrAry("", 6, False)
        rtn.KyokaDate = Clear年月日()
        Return rtn
    End Function

    ''' --------------------------------------------------------------------------------
    '''　機能：年月日構造体の初期化
    ''' --------------------------------------------------------------------------------
    Public Function Clear年月日() As StruWarekiNenGatuHi
        ' All four parts of the date use the same count of 2, so Gengo, Nen, Gatu and Hi come out
        ' with one shape.
        Dim rtn As StruWarekiNenGatuHi

        rtn.Gengo = cc.ConvTextToStrAry("", 2, False)
        rtn.Nen = cc.ConvTextToStrAry("", 2, False)
        rtn.Gatu = cc.ConvTextToStrAry("", 2, False)
        rtn.Hi = cc.ConvTextToStrAry("", 2, False)

        Return rtn
    End Function

    ''' --------------------------------------------------------------------------------
    '''　機能：審査決算年度テーブルの初期化
    ''' --------------------------------------------------------------------------------
    Public Function Clear審査年度データ() As StruShinsaNendoData
        Dim rtn As StruShinsaNendoData

        ' Each date gets its own call to Clear年月日, and both Kubun arrays use a count of 2.
        rtn.Date1 = Clear年月日()
        rtn.Date2 = Clear年月日()
        rtn.Kubun1 = cc.ConvTextToStrAry("", 2, False)
        rtn.Kubun2 = cc.ConvTextToStrAry("", 2, False)

        Return rtn
    End Function

    ''' 和暦年月日
    Public Structure StruWarekiNenGatuHi
        ''' <summary>
        ''' Each date part is a String array rather than a single String. A caller must go through
        ''' Clear年月日 or allocate each part before indexing it.
        ''' </summary>
        Dim Gengo() As String
        Dim Nen() As String
        Dim Gatu() As String
        Dim Hi() As String
    End Structure

    ''' 審査許可データ
    Public Structure StruShinseiKyokaData
        ''' <summary>
        ''' The array fields here are given their shape by Clear審査許可データ; the plain String fields are
        ''' set to "" there.
        ''' </summary>
        Dim DaiTi_code() As String
        Dim LineKokudoKoutuuDaijin As String
        Dim Tijimei As String
        Dim LineTiji As String
        Dim Han As String
        Dim Toku As String
        Dim Hantoku() As String
        Dim Kyoka_no() As String
        Dim KyokaDate As StruWarekiNenGatuHi
    End Structure

    ''' 申請時決算期間
    Public Structure StruShinsaNendoData
        Dim Date1 As StruWarekiNenGatuHi
        Dim Date2 As StruWarekiNenGatuHi
        Dim Kubun1() As String
        Dim Kubun2() As String
    End Structure

End Class
