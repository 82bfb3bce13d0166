''' <summary>
''' Scores an individual business (the 個人 variant of KeisanHoujin). Calc_Y turns base-class figures
''' into eight ratios, nY1 to nY8. Each ratio is rounded, clamped to a fixed range, and replaced by
''' a fixed value when its divisor is zero. The Y1 to Y8 values are then weighted, summed and scaled
''' into the whole-number score nY. Calc_Cashflow builds a cash-flow figure from differences between
''' two value columns of numbered account codes in KeieijokyoCache4Calc, and nChoku picks which pair
''' of columns is used.
''' </summary>
Public Class KeisanKojin 
    Inherits KeisanHoujin

    Protected Overrides Function getHoujinKojinRenketsu() As String
        Return "個人"
    End Function


    ''' <summary>
    ''' The review code is assigned before InitTanki is called, so any use of nShinsaCode inside it
    ''' sees the value passed in.
    ''' </summary>
    Public Sub New(ByVal shinsa As Integer)
        Me.nShinsaCode = shinsa
        Me.InitTanki()
    End Sub

    Public Overrides Sub Calc_Y()

        '収益性（ROA） 当期総利益 ／ 総資産 ×１００ 
        'ROA = (u0-（-u1)) / ((Sisan0 + Sisan1) / 2）* 100　（期末と期首の平均）

        ' 2012/04/12 修正 売上高対七月納税相当額
        ' 2013/11/12 修正 売上高対経常利益(Y4)
        ' 2014/5/20 修正 (Y1)売上高対税引前当期利益

        ' 修正履歴(2014/5/28)
        'd3) Y1売上高対税引前当期利益－売上高対経常利益（7/17）０％～＜10.5％　I1=14点 10.5≦I1点 


#Region "Y1 売上高対「租税公課納付額」"

        ' Y1 売上高対「税引前当期純（経常）利益(t0)」  Ｆｃ02＋Ｆｃ12＋Ｂ07＋Ｂ20－Ｆｃ06 
        '==============売上高対税引前当期純利益（10.11)==============
        nY1 = 0

        If uriagedaka <> 0 Then
            ' Net interest cost as a percentage of sales. For example, interest paid 300, interest
            ' and dividends received 100 and sales 10,000 give 2.0. The result is clamped to
            ' −0.3..5.1.
            nY1 = (ShiharaiRisoku(0) - UketoriRisokuHaitoukin(0)) / uriagedaka * 100
            nY1 = Math.Round(nY1, 3, MidpointRounding.AwayFromZero)


            If nY1 > 5.1 Then nY1 = 5.1
            If nY1 < -0.3 Then nY1 = -0.3
        Else
            ' With no sales, Y1 takes its upper bound of 5.1, which carries the formula's largest
            ' negative weight (−0.465).
            nY1 = 5.1

        End If


#End Region

#Region " Y2 個別売上高対七月納税相当額"
        '============個別売上高対七月納税相当額=================
        nY2 = 0


        If uriagedaka <> 0 Then
            ' Liabilities over one month of sales. Fusai 6,000 against sales of 12,000 (1,000 a
            ' month) gives 6.0, clamped to 0.9..18; with no sales the value is 18.
            nY2 = Me.Fusai / (uriagedaka / 12)
            nY2 = Math.Round(nY2, 3, MidpointRounding.AwayFromZero)

            If nY2 > 18 Then nY2 = 18
            If nY2 < 0.9 Then nY2 = 0.9

        Else
            nY2 = 18
        End If

#End Region

#Region "Y3 個別売上高対「売上総利益(u0)」"

        '========個別売上高対売上総利益=================
        '総資産額

        nY3 = 0
        Dim _Dblsisan As Double
        _Dblsisan = 0

        '個人 売上高対売上総利益	（期首＋期末）÷２ 
        '総資産（期首＋期末）÷２ 
        '総資産最低額 3,000万円 
        '個人　売上高対売上総利益	I3 3,000万円≦総資産≦10億円で計算 
        _Dblsisan = (ShisanGoukei(0) + ShisanGoukei(1)) / 2

        ' Average total assets are raised to at least 30,000, which also keeps the divisor from
        ' being zero. For example, 20,000 and 30,000 average 25,000, which is raised to 30,000, so
        ' gross profit of 6,000 gives 20.0 (range 6.5..63.6).
        If _Dblsisan < 30000 Then
            _Dblsisan = 30000#
        End If

        '============Y3 売上高対売上総利益 = (u0 ÷ 総資産)
        nY3 = (Uriagesorieki(0) / _Dblsisan) * 100
        nY3 = Math.Round(nY3, 3, MidpointRounding.AwayFromZero)


        If nY3 > 63.6 Then nY3 = 63.6
        If nY3 < 6.5 Then nY3 = 6.5


