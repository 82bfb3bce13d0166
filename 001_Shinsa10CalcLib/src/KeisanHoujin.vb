''' <summary>
''' 法人（単独）の経営事項審査の計算。KeisanKojin・KeisanRenketsu・KeisanJV の基底クラス。
''' 審査データは InitTanki で一度だけキャッシュに読み込み、CalcALL は呼ばれるたびにキャッシュから
''' 計算し直す（シミュレーションで呼び出し側がキャッシュや Gyoushu・Z1GijtsushaTotal を変えてから
''' 再計算する）。金額の単位は千円。評点テーブルは経営事項審査の審査基準（国土交通省告示）による。
''' </summary>
Public Class KeisanHoujin

#Region "フィールド"

    Protected nShinsaCode As Integer

    ''' <summary>
    ''' Total annual average of completed construction (code 999), set by Calc_KankoudakaGoukei.
    ''' KaikeishiPoint picks its table row from this value, so it must be current before Calc_W
    ''' runs.
    ''' </summary>
    Protected nKankodaka As Int64
    ''' <summary>
    ''' nW and nW1–nW8 are written only by Calc_W. The parts are whole points before scaling; nW is
    ''' their sum times 10 times 175/200 or 190/200.
    ''' </summary>
    Protected nW As Int64
    Protected nW1 As Int64
    Protected nW2 As Int64
    Protected nW3 As Int64
    Protected nW4 As Int64
    Protected nW5 As Int64
    Protected nW6 As Int64
    Protected nW7 As Int64
    Protected nW8 As Int64
    ''' <summary>
    ''' nY and nY1–nY8 are written by Calc_Y, with nY5 and nY6 set through Calc_Y5 and Calc_Y6. The
    ''' indicators keep three decimals after Marume3, and nY holds a whole number in a Double.
    ''' </summary>
    Protected nY As Double
    Protected nY1 As Double
    Protected nY2 As Double
    Protected nY3 As Double
    Protected nY4 As Double
    Protected nY5 As Double
    Protected nY6 As Double
    Protected nY7 As Double
    Protected nY8 As Double

    ' 業種コード（3桁の工種コードの数値、10～290、970、980、990、999）ごとの値
    Protected arrayGyoushu(1000) As Boolean
    ''' <summary>
    ''' The per-code arrays are indexed directly by the code. Each has 1,001 slots (0 to 1000),
    ''' which is why the Array.Clear calls in CalcALL use a length of 1001.
    ''' </summary>
    Protected arrayP(1000) As Int64
    Protected arrayZ(1000) As Int64
    Protected arrayZ1(1000) As Int64
    Protected arrayZ2(1000) As Int64
    Protected arrayX1(1000) As Int64
    ''' <summary>
    ''' Technician head counts per code. CalcALL fills them from the technician table and combines
    ''' them into arrayGijtsushaTotal.
    ''' </summary>
    Protected arrayC1(1000) As Integer
    Protected arrayC2(1000) As Integer
    Protected arrayKoushuUke(1000) As Integer
    Protected arrayKikan(1000) As Integer
    Protected arraySonota(1000) As Integer
    Protected arrayKanriHosa(1000) As Integer
    ''' <summary>
    ''' Technician value per code. Calc_Z1 looks it up in TableZ1, and Z1GijtsushaTotal exposes it.
    ''' </summary>
    Protected arrayGijtsushaTotal(1000) As Int64
    ''' <summary>
    ''' Completed construction per code, written as a side effect of CalcHeikin: the base period,
    ''' the previous period and the average, all in thousand yen.
    ''' </summary>
    Protected arrayKankodakaTouki(1000) As Int64
    Protected arrayKankodakaZenki(1000) As Int64
    Protected arrayKankodakaHekikin(1000) As Int64
    ''' <summary>
    ''' The same three figures for prime-contract work, written when Calc_Motouke runs.
    ''' </summary>
    Protected arrayMotoukeKankodakaTouki(1000) As Int64
    Protected arrayMotoukeKankodakaZenki(1000) As Int64
    Protected arrayMotoukeKankodakaHekikin(1000) As Int64

    ''' <summary>
    ''' Registration row of this examination; ShinsaItem reads only row 0.
    ''' </summary>
    Private _ShinsaCache As DataTable
    ''' <summary>
    ''' InitTanki loads these caches. Copy does not copy them, so a copy keeps whatever its own
    ''' construction loaded.
    ''' </summary>
    Private _KeieiKiboCache As DataTable
    Private _SonotaCache As DataTable
    Private _KojisekoCache As DataTable
    Private _KoshuMasterCache As DataTable
    Private _KeieijokyoCache As DataTable
    ''' <summary>
    ''' Snapshot of _KeieijokyoCache, taken in InitTanki and again at the start of each CalcALL.
    ''' Every account getter reads this snapshot, while SetListFromKeieijokyoCache writes the
    ''' original, so a written value reaches the getters only after the next CalcALL.
    ''' </summary>
    Private _KeieijokyoCache4Calc As DataTable
    ''' <summary>
    ''' Non-prime rows (MotoukeFlag 0) and prime rows (1) are kept in separate tables, so
    ''' Calc_Kansei and Calc_Motouke run the same averaging, each on its own table.
    ''' </summary>
    Private _KankodakaCache As DataTable
    Private _MotoukeCache As DataTable
    Private _GijutushaCache As DataTable

    ''' <summary>
    ''' Set to True at the end of CalcALL and never reset.
    ''' </summary>
    Private _WasCalc As Boolean = False
    ''' <summary>
    ''' Relief option 1–4. It starts at 1 and becomes 2 when the registration's Keisankijun is 2;
    ''' Gekihen_Kankodaka and Gekihen_Shihon decode it.
    ''' </summary>
    Private _Gekihen As Integer = 1
    Private _UseKessankiHenkouValue As Boolean = True
    ''' <summary>
    ''' Set by Calc_X2. nShihon and nRieki hold the amounts before the clamp at zero, so they can be
    ''' negative while X21 and X22 are scored as if they were zero.
    ''' </summary>
    Private nX2 As Int64
    Private nX21 As Int64
    Private nX22 As Int64
    Private nShihon As Int64
    Private nRieki As Int64

    ' 合計に含めない工種（内訳・特例・合計の行）
    Private Const FilterGoukei As String = "KousyuCode NOT IN (11, 51, 111, 970, 990, 999)"

#End Region

#Region "生成と読み込み"

    ''' <summary>
    ''' Leaves nShinsaCode at 0 and every cache Nothing. The readers that check for Nothing then
    ''' return 0, empty strings or zero lists.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' All database reads happen here, not in CalcALL; CalcALL must still run before any score is
    ''' read.
    ''' </summary>
    Public Sub New(ByVal shinsa As Integer)
        Me.nShinsaCode = shinsa
        Me.InitTanki()
    End Sub

    ''' <summary>
    ''' 審査コード nShinsaCode の審査データをキャッシュに読み込む（単独の会社）。
    ''' </summary>
    Protected Sub InitTanki()
        ' Each SelectSQLTable call opens and closes its own connection, so the queries below run
        ' one connection after another.
        Dim db As New DbControl
        Dim w As String = " WHERE ShinsaCode = @ShinsaCode"
        ' The lambda binds this examination's code to @ShinsaCode, so each cache holds only this
        ' examination's rows.
        Dim read = Function(sql As String) db.SelectSQLTable(sql, "@ShinsaCode", nShinsaCode)
        _ShinsaCache = read("SELECT * FROM ShinsaTouroku" & w)
        _KeieiKiboCache = read("SELECT * FROM KeieiKiboJoukyou" & w)
        _SonotaCache = read("SELECT * FROM SonotaShinsa" & w)
        _KojisekoCache = read("SELECT * FROM Kojiseko" & w)
        ' The aliases give the upper-case column names that GetListFromKeieijokyoCache, Kamoku and
        ' SetListFromKeieijokyoCache filter and write on.
        _KeieijokyoCache = read("SELECT Kanjokamoku AS KANJOKAMOKU, AtaiTouki AS ATAITOUKI, AtaiChoku2 AS ATAICHOKU2, AtaiChoku3 AS ATAICHOKU3 FROM KeieiKiboJoukyou_Lite" & w & " ORDER BY Kanjokamoku")
        _KankodakaCache = read("SELECT * FROM KanseiKoujidaka" & w & " AND MotoukeFlag = 0")
        _MotoukeCache = read("SELECT * FROM KanseiKoujidaka" & w & " AND MotoukeFlag = 1")
        _GijutushaCache = read("SELECT * FROM Gijutusya_Lite" & w)
        ' The code master is read without a filter, for all examinations; GyoushuName scans it.
        _KoshuMasterCache = db.SelectSQLTable("SELECT GyoshuCode, GyoshuName FROM KoshuMaster")
        ' The first snapshot lets the account getters work before the first CalcALL.
        _KeieijokyoCache4Calc = _KeieijokyoCache.Copy()

        ' 申請する業種（完成工事高の申請フラグ）
        For Each r As DataRow In _KankodakaCache.Rows
            ' A missing code falls back to -1, so that row and any code above 1000 are skipped,
            ' which keeps the index within 0–1000. Only ShinseiFlg 1 selects a code, and this loop
            ' only ever sets codes to True.
            Dim n As Int64 = DbTools.ToInt64(r("KousyuCode"), -1)
            If n >= 0 AndAlso n <= 1000 AndAlso DbTools.ToInt64(r("ShinseiFlg"), 0) = 1 Then arrayGyoushu(CInt(n)) = True
        Next
        ' 激変緩和の初期値は登録の計算基準（2:3年平均）
        If DbTools.ToInt64(ShinsaItem("Keisankijun"), 1) = 2 Then _Gekihen = 2
    End Sub

    ''' <summary>
    ''' 同じ審査の別の計算クラスを、この計算クラスの数値（呼び出し側が変えたキャッシュの写し、激変緩和、申請業種）
    ''' から始めて作る。シミュレーションで、この計算クラスを変えずに試算する。
    ''' </summary>
    Public Function Copy() As KeisanHoujin
        ' The factory reads the kind from ShinsaTouroku again and builds the matching class for
        ' it. The lines below then replace parts of the new instance with copies of this
        ' instance's state.
        Dim c As KeisanHoujin = New KeisanFactory().GetKeisanClass(nShinsaCode)
        ' DataTable.Copy copies both schema and rows, so later edits to one instance's tables do
        ' not reach the other. _KeieijokyoCache4Calc is not copied; the copy rebuilds it from the
        ' copied _KeieijokyoCache at its next CalcALL.
        c._ShinsaCache = _ShinsaCache.Copy() : c._KeieijokyoCache = _KeieijokyoCache.Copy() : c._KankodakaCache = _KankodakaCache.Copy()
        c._MotoukeCache = _MotoukeCache.Copy() : c._GijutushaCache = _GijutushaCache.Copy()
        ' Clone gives the copy its own selection array, so setting Gyoushu on one instance leaves
        ' the other alone. Results such as arrayP, X2, Y and W are not copied; the copy gets them
        ' by running CalcALL.
        c._Gekihen = _Gekihen : c._UseKessankiHenkouValue = _UseKessankiHenkouValue : c.arrayGyoushu = CType(arrayGyoushu.Clone(), Boolean())
        Return c
    End Function

    ''' <summary>
    ''' Returns DBNull.Value when nothing was loaded, and callers hand that to DbTools conversions
    ''' or objIsNull.
    ''' </summary>
    Private Function ShinsaItem(ByVal column As String) As Object
        If _ShinsaCache Is Nothing OrElse _ShinsaCache.Rows.Count = 0 Then Return DBNull.Value
        Return _ShinsaCache.Rows(0)(column)
    End Function

    ''' <summary>
    ''' Returns 0 when the table is missing or empty. With no row, every flag then reads as not set
    ''' and every count as zero.
    ''' </summary>
    Private Function SonotaItem(ByVal column As String) As Int64
        If _SonotaCache Is Nothing OrElse _SonotaCache.Rows.Count = 0 Then Return 0
        Return DbTools.ToInt64(_SonotaCache.Rows(0)(column), 0)
    End Function

