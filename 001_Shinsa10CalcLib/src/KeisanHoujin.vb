Public Class KeisanHoujin

    Protected Overridable Function getHoujinKojinRenketsu() As String
        Return Nothing
    End Function

    Public Overridable Sub CalcALL()
    End Sub

    Public Overridable Sub Calc_KankoudakaGoukei()
    End Sub

    Protected Overridable Function GetJikoshihon() As Int64
        Return Nothing
    End Function

    Protected Overridable Function GetRiekigaku() As Int64
        Return Nothing
    End Function

    Public Overridable Sub Calc_W(Optional ByVal RecalcKankodaka As Boolean = False)
    End Sub

    Public Overridable Sub Calc_Y()
    End Sub

    Protected Overridable Sub Calc_ByGyoshu(ByVal GyoshuCode As Integer)
    End Sub

    Public Overridable Function Calc_Kansei() As Int64
        Return Nothing
    End Function

    Public Overridable Function Calc_Kansei(ByVal KousyuCode As Integer) As Int64
        Return Nothing
    End Function

    Public Overridable Function Calc_Motouke() As Int64
        Return Nothing
    End Function

    Public Overridable Function Calc_Motouke(ByVal KousyuCode As Integer) As Int64
        Return Nothing
    End Function

    Public Overridable Function GetC1Count(ByVal KousyuCode As Short) As Integer
        Return Nothing
    End Function

    Public Overridable Function GetC2Count(ByVal KousyuCode As Short) As Integer
        Return Nothing
    End Function

    Public Overridable Function GetKousyuuCount(ByVal KousyuCode As Short) As Integer
        Return Nothing
    End Function

    Public Overridable Function GetKikanCount(ByVal KousyuCode As Short) As Integer
        Return Nothing
    End Function

    Public Overridable Function GetSonotaCount(ByVal KousyuCode As Short) As Integer
        Return Nothing
    End Function

    Public Overridable Function GetKanriHosaCount(ByVal KousyuCode As Short) As Integer
        Return Nothing
    End Function

    Protected Overridable Function Calc_Cashflow(ByVal nChoku As Integer) As Long
        Return Nothing
    End Function

    Protected Overridable Function GetListFromKeieijokyoCache(ByVal n As Integer) As List(Of Long)
        Return Nothing
    End Function

    Protected Overridable Sub SetListFromKeieijokyoCache(ByVal n As Integer, ByVal value As List(Of Long))
    End Sub

    Protected Overridable Sub Calc_Y5()
    End Sub

    Protected Overridable Sub Calc_Y6()
    End Sub

    Protected nShinsaCode As Integer
    Protected Sub InitTanki()
    End Sub

    Protected nKankodaka As Int64
    Protected nW As Int64
    Protected nW1 As Int64
    Protected nW2 As Int64
    Protected nW3 As Int64
    Protected nW4 As Int64
    Protected nW5 As Int64
    Protected nW6 As Int64
    Protected nW7 As Int64
    Protected nW8 As Int64
    Protected nY As Double
    Protected nY1 As Double
    Protected nY2 As Double
    Protected nY3 As Double
    Protected nY4 As Double
    Protected nY5 As Double
    Protected nY6 As Double
    Protected nY7 As Double
    Protected nY8 As Double
    Protected arrayGyoushu(1000) As Boolean
    Protected arrayP(1000) As Int64
    Protected arrayZ(1000) As Int64
    Protected arrayZ1(1000) As Int64
    Protected arrayZ2(1000) As Int64
    Protected arrayX1(1000) As Int64
    Protected arrayC1(1000) As Integer
    Protected arrayC2(1000) As Integer
    Protected arrayKoushuUke(1000) As Integer
    Protected arrayKikan(1000) As Integer
    Protected arraySonota(1000) As Integer
    Protected arrayKanriHosa(1000) As Integer
    Protected arrayGijtsushaTotal(1000) As Int64
    Protected arrayKankodakaTouki(1000) As Int64
    Protected arrayKankodakaZenki(1000) As Int64
    Protected arrayKankodakaHekikin(1000) As Int64
    Protected arrayMotoukeKankodakaTouki(1000) As Int64
    Protected arrayMotoukeKankodakaZenki(1000) As Int64
    Protected arrayMotoukeKankodakaHekikin(1000) As Int64
    Protected Sub Calc_X2()
    End Sub

    Protected Function Calc_Z1(ByVal KousyuCode As Short) As Int64
        Return Nothing
    End Function

    Protected Function GetX1Point(ByVal nKansei As Int64) As Int64
        Return Nothing
    End Function

    Protected Function GetZ2Point(ByVal nMotouke As Int64) As Int64
        Return Nothing
    End Function

    Public ReadOnly Property KeieijokyoCache As DataTable
        Get
            Return Nothing
        End Get
    End Property

    Protected ReadOnly Property KeieijokyoCache4Calc As DataTable
        Get
            Return Nothing
        End Get
    End Property

    Public Function EigyoRiekiCashFlow_Renketsu(ByVal nChoku As Integer) As Long
        Return Nothing
    End Function

    Public ReadOnly Property W As Int64
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property X2 As Int64
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property Y As Int64
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property Y1 As Double
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property Y2 As Double
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property Y3 As Double
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property Y4 As Double
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property Y5 As Double
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property Y6 As Double
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property Y7 As Double
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property Y8 As Double
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property YList(ByVal n As Integer) As Double
        Get
            Return Nothing
        End Get
    End Property

    Public Property Gyoushu(ByVal n As Integer) As Boolean
        Get
            Return Nothing
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    Public ReadOnly Property Kankodaka As Int64
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property Rieki4Print As Int64
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property WasCalc As Boolean
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property ShinsaCache As DataTable
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property KankodakaCache As DataTable
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property MotoukeCache As DataTable
        Get
            Return Nothing
        End Get
    End Property

    Public Property Gekihen_Kankodaka As Integer
        Get
            Return Nothing
        End Get
        Set(ByVal value As Integer)
        End Set
    End Property

    Public Property Gekihen_Shihon As Integer
        Get
            Return Nothing
        End Get
        Set(ByVal value As Integer)
        End Set
    End Property

    Public Function GetTodofukenName(ByVal code As String) As String
        Return Nothing
    End Function

    Public Function Z1C1(ByVal KousyuCode As Short) As Integer
        Return Nothing
    End Function

    Public Function Z1C2(ByVal KousyuCode As Short) As Integer
        Return Nothing
    End Function

    Public Function Z1KoshuUke(ByVal KousyuCode As Short) As Integer
        Return Nothing
    End Function

    Public Function Z1Kikan(ByVal KousyuCode As Short) As Integer
        Return Nothing
    End Function

    Public Function Z1Sonota(ByVal KousyuCode As Short) As Integer
        Return Nothing
    End Function

    Public Function Z1KanriHosa(ByVal KousyuCode As Short) As Integer
        Return Nothing
    End Function

    Public ReadOnly Property Fusai As Int64
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property Uriagedaka As Int64
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property ToukiCash As Int64
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property ZenkiCash As Int64
        Get
            Return Nothing
        End Get
    End Property

    Public Overridable Property JunShisanGoukei As List(Of Long)
        Get
            Return Nothing
        End Get
        Set(ByVal value As List(Of Long))
        End Set
    End Property

    Public Overridable Property KoteishisanGoukei As List(Of Long)
        Get
            Return Nothing
        End Get
        Set(ByVal value As List(Of Long))
        End Set
    End Property

    Public Overridable Property ShisanGoukei As List(Of Long)
        Get
            Return Nothing
        End Get
        Set(ByVal value As List(Of Long))
        End Set
    End Property

    Public Overridable Property ShiharaiRisoku As List(Of Long)
        Get
            Return Nothing
        End Get
        Set(ByVal value As List(Of Long))
        End Set
    End Property

    Public Overridable Property UketoriRisokuHaitoukin As List(Of Long)
        Get
            Return Nothing
        End Get
        Set(ByVal value As List(Of Long))
        End Set
    End Property

    Public Overridable Property Uriagesorieki As List(Of Long)
        Get
            Return Nothing
        End Get
        Set(ByVal value As List(Of Long))
        End Set
    End Property

    Public Overridable Property Keijorieki As List(Of Long)
        Get
            Return Nothing
        End Get
        Set(ByVal value As List(Of Long))
        End Set
    End Property

    Public Property JunShisanGoukei_Renketsu As List(Of Long)
        Get
            Return Nothing
        End Get
        Set(ByVal value As List(Of Long))
        End Set
    End Property

    Public Property ShosuKabunushiMochibun_Renketsu As List(Of Long)
        Get
            Return Nothing
        End Get
        Set(ByVal value As List(Of Long))
        End Set
    End Property

    Public Overridable Property Uketoritegata As List(Of Long)
        Get
            Return Nothing
        End Get
        Set(ByVal value As List(Of Long))
        End Set
    End Property

    Public Overridable Property KanseikoujiMishunyukin As List(Of Long)
        Get
            Return Nothing
        End Get
        Set(ByVal value As List(Of Long))
        End Set
    End Property

    Public Overridable Property MiseikoujiShishutukin As List(Of Long)
        Get
            Return Nothing
        End Get
        Set(ByVal value As List(Of Long))
        End Set
    End Property

    Public Overridable Property ZairyoChozohin As List(Of Long)
        Get
            Return Nothing
        End Get
        Set(ByVal value As List(Of Long))
        End Set
    End Property

    Public Overridable Property KashitaoshiHikiatekin As List(Of Long)
        Get
            Return Nothing
        End Get
        Set(ByVal value As List(Of Long))
        End Set
    End Property

    Public Overridable Property ToushinadoKashitaoshiHikiatekin As List(Of Long)
        Get
            Return Nothing
        End Get
        Set(ByVal value As List(Of Long))
        End Set
    End Property

    Public Overridable Property ShiharaiTegata As List(Of Long)
        Get
            Return Nothing
        End Get
        Set(ByVal value As List(Of Long))
        End Set
    End Property

    Public Overridable Property KoujiMibaraikin As List(Of Long)
        Get
            Return Nothing
        End Get
        Set(ByVal value As List(Of Long))
        End Set
    End Property

    Public Overridable Property MiseikoujiUkeirekin As List(Of Long)
        Get
            Return Nothing
        End Get
        Set(ByVal value As List(Of Long))
        End Set
    End Property

    Public Overridable Property RiekiJoyokinGokei As List(Of Long)
        Get
            Return Nothing
        End Get
        Set(ByVal value As List(Of Long))
        End Set
    End Property

    Public Overridable Property Kanseikoujidaka As List(Of Long)
        Get
            Return Nothing
        End Get
        Set(ByVal value As List(Of Long))
        End Set
    End Property

    Public Overridable Property KengyojigyoUriagedaka As List(Of Long)
        Get
            Return Nothing
        End Get
        Set(ByVal value As List(Of Long))
        End Set
    End Property

    Public Overridable Property EigyoRieki As List(Of Long)
        Get
            Return Nothing
        End Get
        Set(ByVal value As List(Of Long))
        End Set
    End Property

    Public Overridable Property HojinzeiJuminzeiJigyouzei As List(Of Long)
        Get
            Return Nothing
        End Get
        Set(ByVal value As List(Of Long))
        End Set
    End Property

    Public Overridable Property GenkaShokyakuJisshigaku As List(Of Long)
        Get
            Return Nothing
        End Get
        Set(ByVal value As List(Of Long))
        End Set
    End Property

    Public Overridable Property KoteiFusaiGoukei As List(Of Long)
        Get
            Return Nothing
        End Get
        Set(ByVal value As List(Of Long))
        End Set
    End Property

    Public Overridable Property RyudoFusaiGoukei As List(Of Long)
        Get
            Return Nothing
        End Get
        Set(ByVal value As List(Of Long))
        End Set
    End Property

    Public Overridable Property KanseiKoujidaka_Renketsu As List(Of Long)
        Get
            Return Nothing
        End Get
        Set(ByVal value As List(Of Long))
        End Set
    End Property

    Public Overridable Property Keijorieki_Renketsu As List(Of Long)
        Get
            Return Nothing
        End Get
        Set(ByVal value As List(Of Long))
        End Set
    End Property

    Public Overridable Property KoteiFusaiGoukei_Renketsu As List(Of Long)
        Get
            Return Nothing
        End Get
        Set(ByVal value As List(Of Long))
        End Set
    End Property

    Public Overridable Property KoteishisanGoukei_Renketsu As List(Of Long)
        Get
            Return Nothing
        End Get
        Set(ByVal value As List(Of Long))
        End Set
    End Property

    Public Overridable Property RiekijoyokinGoukei_Renketsu As List(Of Long)
        Get
            Return Nothing
        End Get
        Set(ByVal value As List(Of Long))
        End Set
    End Property

    Public Overridable Property RyudoFusaiGoukei_Renketsu As List(Of Long)
        Get
            Return Nothing
        End Get
        Set(ByVal value As List(Of Long))
        End Set
    End Property

    Public Overridable Property ShiharaiRisoku_Renketsu As List(Of Long)
        Get
            Return Nothing
        End Get
        Set(ByVal value As List(Of Long))
        End Set
    End Property

    Public Overridable Property ShisanGoukei_Renketsu As List(Of Long)
        Get
            Return Nothing
        End Get
        Set(ByVal value As List(Of Long))
        End Set
    End Property

    Public Overridable Property UketoririsokuHaitoukin_Renketsu As List(Of Long)
        Get
            Return Nothing
        End Get
        Set(ByVal value As List(Of Long))
        End Set
    End Property

    Public Overridable Property UriageSourieki_Renketsu As List(Of Long)
        Get
            Return Nothing
        End Get
        Set(ByVal value As List(Of Long))
        End Set
    End Property

    Public ReadOnly Property X1(ByVal KousyuCode As Integer) As Int64
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property X1KankoudakaTouki(ByVal KousyuCode As Integer) As Int64
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property X1KankoudakaZenki(ByVal KousyuCode As Integer) As Int64
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property X1KankoudakaZenZenki(ByVal KousyuCode As Integer) As Int64
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property X1KankoudakaZenZenZenki(ByVal KousyuCode As Integer) As Int64
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property X1KankoudakaHeikin(ByVal KousyuCode As Integer) As Int64
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property Z(ByVal KousyuCode As Integer) As Int64
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property Z1(ByVal KousyuCode As Integer) As Int64
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property Z2(ByVal KousyuCode As Integer) As Int64
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property P(ByVal KousyuCode As Integer) As Int64
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property Z1MotoukeKankoudakaTouki(ByVal KousyuCode As Integer) As Int64
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property Z1MotoukeKankoudakaZenki(ByVal KousyuCode As Integer) As Int64
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property Z1MotoukeKankoudakaZenZenki(ByVal KousyuCode As Integer) As Int64
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property Z1MotoukeKankoudakaZenZenZenki(ByVal KousyuCode As Integer) As Int64
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property ZMotoukeKankoudakaHeikin(ByVal KousyuCode As Integer) As Int64
        Get
            Return Nothing
        End Get
    End Property

    Public Property Z1GijtsushaTotal(ByVal KousyuCode As Integer) As Int64
        Get
            Return Nothing
        End Get
        Set(ByVal value As Int64)
        End Set
    End Property

    Public ReadOnly Property GyoushuName(ByVal KousyuCode As Integer) As String
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property X21 As Int64
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property X22 As Int64
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property Rieki As Int64
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property Shihon As Int64
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property Shihon4Print As Int64
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property W1 As Int64
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property W2 As Int64
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property W3 As Int64
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property W4 As Int64
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property W5 As Int64
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property W6 As Int64
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property W7 As Int64
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property W8 As Int64
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property KenkyuuKaihatu As Int64
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property StaffSu As Integer
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property YouthStaffSu As Integer
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property NewYouthStaffSu As Integer
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property GijutuSu As Integer
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property LevelupSu As Integer
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property GinouSu As Integer
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property KoujoSu As Integer
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property KaikeishiSu As Integer
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property KeiriGoukakuSu As Integer
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property Kensetsukikisu As Integer
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property EigyoNensu As Integer
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property KonkiTsuki As Integer
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property Choku2Tsuki As Integer
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property HokenKanyuUmu As String
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property KenpoNenkin As String
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property KenpoNenkin2 As String
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property CPDPts As Double
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property Bousai As Boolean
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property EcoAction As Boolean
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property EigyouTeishi As Boolean
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property ShijiSyobun As Boolean
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property HasISO9001 As Boolean
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property HasISO14001 As Boolean
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property ItijikinNenkin As Boolean
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property RousaiHosyou As Boolean
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property TaisyokuKyousai As Boolean
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property WasSaisei As Boolean
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property YouthStaff As Boolean
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property NewYouthStaff As Boolean
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property KansaJuri As String
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property JoseiNintei As String
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property JisedaiNintei As String
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property WakamonoNintei As String
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property RirekiSochi As String
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property RirekiSochiTekiyo As String
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property Kessanki As String
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property Kyokabangou As String
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property Shougou As String
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property ShinsaName As String
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property Shinsakijunbi As String
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property CityCode As String
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property DaihyoushaName As String
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property Denwabangou As String
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property Jusho As String
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property Yubinbangou As String
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property HoujinKojinRenketsu As String
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property KeieijoukyouShihonkingaku As String
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property Choku2FromDate As Date
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property Choku2ToDate As Date
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property KonkiFromDate As Date
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property KonkiToDate As Date
        Get
            Return Nothing
        End Get
    End Property

    Public Property Gekihen As Integer
        Get
            Return Nothing
        End Get
        Set(ByVal value As Integer)
        End Set
    End Property

    Public Property UseKessankiHenkouValue As Boolean
        Get
            Return Nothing
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    Public ReadOnly Property GijutushaCache As DataTable
        Get
            Return Nothing
        End Get
    End Property

    Public Overridable Function Calc_Kansei990() As Int64
        Return Nothing
    End Function

    Public Overridable Function Calc_Motouke990() As Int64
        Return Nothing
    End Function

End Class
