''' <summary>
''' Consolidated (連結) variant of KeisanHoujin. It routes the numbered cache accessors to
''' consolidated account codes and reads each figure as a list ordered ATAITOUKI, ATAICHOKU2,
''' ATAICHOKU3. It recomputes Y5 and Y6 after deducting minority interest from consolidated net
''' assets, and hands cash flow to EigyoRiekiCashFlow_Renketsu. The _Tandoku properties call
''' KeisanHoujin's accessors through MyBase, so the code mapping in this class does not apply to
''' them.
''' </summary>
Public Class KeisanRenketsu
    Inherits KeisanHoujin

    Public Sub New(ByVal shinsa As Integer)
        Me.nShinsaCode = shinsa
        Me.InitTanki()
    End Sub

    Protected Overrides Function getHoujinKojinRenketsu() As String
        Return "連結"
    End Function

    '固定資産額	
    '連結科目	  L1固定資産額	
    '類似科目	  固定資産額
    Public Property KoteishisanGoukei_Tandoku() As List(Of Long)
        Get
            ' MyBase binds to KeisanHoujin's own accessor rather than the override below, so code
            ' 7 is passed unmapped. Every _Tandoku property works this way with its own code.
            Return MyBase.GetListFromKeieijokyoCache(7)
        End Get
        Set(ByVal value As List(Of Long))
            MyBase.SetListFromKeieijokyoCache(7, value)
        End Set
    End Property


    '総資産額（単独）	


    Public Property ShisanGoukei_Tandoku() As List(Of Long)
        Get
            Return MyBase.GetListFromKeieijokyoCache(8)
        End Get
        Set(ByVal value As List(Of Long))
            MyBase.SetListFromKeieijokyoCache(8, value)
        End Set
    End Property

    Public Property RyudoFusaiGoukei_Tandoku() As List(Of Long)
        Get
            Return MyBase.GetListFromKeieijokyoCache(12)
        End Get
        Set(ByVal value As List(Of Long))
            MyBase.SetListFromKeieijokyoCache(12, value)
        End Set
    End Property


    Public Property KoteiFusaiGoukei_Tandoku() As List(Of Long)
        Get
            Return MyBase.GetListFromKeieijokyoCache(13)
        End Get
        Set(ByVal value As List(Of Long))
            MyBase.SetListFromKeieijokyoCache(13, value)
        End Set
    End Property

    Public Property RiekiJoyokinGokei_Tandoku() As List(Of Long)
        Get
            Return MyBase.GetListFromKeieijokyoCache(14)
        End Get
        Set(ByVal value As List(Of Long))
            MyBase.SetListFromKeieijokyoCache(14, value)
        End Set
    End Property


    Public Property JunShisanGoukei_Tandoku() As List(Of Long)
        Get
            Return MyBase.GetListFromKeieijokyoCache(15)
        End Get
        Set(ByVal value As List(Of Long))
            MyBase.SetListFromKeieijokyoCache(15, value)
        End Set
    End Property

    Public Property Kanseikoujidaka_Tandoku() As List(Of Long)
        Get
            Return MyBase.GetListFromKeieijokyoCache(16)
        End Get
        Set(ByVal value As List(Of Long))
            MyBase.SetListFromKeieijokyoCache(16, value)
        End Set
    End Property


    Public Property Uriagesorieki_Tandoku() As List(Of Long)
        Get
            Return MyBase.GetListFromKeieijokyoCache(18)
        End Get
        Set(ByVal value As List(Of Long))
            MyBase.SetListFromKeieijokyoCache(18, value)
        End Set
    End Property

    Public Property UketoriRisokuHaitoukin_Tandoku() As List(Of Long)
        Get
            Return MyBase.GetListFromKeieijokyoCache(20)
        End Get
        Set(ByVal value As List(Of Long))
            MyBase.SetListFromKeieijokyoCache(20, value)
        End Set
    End Property

    Public Property ShiharaiRisoku_Tandoku() As List(Of Long)
        Get
            Return MyBase.GetListFromKeieijokyoCache(21)
        End Get
        Set(ByVal value As List(Of Long))
            MyBase.SetListFromKeieijokyoCache(21, value)
        End Set
    End Property

    Public Property Keijorieki_Tandoku() As List(Of Long)
        Get
            Return MyBase.GetListFromKeieijokyoCache(22)
        End Get
        Set(ByVal value As List(Of Long))
            MyBase.SetListFromKeieijokyoCache(22, value)
        End Set
    End Property


    '=================== 実装 ==================================================

    Protected Overrides Function GetJikoshihon() As Long
        'L1ファイルの値を取り出す
        '純資産額（単独）
        '2012/03/02 資本の額　の取り出しをJoho1から取り出すように変更
        Dim _nGoukei As Long
        ' Taking the property once into a local means both indexes below come from one returned
        ' list.
        Dim Junsisangoukei_Tandoku = JunShisanGoukei_Tandoku
        Dim ShouyuuJoho = ShosuKabunushiMochibun_Renketsu

        _nGoukei = 0

        ' When Gekihen_Shihon is 2, the result is the floor of the mean of the first two values:
        ' 1,001 and 1,000 give 1,000, and −1 and −2 give −2. Any other value uses the first value
        ' alone.
        Select Case Gekihen_Shihon  'Joohがない場合は入力により切り換える。（グローバルにDB読み込み）
            Case 2


                _nGoukei = _nGoukei + Junsisangoukei_Tandoku(0)
                _nGoukei = _nGoukei + Junsisangoukei_Tandoku(1)
                _nGoukei = Math.Floor(_nGoukei / 2)


            Case Else
                _nGoukei = _nGoukei + Junsisangoukei_Tandoku(0)

        End Select

        Return _nGoukei

    End Function

    Protected Overrides Function Calc_Cashflow(ByVal nChoku As Integer) As Long
        Return EigyoRiekiCashFlow_Renketsu(nChoku)
    End Function


    ''' <summary>
    ''' Maps accessor numbers to consolidated account codes (for example 7→25, 8→26, 22→36). The
    ''' number 15 maps to itself, and any number not listed is returned unchanged.
    ''' </summary>
    Private Function HenkanHoujinRenketsu(ByVal n As Integer) As Integer
        Select Case n
            Case 7
                n = 25
            Case 8
                n = 26
            Case 12
                n = 27
            Case 13
                n = 28
            Case 14
                n = 29
            Case 15
                n = 15
            Case 16
                n = 32
            Case 18
                n = 33
            Case 20
                n = 34
            Case 21
                n = 35
            Case 22
                n = 36
        End Select

        Return n
    End Function

    Protected Overrides Function GetListFromKeieijokyoCache(ByVal n As Integer) As List(Of Long)
        '連結　個々の変数名を決定
        n = HenkanHoujinRenketsu(n)

        Dim _list As New List(Of Long)
        ' One MAX query runs per column over rows with the mapped code, filling index 0 with
        ' ATAITOUKI, 1 with ATAICHOKU2 and 2 with ATAICHOKU3, with 0 as the fallback.
        _list.Add(DbTools.ToInt64(KeieijokyoCache4Calc.Compute("MAX(ATAITOUKI)", "KANJOKAMOKU = " & n), 0))
        _list.Add(DbTools.ToInt64(KeieijokyoCache4Calc.Compute("MAX(ATAICHOKU2)", "KANJOKAMOKU = " & n), 0))
        _list.Add(DbTools.ToInt64(KeieijokyoCache4Calc.Compute("MAX(ATAICHOKU3)", "KANJOKAMOKU = " & n), 0))

        Return _list
    End Function

    Protected Overrides Sub SetListFromKeieijokyoCache(ByVal n As Integer, ByVal value As List(Of Long))
        '連結　個々の変数名を決定
        n = HenkanHoujinRenketsu(n)

        Dim _row As DataRow
        ' Writes go to KeieijokyoCache, while reads come from KeieijokyoCache4Calc. Only the first
        ' row with the mapped code is updated, and with no match nothing is written. value must
        ' hold at least three elements.
        For Each _row In KeieijokyoCache.Rows
            If DbTools.ToInt64(_row("KANJOKAMOKU"), -1) = n Then
                _row("ATAITOUKI") = value(0)
                _row("ATAICHOKU2") = value(1)
                _row("ATAICHOKU3") = value(2)
                Exit Sub
            End If
        Next
    End Sub

    Protected Overrides Sub Calc_Y5()

        ' 連結　純資産額対固定資産額（10.5）5 純資産額対固定資産額　＝ Ｆc13/Ｆc7-（Ｆc44-Ｆc45）

        nY5 = 0

        If KoteishisanGoukei(0) <> 0 Then
            ' For example, consolidated net assets of 5,000 less minority interest of 1,000, over
            ' fixed assets of 8,000, give 50.0, clamped to −76.5..350.
            nY5 = JunShisanGoukei_Renketsu(0) - ShosuKabunushiMochibun_Renketsu(0)
            nY5 = nY5 / KoteishisanGoukei(0) * 100
            nY5 = Math.Round(nY5, 3, MidpointRounding.AwayFromZero)

            If nY5 > 350 Then nY5 = 350
            If nY5 < -76.5 Then nY5 = -76.5
        Else
            ' The bound is chosen from the sign of JunShisanGoukei(0), not from the
            ' minority-adjusted figure.
            If JunShisanGoukei(0) <= 0 Then
                nY5 = -76.5
            Else
                nY5 = 350
            End If
        End If

    End Sub

    Protected Overrides Sub Calc_Y6()


        '総資産額対純資産額=(純資産額－（Ｆｃ43－Ｆｃ44） 
        '純資産額	Ｆｃ03/ｆｃ0　×１００

        nY6 = 0

        If JunShisanGoukei(0) <> 0 Then
            ' The guard is on JunShisanGoukei(0). For example, 5,000 less 1,000 over total assets
            ' of 20,000 gives 20.0, clamped to −68.6..68.5; zero net assets give 0.
            nY6 = JunShisanGoukei_Renketsu(0) - ShosuKabunushiMochibun_Renketsu(0)
            nY6 = nY6 / ShisanGoukei(0) * 100
            nY6 = Math.Round(nY6, 3, MidpointRounding.AwayFromZero)

            If nY6 > 68.5 Then nY6 = 68.5
            If nY6 < -68.6 Then nY6 = -68.6
        Else
            nY6 = 0
        End If

    End Sub

End Class