#End Region

#Region "計算"

    ''' <summary>
    ''' The base class returns 法人; HoujinKojinRenketsu exposes whatever this overridable method
    ''' returns.
    ''' </summary>
    Protected Overridable Function getHoujinKojinRenketsu() As String
        Return "法人"
    End Function

    ''' <summary>
    ''' すべてを計算する。キャッシュは読み直さず、呼び出し側の変更を含めて計算し直す。
    ''' </summary>
    Public Overridable Sub CalcALL()
        ' A fresh snapshot first means Calc_X2, Calc_W and Calc_Y see any edits made to
        ' KeieijokyoCache since the last run.
        _KeieijokyoCache4Calc = _KeieijokyoCache.Copy()

        ' Clearing first means a code removed from the tables reads 0, not a value left from an
        ' earlier run.
        Array.Clear(arrayKankodakaTouki, 0, 1001) : Array.Clear(arrayKankodakaZenki, 0, 1001) : Array.Clear(arrayKankodakaHekikin, 0, 1001)
        Array.Clear(arrayMotoukeKankodakaTouki, 0, 1001) : Array.Clear(arrayMotoukeKankodakaZenki, 0, 1001) : Array.Clear(arrayMotoukeKankodakaHekikin, 0, 1001)
        ' Every code found in either table is averaged, so the period and average arrays are
        ' filled even for codes not applied for. The return values are not used here.
        For Each n As Integer In CodesIn(_KankodakaCache, _MotoukeCache)
            Calc_Kansei(n)
            Calc_Motouke(n)
        Next
        ' 990 and 999 are sums that Kankodaka4 builds with their own filters (50 plus 290, and the
        ' total without the FilterGoukei codes), so they are computed by name here.
        Calc_Kansei(990) : Calc_Motouke(990)
        Calc_Kansei(999) : Calc_Motouke(999)

        ' Order matters: nKankodaka feeds KaikeishiPoint inside Calc_W, and X2, W and Y must be
        ' ready before Calc_ByGyoshu uses them for P.
        Me.Calc_KankoudakaGoukei()
        Me.Calc_X2()
        Me.Calc_W()
        Me.Calc_Y()

        ' The count arrays are cleared and refilled from the technician table, so Calc_Z1 in the
        ' loop below sees current totals.
        Array.Clear(arrayC1, 0, 1001) : Array.Clear(arrayKoushuUke, 0, 1001) : Array.Clear(arrayC2, 0, 1001)
        Array.Clear(arrayKikan, 0, 1001) : Array.Clear(arraySonota, 0, 1001) : Array.Clear(arrayKanriHosa, 0, 1001)
        Array.Clear(arrayGijtsushaTotal, 0, 1001)
        ' CShort can hold any code CodesIn returns (0–999). Example: 2 first-class (1 with the
        ' lecture), 3 second-class and 1 other give 2×5 + 1 + 3×2 + 1 = 18.
        For Each n As Integer In CodesIn(_GijutushaCache)
            arrayC1(n) = GetC1Count(CShort(n))
            arrayKoushuUke(n) = GetKousyuuCount(CShort(n))
            arrayC2(n) = GetC2Count(CShort(n))
            arrayKikan(n) = GetKikanCount(CShort(n))
            arraySonota(n) = GetSonotaCount(CShort(n))
            arrayKanriHosa(n) = GetKanriHosaCount(CShort(n))
            ' 技術職員数値: 1級5、監理技術者講習受講+1、監理技術者補佐4、基幹3、2級2、その他1
            arrayGijtsushaTotal(n) = arrayC1(n) * 5L + arrayKoushuUke(n) + arrayKanriHosa(n) * 4L + _
                                     arrayKikan(n) * 3L + arrayC2(n) * 2L + arraySonota(n)
        Next

        ' Codes 0–999 are visited. A code not selected gets zero scores, and slot 1000 is never
        ' scored here.
        For ii As Integer = 0 To 999
            ' 990 は 50（とび・土工・コンクリート）と 290（解体）を合わせたもの
            If Gyoushu(ii) OrElse (ii = 990 AndAlso (Gyoushu(50) OrElse Gyoushu(290))) Then
                Calc_ByGyoshu(ii)
            Else
                arrayP(ii) = 0
                arrayX1(ii) = 0
                arrayZ(ii) = 0
                arrayZ1(ii) = 0
                arrayZ2(ii) = 0
            End If
        Next
        ' Reached only after every step has run. An exception part-way leaves the flag as it was
        ' before the call.
        _WasCalc = True
    End Sub

    ''' <summary>
    ''' Collects distinct codes from 0 to 999 in first-seen order. Nothing tables are skipped, and
    ''' rows with a missing code fall back to -1 and are dropped.
    ''' </summary>
    Private Shared Function CodesIn(ByVal ParamArray caches() As DataTable) As List(Of Integer)
        Dim ret As New List(Of Integer)
        For Each dt As DataTable In caches
            If dt Is Nothing Then Continue For
            For Each r As DataRow In dt.Rows
                Dim n As Int64 = DbTools.ToInt64(r("KousyuCode"), -1)
                If n >= 0 AndAlso n < 1000 AndAlso Not ret.Contains(CInt(n)) Then ret.Add(CInt(n))
            Next
        Next
        Return ret
    End Function

    ''' <summary>
    ''' 業種ごとの X1、Z1、Z2、Z、P。999（合計）は評点を付けない。980（その他）は X1・Z2 が 0。
    ''' </summary>
    Protected Overridable Sub Calc_ByGyoshu(ByVal GyoshuCode As Integer)
        ' 999 is a total and gets no score; its arrays keep whatever they held before.
        If GyoshuCode = 999 Then Exit Sub
        ' Averaging again here also refreshes the period arrays for this code.
        Dim nKansei As Int64 = Calc_Kansei(GyoshuCode)
        Dim nMotouke As Int64 = Calc_Motouke(GyoshuCode)
        ' 980 still gets Z1 from its technicians, so its Z and P come from Z1 alone with X1 and Z2
        ' at zero.
        arrayX1(GyoshuCode) = IIf(GyoshuCode = 980, 0, GetX1Point(nKansei))
        arrayZ2(GyoshuCode) = IIf(GyoshuCode = 980, 0, GetZ2Point(nMotouke))
        arrayZ1(GyoshuCode) = Calc_Z1(CShort(GyoshuCode))
        arrayZ(GyoshuCode) = 0
        ' Z stays 0 unless Z1 or Z2 is positive. Example: Z1 = 900 and Z2 = 800 give Fix(720 +
        ' 160) = 880.
        If arrayZ1(GyoshuCode) > 0 Or arrayZ2(GyoshuCode) > 0 Then
            ' Z = 0.8・Z1 + 0.2・Z2（小数点以下切り捨て）
            arrayZ(GyoshuCode) = CType(Fix(arrayZ1(GyoshuCode) * 0.8 + arrayZ2(GyoshuCode) * 0.2), Int64)
        End If
        ' P = 0.25・X1 + 0.15・X2 + 0.2・Y + 0.25・Z + 0.15・W（四捨五入）
        Dim ff As Double = 0.25 * arrayX1(GyoshuCode) + 0.15 * X2 + 0.2 * Y + 0.25 * arrayZ(GyoshuCode) + 0.15 * W
        ' Example: X1 800, X2 700, Y 850, Z 900 and W 500 give 200 + 105 + 170 + 225 + 75 = 775.
        ' An exact .5 rounds away from zero.
        arrayP(GyoshuCode) = CType(Math.Round(ff, MidpointRounding.AwayFromZero), Int64)
    End Sub

    ''' <summary>完成工事高の総額（業種ごとの合計の年平均）</summary>
    Public Overridable Sub Calc_KankoudakaGoukei()
        ' The total is the 999 average: all rows except the FilterGoukei codes, averaged the same
        ' way as a single code.
        nKankodaka = Calc_Kansei()
    End Sub

#End Region

#Region "完成工事高・元請完成工事高"

    ''' <summary>
    ''' 999 selects the total filter in Kankodaka4.
    ''' </summary>
    Public Overridable Function Calc_Kansei() As Int64
        Return Calc_Kansei(999)
    End Function

    ''' <summary>
    ''' 業種の年間平均完成工事高。Gekihen_Kankodaka が MaekiKijunOr なら3年平均、ほかは2年平均で、
    ''' 四捨五入する。当期・前期・平均を配列にも残す。
    ''' </summary>
    Public Overridable Function Calc_Kansei(ByVal KousyuCode As Integer) As Int64
        ' Averages the non-prime table with the same rules as CalcHeikin.
        Return CalcHeikin(_KankodakaCache, KousyuCode, arrayKankodakaTouki, arrayKankodakaZenki, arrayKankodakaHekikin)
    End Function

    Public Overridable Function Calc_Motouke() As Int64
        Return Calc_Motouke(999)
    End Function

    Public Overridable Function Calc_Motouke(ByVal KousyuCode As Integer) As Int64
        ' The same averaging, applied to the prime-contract table.
        Return CalcHeikin(_MotoukeCache, KousyuCode, arrayMotoukeKankodakaTouki, arrayMotoukeKankodakaZenki, arrayMotoukeKankodakaHekikin)
    End Function

    ''' <summary>
    ''' 990 sums codes 50 and 290 in Kankodaka4.
    ''' </summary>
    Public Overridable Function Calc_Kansei990() As Int64
        Return Calc_Kansei(990)
    End Function

    Public Overridable Function Calc_Motouke990() As Int64
        Return Calc_Motouke(990)
    End Function

    ''' <summary>
    ''' Gets four period amounts, averages three or two of them, and records the base, previous and
    ''' average amounts at index code, which must be 0–1000. Example: 100,000 / 90,000 / 80,000
    ''' average 90,000 over three years and 95,000 over two; 100,001 and 90,000 give 95,000.5, which
    ''' rounds to 95,001.
    ''' </summary>
    Private Function CalcHeikin(ByVal cache As DataTable, ByVal code As Integer, _
                                ByVal touki() As Int64, ByVal zenki() As Int64, ByVal heikin() As Int64) As Int64
        Dim v() As Int64 = Kankodaka4(cache, code)
        Dim nRet As Int64
        ' Gekihen 2 and 4 give MaekiKijunOr, so they take the three-year branch; every other
        ' setting averages two years.
        If Gekihen_Kankodaka = GekihenHanteiType.MaekiKijunOr Then
            nRet = CType(Math.Round((v(0) + v(1) + v(2)) / 3, MidpointRounding.AwayFromZero), Int64)
        Else
            nRet = CType(Math.Round((v(0) + v(1)) / 2, MidpointRounding.AwayFromZero), Int64)
        End If
        ' Only the base and previous periods are stored. The ZenZenki properties read the two
        ' older periods again through Kankodaka4.
        touki(code) = v(0)
        zenki(code) = v(1)
        heikin(code) = nRet
        Return nRet
    End Function

    ''' <summary>
    ''' 業種の完成工事高 (0)基準決算 (1)前期 (2)前々期 (3)前々々期。990 は 50 と 290 の和、999 は合計。
    ''' UseKessankiHenkouValue のとき、12か月に満たない期は直前の期の額を月数で按分して足し、
    ''' 12か月に換算する（決算期変更）。
    ''' </summary>
    Private Function Kankodaka4(ByVal cache As DataTable, ByVal code As Integer) As Int64()
        ' Starts as four zeros, so a Nothing table returns zeros.
        Dim v(3) As Int64
        If cache Is Nothing Then Return v
        ' The filter is built from an integer, so no quoting is needed. SUM over no matching rows
        ' yields DBNull, which goes to DbTools.ToInt64 with 0 as its fallback.
        Dim sWhere As String = "KousyuCode = " & code
        If code = 990 Then sWhere = "KousyuCode IN (50, 290)"
        ' The total leaves out the codes listed in FilterGoukei.
        If code = 999 Then sWhere = FilterGoukei
        Dim cols() As String = {"KIJUN", "KIJUNMAE", "TYOKUZEN3", "TYOKUZEN4"}
        For i As Integer = 0 To 3
            v(i) = DbTools.ToInt64(cache.Compute("SUM(" & cols(i) & ")", sWhere), 0)
        Next
        ' A period is adjusted only when its own month count is 1–11 and the next older count is
        ' known. org keeps the raw values, so each adjustment uses the unadjusted older period,
        ' and v(3) is never adjusted.
        If UseKessankiHenkouValue Then
            Dim m() As Integer = KikanTsuki()
            Dim org() As Int64 = CType(v.Clone(), Int64())
            For i As Integer = 0 To 2
                If m(i) > 0 AndAlso m(i) < 12 AndAlso m(i + 1) > 0 Then
                    ' Example: a 9-month base period with 90,000 and a 12-month previous period
                    ' with 120,000 give 90,000 + Fix(120,000 × 3 / 12) = 120,000.
                    v(i) = org(i) + CType(Fix(org(i + 1) * (12 - m(i)) / m(i + 1)), Int64)
                End If
            Next
        End If
        Return v
    End Function

    ''' <summary>当期・直前2期・3期・4期の月数（工事施工の期間から。未入力は0）</summary>
    Private Function KikanTsuki() As Integer()
        ' Index i maps to the Kojiseko column prefixes and lines up with v(i) in Kankodaka4.
        Dim names() As String = {"Touki", "Choku2", "Choku3", "Choku4"}
        Dim m(3) As Integer
        For i As Integer = 0 To 3
            m(i) = Tsuki(KojisekoDate(names(i) & "FromYMD"), KojisekoDate(names(i) & "ToYMD"))
        Next
        Return m
    End Function

    Private Function KojisekoDate(ByVal column As String) As DateTime
        ' New DateTime stands for an unknown date throughout, and Tsuki tests for it.
        If _KojisekoCache Is Nothing OrElse _KojisekoCache.Rows.Count = 0 Then Return New DateTime
        Dim d As DateTime = DbTools.ToDateTime(_KojisekoCache.Rows(0)(column))
        ' 1753/1/1 は未入力を表す
        If d.Year <= 1753 Then Return New DateTime
        Return d
    End Function

    ''' <summary>
    ''' Counts months by calendar boundaries between the start and the day after the end, ignoring
    ''' the days. A period from the first of a month to the last day eleven months later gives 12.
    ''' An unknown date on either side gives 0.
    ''' </summary>
    Private Shared Function Tsuki(ByVal fromDate As DateTime, ByVal toDate As DateTime) As Integer
        If fromDate = New DateTime OrElse toDate = New DateTime Then Return 0
        Return CInt(DateDiff(DateInterval.Month, fromDate, toDate.AddDays(1)))
    End Function

