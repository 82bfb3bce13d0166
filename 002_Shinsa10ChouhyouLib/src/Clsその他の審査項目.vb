''' <summary>
''' Defines a single record of text values as the nested StruPrintData value type, with no methods,
''' shared state or required call order. A caller declares a StruPrintData, assigns the fields it
''' has and passes the whole value on. Because it is a Structure, each assignment or ByVal pass
''' copies all of its fields. Repeated items are laid out as numbered fields rather than arrays, so
''' every group has a fixed slot count set here.
''' </summary>
Public Class Clsその他の審査項目

    ''' <summary>
    ''' Members declared with Dim inside a Structure are Public, so callers write them directly. In
    ''' a fresh instance each String field is Nothing until it is assigned.
    ''' </summary>
    Public Structure StruPrintData
        Dim Sinseisya As String
        Dim SinseisyaTitle As String

        ''' <summary>
        ''' Every member, including ones whose values look numeric, is typed String. Any formatting,
        ''' summing or range checking therefore has to be done before the value is stored here.
        ''' </summary>
        Dim TextLine As String

        Dim KoyouHoken As String
        Dim KenpoNenkin As String
        Dim KenpoNenkin2 As String
        Dim TaisyokuKyousai As String
        Dim ItijikinNenkin As String
        Dim RousaiHosyou As String
        ''' <summary>
        ''' EigyouNensuu1 to 3 are three separate fields with no index, so code that fills them must
        ''' name each one. Adding a fourth slot means adding a field.
        ''' </summary>
        Dim EigyouNensuu1 As String
        Dim EigyouNensuu2 As String
        Dim EigyouNensuu3 As String
        Dim KyokaGengou As String
        Dim Kyoka_y As String
        Dim Kyoka_m As String
        Dim Kyoka_d As String
        Dim KyuugyouNen As String
        Dim KyuugyouTuki As String
        Dim Bikou As String
        Dim HouTekiyouUmu As String
        Dim HouTetudukiGengou As String
        Dim HouTetudukiYear As String
        Dim HouTetudukiMonth As String
        Dim HouTetudukiDay As String
        Dim HouKeikakuGengou As String
        Dim HouKeikakuYear As String
        Dim HouKeikakuMonth As String
        Dim HouKeikakuDay As String
        Dim HouShuuketuGengou As String
        Dim HouShuuketuYear As String
        Dim HouShuuketuMonth As String
        Dim HouShuuketuDay As String
        Dim Bousai As String
        Dim EigyouTeishi As String
        Dim ShijiSyobun As String
        Dim KansaJuri As String
        Dim Kaikeishi1 As String
        Dim Kaikeishi2 As String
        Dim Kaikeishi3 As String
        Dim Kaikeishi4 As String
        Dim Keiri1 As String
        Dim Keiri2 As String
        Dim Keiri3 As String
        Dim Keiri4 As String
        ''' <summary>
        ''' KenkyuuKaihatu, Taisyou and ZenTaisyou each run from 1 to 10 as parallel numbered groups
        ''' of equal length, reachable only by name.
        ''' </summary>
        Dim KenkyuuKaihatu1 As String
        Dim KenkyuuKaihatu2 As String
        Dim KenkyuuKaihatu3 As String
        Dim KenkyuuKaihatu4 As String
        Dim KenkyuuKaihatu5 As String
        Dim KenkyuuKaihatu6 As String
        Dim KenkyuuKaihatu7 As String
        Dim KenkyuuKaihatu8 As String
        Dim KenkyuuKaihatu9 As String
        Dim KenkyuuKaihatu10 As String
        Dim Taisyou1 As String
        Dim Taisyou2 As String
        Dim Taisyou3 As String
        Dim Taisyou4 As String
        Dim Taisyou5 As String
        Dim Taisyou6 As String
        Dim Taisyou7 As String
        Dim Taisyou8 As String
        Dim Taisyou9 As String
        Dim Taisyou10 As String
        Dim ZenTaisyou1 As String
        Dim ZenTaisyou2 As String
        Dim ZenTaisyou3 As String
        Dim ZenTaisyou4 As String
        Dim ZenTaisyou5 As String
        Dim ZenTaisyou6 As String
        Dim ZenTaisyou7 As String
        Dim ZenTaisyou8 As String
        Dim ZenTaisyou9 As String
        Dim ZenTaisyou10 As String
        Dim KikaiDaisuu1 As String
        Dim KikaiDaisuu2 As String
        Dim KikaiDaisuu3 As String
        Dim Iso9001 As String
        Dim Iso14001 As String
        Dim YouthStaff As String
        Dim NewYouthStaff As String
        Dim StaffSu As String
        Dim YouthStaffSu As String
        Dim YouthStaffRate As String
        Dim NewYouthStaffSu As String
        Dim NewYouthStaffRate As String
        ''' <summary>
        ''' CPD runs from 1 to 8, while Jutsu, LevelUp, Nou and Koujo each run from 1 to 6, so these
        ''' groups do not share one slot count.
        ''' </summary>
        Dim CPD1 As String
        Dim CPD2 As String
        Dim CPD3 As String
        Dim CPD4 As String
        Dim CPD5 As String
        Dim CPD6 As String
        Dim CPD7 As String
        Dim CPD8 As String
        Dim Jutsu1 As String
        Dim Jutsu2 As String
        Dim Jutsu3 As String
        Dim Jutsu4 As String
        Dim Jutsu5 As String
        Dim Jutsu6 As String
        Dim LevelUp1 As String
        Dim LevelUp2 As String
        Dim LevelUp3 As String
        Dim LevelUp4 As String
        Dim LevelUp5 As String
        Dim LevelUp6 As String
        Dim Nou1 As String
        Dim Nou2 As String
        Dim Nou3 As String
        Dim Nou4 As String
        Dim Nou5 As String
        Dim Nou6 As String
        Dim Koujo1 As String
        Dim Koujo2 As String
        Dim Koujo3 As String
        Dim Koujo4 As String
        Dim Koujo5 As String
        Dim Koujo6 As String
        Dim EcoAction21 As String
        Dim JoseiNintei As String
        Dim JisedaiNintei As String
        Dim WakamonoKoyou As String
        Dim SyuugyouRireki As String
        Dim SyuugyouRirekiTekiyo As String
    End Structure
End Class