#End Region

#Region " Y4 売上高対経常利益"
        '============売上高対経常利益=================

        ' Ｆｃ06 ／ｕｒｉａｇｅｄａｋａ 

        nY4 = 0
        If uriagedaka <> 0 Then
            ' Ordinary profit as a percentage of sales, clamped to −8.5..5.1; with no sales the
            ' value is the lower bound, −8.5.
            nY4 = (Keijorieki(0) / uriagedaka) * 100
            nY4 = Math.Round(nY4, 3, MidpointRounding.AwayFromZero)


            If nY4 > 5.1 Then nY4 = 5.1
            If nY4 < -8.5 Then nY4 = -8.5
        Else
            nY4 = -8.5
        End If

#End Region

#Region "Y5 個別純資産額対固定資産額"
        '========総資産額対純資産額＝純資産÷総資産
        ' 個別　総資産額対純資産額     Ｂ３９　÷　Ｂ２８ 


        nY5 = 0

        ' With no fixed assets, the sign of net assets picks the bound: zero or negative gives
        ' −76.5, and positive gives 350.
        If KoteishisanGoukei(0) <> 0 Then
            nY5 = JunShisanGoukei(0) / KoteishisanGoukei(0) * 100
            nY5 = Math.Round(nY5, 3, MidpointRounding.AwayFromZero)

            If nY5 > 350 Then nY5 = 350
            If nY5 < -76.5 Then nY5 = -76.5
        Else
            If JunShisanGoukei(0) <= 0 Then
                nY5 = -76.5
            Else
                nY5 = 350
            End If
        End If

#End Region

#Region "Y6 総資産額対純資産額"
        '========総資産額対純資産額＝純資産÷総資産
        ' 個別　総資産額対純資産額     Ｂ３９　÷　Ｂ２８ 


        nY6 = 0

        ' The guard tests net assets, while the divisor is total assets. Zero net assets give 0;
        ' any other result is clamped to −68.6..68.5.
        If JunShisanGoukei(0) <> 0 Then
            nY6 = JunShisanGoukei(0) / ShisanGoukei(0) * 100
            nY6 = Math.Round(nY6, 3, MidpointRounding.AwayFromZero)

            If nY6 > 68.5 Then nY6 = 68.5
            If nY6 < -68.6 Then nY6 = -68.6
        Else
            nY6 = 0
        End If

#End Region

#Region "Y7 個別キャッシュフロー"

        ' 個別キャッシュフロー(当期)＋個別キャッシュフロー前期)÷2
        ' Ｂ４２＋Ｂ４１ ÷ 2 ÷ 100,000 
        '    キャッシュフロー計（期末－ 期首） 等がわかっていないため、今回は見送り 平成17年以降は必要な科目が取れるため、それ以降の場合は必要となる。
        'キャッシュフロー
        'Ｆｃ89+Ｆｃ76 　最高15．　最低-10

        nY7 = 0

        ' The mean of current and previous cash flow, in units of 100,000. For example, 1,200,000
        ' and 800,000 give 10.0, clamped to −10..15.
        nY7 = (ToukiCash + ZenkiCash) / 2 / 100000


        nY7 = Math.Round(nY7, 3, MidpointRounding.AwayFromZero)

        If nY7 > 15 Then nY7 = 15
        If nY7 < -10 Then nY7 = -10

#End Region

#Region "Y8 個別純資産額"
        '============純資産額=================

        ' Ｂ３９ / 100,000 
        nY8 = JunShisanGoukei(0) / 100000
        ' Net assets are in units of 100,000, so 2,500,000 gives 25.0, clamped to −3..100.
        nY8 = Math.Round(nY8, 3, MidpointRounding.AwayFromZero)

        If nY8 > 100 Then nY8 = 100
        If nY8 < -3 Then nY8 = -3

#End Region

