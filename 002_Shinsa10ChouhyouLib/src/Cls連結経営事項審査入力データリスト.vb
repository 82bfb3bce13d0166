' Declares the nested StruPrintData value type, a record of text values, and five Integer
' row-count constants, with no methods or shared state. The record mixes single String fields with
' String arrays for the Hyou1, Hyou2 and Hyou3 groups. The arrays carry no bounds, so they stay
' Nothing until a caller sizes them, and the public constants give counts a caller can use.
' Callers fill every value, including the Goukei fields, and pass the structure on.
Option Explicit On

Imports Shinsa16CalcLib.Functions

Public Class Cls連結経営事項審査入力データリスト

    ''' <summary>
    ''' The three Hyou1 constants are declared separately, though each equals 33, so they can change
    ''' independently. ReDim a(Hyou1完成工事高Rows - 1) yields 33 elements, and ReDim a(Hyou1完成工事高Rows)
    ''' yields 34.
    ''' </summary>
    Public Const Hyou1完成工事高Rows As Integer = 33
    Public Const Hyou1技術職員数Rows As Integer = 33
    Public Const Hyou1元請完工高Rows As Integer = 33

    ''' <summary>
    ''' Hyou2Rows is 7 and Hyou3Rows is 9, so the Hyou2 and Hyou3 arrays need not share a length
    ''' with each other or with the Hyou1 arrays.
    ''' </summary>
    Public Const Hyou2Rows As Integer = 7
    Public Const Hyou3Rows As Integer = 9

    Public Structure StruPrintData

        Dim TextTitle As String
        Dim TextDate As String
        Dim TextKigyoumei As String
        Dim TextKyokabangou As String
        Dim TextKessanki As String

        '表1
        Dim Hyou1KanseiKoujidataChokuzen4ki() As String
        Dim Hyou1KanseiKoujidataChokuzen3ki() As String
        Dim Hyou1KanseiKoujidataChokuzen2ki() As String
        Dim Hyou1KanseiKoujidataKijunKessan() As String
        Dim Hyou1KanseiKoujidataChokuzen4kiGoukei As String
        Dim Hyou1KanseiKoujidataChokuzen3kiGoukei As String
        Dim Hyou1KanseiKoujidataChokuzen2kiGoukei As String
        Dim Hyou1KanseiKoujidataKijunKessanGoukei As String

        ''' <summary>
        ''' The GoukeiHo fields are a second set of four strings apart from the Goukei set above;
        ''' none of the eight is derived from another.
        ''' </summary>
        Dim Hyou1KanseiKoujidataChokuzen4kiGoukeiHo As String
        Dim Hyou1KanseiKoujidataChokuzen3kiGoukeiHo As String
        Dim Hyou1KanseiKoujidataChokuzen2kiGoukeiHo As String
        Dim Hyou1KanseiKoujidataKijunKessanGoukeiHo As String

        ''' <summary>
        ''' Assigning the structure copies array references, so copies share these arrays, and
        ''' element writes through one copy show in the other.
        ''' </summary>
        Dim Hyou1GijutuShokuinsuu1kyuu() As String
        Dim Hyou1GijutuShokuinsuuKenshuuUke() As String
        Dim Hyou1GijutuShokuinsuuKanriHosa() As String
        Dim Hyou1GijutuShokuinsuuKikan() As String
        Dim Hyou1GijutuShokuinsuu2Kyuu() As String
        Dim Hyou1GijutuShokuinsuuSonota() As String

        Dim Hyou1MotoukeKanseiKoujidataChokuzen4ki() As String
        Dim Hyou1MotoukeKanseiKoujidataChokuzen3ki() As String
        Dim Hyou1MotoukeKanseiKoujidataChokuzen2ki() As String
        Dim Hyou1MotoukeKanseiKoujidataKijunKessan() As String
        Dim Hyou1MotoukeKanseiKoujidataChokuzen4kiGoukei As String
        Dim Hyou1MotoukeKanseiKoujidataChokuzen3kiGoukei As String
        Dim Hyou1MotoukeKanseiKoujidataChokuzen2kiGoukei As String
        Dim Hyou1MotoukeKanseiKoujidataKijunKessanGoukei As String

        '表2
        Dim Hyou2Chokuzen2ki() As String
        Dim Hyou2KijunKessan() As String

        '表3
        Dim Hyou3Chokuzen2ki() As String
        Dim Hyou3KijunKessan() As String

        '表4
        Dim Hyou4W1KoyouhokenUmu As String
        Dim Hyou4W1KenkouhokenKouseinennkinhokenUmu As String
        Dim Hyou4W1KenkouhokenKouseinennkinhokenUmu2 As String
        Dim Hyou4W1KensetugyouTaishokukinUmu As String
        Dim Hyou4W1TaishokukinKigyounenkinUmu As String
        Dim Hyou4W1HouteigaiRoudouSaigaiUmu As String
        Dim Hyou4W2EigyouNensuu As String
        Dim Hyou4W2MinjiSaiseiKaishakouseiUmu As String
        Dim Hyou4W3BousaikyouteiUmu As String
        Dim Hyou4W4EigyouTeisiShobunUmu As String
        Dim Hyou4W4ShijiShobunUmu As String
        Dim Hyou4W5KansaJusin As String
        Dim Hyou4W5KouninKaikeisiNinzuu As String
        Dim Hyou4W5KeiriSikenGoukakushaNinzuu As String
        Dim Hyou4W6KenkyuuKaihatuHi As String
        Dim Hyou4W7KensetuKikaiHoyuuSuu As String
        Dim Hyou4W8Iso9001Umu As String
        Dim Hyou4W8Iso14001Umu As String
        Dim Hyou4W8EcoActionUmu As String

        Dim Hyou4W1_9JoseiNintei As String
        Dim Hyou4W1_9JisedaiNintei As String
        Dim Hyou4W1_9WakamonoKoyou As String
        Dim Hyou4W1_10SyuugyouRireki As String
        Dim Hyou4W1_10SyuugyouRirekiTekiyo As String

        '表5
        Dim Hyou5W9StaffSu As String
        Dim Hyou5W9YouthStaffSu As String
        Dim Hyou5W9NewYouthStaffSu As String

        '表7
        Dim Hyou7W10CPDPoint As String
        Dim Hyou7W10GijutsuSu As String
        Dim Hyou7W10LevelUpSu As String
        Dim Hyou7W10GinouSu As String
        Dim Hyou7W10KoujoSu As String

        Dim TextAppName As String

        Dim TextW1_10Tekiyou As String

    End Structure

End Class