#End Region

#Region "技術職員"

    ''' <summary>
    ''' Sums one count column over the technician rows of one code. A Nothing table or no matching
    ''' row gives 0.
    ''' </summary>
    Private Function GijutushaSum(ByVal column As String, ByVal code As Short) As Integer
        If _GijutushaCache Is Nothing Then Return 0
        Return CInt(DbTools.ToInt64(_GijutushaCache.Compute("SUM(" & column & ")", "KousyuCode = " & code), 0))
    End Function

    ''' <summary>
    ''' The count getters are overridable and each reads one column. CalcALL calls them once per
    ''' code in the technician table.
    ''' </summary>
    Public Overridable Function GetC1Count(ByVal KousyuCode As Short) As Integer
        Return GijutushaSum("IKKYU", KousyuCode)
    End Function

    Public Overridable Function GetC2Count(ByVal KousyuCode As Short) As Integer
        Return GijutushaSum("NIKYU", KousyuCode)
    End Function

    Public Overridable Function GetKousyuuCount(ByVal KousyuCode As Short) As Integer
        Return GijutushaSum("KOUSHUUKE", KousyuCode)
    End Function

    Public Overridable Function GetKikanCount(ByVal KousyuCode As Short) As Integer
        Return GijutushaSum("KIKAN", KousyuCode)
    End Function

    Public Overridable Function GetSonotaCount(ByVal KousyuCode As Short) As Integer
        Return GijutushaSum("SONOTA", KousyuCode)
    End Function

    Public Overridable Function GetKanriHosaCount(ByVal KousyuCode As Short) As Integer
        Return GijutushaSum("KANRIHOSA", KousyuCode)
    End Function

    ''' <summary>技術職員数値から Z1</summary>
    Protected Function Calc_Z1(ByVal KousyuCode As Short) As Int64
        ' Example: a technician value of 100 falls in the row from 85, giving Floor(63 × 100 / 25
        ' + 860) = 1,112.
        Return TablePoint(TableZ1, arrayGijtsushaTotal(KousyuCode))
    End Function

#End Region

#Region "X2"

    ''' <summary>
    ''' X21（自己資本額）、X22（利払前税引前償却前利益の2年平均）、X2 = (X21 + X22) / 2（切り捨て）。
    ''' どちらも額がマイナスなら 0 円として評点を付ける。
    ''' </summary>
    Protected Sub Calc_X2()
        ' The raw amounts are stored before the clamp, so Shihon and Rieki show negatives.
        nShihon = GetJikoshihon()
        nRieki = GetRiekigaku()
        ' Example: capital 100,000 gives 13 × 5 + 650 = 715, and profit 100,000 gives 15 × 5 + 666
        ' = 741 (X22).
        nX21 = TablePoint(TableX21, Math.Max(nShihon, 0))
        nX22 = TablePoint(TableX22, Math.Max(nRieki, 0))
        ' Integer division floors the non-negative sum: 715 and 741 give 728.
        nX2 = (nX21 + nX22) \ 2
    End Sub

    ''' <summary>純資産合計。Gekihen_Shihon が CapitalOr なら前期との平均（切り捨て）。</summary>
    Protected Overridable Function GetJikoshihon() As Int64
        ' Index 0 is the base period and index 1 the previous one.
        Dim jun As List(Of Long) = JunShisanGoukei
        If Gekihen_Shihon = GekihenHanteiType.CapitalOr Then
            ' Math.Floor rounds down for negatives too: net assets of -3 and 0 average to -2.
            Return CType(Math.Floor((jun(0) + jun(1)) / 2), Int64)
        End If
        Return jun(0)
    End Function

    ''' <summary>営業利益 + 減価償却実施額 の基準決算と前期の平均（切り捨て）</summary>
    Protected Overridable Function GetRiekigaku() As Int64
        Dim eigyo As List(Of Long) = EigyoRieki
        Dim genka As List(Of Long) = GenkaShokyakuJisshigaku
        ' Example: operating profit 40,000 and 30,000 with depreciation 10,000 and 5,000 gives
        ' Floor(85,000 / 2) = 42,500.
        Return CType(Math.Floor((eigyo(0) + genka(0) + eigyo(1) + genka(1)) / 2), Int64)
    End Function

#End Region

#Region "Y"

    ''' <summary>
    ''' 経営状況 Y1～Y8 と Y。指標は小数点以下3位に四捨五入して上下限に収め、
    ''' Y = 167.3 × A + 583（A は小数点以下2位に四捨五入、Y は四捨五入、0 未満は 0）。
    ''' </summary>
    Public Overridable Sub Calc_Y()
        ' Sales are read once, for the base period only. Each division by sales below is guarded,
        ' so zero sales take the worst bound instead of dividing.
        Dim uri As Double = Uriagedaka

        ' Y1 純支払利息比率、売上高 0 は最も悪い値
        If uri <> 0 Then
            ' Example: 3,000 interest paid, 500 received and sales of 100,000 give 2.5.
            nY1 = Marume3((ShiharaiRisoku(0) - UketoriRisokuHaitoukin(0)) / uri * 100, -0.3, 5.1)
        Else
            nY1 = 5.1
        End If
        ' Y2 負債回転期間
        If uri <> 0 Then
            ' Debt as months of sales: debt 50,000 on sales 120,000 gives 50,000 / 10,000 = 5.
            nY2 = Marume3(Fusai / (uri / 12), 0.9, 18)
        Else
            nY2 = 18
        End If
        ' Y3 総資本売上総利益率（総資本は2期平均、3,000万円未満は3,000万円）
        Dim sisan As Double = Math.Max((ShisanGoukei(0) + ShisanGoukei(1)) / 2, 30000)
        ' Total assets are averaged over two periods with a floor of 30,000 thousand yen, which
        ' keeps the divisor positive. Example: gross profit 15,000 on average assets 100,000 gives
        ' 15.
        nY3 = Marume3(Uriagesorieki(0) / sisan * 100, 6.5, 63.6)
        ' Y4 売上高経常利益率
        If uri <> 0 Then
            ' Example: ordinary profit 2,000 on sales 100,000 gives 2.
            nY4 = Marume3(Keijorieki(0) / uri * 100, -8.5, 5.1)
        Else
            nY4 = -8.5
        End If
        ' Y5 and Y6 are computed through their own overridable methods, which read the same
        ' snapshot.
        Calc_Y5()
        Calc_Y6()
        ' Y7 営業キャッシュフロー（2年平均、億円）
        nY7 = Marume3((ToukiCash + ZenkiCash) / 2 / 100000, -10, 15)
        ' Y8 利益剰余金（億円）
        nY8 = Marume3(RiekiJoyokinGokei(0) / 100000, -3, 100)

        ' Y7 and Y8 divide thousand-yen amounts by 100,000, so cash flows of 300,000 and 100,000
        ' average to 2. A is the weighted sum of the eight clamped indicators, and the negative
        ' weights on Y1 and Y2 mean higher interest or longer debt periods lower A.
        Dim a As Double = (-0.465 * nY1) + (-0.0508 * nY2) + (0.0264 * nY3) + (0.0277 * nY4) + _
                          (0.0011 * nY5) + (0.0089 * nY6) + (0.0818 * nY7) + (0.0172 * nY8) + 0.1906
        ' A is rounded to two places before scaling: A = 0.5 gives 0.5 × 167.3 + 583 = 666.65,
        ' which rounds to 667.
        a = Math.Round(a, 2, MidpointRounding.AwayFromZero)
        nY = Math.Round(a * 167.3 + 583, MidpointRounding.AwayFromZero)
        ' Example: A = -3.5 gives -2.55, which rounds to -3 and is then raised to 0.
        If nY < 0 Then nY = 0
    End Sub

    ''' <summary>
    ''' Rounds to three places away from zero, then clamps. Because the bounds come last, an
    ''' infinity from a zero divisor also ends at a bound.
    ''' </summary>
    Private Shared Function Marume3(ByVal v As Double, ByVal min As Double, ByVal max As Double) As Double
        v = Math.Round(v, 3, MidpointRounding.AwayFromZero)
        If v > max Then v = max
        If v < min Then v = min
        Return v
    End Function

    ''' <summary>Y5 自己資本対固定資産比率。固定資産 0 は純資産の符号で上限か下限。</summary>
    Protected Overridable Sub Calc_Y5()
        ' A zero fixed-asset total is not divided by; the sign of net assets picks the bound
        ' instead.
        If KoteishisanGoukei(0) <> 0 Then
            nY5 = Marume3(JunShisanGoukei(0) / KoteishisanGoukei(0) * 100, -76.5, 350)
        ElseIf JunShisanGoukei(0) <= 0 Then
            nY5 = -76.5
        Else
            nY5 = 350
        End If
    End Sub

    ''' <summary>Y6 自己資本比率。純資産 0 は 0。</summary>
    Protected Overridable Sub Calc_Y6()
        If JunShisanGoukei(0) <> 0 Then
            ' When net assets are nonzero and total assets are zero, the Double division gives an
            ' infinity, which Marume3 pins to 68.5 or -68.6.
            nY6 = Marume3(JunShisanGoukei(0) / ShisanGoukei(0) * 100, -68.6, 68.5)
        Else
            nY6 = 0
        End If
    End Sub

    ''' <summary>
    ''' 営業キャッシュフロー = 経常利益 + 減価償却実施額 − 法人税住民税事業税 ± 引当金・売掛債権・
    ''' 棚卸資産・仕入債務・受入金の増減。nChoku = 0 は当期と前期、ほかは前期と前々期。
    ''' 増減の向きは KeisanKojin と同じ（科目 1～6 は前期−当期、9～11 は当期−前期）。
    ''' </summary>
    Protected Overridable Function Calc_Cashflow(ByVal nChoku As Integer) As Long
        ' nChoku 0 compares the base period with the previous one; any other value compares the
        ' previous period with the one before it.
        Dim sTouKi As String = IIf(nChoku = 0, "ATAITOUKI", "ATAICHOKU2")
        Dim sRaiKi As String = IIf(nChoku = 0, "ATAICHOKU2", "ATAICHOKU3")
        ' Accounts 22, 24 and 23: ordinary profit plus depreciation, minus the taxes of the newer
        ' period.
        Dim cf As Long = Kamoku(sTouKi, 22) + Kamoku(sTouKi, 24) - Kamoku(sTouKi, 23)
        For Each k As Integer In New Integer() {1, 2, 3, 4, 5, 6}
            ' For accounts 1–6, a rise from the older to the newer period lowers the cash flow.
            ' Example: 5,000 then 7,000 gives -2,000.
            cf += Kamoku(sRaiKi, k) - Kamoku(sTouKi, k)
        Next
        For Each k As Integer In New Integer() {9, 10, 11}
            ' Accounts 9–11 work the other way: a rise adds to the cash flow.
            cf += Kamoku(sTouKi, k) - Kamoku(sRaiKi, k)
        Next
        Return cf
    End Function

    Private Function Kamoku(ByVal column As String, ByVal n As Integer) As Long
        ' Takes MAX over the account's rows in the snapshot, like GetListFromKeieijokyoCache; a
        ' missing account counts as 0.
        Return DbTools.ToInt64(KeieijokyoCache4Calc.Compute("MAX(" & column & ")", "KANJOKAMOKU = " & n), 0)
    End Function

