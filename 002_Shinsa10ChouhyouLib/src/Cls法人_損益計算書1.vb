Imports Shinsa16CalcLib.Functions

Public Class Cls法人_損益計算書1

    ''' <summary>
    ''' Dim inside a Structure makes every field a Public String. Amounts and dates therefore arrive
    ''' already as text, and the structure does no parsing or arithmetic. Unset fields remain
    ''' Nothing.
    ''' </summary>
    Public Structure StruPrintData
        '表紙
        '期間
        Dim KaishiDate As String
        ''' <summary>
        ''' This date is held as a String, so nothing here checks that it is a valid date or that it
        ''' comes after KaishiDate.
        ''' </summary>
        Dim SyuuryouDate As String

        '企業名(株式会社)
        Dim Kaisyamei As String

        '売上高
        Dim KanseiKouji As String
        Dim KengyouUriage As String
        ''' <summary>
        ''' Uriagedaka is its own field, not a sum of KanseiKouji and KengyouUriage. UriageGenka
        ''' likewise stands apart from the two cost fields before it. The caller must keep these
        ''' totals consistent.
        ''' </summary>
        Dim Uriagedaka As String
        Dim KanseiKoujiGenka As String
        Dim KengyouUriageGenka As String
        Dim UriageGenka As String
        Dim SouUriage As String

        '経審のみ
        Dim SouKanseiKouji As String
        ''' <summary>
        ''' The fields in this block sit under the 経審のみ heading, apart from the 共通 block below.
        ''' Nothing in the structure controls when they are filled.
        ''' </summary>
        Dim SouKengyouJigyou As String
        Dim KanseiSouRiekiSon As String
        Dim KengyouSouRiekiSon As String
        Dim UriageSouRiekiSon As String

        '共通
        Dim YakuinHousyuu As String
        Dim Kyuuryou As String
        Dim Taisyokukin As String
        Dim HouteiHukuri As String
        Dim HukuriKousei As String
        Dim Syuuzeniji As String
        Dim Jimuyouhin As String
        Dim TuushinKoutuu As String
        Dim Kounetuhi As String
        Dim TyousaKenkyuu As String
        Dim KoukokuSenden As String


        Dim HikiateKuriire As String
        Dim KashidaoreSonshitu As String

        Dim Kousaihi As String
        Dim Kihukin As String
        Dim TidaiYatin As String
        Dim GenkaSyoukyaku As String
        Dim KaihatuhiSyoukyaku As String
        Dim Sozeikouka As String
        Dim Hokenryou As String
        ''' <summary>
        ''' There are seven HanbaiKanri Kamoku/Gaku pairs matched by number. Zappi and the
        ''' HanbaiKanri total are separate stored strings.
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
        ''' <summary>
        ''' EigyouRiekiSon and EigyouSoneki are two separate stored strings. Neither is derived here
        ''' from HanbaiKanri or from the sales totals.
        ''' </summary>
        Dim EigyouRiekiSon As String
        Dim EigyouSoneki As String

    End Structure

End Class
