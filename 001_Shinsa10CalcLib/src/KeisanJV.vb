' Combines the KeisanHoujin results that KeisanFactory builds from up to five codes into one joint
' result. Reset builds the member list, runs each member's CalcALL, keeps only the Gyoushu codes
' that every member shares, and totals the per-code counts. CalcALL, called afterwards, derives
' this object's own X1, Z, P and PDash per code from those members. Most joint figures are sums
' over members; W and Y are member averages, and each per-code Kansei or Motouke value is a sum of
' each member's separately rounded average. Codes 50 and 290 are also merged into slot 990.
Imports System.Collections.Generic
Imports Shin10.Shared.DATabase.DbTools

Public Class KeisanJV
       Inherits KeisanHoujin

       ''' <summary>
       ''' Member objects in the order their codes were passed to Reset; every aggregate below
       ''' iterates this list, and Kigyous hands out this same list.
       ''' </summary>
       Private lstkigyou As New List(Of KeisanHoujin)

       ''' <summary>
       ''' Indexed by code like arrayP, with upper bound 1000 (1001 slots), though the loops only
       ''' touch 0 to 999; filled by Calc_ByGyoshu and Calc_ByGyoshu990.
       ''' </summary>
       Protected arrayPDash(1000) As Int64
       ''' <summary>
       ''' Percentage added to P to get PDash; 0 leaves PDash equal to P. It is read only while
       ''' CalcALL runs, so set warimashi before calling CalcALL.
       ''' </summary>
       Protected nWarimashi As Integer

       Protected Overrides Function getHoujinKojinRenketsu() As String
           Return "JV"
       End Function

       Public ReadOnly Property Kigyous() As List(Of KeisanHoujin)
           Get
               Return lstkigyou
           End Get
       End Property

       ''' <summary>
       ''' Returns the array itself, so a caller holding it sees values written by later CalcALL
       ''' runs.
       ''' </summary>
       Public ReadOnly Property PDash() As Int64()
           Get
               Return arrayPDash
           End Get
       End Property

       Public Property warimashi() As Integer
           Get
               Return nWarimashi
           End Get
           Set(ByVal Value As Integer)
               nWarimashi = Value
           End Set
       End Property
       ''' <summary>
       ''' Each omitted code defaults to -1, which Reset treats as absent.
       ''' </summary>
       Public Sub New(ByVal shinsa1 As Integer, Optional ByVal shinsa2 As Integer = -1, Optional ByVal shinsa3 As Integer = -1, Optional ByVal shinsa4 As Integer = -1, Optional ByVal shinsa5 As Integer = -1)
           Me.Reset(shinsa1, shinsa2, shinsa3, shinsa4, shinsa5)
       End Sub
       ''' <summary>
       ''' Any code of -1 or below is skipped, and each code of 0 or above adds its own factory
       ''' object, so a repeated code adds two members. This object's own CalcALL is not run here;
       ''' call it afterwards to refresh P, PDash and the other per-code values.
       ''' </summary>
       Public Sub Reset(ByVal shinsa1 As Integer, ByVal shinsa2 As Integer, ByVal shinsa3 As Integer, ByVal shinsa4 As Integer, ByVal shinsa5 As Integer)
           Dim kf As New KeisanFactory
           Me.lstkigyou.Clear()
           If shinsa1 > -1 Then Me.lstkigyou.Add(kf.GetKeisanClass(shinsa1))
           If shinsa2 > -1 Then Me.lstkigyou.Add(kf.GetKeisanClass(shinsa2))
           If shinsa3 > -1 Then Me.lstkigyou.Add(kf.GetKeisanClass(shinsa3))
           If shinsa4 > -1 Then Me.lstkigyou.Add(kf.GetKeisanClass(shinsa4))
           If shinsa5 > -1 Then Me.lstkigyou.Add(kf.GetKeisanClass(shinsa5))
           ' Clears every flag before the members are computed, so no code survives from a
           ' previous Reset.
           For ii As Integer = 0 To 999
               Me.arrayGyoushu(ii) = False
           Next
           ' Each member must be computed before its Gyoushu flags and count values are read
           ' below.
           For Each houjin As KeisanHoujin In Me.lstkigyou
               houjin.CalcALL()
           Next

           ' A code is kept only if every member has it; with an empty member list ChkAllKoshu
           ' returns True, so every code would be kept.
           For ii As Integer = 0 To 999
               Me.arrayGyoushu(ii) = Me.ChkAllKoshu(ii)
           Next
           ' Counts are written only for kept codes, and slots of dropped codes keep whatever
           ' values they held before.
           For ii As Integer = 0 To 999
               If Me.arrayGyoushu(ii) = True Then
                   arrayC1(ii) = GetC1Count(CType(ii, Int16))
                   arrayKoushuUke(ii) = GetKousyuuCount(CType(ii, Int16))
                   arrayC2(ii) = GetC2Count(CType(ii, Int16))
                   arrayKikan(ii) = GetKikanCount(CType(ii, Int16))
                   arraySonota(ii) = GetSonotaCount(CType(ii, Int16))
                   arrayKanriHosa(ii) = GetKanriHosaCount(CType(ii, Int16))
                   ' Weighted total is C1*5 + KoushuUke + Kikan*3 + C2*2 + KanriHosa*4 + Sonota;
                   ' for C1=2, KoushuUke=1, Kikan=1, C2=3, KanriHosa=0 and Sonota=2 it is
                   ' 10+1+3+6+0+2 = 22.
                   arrayGijtsushaTotal(ii) = 0
                   arrayGijtsushaTotal(ii) += CType(arrayC1(ii) * 5, Int64) '技術者数
                   arrayGijtsushaTotal(ii) += arrayKoushuUke(ii) '工種数
                   arrayGijtsushaTotal(ii) += CType(arrayKikan(ii) * 3, Int64) '技術者数
                   arrayGijtsushaTotal(ii) += CType(arrayC2(ii) * 2, Int64) '技術者数
                   ' Recomputes the same member sum that arrayKanriHosa already holds for this
                   ' code.
                   arrayGijtsushaTotal(ii) += CType(Me.GetKanriHosaCount(CType(ii, Int16)) * 4, Int64) '技術者数
                   arrayGijtsushaTotal(ii) += arraySonota(ii) '工種数
               End If
           Next
       End Sub

       ''' <summary>
       ''' Stops at the first member lacking code n and returns that False; returns True when all
       ''' members have it or when the list is empty.
       ''' </summary>
       Private Function ChkAllKoshu(ByVal n As Integer) As Boolean
           Dim ret As Boolean = True

           For Each keisan As KeisanHoujin In Me.lstkigyou
               ret = keisan.Gyoushu(n)
               If ret = False Then
                   Exit For
               End If
           Next

           Return ret
       End Function

       ''' <summary>
       ''' X2, W and Y are computed once before the per-code loop because every P below reads them.
       ''' Flg_990 turns on when code 50 or 290 is kept; both come before 990 in the loop, so the
       ''' flag is settled when ii reaches 990.
       ''' </summary>
       Public Overrides Sub CalcALL()
           Dim Flg_990 As Integer = 0

           Me.Calc_KankoudakaGoukei()
           Me.Calc_X2()
           Me.Calc_W()
           Me.Calc_Y()
           For ii As Integer = 0 To 999
               If Gyoushu(ii) = True Then
                   If ii = 50 Or ii = 290 Then
                       '50と290の時はフラグon()
                       Flg_990 = 1
                   End If
                   Calc_ByGyoshu(ii) '指定された時の行数を計算
               Else
                   ' Codes not shared by all members get their derived values zeroed, so no
                   ' member-only code shows a P or PDash.
                   arrayP(ii) = 0
                   arrayPDash(ii) = 0
                   arrayZ(ii) = 0
                   arrayZ1(ii) = 0
                   arrayZ2(ii) = 0
                   arrayX1(ii) = 0
               End If
               '50と290の時はフラグon()
               If ii = 990 And Flg_990 = 1 Then
                   ' Runs after the normal handling of 990, so whenever 50 or 290 is kept it
                   ' overwrites what Calc_ByGyoshu(990) or the zeroing wrote to slot 990, whether
                   ' or not 990 itself is kept.
                   Me.Calc_ByGyoshu990() '指定された時の行数を計算
               End If

           Next
       End Sub
       ''' <summary>
       ''' Sums member Kankodaka into nKankodaka; the assignment comes after the loop, so an
       ''' exception is swallowed and leaves nKankodaka at its previous value.
       ''' </summary>
       Public Overrides Sub Calc_KankoudakaGoukei()

           Dim nTmpKankodaka As Int64

           Try
               nTmpKankodaka = 0

               For Each oneKeisan As KeisanHoujin In Me.lstkigyou
                   nTmpKankodaka += oneKeisan.Kankodaka
               Next

               nKankodaka = nTmpKankodaka

           Catch ex As Exception

           End Try
       End Sub

       ''' <summary>
       ''' Joint figure is the sum of each member's value from the overload below.
       ''' </summary>
       Protected Overrides Function GetJikoshihon() As Int64
           Dim nRet As Int64 = 0
           For Each oneKeisan As KeisanHoujin In Me.lstkigyou
               nRet += GetJikoshihon(oneKeisan)
           Next

           Return nRet
       End Function
       ''' <summary>
       ''' When the member's Gekihen_Shihon is CapitalOr, the floor of the mean of the first two
       ''' JunShisanGoukei entries is used, e.g. 1001 and 2000 give 3001/2 = 1500.5, floored to
       ''' 1500; otherwise only the first entry counts. The list must hold two entries in the
       ''' CapitalOr case.
       ''' </summary>
       Protected Overloads Function GetJikoshihon(ByVal c As KeisanHoujin) As Int64
           Dim nCapital As Int64 = 0
           Dim keisan As KeisanHoujin = c
           Dim junCapitals As List(Of Int64) = keisan.JunShisanGoukei()
           Dim gekihen As Integer = keisan.Gekihen_Shihon()
           If gekihen = GekihenHanteiType.CapitalOr Then
               nCapital += junCapitals(0)
               nCapital += junCapitals(1)
               nCapital = CType(Math.Floor(nCapital / 2), Int64)
           Else
               nCapital += junCapitals(0)
           End If
           Return nCapital
       End Function
       ''' <summary>
       ''' Joint figure is the plain sum of each member's Rieki4Print.
       ''' </summary>
       Protected Overrides Function GetRiekigaku() As Int64
           Dim nRet As Int64 = 0
           For Each oneKeisan As KeisanHoujin In Me.lstkigyou
               nRet += oneKeisan.Rieki4Print
           Next

           Return nRet
       End Function
       ''' <summary>
       ''' Only the overall W is set, as the floor of the member mean: W values 800 and 751 give
       ''' 1551/2 = 775.5, floored to 775. W1 to W8 stay zero, a negative mean is clamped to 0, and
       ''' the member list must not be empty because the mean divides by its count.
       ''' </summary>
       Public Overrides Sub Calc_W(Optional ByVal RecalcKankodaka As Boolean = False)
           Me.nW1 = 0
           Me.nW2 = 0
           Me.nW3 = 0
           Me.nW4 = 0
           Me.nW5 = 0
           Me.nW6 = 0
           Me.nW7 = 0
           Me.nW8 = 0
           Me.nW = 0
           For Each oneKeisan As KeisanHoujin In Me.lstkigyou
               Me.nW += oneKeisan.W
           Next
           Me.nW = CType(Math.Floor(Me.nW / Me.lstkigyou.Count), Int64)

           If Me.nW < 0 Then Me.nW = 0
       End Sub
       ''' <summary>
       ''' Y is the member mean plus 0.501, truncated by Int, so a fraction of 0.499 or more rounds
       ''' up: 700 and 751 give 725.5 + 0.501 = 726.001, hence 726. Y1 to Y8 stay zero, a negative
       ''' result is clamped to 0, and the list must not be empty.
       ''' </summary>
       Public Overrides Sub Calc_Y()
           Me.nY1 = 0
           Me.nY2 = 0
           Me.nY3 = 0
           Me.nY4 = 0
           Me.nY5 = 0
           Me.nY6 = 0
           Me.nY7 = 0
           Me.nY8 = 0
           Me.nY = 0
           For Each oneKeisan As KeisanHoujin In Me.lstkigyou
               Me.nY += oneKeisan.Y
           Next
           Me.nY = Int(Me.nY / Me.lstkigyou.Count + 0.501)
           If Me.nY < 0 Then Me.nY = 0
       End Sub
       ''' <summary>
       ''' Code 999 is skipped entirely and its slots keep their prior values. Code 980 gets X1 and
       ''' Z2 of 0. Errors are passed on to CalcALL's caller, unlike the Kansei and Motouke helpers,
       ''' which swallow theirs and return 0.
       ''' </summary>
       Protected Overrides Sub Calc_ByGyoshu(ByVal GyoshuCode As Integer)
           Try
               '行数毎に換算総計、P、Z1,Z2,Zを計算
               Dim nKansei As Int64 = 0
               Dim nKanseiGoukei As Int64 = 0
               Dim nMotouke As Int64 = 0
               Dim nMotoukeGoukei As Int64 = 0
               Dim ff As Double = 0

               If GyoshuCode <> 999 Then
                   '****************************
                   'カウント項目
                   '****************************
                   nKansei = Calc_Kansei(GyoshuCode)
                   If GyoshuCode = 980 Then
                       '工種数980番のx1の計算式は　無し
                       arrayX1(GyoshuCode) = 0
                   Else
                       arrayX1(GyoshuCode) = GetX1Point(nKansei)
                   End If
                   If GyoshuCode <> 11 And GyoshuCode <> 51 And GyoshuCode <> 111 And GyoshuCode <> 990 Then
                       nKanseiGoukei += nKansei
                   End If

                   nMotouke = Calc_Motouke(GyoshuCode)
                   If GyoshuCode = 980 Then
                       '工種数980番のx2の計算式は　無し
                       arrayZ2(GyoshuCode) = 0
                   Else
                       arrayZ2(GyoshuCode) = GetZ2Point(nMotouke) 'アドオン201203
                   End If
                   If GyoshuCode <> 11 And GyoshuCode <> 51 And GyoshuCode <> 111 And GyoshuCode <> 990 Then
                       nMotoukeGoukei += nMotouke
                   End If

                   arrayZ1(GyoshuCode) = Calc_Z1(CType(GyoshuCode, Int16))

                   If arrayZ1(GyoshuCode) > 0 Or arrayZ2(GyoshuCode) > 0 Then
                       ' Z blends Z1 and Z2 at 0.8 and 0.2, truncated toward zero: Z1 900 and Z2
                       ' 750 give 720 + 150 = 870. When neither part is positive, Z is 0.
                       arrayZ(GyoshuCode) = CType(Fix(arrayZ1(GyoshuCode) * 0.8 + arrayZ2(GyoshuCode) * 0.2), Int64) 'z計算
                   Else
                       arrayZ(GyoshuCode) = 0
                   End If

                   ' With X1 800, X2 700, Y 750, Z 870 and W 600, ff = 200 + 105 + 150 + 217.5 +
                   ' 90 = 762.5, which rounds away from zero to 763.
                   ff = 0.25 * arrayX1(GyoshuCode) + 0.15 * X2 + 0.2 * Y + 0.25 * arrayZ(GyoshuCode) + 0.15 * W

                   arrayP(GyoshuCode) = CType(System.Math.Round(ff, MidpointRounding.AwayFromZero), Int64)
                   ' PDash scales P by (100 + nWarimashi)/100, adds 0.5 and truncates with Int: P
                   ' 763 with warimashi 10 gives 839.3 + 0.5 = 839.8, hence 839.
                   arrayPDash(GyoshuCode) = CType(Int(arrayP(GyoshuCode) * ((100 + nWarimashi) / 100) + 0.5), Int64)
               End If

           Catch ex As Exception
               Throw ex
           End Try
       End Sub

       ''' <summary>
       ''' Same chain as Calc_ByGyoshu, but X1 and Z2 come from the merged totals of codes 50 and
       ''' 290, Z1 is taken for code 990 directly, and every result is written to slot 990.
       ''' </summary>
       Protected Sub Calc_ByGyoshu990()
           Try
               '行数毎に換算総計、P、Z1,Z2,Zを計算
               Dim nKanseiGoukei As Int64 = 0
               Dim nMotoukeGoukei As Int64 = 0
               Dim ff As Double = 0

               nKanseiGoukei = Me.Calc_Kansei990()
               arrayX1(990) = GetX1Point(nKanseiGoukei)


               nMotoukeGoukei = Me.Calc_Motouke990()
               arrayZ2(990) = GetZ2Point(nMotoukeGoukei) 'アドオン201203

               arrayZ1(990) = Calc_Z1(990)
               If arrayZ1(990) > 0 Or arrayZ2(990) > 0 Then
                   arrayZ(990) = CType(Fix(arrayZ1(990) * 0.8 + arrayZ2(990) * 0.2), Int64) 'z計算
               Else
                   arrayZ(990) = 0
               End If
               ff = 0.25 * arrayX1(990) + 0.15 * X2 + 0.2 * Y + 0.25 * arrayZ(990) + 0.15 * W

               arrayP(990) = CType(System.Math.Round(ff, MidpointRounding.AwayFromZero), Int64)
               arrayPDash(990) = CType(Int((arrayP(990) * ((100 + nWarimashi) / 100)) + 0.5), Int64)

           Catch ex As Exception
               Throw ex
           End Try
       End Sub

       ''' <summary>
       ''' Figure without a code is the plain sum of member Calc_Kansei results.
       ''' </summary>
       Public Overrides Function Calc_Kansei() As Int64
           Dim nRet As Int64 = 0
           For Each oneKeisan As KeisanHoujin In Me.lstkigyou
               nRet += oneKeisan.Calc_Kansei()
           Next
           Return nRet
       End Function
       ''' <summary>
       ''' For one code, each column of each member's KankodakaCache is summed through
       ''' DataTable.Compute with a KousyuCode filter, and ToInt64 is given 0 as its fallback. Each
       ''' member's average is rounded on its own and these averages are then summed, so the joint
       ''' value can differ from averaging the joint totals.
       ''' </summary>
       Public Overrides Function Calc_Kansei(ByVal KousyuCode As Integer) As Int64

           Dim nRet As Int64 = 0
           Dim sWhere As String = " KousyuCode = " & KousyuCode
           Try

               Dim nKijunGoukei As Int64 = 0
               Dim nHeikinGoukei As Int64 = 0
               Dim nKijunMaegoukei As Int64 = 0
               Dim nTyokuzen3Goukei As Int64 = 0

               Dim nKijunTmp As Int64 = 0
               Dim nKijunMaeTmp As Int64 = 0
               Dim nTyokuzen3Tmp As Int64 = 0

               Dim nKijunHeikin As Int64

               For Each oneKeisan As KeisanHoujin In Me.lstkigyou

                   nKijunTmp = ToInt64(oneKeisan.KankodakaCache.Compute("SUM(KIJUN)", sWhere), 0)
                   nKijunMaeTmp = ToInt64(oneKeisan.KankodakaCache.Compute("SUM(KIJUNMAE)", sWhere), 0)
                   nTyokuzen3Tmp = ToInt64(oneKeisan.KankodakaCache.Compute("SUM(TYOKUZEN3)", sWhere), 0)

                   nKijunGoukei += nKijunTmp
                   ' A MaekiKijunOr member averages three columns, others only KIJUN and KIJUNMAE.
                   ' Example: member A with 100 and 101 gives 100.5, rounded to 101; member B with
                   ' 100, 200 and 301 gives 200.33, rounded to 200; the joint value is 301.
                   If oneKeisan.Gekihen_Kankodaka = GekihenHanteiType.MaekiKijunOr Then

                       nKijunHeikin = CType(Math.Round(((nKijunTmp + nKijunMaeTmp + nTyokuzen3Tmp) / 3), MidpointRounding.AwayFromZero), Int64)
                       nKijunMaegoukei += nKijunMaeTmp
                       nTyokuzen3Goukei += nTyokuzen3Tmp
                       nHeikinGoukei += nKijunHeikin
                   Else
                       nKijunHeikin = CType(Math.Round(((nKijunTmp + nKijunMaeTmp) / 2), MidpointRounding.AwayFromZero), Int64)
                       nKijunMaegoukei += nKijunMaeTmp
                       nHeikinGoukei += nKijunHeikin
                   End If

               Next
               ' Stored per code next to the result; if an exception occurs first these stores are
               ' skipped and the method returns 0.
               Me.arrayKankodakaTouki(KousyuCode) = nKijunGoukei
               Me.arrayKankodakaZenki(KousyuCode) = nKijunMaegoukei
               Me.arrayKankodakaHekikin(KousyuCode) = nHeikinGoukei

               nRet = nHeikinGoukei

           Catch ex As Exception

           End Try
           Return nRet
       End Function

       ''' <summary>
       ''' Per member, each column first adds the rows of code 50 and of code 290, then the
       ''' averaging of Calc_Kansei applies; totals and the result go to slot 990.
       ''' </summary>
       Public Function Calc_Kansei990() As Int64

           Dim nRet As Int64 = 0
           Dim sWhere As String = " KousyuCode = 50"
           Dim sWhereKyotsuka As String = " KousyuCode = 290"

           Try

               Dim nKijunGoukei As Int64 = 0
               Dim nHeikinGoukei As Int64 = 0
               Dim nKijunMaegoukei As Int64 = 0
               Dim nTyokuzen3Goukei As Int64 = 0

               Dim nKijunTmp As Int64 = 0
               Dim nKijunMaeTmp As Int64 = 0
               Dim nTyokuzen3Tmp As Int64 = 0

               Dim nKijunHeikin As Int64

               For Each oneKeisan As KeisanHoujin In Me.lstkigyou
                   '****************************************************************
                   '50と290の工作物の建設施工　路盤工事のカウントと構造物撤去工の和集合
                   '****************************************************************
                   nKijunTmp = ToInt64(oneKeisan.KankodakaCache.Compute("SUM(KIJUN)", sWhere), 0)
                   nKijunTmp += ToInt64(oneKeisan.KankodakaCache.Compute("SUM(KIJUN)", sWhereKyotsuka), 0)
                   nKijunMaeTmp = ToInt64(oneKeisan.KankodakaCache.Compute("SUM(KIJUNMAE)", sWhere), 0)
                   nKijunMaeTmp += ToInt64(oneKeisan.KankodakaCache.Compute("SUM(KIJUNMAE)", sWhereKyotsuka), 0)
                   nTyokuzen3Tmp = ToInt64(oneKeisan.KankodakaCache.Compute("SUM(TYOKUZEN3)", sWhere), 0)
                   nTyokuzen3Tmp += ToInt64(oneKeisan.KankodakaCache.Compute("SUM(TYOKUZEN3)", sWhereKyotsuka), 0)

                   nKijunGoukei += nKijunTmp
                   If oneKeisan.Gekihen_Kankodaka = GekihenHanteiType.MaekiKijunOr Then

                       nKijunHeikin = CType(Math.Round(((nKijunTmp + nKijunMaeTmp + nTyokuzen3Tmp) / 3), MidpointRounding.AwayFromZero), Int64)
                       nKijunMaegoukei += nKijunMaeTmp
                       nTyokuzen3Goukei += nTyokuzen3Tmp
                       nHeikinGoukei += nKijunHeikin
                   Else
                       nKijunHeikin = CType(Math.Round(((nKijunTmp + nKijunMaeTmp) / 2), MidpointRounding.AwayFromZero), Int64)
                       nKijunMaegoukei += nKijunMaeTmp
                       nHeikinGoukei += nKijunHeikin
                   End If

               Next
               Me.arrayKankodakaTouki(990) = nKijunGoukei
               Me.arrayKankodakaZenki(990) = nKijunMaegoukei
               Me.arrayKankodakaHekikin(990) = nHeikinGoukei
               nRet = nHeikinGoukei

           Catch ex As Exception

           End Try
           Return nRet
       End Function

       ''' <summary>
       ''' Plain sum of member Calc_Motouke results.
       ''' </summary>
       Public Overrides Function Calc_Motouke() As Int64
           Dim nRet As Int64 = 0
           For Each oneKeisan As KeisanHoujin In Me.lstkigyou
               nRet += oneKeisan.Calc_Motouke()
           Next
           Return nRet
       End Function
       ''' <summary>
       ''' Mirrors Calc_Kansei(code) over MotoukeCache and writes the arrayMotouke arrays. The
       ''' three-column branch is chosen by the member's Gekihen_Kankodaka, the same flag the Kansei
       ''' path uses; exceptions are swallowed and 0 is returned.
       ''' </summary>
       Public Overrides Function Calc_Motouke(ByVal KousyuCode As Integer) As Int64

           Dim nRet As Int64 = 0
           Dim sWhere As String = " KousyuCode = " & KousyuCode
           Try

               Dim nKijunGoukei As Int64 = 0
               Dim nHeikinGoukei As Int64 = 0
               Dim nKijunMaegoukei As Int64 = 0
               Dim nTyokuzen3Goukei As Int64 = 0

               Dim nKijunTmp As Int64 = 0
               Dim nKijunMaeTmp As Int64 = 0
               Dim nTyokuzen3Tmp As Int64 = 0

               Dim nKijunHeikin As Int64

               For Each oneKeisan As KeisanHoujin In Me.lstkigyou

                   nKijunTmp = ToInt64(oneKeisan.MotoukeCache.Compute("SUM(KIJUN)", sWhere), 0)
                   nKijunMaeTmp = ToInt64(oneKeisan.MotoukeCache.Compute("SUM(KIJUNMAE)", sWhere), 0)
                   nTyokuzen3Tmp = ToInt64(oneKeisan.MotoukeCache.Compute("SUM(TYOKUZEN3)", sWhere), 0)

                   nKijunGoukei += nKijunTmp
                   If oneKeisan.Gekihen_Kankodaka = GekihenHanteiType.MaekiKijunOr Then

                       nKijunHeikin = CType(Math.Round(((nKijunTmp + nKijunMaeTmp + nTyokuzen3Tmp) / 3), MidpointRounding.AwayFromZero), Int64)
                       nKijunMaegoukei += nKijunMaeTmp
                       nTyokuzen3Goukei += nTyokuzen3Tmp
                       nHeikinGoukei += nKijunHeikin
                   Else
                       nKijunHeikin = CType(Math.Round(((nKijunTmp + nKijunMaeTmp) / 2), MidpointRounding.AwayFromZero), Int64)
                       nKijunMaegoukei += nKijunMaeTmp
                       nHeikinGoukei += nKijunHeikin
                   End If

               Next
               Me.arrayMotoukeKankodakaTouki(KousyuCode) = nKijunGoukei
               Me.arrayMotoukeKankodakaZenki(KousyuCode) = nKijunMaegoukei
               Me.arrayMotoukeKankodakaHekikin(KousyuCode) = nHeikinGoukei

               nRet = nHeikinGoukei

           Catch ex As Exception

           End Try
           Return nRet
       End Function

       ''' <summary>
       ''' Merged 50-plus-290 version of Calc_Motouke, with totals and result stored in slot 990.
       ''' </summary>
       Public Function Calc_Motouke990() As Int64

           Dim nRet As Int64 = 0
           Dim sWhere As String = " KousyuCode = 50"
           Dim sWhereKyotsuka As String = " KousyuCode = 290"

           Try

               Dim nKijunGoukei As Int64 = 0
               Dim nHeikinGoukei As Int64 = 0
               Dim nKijunMaegoukei As Int64 = 0
               Dim nTyokuzen3Goukei As Int64 = 0

               Dim nKijunTmp As Int64 = 0
               Dim nKijunMaeTmp As Int64 = 0
               Dim nTyokuzen3Tmp As Int64 = 0

               Dim nKijunHeikin As Int64

               For Each oneKeisan As KeisanHoujin In Me.lstkigyou
                   '****************************************************************
                   '50と290の工作物の建設施工　路盤工事と構造物撤去工の和集合
                   '****************************************************************
                   nKijunTmp = ToInt64(oneKeisan.MotoukeCache.Compute("SUM(KIJUN)", sWhere), 0)
                   nKijunTmp += ToInt64(oneKeisan.MotoukeCache.Compute("SUM(KIJUN)", sWhereKyotsuka), 0)
                   nKijunMaeTmp = ToInt64(oneKeisan.MotoukeCache.Compute("SUM(KIJUNMAE)", sWhere), 0)
                   nKijunMaeTmp += ToInt64(oneKeisan.MotoukeCache.Compute("SUM(KIJUNMAE)", sWhereKyotsuka), 0)
                   nTyokuzen3Tmp = ToInt64(oneKeisan.MotoukeCache.Compute("SUM(TYOKUZEN3)", sWhere), 0)
                   nTyokuzen3Tmp += ToInt64(oneKeisan.MotoukeCache.Compute("SUM(TYOKUZEN3)", sWhereKyotsuka), 0)

                   nKijunGoukei += nKijunTmp
                   If oneKeisan.Gekihen_Kankodaka = GekihenHanteiType.MaekiKijunOr Then

                       nKijunHeikin = CType(Math.Round(((nKijunTmp + nKijunMaeTmp + nTyokuzen3Tmp) / 3), MidpointRounding.AwayFromZero), Int64)
                       nKijunMaegoukei += nKijunMaeTmp
                       nTyokuzen3Goukei += nTyokuzen3Tmp
                       nHeikinGoukei += nKijunHeikin
                   Else
                       nKijunHeikin = CType(Math.Round(((nKijunTmp + nKijunMaeTmp) / 2), MidpointRounding.AwayFromZero), Int64)
                       nKijunMaegoukei += nKijunMaeTmp
                       nHeikinGoukei += nKijunHeikin
                   End If

               Next
               Me.arrayMotoukeKankodakaTouki(990) = nKijunGoukei
               Me.arrayMotoukeKankodakaZenki(990) = nKijunMaegoukei
               Me.arrayMotoukeKankodakaHekikin(990) = nHeikinGoukei
               nRet = nHeikinGoukei

           Catch ex As Exception

           End Try
           Return nRet
       End Function

       ''' <summary>
       ''' Each count getter adds the matching per-member value for the code; Reset calls them only
       ''' after every member has run its CalcALL.
       ''' </summary>
       Public Overrides Function GetC1Count(ByVal KousyuCode As Short) As Integer
           Dim nRet As Integer = 0
           For Each oneKeisan As KeisanHoujin In Me.lstkigyou
               nRet += oneKeisan.Z1C1(KousyuCode)
           Next

           Return nRet
       End Function
       Public Overrides Function GetC2Count(ByVal KousyuCode As Short) As Integer
           Dim nRet As Integer = 0
           For Each oneKeisan As KeisanHoujin In Me.lstkigyou
               nRet += oneKeisan.Z1C2(KousyuCode)
           Next
           Return nRet
       End Function

       Public Overrides Function GetKousyuuCount(ByVal KousyuCode As Short) As Integer
           Dim nRet As Integer = 0
           For Each oneKeisan As KeisanHoujin In Me.lstkigyou
               nRet += oneKeisan.Z1KoshuUke(KousyuCode)
           Next
           Return nRet
       End Function

       Public Overrides Function GetKikanCount(ByVal KousyuCode As Short) As Integer
           Dim nRet As Integer = 0
           For Each oneKeisan As KeisanHoujin In Me.lstkigyou
               nRet += oneKeisan.Z1Kikan(KousyuCode)
           Next
           Return nRet
       End Function
       Public Overrides Function GetSonotaCount(ByVal KousyuCode As Short) As Integer
           Dim nRet As Integer = 0
           For Each oneKeisan As KeisanHoujin In Me.lstkigyou
               nRet += oneKeisan.Z1Sonota(KousyuCode)
           Next
           Return nRet
       End Function
       ''' <summary>
       ''' KanriHosa count, weighted by 4 in Reset's total.
       ''' </summary>
       Public Overrides Function GetKanriHosaCount(ByVal KousyuCode As Short) As Integer
           Dim nRet As Integer = 0
           For Each oneKeisan As KeisanHoujin In Me.lstkigyou
               nRet += oneKeisan.Z1KanriHosa(KousyuCode)
           Next
           Return nRet
       End Function


   End Class
