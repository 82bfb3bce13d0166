''' --------------------------------------------------------------------------------
'''　クラス名    ：Cls個人_損益計算書１
'''　クラス概要  ：帳票印刷クラス（個人_損益計算書１）
''' --------------------------------------------------------------------------------
Public Class Cls個人_損益計算書1

    ''' 帳票出力情報
    Public Structure StruPrintData
        ''' <summary>
        ''' Holds the text for one printed page of the 損益計算書 form as a structure of String fields:
        ''' dates, the 商号, and the sales, cost, expense and profit amounts. Every amount is kept as
        ''' text and no arithmetic is done here. Totals such as UriageGenka, HanbaiKanri and
        ''' EigyouRiekiSon therefore agree with their parts only if whoever fills the structure
        ''' makes them agree.
        ''' </summary>
        Dim KaishiDate As String
        Dim SyuuryouDate As String
        Dim Syougou As String
        Dim KanseiKouji As String
        Dim KengyouUriage As String
        Dim Uriagedaka As String
        Dim Zairyouhi As String
        Dim Roumuhi As String
        Dim RoumuGaityuuhi As String
        Dim Gaityuuhi As String
        Dim Keihi As String
        Dim KanseiKoujiGenka As String
        Dim KengyouUriageGenka As String
        Dim UriageGenka As String
        Dim Kamoku_Uriage As String
        Dim Kamoku_Kansei As String
        Dim Kamoku_Kengyou As String
        Dim KanseiSouRiekiSon As String
        Dim KengyouSouRiekiSon As String
        Dim UriageSouRiekiSon As String
        Dim Kyuuryou As String
        Dim Taisyokukin As String
        Dim HouteiHukuri As String
        Dim HukuriKousei As String
        Dim Syuuzeniji As String
        Dim Jimuyouhin As String
        Dim TuushinKoutuu As String
        Dim Kounetuhi As String
        Dim KoukokuSenden As String
        Dim Kousaihi As String
        Dim Kihukin As String
        Dim TidaiYatin As String
        Dim GenkaSyoukyaku As String
        Dim Sozeikouka As String
        Dim Hokenryou As String
        ''' <summary>
        ''' The seven HanbaiKanri_Kamoku fields and the seven HanbaiKanri_Gaku fields share the
        ''' suffixes 1 to 7, but nothing in the code links them. Fill or change them as numbered
        ''' pairs so that a label and its amount stay on the same line.
        ''' </summary>
        Dim HanbaiKanri_Kamoku1 As String
        Dim HanbaiKanri_Kamoku2 As String
        Dim HanbaiKanri_Kamoku3 As String
        Dim HanbaiKanri_Kamoku4 As String
        Dim HanbaiKanri_Kamoku5 As String
        Dim HanbaiKanri_Kamoku6 As String
        Dim HanbaiKanri_Kamoku7 As String
        Dim HanbaiKanri_Gaku1 As String
        Dim HanbaiKanri_Gaku2 As String
        Dim HanbaiKanri_Gaku3 As String
        Dim HanbaiKanri_Gaku4 As String
        Dim HanbaiKanri_Gaku5 As String
        Dim HanbaiKanri_Gaku6 As String
        Dim HanbaiKanri_Gaku7 As String
        Dim Zappi As String
        Dim HanbaiKanri As String
        Dim EigyouRiekiSon As String
        Dim Kamoku_Eigyou As String
    End Structure

End Class
