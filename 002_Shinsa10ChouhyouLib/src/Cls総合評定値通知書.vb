' Declares a record of text values, the nested StruPrintData value type, together with the
' Hyou1Rows constant, and contains no methods or shared state. Most fields are single Strings. The
' eleven Hyou1 arrays sit beside a set of single Hyou1Goukei strings, and the Hyou3 group holds
' both detail fields and W1 to W8 values. Nothing here computes one field from another, so callers
' must supply every value, including any total, before passing the structure on.
Option Explicit On

Imports Shinsa16CalcLib.Functions

Public Class Cls総合評定値通知書

    ''' <summary>
    ''' Hyou1Rows is a public Integer constant inferred from its literal. ReDim a(Hyou1Rows - 1)
    ''' gives 34 elements, since VB array upper bounds are inclusive, while ReDim a(Hyou1Rows) gives
    ''' 35.
    ''' </summary>
    Public Const Hyou1Rows = 34

    ''' <summary>
    ''' Assigning a StruPrintData copies its String fields and its array references. Two copies
    ''' therefore share the same Hyou1 arrays, and an element written through one is seen through
    ''' the other.
    ''' </summary>
    Public Structure StruPrintData

        Dim TextDate As String
        Dim TextAtena As String
        Dim TextAtenaJyuusho As String
        Dim TextKyokabangou As String
        Dim TextYear As String
        Dim TextMonth As String
        Dim TextDay As String
        Dim TextTel As String
        Dim TextShikuchousonCode As String
        Dim TextShihonkingaku As String
        Dim TextKanseikoujidakaUriagedaka As String
        Dim TextNNen1 As String
        Dim TextNNen2 As String


        ''' <summary>
        ''' The eleven Hyou1 arrays are declared without bounds, so each is Nothing in a fresh
        ''' instance. Nothing here keeps them the same length, so a caller that walks them by a
        ''' shared index must size each one, for example to Hyou1Rows elements.
        ''' </summary>
        Dim Hyou1SougouHyouteitiValP() As String
        Dim Hyou1KanseikoujidakaNnenHeikin() As String
        Dim Hyou1KanseikoujidakaHyoutenValX1() As String
        Dim Hyou1MotoukeKanseikoujidakaNnenHeikin() As String
        Dim Hyou1GijutuShokuinSuu1Kyuu() As String
        Dim Hyou1GijutuShokuinsuuKenshuuUke() As String
        Dim Hyou1GijutuShokuinsuuKanriHosa() As String
        Dim Hyou1GijutuShokuinSuuKikan() As String
        Dim Hyou1GijutuShokuinSuu2Kyuu() As String
        Dim Hyou1GijutuShokuinSuuSonota() As String
        Dim Hyou1HyoutenValZ() As String

        ''' <summary>
        ''' These Goukei fields are separate strings, not computed from the arrays above, so
        ''' changing an array element does not change them.
        ''' </summary>
        Dim Hyou1GoukeiKanseikoujidakaNnenHeikin As String
        Dim Hyou1GoukeiMotoukeKanseikoujidakaNnenHeikin As String
        Dim Hyou1GoukeiGijutuShokuinSuu1Kyuu As String
        Dim Hyou1GoukeiGijutuShokuinSuuKoushuuJukou As String
        Dim Hyou1GoukeiGijutuShokuinsuuKanriHosa As String
        Dim Hyou1GoukeiGijutuShokuinSuuKikan As String
        Dim Hyou1GoukeiGijutuShokuinSuu2Kyuu As String
        Dim Hyou1GoukeiGijutuShokuinSuuSonota As String
        Dim Hyou1GoukeiHyoutenValZ As String

        Dim Hyou2JikoShihonSuu As String
        Dim Hyou2JikoShihonTen As String
        Dim Hyou2RiekigakuSuu As String
        Dim Hyou2RiekigakuTen As String
        Dim Hyou2HyoutenX2 As String

        Dim Hyou3W1KoyouhokenUmu As String
        Dim Hyou3W1KenkouhokenKouseinenkinhokenUmu As String
        Dim Hyou3W1KenkouhokenKouseinenkinhokenUmu2 As String
        Dim Hyou3W1KensetugyouTaishokukinUmu As String
        Dim Hyou3W1TaishokukinKigyounenkinUmu As String
        Dim Hyou3W1HouteigaiRoudouSaigaiUmu As String
        Dim Hyou3W2EigyouNensuu As String
        Dim Hyou3W2MinjiSaiseiKaishakouseiUmu As String
        Dim Hyou3W3BousaikyouteiUmu As String
        Dim Hyou3W4EigyouTeisiShobunUmu As String
        Dim Hyou3W4ShijiShobunUmu As String
        Dim Hyou3W5KansaJusin As String
        Dim Hyou3W5KouninKaikeisiNinzuu As String
        Dim Hyou3W5KeiriSikenGoukakushaNinzuu As String
        Dim Hyou3W6KenkyuuKaihatuHi As String
        Dim Hyou3W7KensetuKikaiHoyuuSuu As String
        Dim Hyou3W8Iso9001Umu As String
        Dim Hyou3W8Iso14001Umu As String
        Dim Hyou3W9YouthStaffSu As String
        Dim Hyou3W9NewYouthStaffSu As String
        Dim Hyou3W10CPDPts As String
        Dim Hyou3W10GijutuSu As String
        Dim Hyou3W10LevelupSu As String
        Dim Hyou3W10GinouSu As String
        Dim Hyou3W10KoujoSu As String
        Dim Hyou3W1_9JoseiNintei As String
        Dim Hyou3W1_9JisedaiNintei As String
        Dim Hyou3W1_9WakamonoKoyou As String
        Dim Hyou3W1_10SyuugyouRireki As String
        Dim Hyou3W8EcoAction21Umu As String
        Dim Hyou3W1_10SyuugyouRirekiTekiyo As String

        ''' <summary>
        ''' Hyou3W1 to Hyou3W8 are eight fields declared apart from the detail fields that share
        ''' their prefixes. Each is assigned on its own and none is derived from those details.
        ''' </summary>
        Dim Hyou3W1 As String
        Dim Hyou3W2 As String
        Dim Hyou3W3 As String
        Dim Hyou3W4 As String
        Dim Hyou3W5 As String
        Dim Hyou3W6 As String
        Dim Hyou3W7 As String
        Dim Hyou3W8 As String

        Dim Hyou3HyoutenW As String


        Dim TextGekihen As String

        Dim Hyou4JunShiharaiRisokuHiritu As String
        Dim Hyou4FusaiKaitenkikan As String
        Dim Hyou4SouShihonUriageSouriekiRitu As String
        Dim Hyou4UriagedakaKeijouRiekiritu As String
        Dim Hyou4JikoshihonTaiKoteisisanRitu As String
        Dim Hyou4JikoShihonHiritu As String
        Dim Hyou4EigyouKyashuFurou As String
        Dim Hyou4RiekiJouyokin As String
        Dim Hyou4HyoutenY As String

        Dim Hyou5KoteiShisan As String
        Dim Hyou5RyuudouFusai As String
        Dim Hyou5KoteiFusai As String
        Dim Hyou5RiekiJouyokin As String
        Dim Hyou5JikoShihon As String
        Dim Hyou5SouShihonTouki As String
        Dim Hyou5SouShihonZenki As String
        Dim Hyou5Uriagedaka As String
        Dim Hyou5UriageSouRieki As String
        Dim Hyou5UketoriRisokuHaitoukin As String
        Dim Hyou5SiharaiRisoku As String
        Dim Hyou5KeijouRieki As String
        Dim Hyou5EigyouKyashuFurouTouki As String
        Dim Hyou5EigyouKyashuFurouZenki As String

        Dim TextAppName As String

        Dim TextFiscalYear As String
        Dim TextW1_10Tekiyou As String

    End Structure

End Class