#Region "個人・連結１式"

        Dim _dblNanntoka As Double
        _dblNanntoka = 0

        '▲0.465Ｘ1▲0.0508Ｘ2＋0.0264Ｘ3＋0.0277Ｘ4＋0.0011Ｘ5＋0.0089Ｘ6＋0．0818Ｘ7＋0．0172Ｘ8＋0.1906 

        _dblNanntoka = (-0.465 * Me.Y1) + (-0.0508 * Me.Y2) + (0.0264 * Me.Y3) + (0.0277 * Me.Y4) + (0.0011 * Me.Y5) + (0.0089 * Me.Y6) + (0.0818 * Me.Y7) + (0.0172 * Me.Y8) + 0.1906

        ' The sum is taken from the Y1–Y8 properties and rounded to two decimals. It is then
        ' scaled by 167.3 and offset by 583, so a sum of 0.50 gives 666.65, which becomes 667.
        _dblNanntoka = Math.Round(_dblNanntoka, 2, MidpointRounding.AwayFromZero)

        '167.30　Ｘ　S'　＋　583 
        nY = (_dblNanntoka * 167.3) + 583

        ' The score is rounded to a whole number. A sum of −3.49 gives −0.877, which rounds to −1
        ' and is then raised to 0.
        nY = Math.Round(nY, MidpointRounding.AwayFromZero)

        If nY < 0 Then
            nY = 0
        End If

#End Region

    End Sub


    ''' <summary>
    ''' Each item is a DataTable.Compute MAX over the rows with a given KANJOKAMOKU. nChoku = 0
    ''' compares ATAITOUKI with ATAICHOKU2; any other value compares ATAICHOKU2 with ATAICHOKU3.
    ''' </summary>
    Protected Overrides Function Calc_Cashflow(ByVal nChoku As Integer) As Long
        ' 営業利益(2.7)
        ' 減価償却費(今期）(2.8)
        ' 減価償却費(来期）(2.9)
        ' 不良債権(今期)(2.10)
        ' 不良債権(来期)(2.11)
        ' 賞与引当金(今期)(2.12)
        ' 賞与引当金(来期)(2.13)
        ' 棚卸資産(今期)(2.16)
        Dim Cashflow As Long = 0
        Dim wk As Long
        Dim EigyoRieki_Tou_Prev As Long = 0

        Dim Genkabi_Tou As Long = 0
        Dim Genkabi_Rai As Long = 0
        Dim FuryouSaiken_Tou As Long = 0
        Dim FuryouSaiken_Rai As Long = 0
        Dim ShoyoHikiate_Tou As Long
        Dim ShoyoHikiate_Rai As Long

        Dim TanaoroshiShisan_Tou As Long

        Dim sTouKi As String
        Dim sRaiKi As String

        If nChoku = 0 Then
            sTouKi = "ATAITOUKI"
            sRaiKi = "ATAICHOKU2"
        Else
            sTouKi = "ATAICHOKU2"
            sRaiKi = "ATAICHOKU3"
        End If


#Region "2.7 営業利益"
        '2.7 営業利益　＝ Ｂ２４－Ｆｃ１ 
        EigyoRieki_Tou_Prev = DbTools.ToInt64(KeieijokyoCache4Calc.Compute("MAX(" & sRaiKi & ")", "KANJOKAMOKU = 5"), 0)
        ' Operating profit is the later column minus the earlier column for codes 5 and 6, summed.
        ' The value 0 is passed to ToInt64 as the fallback.
        EigyoRieki_Tou_Prev = EigyoRieki_Tou_Prev - DbTools.ToInt64(KeieijokyoCache4Calc.Compute("MAX(" & sTouKi & ")", "KANJOKAMOKU = 5"), 0)

        wk = DbTools.ToInt64(KeieijokyoCache4Calc.Compute("MAX(" & sRaiKi & ")", "KANJOKAMOKU = 6"), 0)
        wk = wk - DbTools.ToInt64(KeieijokyoCache4Calc.Compute("MAX(" & sTouKi & ")", "KANJOKAMOKU = 6"), 0)

        EigyoRieki_Tou_Prev = EigyoRieki_Tou_Prev + wk

#End Region

#Region "2.8 減価償却費(今期）"
        ' 2.8 減価償却費(今期）(2.8)　＝ Ｆｃ02 ＋ Ｂ03 
        Genkabi_Tou = DbTools.ToInt64(KeieijokyoCache4Calc.Compute("MAX(" & sRaiKi & ")", "KANJOKAMOKU = 1"), 0)

        Genkabi_Tou = Genkabi_Tou - DbTools.ToInt64(KeieijokyoCache4Calc.Compute("MAX(" & sTouKi & ")", "KANJOKAMOKU = 1"), 0)

        wk = DbTools.ToInt64(KeieijokyoCache4Calc.Compute("MAX(" & sRaiKi & ")", "KANJOKAMOKU = 2"), 0)

        wk = wk - DbTools.ToInt64(KeieijokyoCache4Calc.Compute("MAX(" & sTouKi & ")", "KANJOKAMOKU = 2"), 0)

        Genkabi_Tou = Genkabi_Tou + wk