#End Region

#Region "W"

    ''' <summary>
    ''' その他の審査項目（社会性等）W1～W8 と W = (W1+…+W8) × 10 × 175/200（就業履歴の措置を
    ''' 評価しない審査では 190/200、小数点以下切り捨て）。
    ''' </summary>
    Public Overridable Sub Calc_W(Optional ByVal RecalcKankodaka As Boolean = False)
        ' Pass True when the completed construction tables changed since the last CalcALL, because
        ' KaikeishiPoint picks its row from nKankodaka.
        If RecalcKankodaka Then Calc_KankoudakaGoukei()
        ' Compares the text that RirekiSochiTekiyo returns. Code 1 turns off the history points
        ' and switches the scale to 190/200.
        Dim rireki As Boolean = (RirekiSochiTekiyo <> "適用しない")

        ' W1 建設工事の担い手の育成及び確保に関する取組の状況
        nW1 = 0
        ' Code 2 in each insurance item takes off 40; codes 1 and 3 take off nothing.
        If SonotaItem("KoyouHoken") = 2 Then nW1 -= 40
        If SonotaItem("KenpoNenkin") = 2 Then nW1 -= 40
        If SonotaItem("KenpoNenkin2") = 2 Then nW1 -= 40
        If TaisyokuKyousai Then nW1 += 15
        If ItijikinNenkin Then nW1 += 15
        If RousaiHosyou Then nW1 += 15
        If YouthStaff Then nW1 += 1
        If NewYouthStaff Then nW1 += 1
        ' Adds 0–10 from GinouKoujouPoint.
        nW1 += GinouKoujouPoint()
        ' Only the best of the three certifications counts. Example: JoseiNintei 2 (4 points) with
        ' JisedaiNintei 1 (5 points) gives 5. Codes past each point list, such as the 無 entries,
        ' give 0.
        nW1 += Math.Max(Math.Max(PickPoint(SonotaItem("JoseiNintei"), 5, 4, 3, 2), _
                                 PickPoint(SonotaItem("JisedaiNintei"), 5, 3, 3)), _
                        PickPoint(SonotaItem("WakamonoNintei"), 4))
        ' Code 1 gives 15, code 2 gives 10, and code 3 or anything else gives 0.
        If rireki Then nW1 += PickPoint(SonotaItem("RirekiSochi"), 15, 10)

        ' W2 営業継続の状況（営業年数 5年以下 0、1年ごとに2点、35年以上 60、民事再生等 -60）
        nW2 = Math.Min(60, Math.Max(0, (EigyoNensu - 5) * 2))
        ' Example: 20 years gives (20 − 5) × 2 = 30, 40 years is capped at 60, and 3 years is
        ' raised to 0. The deduction comes after the clamp, so 3 years under rehabilitation gives
        ' -60.
        If WasSaisei Then nW2 -= 60

        ' W3 防災活動への貢献の状況
        nW3 = IIf(Bousai, 20, 0)

        ' W4 法令遵守の状況
        nW4 = 0
        ' Suspension outranks instruction: when both are set, only -30 applies.
        If EigyouTeishi Then
            nW4 = -30
        ElseIf ShijiSyobun Then
            nW4 = -15
        End If

        ' W5 建設業の経理の状況（監査の受審状況 + 公認会計士等の数）
        nW5 = PickPoint(SonotaItem("KansaJuri"), 20, 10, 2) + KaikeishiPoint()

        ' W6 研究開発の状況（会計監査人設置会社のみ）
        nW6 = 0
        ' W6 is scored only with KansaJuri code 1. Example: 600,000 thousand yen falls in the row
        ' from 600,000 and gives 12.
        If SonotaItem("KansaJuri") = 1 Then nW6 = StepPoint(TableW6, KenkyuuKaihatu)

        ' W7 建設機械の保有状況
        nW7 = StepPoint(TableW7, Kensetsukikisu)

        ' W8 ISO9001、ISO14001 またはエコアクション21
        nW8 = IIf(HasISO9001, 5, 0) + IIf(HasISO14001, 5, IIf(EcoAction, 3, 0))

        ' Example: a sum of 100 gives Fix(100 × 10 × 175 / 200) = 875, or 950 when the history
        ' item is not applied.
        Dim total As Int64 = nW1 + nW2 + nW3 + nW4 + nW5 + nW6 + nW7 + nW8
        nW = CType(Fix(total * 10 * IIf(rireki, 175, 190) / 200), Int64)
    End Sub

    ''' <summary>コード 1,2,3… に応じた点数（範囲外は 0）</summary>
    Private Shared Function PickPoint(ByVal code As Int64, ByVal ParamArray points() As Integer) As Integer
        ' Maps 1-based codes to points: PickPoint(2, 20, 10, 2) gives 10. A code of 0, a negative
        ' code or one past the list gives 0.
        If code < 1 OrElse code > points.Length Then Return 0
        Return points(CInt(code) - 1)
    End Function

    ''' <summary>
    ''' 知識及び技術又は技能の向上に関する取組の状況（0～10）。技術者の CPD 単位の1人当たり平均
    ''' （3単位ごとに1点、上限10）と、技能者（控除対象を除く）のうち能力評価の上がった割合
    ''' （1.5%ごとに1点、上限10）を、技術者数と技能者数で加重平均して切り捨てる。
    ''' </summary>
    Private Function GinouKoujouPoint() As Integer
        ' g counts engineers and n skilled workers; with neither, the item is 0.
        Dim g As Long = GijutuSu, n As Long = GinouSu
        If g + n <= 0 Then Return 0
        Dim a As Long = 0, b As Long = 0
        ' CPD units are averaged per engineer at 3 units a point: 150 units over 10 engineers give
        ' 150 \ 30 = 5.
        If g > 0 Then a = Math.Min(10, CLng(CPDPts) \ (3 * g))
        ' LevelupSu × 200 / (3 × eligible) counts the raised share in 1.5 % steps: 1 of 20
        ' eligible is 5 %, and 200 \ 60 gives 3 points. With no eligible workers b stays 0, but n
        ' still weighs in the average below.
        If n - KoujoSu > 0 Then b = Math.Min(10, LevelupSu * 200L \ (3 * (n - KoujoSu)))
        ' Weighted by head count and floored: (10 × 5 + 20 × 3) \ 30 = 3.
        Return CInt(Math.Min(10, (g * a + n * b) \ (g + n)))
    End Function

    ''' <summary>
    ''' 公認会計士等数値（公認会計士等の数 + 2級登録経理試験合格者等の数 × 0.4）の点数。
    ''' 区分は年間平均完成工事高（総額）。
    ''' </summary>
    Private Function KaikeishiPoint() As Integer
        ' 下限（千円）と、10点・8点・6点・4点・2点の数値×10
        Dim table(,) As Long = {{60000000, 136, 108, 72, 52, 28}, _
                                {15000000, 88, 68, 48, 28, 16}, _
                                {4000000, 44, 32, 24, 12, 8}, _
                                {1000000, 24, 16, 12, 8, 4}, _
                                {100000, 12, 8, 4, Long.MaxValue, Long.MaxValue}, _
                                {Long.MinValue, 4, Long.MaxValue, Long.MaxValue, Long.MaxValue, Long.MaxValue}}
        ' su is ten times the accountant value, so the table holds integers: 1 accountant and 1
        ' second-class passer give 10 + 4 = 14.
        Dim su As Long = KaikeishiSu * 10L + KeiriGoukakuSu * 4L
        For i As Integer = 0 To table.GetUpperBound(0)
            ' Rows fall by the total amount, and the last row starts at Long.MinValue, so a row
            ' always matches. Within a row the thresholds fall from the 10-point column to the
            ' 2-point column, and Long.MaxValue marks a grade that row cannot reach.
            If nKankodaka >= table(i, 0) Then
                For j As Integer = 1 To 5
                    ' j = 1..5 maps to 10, 8, 6, 4 and 2 points. Example: a total of 2,000,000
                    ' picks the 1,000,000 row, and su 14 first passes 12 at j = 3, giving 6.
                    If su >= table(i, j) Then Return 12 - j * 2
                Next
                Return 0
            End If
        Next
        Return 0
    End Function

    ' W6 研究開発費（千円、2年平均）の下限と点数
    Private Shared ReadOnly TableW6(,) As Long = { _
        {10000000, 25}, {7500000, 24}, {5000000, 23}, {3000000, 22}, {2000000, 21}, {1800000, 20}, _
        {1600000, 19}, {1400000, 18}, {1200000, 17}, {1000000, 16}, {900000, 15}, {800000, 14}, _
        {700000, 13}, {600000, 12}, {500000, 11}, {450000, 10}, {400000, 9}, {350000, 8}, _
        {300000, 7}, {250000, 6}, {200000, 5}, {150000, 4}, {100000, 3}, {75000, 2}, {50000, 1}}
    ' W7 建設機械の保有台数の下限と点数
    Private Shared ReadOnly TableW7(,) As Long = { _
        {15, 15}, {13, 14}, {11, 13}, {9, 12}, {7, 11}, {6, 10}, {5, 9}, {4, 8}, {3, 7}, {2, 6}, {1, 5}}

    ''' <summary>
    ''' Tables fall by lower bound, so the first match is the highest band. Example: 8 machines
    ''' match {7, 11} and give 11; a value below the last bound gives 0.
    ''' </summary>
    Private Shared Function StepPoint(ByVal table(,) As Long, ByVal v As Long) As Integer
        For i As Integer = 0 To table.GetUpperBound(0)
            If v >= table(i, 0) Then Return CInt(table(i, 1))
        Next
        Return 0
    End Function

