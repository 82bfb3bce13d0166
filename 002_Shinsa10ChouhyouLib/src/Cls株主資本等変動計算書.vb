''' --------------------------------------------------------------------------------
'''　クラス名    ：Cls株主資本等変動計算書
'''　クラス概要  ：帳票印刷クラス（株主資本等変動計算書）
''' --------------------------------------------------------------------------------
Public Class Cls株主資本等変動計算書

    ''' <summary>
    ''' Holds the 株主資本等変動計算書 form. The header is made of String fields, and each column of the table
    ''' is its own Hyou1 String array. The arrays start as Nothing, and nothing here keeps their
    ''' lengths in step, so each must be allocated before rows are written.
    ''' </summary>
    Public Const IntHyouRows As Integer = 11 ' 表の行数

    ''' 帳票出力情報
    Public Structure StruPrintData
        Dim KaishiDate As String
        Dim SyuuryouDate As String
        Dim Kaisyamei As String
        Dim TateSono1 As String
        Dim TateSono2 As String
        ''' <summary>
        ''' The two KamokuSono label fields sit beside the Hyou1KamokuSono1 and Hyou1KamokuSono2
        ''' column arrays. Keep each label and its column on the same suffix.
        ''' </summary>
        Dim KamokuSono1 As String
        Dim KamokuSono2 As String
        Dim Hyou1Shihonkin() As String
        Dim Hyou1SinKabusikiMousikomiShoukokin() As String
        Dim Hyou1ShihonJunbikin() As String
        Dim Hyou1SonotaShihinJouyokin() As String
        Dim Hyou1ShihonJouyokinGoukei() As String
        Dim Hyou1RiekiJunbikin() As String
        Dim Hyou1KamokuSono1() As String
        Dim Hyou1KamokuSono2() As String
        Dim Hyou1KurikosiRiekiJouyokin() As String
        Dim Hyou1RiekiJouyokinGoukei() As String
        Dim Hyou1JikoKabusiki() As String
        Dim Hyou1JikoKabusikiMousikomiShoukokin() As String
        Dim Hyou1KabunusiShihonGoukei() As String
        Dim Hyou1SonotaYuukaShoukenHyoukaSagakukin() As String
        Dim Hyou1KurikosiHeddiSoneki() As String
        Dim Hyou1TotiSaiHyoukaSagakukin() As String
        Dim Hyou1HyoukaKansanSagakuGoukei() As String
        Dim Hyou1SinKabuYoyakuken() As String
        Dim Hyou1JunShisanGoukei() As String
    End Structure

End Class