#End Region

#Region "2.9 減価償却費(来期）"
        ' 2.9 減価償却費(来期）(2.9)＝ Ｆｃ１２＋（Ｆｃ１３）

        Genkabi_Rai = DbTools.ToInt64(KeieijokyoCache4Calc.Compute("MAX(" & sTouKi & ")", "KANJOKAMOKU = 9"), 0)

        ' Next-period depreciation (codes 9 and 10) and next-period bad debt (code 11) subtract
        ' the later column from the earlier one, the reverse of the current-period items.
        Genkabi_Rai = Genkabi_Rai - DbTools.ToInt64(KeieijokyoCache4Calc.Compute("MAX(" & sRaiKi & ")", "KANJOKAMOKU = 9"), 0)

        wk = DbTools.ToInt64(KeieijokyoCache4Calc.Compute("MAX(" & sTouKi & ")", "KANJOKAMOKU = 10"), 0)

        wk = wk - DbTools.ToInt64(KeieijokyoCache4Calc.Compute("MAX(" & sRaiKi & ")", "KANJOKAMOKU = 10"), 0)

        Genkabi_Rai = Genkabi_Rai + wk

#End Region

#Region "2.10 不良債権(今期)"
        '2.10 不良債権(今期)(2.10)＝ Ｆｃ13＋Ｆｃ20 
        FuryouSaiken_Tou = DbTools.ToInt64(KeieijokyoCache4Calc.Compute("MAX(" & sRaiKi & ")", "KANJOKAMOKU = 3"), 0)

        FuryouSaiken_Tou = FuryouSaiken_Tou - DbTools.ToInt64(KeieijokyoCache4Calc.Compute("MAX(" & sTouKi & ")", "KANJOKAMOKU = 3"), 0)

        wk = DbTools.ToInt64(KeieijokyoCache4Calc.Compute("MAX(" & sRaiKi & ")", "KANJOKAMOKU = 4"), 0)
        wk = wk - DbTools.ToInt64(KeieijokyoCache4Calc.Compute("MAX(" & sTouKi & ")", "KANJOKAMOKU = 4"), 0)
        FuryouSaiken_Tou = FuryouSaiken_Tou + wk

#End Region

#Region "2.11 不良債権(来期)"
        ' 2.11 不良債権(来期)(2.11)＝ Ｆｃ20 ＋Ｆｃ27 
        FuryouSaiken_Rai = DbTools.ToInt64(KeieijokyoCache4Calc.Compute("MAX(" & sTouKi & ")", "KANJOKAMOKU = 11"), 0)
        FuryouSaiken_Rai = FuryouSaiken_Rai - DbTools.ToInt64(KeieijokyoCache4Calc.Compute("MAX(" & sRaiKi & ")", "KANJOKAMOKU = 11"), 0)

#End Region

#Region "2.12 賞与引当金(今期)"
        ' 2.12 賞与引当金(今期)(2.12)＝ Ｆｃ21 ＋Ｆｃ28 

        ShoyoHikiate_Tou = DbTools.ToInt64(KeieijokyoCache4Calc.Compute("MAX(" & sTouKi & ")", "KANJOKAMOKU = 22"), 0)
        ' Both bonus-provision items read only the earlier column, with no difference taken: code
        ' 22 for this period, and code 24 (carried in wk) for the next.
        wk = DbTools.ToInt64(KeieijokyoCache4Calc.Compute("MAX(" & sTouKi & ")", "KANJOKAMOKU = 24"), 0)

#End Region

#Region "2.13 賞与引当金(来期)"

        ShoyoHikiate_Rai = wk
#End Region


#Region "2.16 棚卸資産(今期)"
        ' 2.16 棚卸資産(今期)(2.16)＝ Ｆｃ35+Ｂ１１(棚卸資産)+Ｂ３６(棚卸資産)

        TanaoroshiShisan_Tou = 0
#End Region

        '計
        Cashflow = ShoyoHikiate_Tou + ShoyoHikiate_Rai + EigyoRieki_Tou_Prev - TanaoroshiShisan_Tou + Genkabi_Tou + Genkabi_Rai + FuryouSaiken_Tou + FuryouSaiken_Rai

        ' Inventory is fixed at 0, so its subtraction leaves the sum of the seven other items.
        Return Cashflow
    End Function

End Class