#End Region

#Region "評点テーブル"

    ''' <summary>
    ''' Example: 100,000 matches the row from 100,000 and gives Floor(19 × 100,000 / 20,000 + 616) =
    ''' 711; 100,000,000 and above is a flat 2,309.
    ''' </summary>
    Protected Function GetX1Point(ByVal nKansei As Int64) As Int64
        Return TablePoint(TableX1, nKansei)
    End Function

    ''' <summary>
    ''' The row from 500,000 is a straight line. It starts near 1,093 at 500,000 and climbs by 1,025
    ''' across the band toward the 2,118 that the next row up gives at 20,000,000 (90 × 4 + 1,758).
    ''' </summary>
    Protected Function GetZ2Point(ByVal nMotouke As Int64) As Int64
        Return TablePoint(TableZ2, nMotouke)
    End Function

    ''' <summary>
    ''' 表の行 {下限, a, b, c} のうち値が下限以上の最初の行で、a × 値 ÷ b + c の小数点以下を切り捨てる。
    ''' </summary>
    Private Shared Function TablePoint(ByVal table(,) As Double, ByVal v As Int64) As Int64
        ' Rows must fall by lower bound, with 0 as the last bound. A negative v matches no row and
        ' gets the last row's constant, such as 397 for X1. In X21, the straight-line row starts
        ' near 942 at 1,200,000 and rises by 340 across its band toward the row above.
        For i As Integer = 0 To table.GetUpperBound(0)
            If v >= table(i, 0) Then Return CType(Math.Floor(table(i, 1) * v / table(i, 2) + table(i, 3)), Int64)
        Next
        Return CType(table(table.GetUpperBound(0), 3), Int64)
    End Function

    ' 工事種類別年間平均完成工事高（千円）
    Private Shared ReadOnly TableX1(,) As Double = { _
        {100000000, 0, 1, 2309}, {80000000, 114, 20000000, 1739}, {60000000, 101, 20000000, 1791}, _
        {50000000, 88, 10000000, 1566}, {40000000, 89, 10000000, 1561}, {30000000, 89, 10000000, 1561}, _
        {25000000, 75, 5000000, 1378}, {20000000, 76, 5000000, 1373}, {15000000, 76, 5000000, 1373}, _
        {12000000, 64, 3000000, 1281}, {10000000, 62, 2000000, 1165}, {8000000, 64, 2000000, 1155}, _
        {6000000, 50, 2000000, 1211}, {5000000, 51, 1000000, 1055}, {4000000, 51, 1000000, 1055}, _
        {3000000, 50, 1000000, 1059}, {2500000, 51, 500000, 903}, {2000000, 39, 500000, 963}, _
        {1500000, 36, 500000, 975}, {1200000, 38, 300000, 893}, {1000000, 39, 200000, 811}, _
        {800000, 38, 200000, 816}, {600000, 25, 200000, 868}, {500000, 25, 100000, 793}, _
        {400000, 34, 100000, 748}, {300000, 42, 100000, 716}, {250000, 24, 50000, 698}, _
        {200000, 28, 50000, 678}, {150000, 34, 50000, 654}, {120000, 26, 30000, 626}, _
        {100000, 19, 20000, 616}, {80000, 22, 20000, 601}, {60000, 28, 20000, 577}, _
        {50000, 16, 10000, 565}, {40000, 19, 10000, 550}, {30000, 24, 10000, 530}, _
        {25000, 13, 5000, 524}, {20000, 16, 5000, 509}, {15000, 20, 5000, 493}, _
        {12000, 14, 3000, 483}, {10000, 11, 2000, 473}, {0, 131, 10000, 397}}

    ' 自己資本額（千円）。12億円以上120億円未満の区分は公表表が得られず、
    ' 12億円と120億円の評点の間を直線で結ぶ。
    Private Shared ReadOnly TableX21(,) As Double = { _
        {300000000, 0, 1, 2114}, {250000000, 63, 50000000, 1736}, {200000000, 73, 50000000, 1686}, _
        {150000000, 91, 50000000, 1614}, {120000000, 66, 30000000, 1557}, {100000000, 53, 20000000, 1503}, _
        {80000000, 61, 20000000, 1463}, {60000000, 75, 20000000, 1407}, {50000000, 46, 10000000, 1356}, _
        {40000000, 53, 10000000, 1321}, {30000000, 66, 10000000, 1269}, {25000000, 39, 5000000, 1233}, _
        {20000000, 47, 5000000, 1193}, {15000000, 57, 5000000, 1153}, {12000000, 42, 3000000, 1114}, _
        {1200000, 340, 10800000, 942 - 340 * 1200000.0 / 10800000}, _
        {1000000, 21, 200000, 816}, {800000, 23, 200000, 806}, {600000, 28, 200000, 786}, _
        {500000, 18, 100000, 762}, {400000, 22, 100000, 742}, {300000, 26, 100000, 726}, _
        {250000, 15, 50000, 711}, {200000, 19, 50000, 691}, {150000, 23, 50000, 675}, _
        {120000, 16, 30000, 664}, {100000, 13, 20000, 650}, {80000, 16, 20000, 635}, _
        {60000, 19, 20000, 623}, {50000, 11, 10000, 614}, {40000, 14, 10000, 599}, _
        {30000, 16, 10000, 591}, {25000, 10, 5000, 579}, {20000, 12, 5000, 569}, _
        {15000, 14, 5000, 561}, {12000, 11, 3000, 548}, {10000, 8, 2000, 544}, {0, 223, 10000, 361}}

    ' 利払前税引前償却前利益（千円）
    Private Shared ReadOnly TableX22(,) As Double = { _
        {30000000, 0, 1, 2447}, {25000000, 134, 5000000, 1643}, {20000000, 151, 5000000, 1558}, _
        {15000000, 175, 5000000, 1462}, {12000000, 123, 3000000, 1372}, {10000000, 93, 2000000, 1306}, _
        {8000000, 104, 2000000, 1251}, {6000000, 122, 2000000, 1179}, {5000000, 70, 1000000, 1125}, _
        {4000000, 79, 1000000, 1080}, {3000000, 92, 1000000, 1028}, {2500000, 54, 500000, 980}, _
        {2000000, 60, 500000, 950}, {1500000, 70, 500000, 910}, {1200000, 48, 300000, 880}, _
        {1000000, 37, 200000, 850}, {800000, 42, 200000, 825}, {600000, 48, 200000, 801}, _
        {500000, 28, 100000, 777}, {400000, 32, 100000, 757}, {300000, 37, 100000, 737}, _
        {250000, 21, 50000, 722}, {200000, 24, 50000, 707}, {150000, 27, 50000, 695}, _
        {120000, 20, 30000, 676}, {100000, 15, 20000, 666}, {80000, 16, 20000, 661}, _
        {60000, 19, 20000, 649}, {50000, 12, 10000, 634}, {40000, 12, 10000, 634}, _
        {30000, 15, 10000, 622}, {25000, 8, 5000, 619}, {20000, 10, 5000, 609}, _
        {15000, 11, 5000, 605}, {12000, 7, 3000, 603}, {10000, 6, 2000, 595}, {0, 78, 10000, 547}}

    ' 技術職員数値
    Private Shared ReadOnly TableZ1(,) As Double = { _
        {15500, 0, 1, 2335}, {11930, 62, 3570, 2065}, {9180, 63, 2750, 1998}, {7060, 62, 2120, 1939}, _
        {5430, 62, 1630, 1876}, {4180, 63, 1250, 1808}, {3210, 63, 970, 1747}, {2470, 62, 740, 1686}, _
        {1900, 62, 570, 1624}, {1460, 63, 440, 1558}, {1130, 63, 330, 1488}, {870, 62, 260, 1434}, _
        {670, 63, 200, 1367}, {510, 62, 160, 1318}, {390, 63, 120, 1247}, {300, 62, 90, 1183}, _
        {230, 63, 70, 1119}, {180, 62, 50, 1040}, {140, 62, 40, 984}, {110, 63, 30, 907}, _
        {85, 63, 25, 860}, {65, 62, 20, 810}, {50, 62, 15, 742}, {40, 63, 10, 633}, _
        {30, 63, 10, 633}, {20, 62, 10, 636}, {15, 63, 5, 508}, {10, 62, 5, 511}, _
        {5, 63, 5, 509}, {0, 62, 5, 510}}

    ' 工事種類別年間平均元請完成工事高（千円）。5億円以上200億円未満の区分は公表表が得られず、
    ' 5億円と200億円の評点の間を直線で結ぶ。
    Private Shared ReadOnly TableZ2(,) As Double = { _
        {100000000, 0, 1, 2865}, {80000000, 119, 20000000, 2270}, {60000000, 145, 20000000, 2166}, _
        {50000000, 87, 10000000, 2079}, {40000000, 104, 10000000, 1994}, {30000000, 126, 10000000, 1906}, _
        {25000000, 76, 5000000, 1828}, {20000000, 90, 5000000, 1758}, _
        {500000, 1025, 19500000, 1093 - 1025 * 500000.0 / 19500000}, _
        {400000, 42, 100000, 883}, {300000, 51, 100000, 847}, {250000, 30, 50000, 820}, _
        {200000, 35, 50000, 795}, {150000, 45, 50000, 755}, {120000, 32, 30000, 730}, _
        {100000, 26, 20000, 702}, {80000, 29, 20000, 687}, {60000, 36, 20000, 659}, _
        {50000, 22, 10000, 635}, {40000, 27, 10000, 610}, {30000, 31, 10000, 594}, _
        {25000, 19, 5000, 573}, {20000, 23, 5000, 553}, {15000, 28, 5000, 533}, _
        {12000, 19, 3000, 522}, {10000, 16, 2000, 502}, {0, 341, 10000, 241}}

#End Region

#Region "勘定科目（KeieiKiboJoukyou_Lite の KANJOKAMOKU）"

    ''' <summary>科目 n の (0)基準決算 (1)前期 (2)前々期</summary>
    Protected Overridable Function GetListFromKeieijokyoCache(ByVal n As Integer) As List(Of Long)
        ' Always returns three entries (base, previous and the period before), so callers can
        ' index 0–2. MAX picks one value when an account has several rows, and a missing account
        ' or a Nothing snapshot gives 0.
        Dim ret As New List(Of Long)
        For Each col As String In New String() {"ATAITOUKI", "ATAICHOKU2", "ATAICHOKU3"}
            If KeieijokyoCache4Calc Is Nothing Then
                ret.Add(0)
            Else
                ret.Add(DbTools.ToInt64(KeieijokyoCache4Calc.Compute("MAX(" & col & ")", "KANJOKAMOKU = " & n), 0))
            End If
        Next
        Return ret
    End Function

    ''' <summary>科目 n の最初の行に書く（行がなければ何もしない）</summary>
    Protected Overridable Sub SetListFromKeieijokyoCache(ByVal n As Integer, ByVal value As List(Of Long))
        ' Writes the original cache, not the snapshot, so the getters show the new value only
        ' after CalcALL copies the cache again. value needs at least three entries.
        For Each r As DataRow In KeieijokyoCache.Rows
            If DbTools.ToInt64(r("KANJOKAMOKU"), -1) = n Then
                r("ATAITOUKI") = value(0)
                r("ATAICHOKU2") = value(1)
                r("ATAICHOKU3") = value(2)
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>
    ''' In Calc_Cashflow, a fall in accounts 1–6 between periods adds to the cash flow.
    ''' </summary>
    Public ReadOnly Property Uketoritegata() As List(Of Long)
        Get
            Return GetListFromKeieijokyoCache(1)
        End Get
    End Property
    Public ReadOnly Property KanseikoujiMishunyukin() As List(Of Long)
        Get
            Return GetListFromKeieijokyoCache(2)
        End Get
    End Property
    Public ReadOnly Property MiseikoujiShishutukin() As List(Of Long)
        Get
            Return GetListFromKeieijokyoCache(3)
        End Get
    End Property
    Public ReadOnly Property ZairyoChozohin() As List(Of Long)
        Get
            Return GetListFromKeieijokyoCache(4)
        End Get
    End Property
    Public ReadOnly Property KashitaoshiHikiatekin() As List(Of Long)
        Get
            Return GetListFromKeieijokyoCache(5)
        End Get
    End Property
    Public ReadOnly Property ToushinadoKashitaoshiHikiatekin() As List(Of Long)
        Get
            Return GetListFromKeieijokyoCache(6)
        End Get
    End Property
    ''' <summary>
    ''' Accounts 7 and 8 feed Y3, Y5 and Y6, using the base period and, for Y3, the previous period
    ''' as well.
    ''' </summary>
    Public ReadOnly Property KoteishisanGoukei() As List(Of Long)
        Get
            Return GetListFromKeieijokyoCache(7)
        End Get
    End Property
    Public ReadOnly Property ShisanGoukei() As List(Of Long)
        Get
            Return GetListFromKeieijokyoCache(8)
        End Get
    End Property
    ''' <summary>
    ''' Accounts 9–11 work the other way in Calc_Cashflow: a rise adds.
    ''' </summary>
    Public ReadOnly Property ShiharaiTegata() As List(Of Long)
        Get
            Return GetListFromKeieijokyoCache(9)
        End Get
    End Property
    Public ReadOnly Property KoujiMibaraikin() As List(Of Long)
        Get
            Return GetListFromKeieijokyoCache(10)
        End Get
    End Property
    Public ReadOnly Property MiseikoujiUkeirekin() As List(Of Long)
        Get
            Return GetListFromKeieijokyoCache(11)
        End Get
    End Property
    ''' <summary>
    ''' Accounts 12 and 13 make up Fusai, using the base period only.
    ''' </summary>
    Public ReadOnly Property RyudoFusaiGoukei() As List(Of Long)
        Get
            Return GetListFromKeieijokyoCache(12)
        End Get
    End Property
    Public ReadOnly Property KoteiFusaiGoukei() As List(Of Long)
        Get
            Return GetListFromKeieijokyoCache(13)
        End Get
    End Property
    ''' <summary>
    ''' Account 14, base period, feeds Y8.
    ''' </summary>
    Public ReadOnly Property RiekiJoyokinGokei() As List(Of Long)
        Get
            Return GetListFromKeieijokyoCache(14)
        End Get
    End Property
    ''' <summary>
    ''' Account 15 feeds X21 through GetJikoshihon, and also Y5 and Y6.
    ''' </summary>
    Public ReadOnly Property JunShisanGoukei() As List(Of Long)
        Get
            Return GetListFromKeieijokyoCache(15)
        End Get
    End Property
    ''' <summary>
    ''' Accounts 16 and 17 add up to Uriagedaka.
    ''' </summary>
    Public ReadOnly Property Kanseikoujidaka() As List(Of Long)
        Get
            Return GetListFromKeieijokyoCache(16)
        End Get
    End Property
    Public ReadOnly Property KengyojigyoUriagedaka() As List(Of Long)
        Get
            Return GetListFromKeieijokyoCache(17)
        End Get
    End Property
    Public ReadOnly Property Uriagesorieki() As List(Of Long)
        Get
            Return GetListFromKeieijokyoCache(18)
        End Get
    End Property
    ''' <summary>
    ''' Accounts 19 and 24 feed X22 through GetRiekigaku; accounts 22, 23 and 24 start the cash
    ''' flow.
    ''' </summary>
    Public ReadOnly Property EigyoRieki() As List(Of Long)
        Get
            Return GetListFromKeieijokyoCache(19)
        End Get
    End Property
    ''' <summary>
    ''' Accounts 20 and 21 feed Y1.
    ''' </summary>
    Public ReadOnly Property UketoriRisokuHaitoukin() As List(Of Long)
        Get
            Return GetListFromKeieijokyoCache(20)
        End Get
    End Property
    Public ReadOnly Property ShiharaiRisoku() As List(Of Long)
        Get
            Return GetListFromKeieijokyoCache(21)
        End Get
    End Property
    Public ReadOnly Property Keijorieki() As List(Of Long)
        Get
            Return GetListFromKeieijokyoCache(22)
        End Get
    End Property
    Public ReadOnly Property HojinzeiJuminzeiJigyouzei() As List(Of Long)
        Get
            Return GetListFromKeieijokyoCache(23)
        End Get
    End Property
    Public ReadOnly Property GenkaShokyakuJisshigaku() As List(Of Long)
        Get
            Return GetListFromKeieijokyoCache(24)
        End Get
    End Property

    ' 連結の科目（25～37）
    Public ReadOnly Property KoteishisanGoukei_Renketsu() As List(Of Long)
        Get
            ' The consolidated accounts 25–37 are read from the same snapshot in the same way.
            Return GetListFromKeieijokyoCache(25)
        End Get
    End Property
    Public ReadOnly Property ShisanGoukei_Renketsu() As List(Of Long)
        Get
            Return GetListFromKeieijokyoCache(26)
        End Get
    End Property
    Public ReadOnly Property RyudoFusaiGoukei_Renketsu() As List(Of Long)
        Get
            Return GetListFromKeieijokyoCache(27)
        End Get
    End Property
    Public ReadOnly Property KoteiFusaiGoukei_Renketsu() As List(Of Long)
        Get
            Return GetListFromKeieijokyoCache(28)
        End Get
    End Property
    Public ReadOnly Property RiekijoyokinGoukei_Renketsu() As List(Of Long)
        Get
            Return GetListFromKeieijokyoCache(29)
        End Get
    End Property
    Public ReadOnly Property ShosuKabunushiMochibun_Renketsu() As List(Of Long)
        Get
            Return GetListFromKeieijokyoCache(30)
        End Get
    End Property
    Public ReadOnly Property JunShisanGoukei_Renketsu() As List(Of Long)
        Get
            Return GetListFromKeieijokyoCache(31)
        End Get
    End Property
    Public ReadOnly Property KanseiKoujidaka_Renketsu() As List(Of Long)
        Get
            Return GetListFromKeieijokyoCache(32)
        End Get
    End Property
    Public ReadOnly Property UriageSourieki_Renketsu() As List(Of Long)
        Get
            Return GetListFromKeieijokyoCache(33)
        End Get
    End Property
    Public ReadOnly Property UketoririsokuHaitoukin_Renketsu() As List(Of Long)
        Get
            Return GetListFromKeieijokyoCache(34)
        End Get
    End Property
    Public ReadOnly Property ShiharaiRisoku_Renketsu() As List(Of Long)
        Get
            Return GetListFromKeieijokyoCache(35)
        End Get
    End Property
    Public ReadOnly Property Keijorieki_Renketsu() As List(Of Long)
        Get
            Return GetListFromKeieijokyoCache(36)
        End Get
    End Property
    Public Function EigyoRiekiCashFlow_Renketsu(ByVal nChoku As Integer) As Long
        ' Returns entry nChoku of account 37; nChoku must be within 0–2, the range of the list.
        Return GetListFromKeieijokyoCache(37)(nChoku)
    End Function

    ''' <summary>売上高 = 完成工事高 + 兼業事業売上高</summary>
    Public ReadOnly Property Uriagedaka() As Int64
        Get
            ' Uses the base period only. Calc_Y divides by this value and treats zero as the worst
            ' case.
            Return Kanseikoujidaka(0) + KengyojigyoUriagedaka(0)
        End Get
    End Property

    ''' <summary>負債合計 = 流動負債 + 固定負債</summary>
    Public ReadOnly Property Fusai() As Int64
        Get
            Return RyudoFusaiGoukei(0) + KoteiFusaiGoukei(0)
        End Get
    End Property

    Public ReadOnly Property ToukiCash() As Int64
        Get
            ' Each read recomputes the cash flow from the snapshot; nothing is cached.
            Return Calc_Cashflow(0)
        End Get
    End Property

    Public ReadOnly Property ZenkiCash() As Int64
        Get
            Return Calc_Cashflow(1)
        End Get
    End Property

#End Region

#Region "キャッシュと切り替え"

    Public ReadOnly Property WasCalc() As Boolean
        Get
            ' True from the end of the first complete CalcALL onward.
            Return _WasCalc
        End Get
    End Property

    ''' <summary>激変緩和 1:P1（2年平均・基準決算）2:P2（3年・基準決算）3:P3（2年・2年平均）4:P4（3年・2年平均）</summary>
    Public Property Gekihen() As Integer
        Get
            Return _Gekihen
        End Get
        Set(ByVal value As Integer)
            ' No range check is made: any value other than 2, 3 or 4 acts as 1. Example: 4 gives
            ' both the three-year completed amount and the two-year capital average.
            _Gekihen = value
        End Set
    End Property

    Public ReadOnly Property Gekihen_Kankodaka() As Integer
        Get
            ' Returns MaekiKijunOr (2) for settings 2 and 4, and 1 otherwise; CalcHeikin compares
            ' against it.
            Return IIf(_Gekihen = 2 OrElse _Gekihen = 4, GekihenHanteiType.MaekiKijunOr, 1)
        End Get
    End Property

    Public ReadOnly Property Gekihen_Shihon() As Integer
        Get
            ' Returns CapitalOr (2) for settings 3 and 4, and 1 otherwise; GetJikoshihon compares
            ' against it.
            Return IIf(_Gekihen = 3 OrElse _Gekihen = 4, GekihenHanteiType.CapitalOr, 1)
        End Get
    End Property

    ''' <summary>決算期変更の期を12か月に換算した完成工事高で計算する（既定）</summary>
    Public Property UseKessankiHenkouValue() As Boolean
        Get
            Return _UseKessankiHenkouValue
        End Get
        Set(ByVal value As Boolean)
            ' Takes effect at the next Kankodaka4 call, meaning the next CalcALL or ZenZenki read.
            _UseKessankiHenkouValue = value
        End Set
    End Property

    Public ReadOnly Property ShinsaCache() As DataTable
        Get
            ' Returns the live table rather than a copy, so edits made through it change what the
            ' registration getters read.
            Return _ShinsaCache
        End Get
    End Property

    Public ReadOnly Property KeieijokyoCache() As DataTable
        Get
            ' Edits here reach the account getters and the scores only after CalcALL refreshes the
            ' snapshot.
            Return _KeieijokyoCache
        End Get
    End Property

    Protected ReadOnly Property KeieijokyoCache4Calc() As DataTable
        Get
            Return _KeieijokyoCache4Calc
        End Get
    End Property

    Public ReadOnly Property KankodakaCache() As DataTable
        Get
            ' Calc_Kansei reads this table on each call, so edits show up in the next CalcALL.
            Return _KankodakaCache
        End Get
    End Property

    Public ReadOnly Property MotoukeCache() As DataTable
        Get
            ' Read on each Calc_Motouke call, so edits show up in the next CalcALL.
            Return _MotoukeCache
        End Get
    End Property

    Public ReadOnly Property GijutushaCache() As DataTable
        Get
            ' CalcALL rebuilds the technician counts from this table on every run.
            Return _GijutushaCache
        End Get
    End Property

#End Region

#Region "評点"

    Public ReadOnly Property HoujinKojinRenketsu() As String
        Get
            Return getHoujinKojinRenketsu()
        End Get
    End Property

    Public Property Gyoushu(ByVal n As Integer) As Boolean
        Get
            ' Index 0–1000. CalcALL scores only the codes set here, plus 990 when 50 or 290 is
            ' set.
            Return arrayGyoushu(n)
        End Get
        Set(ByVal value As Boolean)
            arrayGyoushu(n) = value
        End Set
    End Property

    Public ReadOnly Property X1(ByVal KousyuCode As Integer) As Int64
        Get
            ' The per-code getters return what the last CalcALL stored, and 0 before any run.
            Return arrayX1(KousyuCode)
        End Get
    End Property
    Public ReadOnly Property Z(ByVal KousyuCode As Integer) As Int64
        Get
            Return arrayZ(KousyuCode)
        End Get
    End Property
    Public ReadOnly Property Z1(ByVal KousyuCode As Integer) As Int64
        Get
            Return arrayZ1(KousyuCode)
        End Get
    End Property
    Public ReadOnly Property Z2(ByVal KousyuCode As Integer) As Int64
        Get
            Return arrayZ2(KousyuCode)
        End Get
    End Property
    Public ReadOnly Property P(ByVal KousyuCode As Integer) As Int64
        Get
            Return arrayP(KousyuCode)
        End Get
    End Property

    Public ReadOnly Property X1KankoudakaTouki(ByVal KousyuCode As Integer) As Int64
        Get
            Return arrayKankodakaTouki(KousyuCode)
        End Get
    End Property
    Public ReadOnly Property X1KankoudakaZenki(ByVal KousyuCode As Integer) As Int64
        Get
            Return arrayKankodakaZenki(KousyuCode)
        End Get
    End Property
    Public ReadOnly Property X1KankoudakaZenZenki(ByVal KousyuCode As Integer) As Int64
        Get
            ' Computed on each read from the current table and settings, not from the last
            ' CalcALL, so it reflects edits made since then.
            Return Kankodaka4(_KankodakaCache, KousyuCode)(2)
        End Get
    End Property
    Public ReadOnly Property X1KankoudakaZenZenZenki(ByVal KousyuCode As Integer) As Int64
        Get
            Return Kankodaka4(_KankodakaCache, KousyuCode)(3)
        End Get
    End Property
    Public ReadOnly Property X1KankoudakaHeikin(ByVal KousyuCode As Integer) As Int64
        Get
            Return arrayKankodakaHekikin(KousyuCode)
        End Get
    End Property
    Public ReadOnly Property Z1MotoukeKankoudakaTouki(ByVal KousyuCode As Integer) As Int64
        Get
            Return arrayMotoukeKankodakaTouki(KousyuCode)
        End Get
    End Property
    Public ReadOnly Property Z1MotoukeKankoudakaZenki(ByVal KousyuCode As Integer) As Int64
        Get
            Return arrayMotoukeKankodakaZenki(KousyuCode)
        End Get
    End Property
    Public ReadOnly Property Z1MotoukeKankoudakaZenZenki(ByVal KousyuCode As Integer) As Int64
        Get
            Return Kankodaka4(_MotoukeCache, KousyuCode)(2)
        End Get
    End Property
    Public ReadOnly Property Z1MotoukeKankoudakaZenZenZenki(ByVal KousyuCode As Integer) As Int64
        Get
            Return Kankodaka4(_MotoukeCache, KousyuCode)(3)
        End Get
    End Property
    Public ReadOnly Property ZMotoukeKankoudakaHeikin(ByVal KousyuCode As Integer) As Int64
        Get
            Return arrayMotoukeKankodakaHekikin(KousyuCode)
        End Get
    End Property

    Public Function Z1C1(ByVal KousyuCode As Short) As Integer
        ' Counts stored by CalcALL for the codes in the technician table; every other code reads
        ' 0.
        Return arrayC1(KousyuCode)
    End Function
    Public Function Z1C2(ByVal KousyuCode As Short) As Integer
        Return arrayC2(KousyuCode)
    End Function
    Public Function Z1KoshuUke(ByVal KousyuCode As Short) As Integer
        Return arrayKoushuUke(KousyuCode)
    End Function
    Public Function Z1Kikan(ByVal KousyuCode As Short) As Integer
        Return arrayKikan(KousyuCode)
    End Function
    Public Function Z1Sonota(ByVal KousyuCode As Short) As Integer
        Return arraySonota(KousyuCode)
    End Function
    Public Function Z1KanriHosa(ByVal KousyuCode As Short) As Integer
        Return arrayKanriHosa(KousyuCode)
    End Function

    Public Property Z1GijtsushaTotal(ByVal KousyuCode As Integer) As Int64
        Get
            ' Calc_Z1 looks Z1 up from this array.
            Return arrayGijtsushaTotal(KousyuCode)
        End Get
        Set(ByVal value As Int64)
            arrayGijtsushaTotal(KousyuCode) = value
        End Set
    End Property

    Public ReadOnly Property Kankodaka() As Int64
        Get
            ' Set by Calc_KankoudakaGoukei during CalcALL.
            Return nKankodaka
        End Get
    End Property

    Public ReadOnly Property X2() As Int64
        Get
            Return nX2
        End Get
    End Property
    Public ReadOnly Property X21() As Int64
        Get
            Return nX21
        End Get
    End Property
    Public ReadOnly Property X22() As Int64
        Get
            Return nX22
        End Get
    End Property
    Public ReadOnly Property Shihon() As Int64
        Get
            ' Raw capital amount, which may be negative; in that case X21 was scored from zero.
            Return nShihon
        End Get
    End Property
    Public ReadOnly Property Rieki() As Int64
        Get
            Return nRieki
        End Get
    End Property
    Public ReadOnly Property Shihon4Print() As Int64
        Get
            ' Same value as Shihon.
            Return nShihon
        End Get
    End Property
    Public ReadOnly Property Rieki4Print() As Int64
        Get
            ' Same value as Rieki.
            Return nRieki
        End Get
    End Property

    Public ReadOnly Property Y() As Double
        Get
            Return nY
        End Get
    End Property
    Public ReadOnly Property Y1() As Double
        Get
            Return nY1
        End Get
    End Property
    Public ReadOnly Property Y2() As Double
        Get
            Return nY2
        End Get
    End Property
    Public ReadOnly Property Y3() As Double
        Get
            Return nY3
        End Get
    End Property
    Public ReadOnly Property Y4() As Double
        Get
            Return nY4
        End Get
    End Property
    Public ReadOnly Property Y5() As Double
        Get
            Return nY5
        End Get
    End Property
    Public ReadOnly Property Y6() As Double
        Get
            Return nY6
        End Get
    End Property
    Public ReadOnly Property Y7() As Double
        Get
            Return nY7
        End Get
    End Property
    Public ReadOnly Property Y8() As Double
        Get
            Return nY8
        End Get
    End Property

    ''' <summary>(0) Y、(1)～(8) Y1～Y8</summary>
    Public ReadOnly Property YList(ByVal n As Integer) As Double
        Get
            ' Builds the array on each read; an n outside 0–8 throws IndexOutOfRangeException.
            Return New Double() {nY, nY1, nY2, nY3, nY4, nY5, nY6, nY7, nY8}(n)
        End Get
    End Property

    Public ReadOnly Property W() As Int64
        Get
            Return nW
        End Get
    End Property
    Public ReadOnly Property W1() As Int64
        Get
            Return nW1
        End Get
    End Property
    Public ReadOnly Property W2() As Int64
        Get
            Return nW2
        End Get
    End Property
    Public ReadOnly Property W3() As Int64
        Get
            Return nW3
        End Get
    End Property
    Public ReadOnly Property W4() As Int64
        Get
            Return nW4
        End Get
    End Property
    Public ReadOnly Property W5() As Int64
        Get
            Return nW5
        End Get
    End Property
    Public ReadOnly Property W6() As Int64
        Get
            Return nW6
        End Get
    End Property
    Public ReadOnly Property W7() As Int64
        Get
            Return nW7
        End Get
    End Property
    Public ReadOnly Property W8() As Int64
        Get
            Return nW8
        End Get
    End Property

#End Region

#Region "会社・期間"

    Public ReadOnly Property Shougou() As String
        Get
            Return DbTools.ToString(ShinsaItem("Syougou"))
        End Get
    End Property

    Public ReadOnly Property ShinsaName() As String
        Get
            Return DbTools.ToString(ShinsaItem("ShinsaName"))
        End Get
    End Property

    Public ReadOnly Property DaihyoushaName() As String
        Get
            ' A full-width space joins the surname part and the given-name part.
            Return Trim(DbTools.ToString(ShinsaItem("DaihyouSei")) & "　" & DbTools.ToString(ShinsaItem("DaihyouMei")))
        End Get
    End Property

    Public ReadOnly Property Yubinbangou() As String
        Get
            Return DbTools.ToString(ShinsaItem("PostCode"))
        End Get
    End Property

    ''' <summary>住所：申請画面の引用（DbTableChiikiMaster.Get名称In都道府県）と同じく、市区町村コードの都道府県名・市区町村名を前に付ける</summary>
    Public ReadOnly Property Jusho() As String
        Get
            ' Each read queries ChiikiMaster and then DaijinChijiMaster through GetTodofukenName,
            ' opening a connection for each. With no ChiikiMaster row, only the stored address is
            ' returned.
            Dim code As String = StringTools.ZeroUme(CityCode, 5)
            Dim dt As DataTable = New DbControl().SelectSQLTable("SELECT ChiikiName FROM ChiikiMaster WHERE ChiikiCode = @ChiikiCode", "@ChiikiCode", code)
            If dt.Rows.Count = 0 Then Return DbTools.ToString(ShinsaItem("Address"))
            ' The first two characters of the five-character code select the prefecture name.
            Return GetTodofukenName(Left(code, 2)) & DbTools.ToString(dt.Rows(0)("ChiikiName")) & DbTools.ToString(ShinsaItem("Address"))
        End Get
    End Property

    Public ReadOnly Property Denwabangou() As String
        Get
            Return DbTools.ToString(ShinsaItem("Tel"))
        End Get
    End Property

    Public ReadOnly Property CityCode() As String
        Get
            Return DbTools.ToString(ShinsaItem("CityCode"))
        End Get
    End Property

    Public ReadOnly Property Kyokabangou() As String
        Get
            Return DbTools.ToString(ShinsaItem("KyokaBangou"))
        End Get
    End Property

    ''' <summary>「ggyy年MM月期」</summary>
    Public ReadOnly Property Kessanki() As String
        Get
            ' A null KessanDate gives an empty string instead of a conversion.
            If DbTools.objIsNull(ShinsaItem("KessanDate")) Then Return ""
            Return DbTools.DateTimeToGymdKessan(DbTools.ToDateTime(ShinsaItem("KessanDate")))
        End Get
    End Property

    ''' <summary>審査基準日「ggyy年MM月dd日」</summary>
    Public ReadOnly Property Shinsakijunbi() As String
        Get
            If DbTools.objIsNull(ShinsaItem("KessanDate")) Then Return ""
            Return DbTools.DateTimeToGymd(DbTools.ToDateTime(ShinsaItem("KessanDate")))
        End Get
    End Property

    ''' <summary>資本金（千円、単位付き）</summary>
    Public ReadOnly Property KeieijoukyouShihonkingaku() As String
        Get
            If _KeieiKiboCache Is Nothing OrElse _KeieiKiboCache.Rows.Count = 0 Then Return ""
            ' Example: 12345 becomes 12,345千円.
            Return Format(DbTools.ToInt64(_KeieiKiboCache.Rows(0)("ShihonSyusshi"), 0), "#,##0") & "千円"
        End Get
    End Property

    Public ReadOnly Property GyoushuName(ByVal KousyuCode As Integer) As String
        Get
            ' Scans the master in order and returns the first match, or an empty string for an
            ' unknown code.
            For Each r As DataRow In _KoshuMasterCache.Rows
                If DbTools.ToInt64(r("GyoshuCode"), -1) = KousyuCode Then Return DbTools.ToString(r("GyoshuName"))
            Next
            Return ""
        End Get
    End Property

    ''' <summary>大臣知事コード（2桁）の都道府県名</summary>
    Public Function GetTodofukenName(ByVal code As String) As String
        ' The code string is converted with 0 as the fallback; no matching row gives an empty
        ' string.
        Dim dt As DataTable = New DbControl().SelectSQLTable( _
            "SELECT TodofukenName FROM DaijinChijiMaster WHERE DaijinChijiCode = @DaijinChijiCode", "@DaijinChijiCode", CInt(DbTools.ToInt64(code, 0)))
        If dt.Rows.Count = 0 Then Return ""
        Return DbTools.ToString(dt.Rows(0)("TodofukenName"))
    End Function

    Public ReadOnly Property KonkiFromDate() As DateTime
        Get
            ' KojisekoDate returns New DateTime for an unknown date.
            Return KojisekoDate("ToukiFromYMD")
        End Get
    End Property
    Public ReadOnly Property KonkiToDate() As DateTime
        Get
            Return KojisekoDate("ToukiToYMD")
        End Get
    End Property
    Public ReadOnly Property Choku2FromDate() As DateTime
        Get
            Return KojisekoDate("Choku2FromYMD")
        End Get
    End Property
    Public ReadOnly Property Choku2ToDate() As DateTime
        Get
            Return KojisekoDate("Choku2ToYMD")
        End Get
    End Property
    Public ReadOnly Property KonkiTsuki() As Integer
        Get
            ' These are the same month counts the period adjustment in Kankodaka4 uses; an unknown
            ' date gives 0.
            Return KikanTsuki()(0)
        End Get
    End Property
    Public ReadOnly Property Choku2Tsuki() As Integer
        Get
            Return KikanTsuki()(1)
        End Get
    End Property

#End Region

#Region "その他の審査項目（SonotaShinsa）"

    ''' <summary>雇用保険 1:有 2:無 3:適用除外</summary>
    Public ReadOnly Property HokenKanyuUmu() As String
        Get
            ' Code 2 (無) is the one Calc_W takes 40 off for.
            Return HokenText(SonotaItem("KoyouHoken"))
        End Get
    End Property
    ''' <summary>健康保険</summary>
    Public ReadOnly Property KenpoNenkin() As String
        Get
            Return HokenText(SonotaItem("KenpoNenkin"))
        End Get
    End Property
    ''' <summary>厚生年金保険</summary>
    Public ReadOnly Property KenpoNenkin2() As String
        Get
            Return HokenText(SonotaItem("KenpoNenkin2"))
        End Get
    End Property

    Private Shared Function HokenText(ByVal code As Int64) As String
        Return CodeText(code, "有", "無", "適用除外")
    End Function

    Private Shared Function CodeText(ByVal code As Int64, ByVal ParamArray texts() As String) As String
        ' Codes start at 1. A code of 0, a negative code or one past the list gives an empty
        ' string.
        If code < 1 OrElse code > texts.Length Then Return ""
        Return texts(CInt(code) - 1)
    End Function

    Public ReadOnly Property TaisyokuKyousai() As Boolean
        Get
            ' Each flag is true only for code 1; a missing row reads 0 and so gives false.
            Return SonotaItem("TaisyokuKyousai") = 1
        End Get
    End Property
    Public ReadOnly Property ItijikinNenkin() As Boolean
        Get
            Return SonotaItem("ItijikinNenkin") = 1
        End Get
    End Property
    Public ReadOnly Property RousaiHosyou() As Boolean
        Get
            Return SonotaItem("RousaiHosyou") = 1
        End Get
    End Property
    Public ReadOnly Property WasSaisei() As Boolean
        Get
            Return SonotaItem("WasSaisei") = 1
        End Get
    End Property
    Public ReadOnly Property Bousai() As Boolean
        Get
            Return SonotaItem("Bousai") = 1
        End Get
    End Property
    Public ReadOnly Property EigyouTeishi() As Boolean
        Get
            Return SonotaItem("EigyouTeishi") = 1
        End Get
    End Property
    Public ReadOnly Property ShijiSyobun() As Boolean
        Get
            Return SonotaItem("ShijiSyobun") = 1
        End Get
    End Property
    Public ReadOnly Property HasISO9001() As Boolean
        Get
            Return SonotaItem("HasISO9001") = 1
        End Get
    End Property
    Public ReadOnly Property HasISO14001() As Boolean
        Get
            Return SonotaItem("HasISO14001") = 1
        End Get
    End Property
    Public ReadOnly Property EcoAction() As Boolean
        Get
            Return SonotaItem("EcoAction") = 1
        End Get
    End Property

    ''' <summary>35歳未満の技術職員が技術職員全体の15%以上</summary>
    Public ReadOnly Property YouthStaff() As Boolean
        Get
            ' Integer form of a 15 % test: 3 youth among 20 staff gives 300 ≥ 300, which is true.
            Return StaffSu > 0 AndAlso YouthStaffSu * 100L >= StaffSu * 15L
        End Get
    End Property
    ''' <summary>新規に雇用した35歳未満の技術職員が技術職員全体の1%以上</summary>
    Public ReadOnly Property NewYouthStaff() As Boolean
        Get
            ' A 1 % test that also needs at least one new hire: 1 among 50 staff gives 100 ≥ 50,
            ' which is true.
            Return StaffSu > 0 AndAlso NewYouthStaffSu > 0 AndAlso NewYouthStaffSu * 100L >= StaffSu
        End Get
    End Property

    ''' <summary>監査の受審状況</summary>
    Public ReadOnly Property KansaJuri() As String
        Get
            ' Code 1 also gates W6 in Calc_W; for W5, codes 1 to 4 give 20, 10, 2 and 0.
            Return CodeText(SonotaItem("KansaJuri"), "会計監査人の設置", "会計参与の設置", "経理処理の適正を確認した旨の書類の提出", "無")
        End Get
    End Property
    Public ReadOnly Property JoseiNintei() As String
        Get
            Return CodeText(SonotaItem("JoseiNintei"), "プラチナえるぼし", "えるぼし（3段階目）", "えるぼし（2段階目）", "えるぼし（1段階目）", "無")
        End Get
    End Property
    Public ReadOnly Property JisedaiNintei() As String
        Get
            Return CodeText(SonotaItem("JisedaiNintei"), "プラチナくるみん", "くるみん", "トライくるみん", "無")
        End Get
    End Property
    Public ReadOnly Property WakamonoNintei() As String
        Get
            Return CodeText(SonotaItem("WakamonoNintei"), "ユースエール", "無")
        End Get
    End Property
    Public ReadOnly Property RirekiSochi() As String
        Get
            Return CodeText(SonotaItem("RirekiSochi"), "全ての建設工事で実施", "全ての公共工事で実施", "無")
        End Get
    End Property
    ''' <summary>就業履歴の措置を評価するか（1:適用しない、審査基準日が令和5年8月13日以前）</summary>
    Public ReadOnly Property RirekiSochiTekiyo() As String
        Get
            ' Calc_W compares this text to decide the history points and the W scale.
            Return IIf(SonotaItem("RirekiSochiTekiyo") = 1, "適用しない", "適用する")
        End Get
    End Property

    Public ReadOnly Property EigyoNensu() As Integer
        Get
            ' A missing row gives 0, which Calc_W scores the same as five years or fewer.
            Return CInt(SonotaItem("EigyouNensuu"))
        End Get
    End Property
    Public ReadOnly Property KaikeishiSu() As Integer
        Get
            Return CInt(SonotaItem("KaikeishiSu"))
        End Get
    End Property
    Public ReadOnly Property KeiriGoukakuSu() As Integer
        Get
            Return CInt(SonotaItem("KeiriGoukakuSu"))
        End Get
    End Property
    Public ReadOnly Property KenkyuuKaihatu() As Int64
        Get
            ' Compared as it stands with TableW6; no averaging happens in this class.
            Return SonotaItem("KenkyuuKaihatu")
        End Get
    End Property
    Public ReadOnly Property Kensetsukikisu() As Integer
        Get
            Return CInt(SonotaItem("KensetsukikiSu"))
        End Get
    End Property
    Public ReadOnly Property StaffSu() As Integer
        Get
            Return CInt(SonotaItem("StaffSu"))
        End Get
    End Property
    Public ReadOnly Property YouthStaffSu() As Integer
        Get
            Return CInt(SonotaItem("YouthStaffSu"))
        End Get
    End Property
    Public ReadOnly Property NewYouthStaffSu() As Integer
        Get
            Return CInt(SonotaItem("NewYouthStaffSu"))
        End Get
    End Property
    Public ReadOnly Property CPDPts() As Double
        Get
            ' GinouKoujouPoint converts this value with CLng before dividing.
            Return SonotaItem("CPDPoints")
        End Get
    End Property
    Public ReadOnly Property GijutuSu() As Integer
        Get
            Return CInt(SonotaItem("GijutusyaSu"))
        End Get
    End Property
    Public ReadOnly Property LevelupSu() As Integer
        Get
            Return CInt(SonotaItem("LevelupSu"))
        End Get
    End Property
    Public ReadOnly Property GinouSu() As Integer
        Get
            Return CInt(SonotaItem("GinousyaSu"))
        End Get
    End Property
    Public ReadOnly Property KoujoSu() As Integer
        Get
            ' GinouKoujouPoint subtracts this count from GinouSu before taking the level-up share.
            Return CInt(SonotaItem("KojoTaisyoSu"))
        End Get
    End Property

#End Region

End Class
