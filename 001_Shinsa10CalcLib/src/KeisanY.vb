''' <summary>
''' Runs the calculation on a KeisanHoujin assigned through Comp, then turns its nine Y values
''' (index 0 for Y, 1 to 8 for Y1 to Y8) into averages, ranks, ten-stage grades, rank-1 maxima and
''' peer position lists read from the database. Calc must run before any property that reads a
''' cached table. Calc first calls CalcALL on the company, then settles the region code and fills
''' fixed chart parameters. It then loads the average and rank tables, and loads the position table
''' only once both KoushuCode and GyoushuCode have been set. The three cached DataTables, the
''' W04K08DATA array and the position lists are instance state that each later Calc call overwrites.
''' </summary>
Public Class KeisanY
    ''' <summary>
    ''' Every query in the class goes through this one DbControl: the two KOSHUMASTER lookups and
    ''' the three Cache methods.
    ''' </summary>
    Protected controler As New DbControl

    ''' <summary>
    ''' One chart entry per index. SetParameter fills Ave, Max, Min, isUp and Suw, and CacheHeikin
    ''' later overwrites Ave for indices 1 to 8. No code here writes the other fields.
    ''' </summary>
    Structure W04K08CHARTData
        Dim Hcx, Hcy, Scx, Scy, Hdx, Hdy, Suc, Suw As Double
        Dim Max, Min, Ave As Double
        Dim Msy1, Msy2, Msy3 As String
        Dim isUp As Boolean
    End Structure

    ''' <summary>
    ''' Fixed limits for one index. SetParameter copies only nMin, nMax, nAve and isUp into chart
    ''' data, and ReadParameter sets nPoint, nSuchi and nWait to 0 for every index.
    ''' </summary>
    Structure tYParams
        Dim nPoint As Double
        Dim nKiyodo As Double
        Dim nSuchi As Double
        Dim isUp As Boolean
        Dim nMin As Double
        Dim nMax As Double
        Dim nWait As Double
        Dim nAve As Double
    End Structure


    Private _Comp As KeisanHoujin
    ''' <summary>
    ''' The setter casts to KeisanHoujin, so assigning another type throws InvalidCastException.
    ''' When the company is already calculated, the region code is taken from the first ShinsaCache
    ''' row and passed through ZeroUme with width 2. A missing code reads as 0 through the ToInt64
    ''' default.
    ''' </summary>
    Public Property Comp() As Object
        Get
            Return _Comp
        End Get
        Set(ByVal value As Object)
            _Comp = CType(value, KeisanHoujin)
            If _Comp.WasCalc Then
                Me._TodofukenCode = StringTools.ZeroUme( _
                DbTools.ToInt64(_Comp.ShinsaCache.Rows(0).Item("DaijinChijiCode"), 0), 2)
            End If
        End Set
    End Property

    Protected _TodofukenCode As String = "0"
    Public Property TodofukenCode() As String
        Get
            Return _TodofukenCode
        End Get
        Set(ByVal value As String) '2009.10.15追加
            _TodofukenCode = StringTools.ZeroUme(value, 2)
        End Set
    End Property

    ''' <summary>
    ''' -1 marks the code as unset. Calc only builds the position cache once both this field and
    ''' _GyoushuCode are above -1.
    ''' </summary>
    Private _KoushuCode As Integer = -1
    ''' <summary>
    ''' Setting this also sets _GyoushuCode from KOSHUMASTER, so one assignment fills both fields.
    ''' When no row matches, the lookup returns "" and the field takes the ToInt64 default of 0.
    ''' </summary>
    Public WriteOnly Property KoushuCode() As Integer
        Set(ByVal value As Integer)
            Me._KoushuCode = value
            Me._GyoushuCode = DbTools.ToInt64(Me.GetGyoshuCode(StringTools.ZeroUme _
            (Me._KoushuCode, 2)), 0)
        End Set
    End Property

    Private _GyoushuCode As Integer = -1
    ''' <summary>
    ''' This is the reverse of KoushuCode. The value is zero-filled to width 3 for the lookup
    ''' instead of 2, and it sets _KoushuCode from the matching KOSHUMASTER row.
    ''' </summary>
    Public WriteOnly Property GyoushuCode() As Integer
        Set(ByVal value As Integer)
            Me._GyoushuCode = value
            Me._KoushuCode = DbTools.ToInt64(Me.GetKoushuCode(StringTools.ZeroUme _
            (Me._GyoushuCode, 3)), 0)
        End Set
    End Property
    '工種コード "201" のゼロがなくなったので、文字にしてデータベースを検索するときのゼウヶブされて長さ３にする必要がある
    Protected Function GetGyoshuCode(ByVal code As String) As String
        Dim result As String = ""
        ' The code goes into the SQL through ToQuotedString, so it is compared as quoted text and
        ' must keep its leading zeros. The result stays "" when no row matches.
        Dim Sql As String = String.Format( _
        " SELECT GYOSHUCODE AS コード FROM KOSHUMASTER WHERE KOSHUCODE = {0} ", DbTools.ToQuotedString(code, True, True))
        Try
            Dim dr As DataRow
            ' When several rows match, the last row read wins. Query errors are passed on to the
            ' caller.
            For Each dr In controler.SelectSQLRows(Sql)
                result = DbTools.ToString(dr("コード"), "")
            Next
        Catch ex As Exception
            Throw
        End Try
        Return result
    End Function

    '工種コード のゼロがなくなったので、文字にしてデータベースを検索するときのゼウヶブされて長さ2.3にする必要がある
    Protected Function GetKoushuCode(ByVal code As String) As String


        ' This mirrors GetGyoshuCode in the other direction, looking up KOSHUCODE by GYOSHUCODE.
        ' With no match it returns "", and with several matches the last row read wins.
        Dim result As String = ""
        Dim Sql As String = String.Format( _
                " SELECT KOSHUCODE AS コード FROM KOSHUMASTER WHERE GYOSHUCODE = {0} ", DbTools.ToQuotedString(code, True, True))
        Try
            Dim dr As DataRow
            For Each dr In controler.SelectSQLRows(Sql)
                result = DbTools.ToString(dr("コード"), "")
            Next
        Catch ex As Exception
            Throw
        End Try
        Return result

    End Function


    ''' <summary>
    ''' The upper bound 8 gives nine elements, indexed like YList. YChartParams returns this same
    ''' array, so callers see later writes and can change its elements.
    ''' </summary>
    Private W04K08DATA(8) As W04K08CHARTData
    Public ReadOnly Property YChartParams() As W04K08CHARTData()
        Get
            Return W04K08DATA
        End Get
    End Property

    Private _Keieijoukyou As tYParams
    ''' <summary>
    ''' tYParams is a structure, so this getter and every other parameter getter hands out a copy,
    ''' and changes by a caller never reach the stored field.
    ''' </summary>
    Public ReadOnly Property Keieijoukyou() As tYParams
        Get
            Return _Keieijoukyou
        End Get
    End Property

    ''' <summary>
    ''' YParam and Y1Param to Y8Param return the same fields as the named properties, in the index
    ''' order that ReadParameter uses for W04K08DATA.
    ''' </summary>
    Public ReadOnly Property YParam() As tYParams
        Get
            Return _Keieijoukyou
        End Get
    End Property

    Private _JunShiharaiRisokuhiritsu As tYParams
    Public ReadOnly Property JunShiharaiRisokuhiritsu() As tYParams
        Get
            Return _JunShiharaiRisokuhiritsu
        End Get
    End Property
    Public ReadOnly Property Y1Param() As tYParams
        Get
            Return _JunShiharaiRisokuhiritsu
        End Get
    End Property

    Private _FusaikaitenKikan As tYParams
    Public ReadOnly Property FusaikaitenKikan() As tYParams
        Get
            Return _FusaikaitenKikan
        End Get
    End Property

    Public ReadOnly Property Y2Param() As tYParams
        Get
            Return _FusaikaitenKikan
        End Get
    End Property

    Private _SoushihonUriageSouriekiritsu As tYParams
    Public ReadOnly Property SoushihonUriageSouriekiritsu() As tYParams
        Get
            Return _SoushihonUriageSouriekiritsu
        End Get
    End Property
    Public ReadOnly Property Y3Param() As tYParams
        Get
            Return _SoushihonUriageSouriekiritsu
        End Get
    End Property

    Private _UriagedakaKeijoriekiritsu As tYParams
    Public ReadOnly Property UriagedakaKeijoriekiritsu() As tYParams
        Get
            Return _UriagedakaKeijoriekiritsu
        End Get
    End Property
    Public ReadOnly Property Y4Param() As tYParams
        Get
            Return _UriagedakaKeijoriekiritsu
        End Get
    End Property

    Private _JikoShihontaiKoteishisanhiritsu As tYParams
    Public ReadOnly Property JikoShihontaiKoteishisanhiritsu() As tYParams
        Get
            Return _JikoShihontaiKoteishisanhiritsu
        End Get
    End Property
    Public ReadOnly Property Y5Param() As tYParams
        Get
            Return _JikoShihontaiKoteishisanhiritsu
        End Get
    End Property

    Private _JikoShihonhiritsu As tYParams
    Public ReadOnly Property JikoShihonhiritsu() As tYParams
        Get
            Return _JikoShihonhiritsu
        End Get
    End Property
    Public ReadOnly Property Y6Param() As tYParams
        Get
            Return _JikoShihonhiritsu
        End Get
    End Property

    Private _EigyoCacheFlow As tYParams
    Public ReadOnly Property EigyoCacheFlow() As tYParams
        Get
            Return _EigyoCacheFlow
        End Get
    End Property
    Public ReadOnly Property Y7Param() As tYParams
        Get
            Return _EigyoCacheFlow
        End Get
    End Property

    Private _Riekijoyokin As tYParams
    Public ReadOnly Property Riekijoyokin() As tYParams
        Get
            Return _Riekijoyokin
        End Get
    End Property

    Public ReadOnly Property Y8Param() As tYParams
        Get
            Return _Riekijoyokin
        End Get
    End Property


#Region " 参照用プロパティ "

    Public ReadOnly Property TodofukenName() As String
        Get
            ' This reads DaijinChijiCode from the first ShinsaCache row, not _TodofukenCode, with
            ' a default of -1. A code of 0, or one that cannot be read, yields "全国" without
            ' calling GetTodofukenName.
            Dim daijinchijicode As Int64 = DbTools.ToInt64( _
            Me._Comp.ShinsaCache.Rows(0).Item("DaijinChijiCode"), -1)
            Dim result As String = "全国"
            If daijinchijicode > 0 Then
                result = Me._Comp.GetTodofukenName( _
                StringTools.ZeroUme(daijinchijicode, 2))
            End If
            Return result
        End Get
    End Property

    Public ReadOnly Property KibobetsuString() As String
        Get
            Return Me.GetKibobetsuString
        End Get
    End Property

    ''' <summary>
    ''' Codes 1 to 4 get their own label, and any other code, including 5, falls to the last label.
    ''' </summary>
    Protected Function GetKibobetsuString() As String
        Dim result As String
        Select Case Me.GetKibobetsuCode
            Case 1
                result = "５千万円未満"
            Case 2
                result = "５千万円以上、１億円未満"
            Case 3
                result = "１億円以上、５億円未満"
            Case 4
                result = "５億円以上、５０億円未満"
            Case Else
                result = "５０億円以上"
        End Select
        Return result
    End Function

    Public Function GetKibobetsuCode() As Integer
        ' Comp is typed Object, so Uriagedaka is bound at run time. The amount is multiplied by
        ' 1000 before being compared with the band limits.
        Dim uriagedaka As Double = Me.Comp.Uriagedaka
        uriagedaka *= 1000
        Dim result As Integer
        ' Each limit is an exclusive upper bound. For example, Uriagedaka 80,000 becomes
        ' 80,000,000, which is not below 5*10^7 but is below 10^8, giving code 2. Exactly 50,000
        ' becomes 5*10^7 and also lands in code 2. CacheHeikin sends this code as KBNCOD.
        Select Case uriagedaka
            Case Is < 5 * 10 ^ 7
                result = 1
            Case Is < 1 * 10 ^ 8
                result = 2
            Case Is < 5 * 10 ^ 8
                result = 3
            Case Is < 5 * 10 ^ 9
                result = 4
            Case Else
                result = 5
        End Select
        Return result

    End Function

#Region " 偏差値 "

    ''' <summary>
    ''' This stays Nothing until CacheHeikin runs, so every HeikinY property throws before Calc. It
    ''' also throws if the query returned no rows, because the properties read Rows(0).
    ''' </summary>
    Private _HeikinCache As DataTable
    Public ReadOnly Property HeikinCache() As DataTable
        Get
            Return Me._HeikinCache
        End Get
    End Property

    Public ReadOnly Property HeikinYList() As List(Of Double)
        Get
            ' Position 0 is a fixed 0 rather than an overall average, so list index i lines up
            ' with HeikinYi for i from 1 to 8.
            Dim result As New List(Of Double)
            result.Add(0)
            result.Add(Me.HeikinY1)
            result.Add(Me.HeikinY2)
            result.Add(Me.HeikinY3)
            result.Add(Me.HeikinY4)
            result.Add(Me.HeikinY5)
            result.Add(Me.HeikinY6)
            result.Add(Me.HeikinY7)
            result.Add(Me.HeikinY8)
            Return result
        End Get
    End Property

    Public ReadOnly Property HeikinY1() As Double
        Get
            ' Each HeikinY property reads column Kjk080n of the first row, where n is its index,
            ' and uses 0 as the conversion default.
            Return DbTools.ToDouble(HeikinCache.Rows(0).Item("Kjk0801"), 0)
        End Get
    End Property

    Public ReadOnly Property HeikinY2() As Double
        Get
            Return DbTools.ToDouble(Me.HeikinCache.Rows(0).Item("Kjk0802"), 0)
        End Get
    End Property

    Public ReadOnly Property HeikinY3() As Double
        Get
            Return DbTools.ToDouble(Me.HeikinCache.Rows(0).Item("Kjk0803"), 0)
        End Get
    End Property

    Public ReadOnly Property HeikinY4() As Double
        Get
            Return DbTools.ToDouble(Me.HeikinCache.Rows(0).Item("Kjk0804"), 0)
        End Get
    End Property

    Public ReadOnly Property HeikinY5() As Double
        Get
            Return DbTools.ToDouble(Me.HeikinCache.Rows(0).Item("Kjk0805"), 0)
        End Get
    End Property

    Public ReadOnly Property HeikinY6() As Double
        Get
            Return DbTools.ToDouble(Me.HeikinCache.Rows(0).Item("Kjk0806"), 0)
        End Get
    End Property

    Public ReadOnly Property HeikinY7() As Double
        Get
            Return DbTools.ToDouble(Me.HeikinCache.Rows(0).Item("Kjk0807"), 0)
        End Get
    End Property

    Public ReadOnly Property HeikinY8() As Double
        Get
            Return DbTools.ToDouble(Me.HeikinCache.Rows(0).Item("Kjk0808"), 0)
        End Get
    End Property

#End Region


#Region " １０段階評価 "

    ''' <summary>
    ''' CacheLank fills this with every rank row for the region. The Juni and MaxY properties query
    ''' it through DataTable.Compute, so they also fail before Calc.
    ''' </summary>
    Private _LankCache As DataTable
    Public ReadOnly Property LankCache() As DataTable
        Get
            Return Me._LankCache
        End Get
    End Property


    Public ReadOnly Property Lank10StageYList() As List(Of Long)
        Get
            ' Unlike HeikinYList, index 0 here holds a real value, the grade for the overall Y.
            Dim result As New List(Of Long)
            result.Add(Me.Lank10StageY)
            result.Add(Me.Lank10StageY1)
            result.Add(Me.Lank10StageY2)
            result.Add(Me.Lank10StageY3)
            result.Add(Me.Lank10StageY4)
            result.Add(Me.Lank10StageY5)
            result.Add(Me.Lank10StageY6)
            result.Add(Me.Lank10StageY7)
            result.Add(Me.Lank10StageY8)
            Return result
        End Get
    End Property

    Public ReadOnly Property Lank10StageY() As Long
        Get
            Return Me.GetLank10Stage(0)
        End Get
    End Property
    Public ReadOnly Property Lank10StageY1() As Long
        Get
            Return Me.GetLank10Stage(1)
        End Get
    End Property
    Public ReadOnly Property Lank10StageY2() As Long
        Get
            Return Me.GetLank10Stage(2)
        End Get
    End Property
    Public ReadOnly Property Lank10StageY3() As Long
        Get
            Return Me.GetLank10Stage(3)
        End Get
    End Property
    Public ReadOnly Property Lank10StageY4() As Long
        Get
            Return Me.GetLank10Stage(4)
        End Get
    End Property
    Public ReadOnly Property Lank10StageY5() As Long
        Get
            Return Me.GetLank10Stage(5)
        End Get
    End Property
    Public ReadOnly Property Lank10StageY6() As Long
        Get
            Return Me.GetLank10Stage(6)
        End Get
    End Property
    Public ReadOnly Property Lank10StageY7() As Long
        Get
            Return Me.GetLank10Stage(7)
        End Get
    End Property
    Public ReadOnly Property Lank10StageY8() As Long
        Get
            Return Me.GetLank10Stage(8)
        End Get
    End Property

    ''' <summary>
    ''' Each call builds the full JuniYList and MaxYList, so a single grade runs eighteen Compute
    ''' queries.
    ''' </summary>
    Protected Function GetLank10Stage(ByVal n As Integer) As Integer
        '「101 - 順位」を「小数点以下切り捨て」
        Dim result As Integer = CInt(Me.JuniYList(n))
        result = 101 - result
        ' The integer result divided by 10 is truncated by Fix. Rank 1 gives 100/10 = 10, rank 37
        ' gives 64/10 = 6.4, so 6, and rank 95 gives 0.6, so 0, which the next line raises to 1. A
        ' rank of 0 from an unmatched filter gives 101/10 = 10.1, so 10.
        result = CInt(Fix(result / 10))
        If result < 1 Then result = 1
        Dim yy As Double = Me._Comp.YList(n)
        ' Values are compared as text rounded to three decimals, so 5.0996 and 5.1004 both print
        ' "5.100" and count as equal to the maximum. Such a tie gives grade 10 whatever the rank
        ' was.
        If yy.ToString("#,##0.000") = Me.MaxYList(n).ToString("#,##0.000") Then
            result = 10
        End If
        Return result
    End Function

#End Region

#Region " 順位 "

    Public ReadOnly Property JuniYList() As List(Of Long)
        Get
            ' Every entry is recomputed from _LankCache on each read, and index 0 is the overall
            ' Y.
            Dim result As New List(Of Long)
            result.Add(Me.JuniY)
            result.Add(Me.JuniY1)
            result.Add(Me.JuniY2)
            result.Add(Me.JuniY3)
            result.Add(Me.JuniY4)
            result.Add(Me.JuniY5)
            result.Add(Me.JuniY6)
            result.Add(Me.JuniY7)
            result.Add(Me.JuniY8)
            Return result
        End Get
    End Property

    Public ReadOnly Property JuniY() As Long
        Get
            Dim result As Long = 0
            ' The rank is the largest JUNI among rows whose KjkYHen is at or above Y. With
            ' thresholds 1000, 950 and 900 at ranks 1 to 3, a Y of 920 matches ranks 1 and 2 and
            ' gets rank 2. A Y above every threshold matches no row, so the result falls back to
            ' the default 0.
            result = DbTools.ToInt64(Me._LankCache.Compute("MAX(JUNI)", "KjkYHen >= " & Me.Comp.Y), 0)

            ' A Y that prints the same as the rank-1 maximum at three decimals is forced to rank
            ' 1, whatever the filter returned.
            Dim yy As Double = Me._Comp.YList(0)
            If yy.ToString("#,##0.000") = Me.MaxYList(0).ToString("#,##0.000") Then
                result = 1
            End If

            Return result
        End Get
    End Property

    Public ReadOnly Property JuniY1() As Long
        Get
            Dim result As Long = 0
            ' For Y1, and for Y2 below, rows count when their value is at or below the company's.
            ' These are the two indices that ReadParameter marks isUp False.
            result = DbTools.ToInt64(Me._LankCache.Compute("MAX(JUNI)", "Kjk0801 <= " & Me.Comp.Y1), 0)

            Dim yy As Double = Me._Comp.YList(1)
            If yy.ToString("#,##0.000") = Me.MaxYList(1).ToString("#,##0.000") Then
                result = 1
            End If

            Return result
        End Get
    End Property
    Public ReadOnly Property JuniY2() As Long
        Get
            Dim result As Long = 0
            result = DbTools.ToInt64(Me._LankCache.Compute("MAX(JUNI)", "Kjk0802 <= " & Me.Comp.Y2), 0)

            Dim yy As Double = Me._Comp.YList(2)
            If yy.ToString("#,##0.000") = Me.MaxYList(2).ToString("#,##0.000") Then
                result = 1
            End If


            Return result
        End Get
    End Property
    Public ReadOnly Property JuniY3() As Long
        Get
            Dim result As Long = 0
            ' From Y3 to Y8, rows count when their value is at or above the company's, as for the
            ' overall Y.
            result = DbTools.ToInt64(Me._LankCache.Compute("MAX(JUNI)", "Kjk0803 >= " & Me.Comp.Y3), 0)

            Dim yy As Double = Me._Comp.YList(3)
            If yy.ToString("#,##0.000") = Me.MaxYList(3).ToString("#,##0.000") Then
                result = 1
            End If

            Return result
        End Get
    End Property
    Public ReadOnly Property JuniY4() As Long
        Get
            Dim result As Long = 0
            result = DbTools.ToInt64(Me._LankCache.Compute("MAX(JUNI)", "Kjk0804 >= " & Me.Comp.Y4), 0)

            Dim yy As Double = Me._Comp.YList(4)
            If yy.ToString("#,##0.000") = Me.MaxYList(4).ToString("#,##0.000") Then
                result = 1
            End If


            Return result
        End Get
    End Property
    Public ReadOnly Property JuniY5() As Long
        Get
            Dim result As Long = 0
            result = DbTools.ToInt64(Me._LankCache.Compute("MAX(JUNI)", "Kjk0805 >= " & Me.Comp.Y5), 0)

            Dim yy As Double = Me._Comp.YList(5)
            If yy.ToString("#,##0.000") = Me.MaxYList(5).ToString("#,##0.000") Then
                result = 1
            End If

            Return result
        End Get
    End Property
    Public ReadOnly Property JuniY6() As Long
        Get
            Dim result As Long = 0
            result = DbTools.ToInt64(Me._LankCache.Compute("MAX(JUNI)", "Kjk0806 >= " & Me.Comp.Y6), 0)

            Dim yy As Double = Me._Comp.YList(6)
            If yy.ToString("#,##0.000") = Me.MaxYList(6).ToString("#,##0.000") Then
                result = 1
            End If


            Return result
        End Get
    End Property
    Public ReadOnly Property JuniY7() As Long
        Get
            Dim result As Long = 0
            result = DbTools.ToInt64(Me._LankCache.Compute("MAX(JUNI)", "Kjk0807 >= " & Me.Comp.Y7), 0)

            Dim yy As Double = Me._Comp.YList(7)
            If yy.ToString("#,##0.000") = Me.MaxYList(7).ToString("#,##0.000") Then
                result = 1
            End If

            Return result
        End Get
    End Property
    Public ReadOnly Property JuniY8() As Long
        Get
            Dim result As Long = 0
            result = DbTools.ToInt64(Me._LankCache.Compute("MAX(JUNI)", "Kjk0808 >= " & Me.Comp.Y8), 0)

            Dim yy As Double = Me._Comp.YList(8)
            If yy.ToString("#,##0.000") = Me.MaxYList(8).ToString("#,##0.000") Then
                result = 1
            End If

            Return result
        End Get
    End Property

#End Region

#Region " 最大Y値 "

    ''' <summary>
    ''' MaxYList is indexed like YList and feeds the tie checks in GetLank10Stage and the Juni
    ''' properties.
    ''' </summary>
    Public ReadOnly Property MaxYList() As List(Of Double)
        Get
            Dim result As New List(Of Double)
            result.Add(Me.MaxY)
            result.Add(Me.MaxY1)
            result.Add(Me.MaxY2)
            result.Add(Me.MaxY3)
            result.Add(Me.MaxY4)
            result.Add(Me.MaxY5)
            result.Add(Me.MaxY6)
            result.Add(Me.MaxY7)
            result.Add(Me.MaxY8)
            Return result
        End Get
    End Property

    Public ReadOnly Property MaxY() As Double
        Get
            ' This takes the highest value among rows with JUNI = 1. The result is 0 when the
            ' region has no rank-1 row, and the same MAX is used even for the isUp False indices 1
            ' and 2.
            Return DbTools.ToDouble(Me._LankCache.Compute("MAX(KjkYHen)", _
            "JUNI = 1"), 0)
        End Get
    End Property
    Public ReadOnly Property MaxY1() As Double
        Get
            Return DbTools.ToDouble(Me._LankCache.Compute("MAX(Kjk0801)", _
            "JUNI = 1"), 0)
        End Get
    End Property
    Public ReadOnly Property MaxY2() As Double
        Get
            Return DbTools.ToDouble(Me._LankCache.Compute("MAX(Kjk0802)", _
            "JUNI = 1"), 0)
        End Get
    End Property
    Public ReadOnly Property MaxY3() As Double
        Get
            Return DbTools.ToDouble(Me._LankCache.Compute("MAX(Kjk0803)", _
            "JUNI = 1"), 0)
        End Get
    End Property
    Public ReadOnly Property MaxY4() As Double
        Get
            Return DbTools.ToDouble(Me._LankCache.Compute("MAX(Kjk0804)", _
            "JUNI = 1"), 0)
        End Get
    End Property
    Public ReadOnly Property MaxY5() As Double
        Get
            Return DbTools.ToDouble(Me._LankCache.Compute("MAX(Kjk0805)", _
            "JUNI = 1"), 0)
        End Get
    End Property
    Public ReadOnly Property MaxY6() As Double
        Get
            Return DbTools.ToDouble(Me._LankCache.Compute("MAX(Kjk0806)", _
            "JUNI = 1"), 0)
        End Get
    End Property
    Public ReadOnly Property MaxY7() As Double
        Get
            Return DbTools.ToDouble(Me._LankCache.Compute("MAX(Kjk0807)", _
            "JUNI = 1"), 0)
        End Get
    End Property
    Public ReadOnly Property MaxY8() As Double
        Get
            Return DbTools.ToDouble(Me._LankCache.Compute("MAX(Kjk0808)", _
            "JUNI = 1"), 0)
        End Get
    End Property

#End Region


#Region " ポジションデータ "

    ''' <summary>
    ''' The position cache is filled only when Calc sees both codes set. Before that it is Nothing
    ''' and the position lists are empty.
    ''' </summary>
    Private _PositionCache As DataTable
    Public ReadOnly Property PositionCache() As DataTable
        Get
            Return Me._PositionCache
        End Get
    End Property

    ''' <summary>
    ''' Each position list holds one entry per row of _PositionCache in row order, so equal indexes
    ''' across the seven lists describe the same peer.
    ''' </summary>
    Private _lstPositionP As New List(Of Double)
    Public ReadOnly Property lstPositionP() As List(Of Double)
        Get
            Return Me._lstPositionP
        End Get
    End Property

    Public ReadOnly Property MinPositionP() As Double
        Get
            ' A copy is sorted so the stored list keeps its row alignment. An empty list makes
            ' lst(0) throw ArgumentOutOfRangeException, as happens before CachePosition or when
            ' the query returns nothing.
            Dim lst As New List(Of Double)
            lst.AddRange(_lstPositionP)
            lst.Sort()
            Return lst(0)
        End Get
    End Property

    Public ReadOnly Property MaxPositionP() As Double
        Get
            ' The largest value is the last element after an ascending sort. An empty list gives
            ' index -1 and throws ArgumentOutOfRangeException, as do all the other Max properties.
            Dim lst As New List(Of Double)
            lst.AddRange(_lstPositionP)
            lst.Sort()
            Return lst(lst.Count - 1)
        End Get
    End Property

    Private _lstPositionX1 As New List(Of Double)
    Public ReadOnly Property lstPositionX1() As List(Of Double)
        Get
            Return Me._lstPositionX1
        End Get
    End Property

    Public ReadOnly Property MinPositionX1() As Double
        Get
            Dim lst As New List(Of Double)
            lst.AddRange(_lstPositionX1)
            lst.Sort()
            Return lst(0)
        End Get
    End Property

    Public ReadOnly Property MaxPositionX1() As Double
        Get
            Dim lst As New List(Of Double)
            lst.AddRange(_lstPositionX1)
            lst.Sort()
            Return lst(lst.Count - 1)
        End Get
    End Property

    Private _lstPositionX2 As New List(Of Double)
    Public ReadOnly Property lstPositionX2() As List(Of Double)
        Get
            Return Me._lstPositionX2
        End Get
    End Property

    Public ReadOnly Property MinPositionX2() As Double
        Get
            Dim lst As New List(Of Double)
            lst.AddRange(_lstPositionX2)
            lst.Sort()
            Return lst(0)
        End Get
    End Property

    Public ReadOnly Property MaxPositionX2() As Double
        Get
            Dim lst As New List(Of Double)
            lst.AddRange(_lstPositionX2)
            lst.Sort()
            Return lst(lst.Count - 1)
        End Get
    End Property

    Private _lstPositionY As New List(Of Double)
    Public ReadOnly Property lstPositionY() As List(Of Double)
        Get
            Return Me._lstPositionY
        End Get
    End Property

    Public ReadOnly Property MinPositionY() As Double
        Get
            Dim lst As New List(Of Double)
            lst.AddRange(_lstPositionY)
            lst.Sort()
            Return lst(0)
        End Get
    End Property

    Public ReadOnly Property MaxPositionY() As Double
        Get
            Dim lst As New List(Of Double)
            lst.AddRange(_lstPositionY)
            lst.Sort()
            Return lst(lst.Count - 1)
        End Get
    End Property


    Private _lstPositionZ As New List(Of Double)
    Public ReadOnly Property lstPositionZ() As List(Of Double)
        Get
            Return Me._lstPositionZ
        End Get
    End Property

    Public ReadOnly Property MinPositionZ() As Double
        Get
            Dim lst As New List(Of Double)
            lst.AddRange(_lstPositionY) '2009.10.32Z→Yに変更
            lst.Sort()
            Return lst(0)
        End Get
    End Property

    Public ReadOnly Property MaxPositionZ() As Double
        Get
            Dim lst As New List(Of Double)
            lst.AddRange(_lstPositionZ)
            lst.Sort()
            Return lst(lst.Count - 1)
        End Get
    End Property


    Private _lstPositionW As New List(Of Double)
    Public ReadOnly Property lstPositionW() As List(Of Double)
        Get
            Return Me._lstPositionW
        End Get
    End Property

    Public ReadOnly Property MinPositionW() As Double
        Get
            Dim lst As New List(Of Double)
            lst.AddRange(_lstPositionW)
            lst.Sort()
            Return lst(0)
        End Get
    End Property

    Public ReadOnly Property MaxPositionW() As Double
        Get
            Dim lst As New List(Of Double)
            lst.AddRange(_lstPositionW)
            lst.Sort()
            Return lst(lst.Count - 1)
        End Get
    End Property
    ''' <summary>
    ''' Values come from the KsbKkd column, which the query has already divided by 10000, so a
    ''' stored 2,500,000 appears here as 250.
    ''' </summary>
    Private _lstPositionKankodaka As New List(Of Double)
    Public ReadOnly Property lstPositionKankodaka() As List(Of Double)
        Get
            Return Me._lstPositionKankodaka
        End Get
    End Property

    Public ReadOnly Property MinPositionKankodaka() As Double
        Get
            Dim lst As New List(Of Double)
            lst.AddRange(_lstPositionKankodaka)
            lst.Sort()
            Return lst(0)
        End Get
    End Property

    Public ReadOnly Property MaxPositionKankodaka() As Double
        Get
            Dim lst As New List(Of Double)
            lst.AddRange(_lstPositionKankodaka)
            lst.Sort()
            Return lst(lst.Count - 1)
        End Get
    End Property
#End Region

#End Region

#Region " Public メソッド "

    Public Sub Calc()
        ' CalcALL must come first because the region fallback reads ShinsaCache, and the rank and
        ' grade properties read YList and the Y values that it produces.
        Me._Comp.CalcALL()

        ' Or evaluates both operands. An empty or "0" code is replaced by the company's own region
        ' code.
        If _TodofukenCode.Length = 0 Or _TodofukenCode = "0" Then
            _TodofukenCode = StringTools.ZeroUme( _
                  DbTools.ToInt64(Me._Comp.ShinsaCache.Rows(0).Item("DaijinChijiCode"), 0), 2)
            If _TodofukenCode.Length = 0 Then _TodofukenCode = "00"

        End If

        ' ReadParameter has to run before CacheHeikin because SetParameter resets Ave. Running it
        ' afterwards would erase the table averages for indices 1 to 8 and leave only the fixed
        ' nAve values.
        ReadParameter()

        Call CacheHeikin()
        Call CacheLank()

        ' Both codes start at -1, so the position cache is built only after KoushuCode or
        ' GyoushuCode has been assigned. Setting either property is enough, since each sets the
        ' other as well.
        If _GyoushuCode > -1 And _KoushuCode > -1 Then
            Call CachePosition()
        End If

    End Sub

#End Region

#Region " Private メソッド "


    Private Sub CacheHeikin()
        ' The averages row is chosen by numeric region code and by the revenue band from
        ' GetKibobetsuCode, so the same region can give different averages for companies of
        ' different size.
        Dim Sql As String = "SELECT * FROM tblKjkHeikin WHERE CKUCOD = " & DbTools.ToInt64(_TodofukenCode, 0) & _
        " AND KBNCOD = " & Me.GetKibobetsuCode()
        Me._HeikinCache = controler.SelectSQLtoPositioning(Sql).Tables(0)

        Dim i As Integer
        ' Names are built as "Kjk080" plus i, which covers Kjk0801 to Kjk0808. Index 0 keeps the
        ' nAve of 0 set by ReadParameter, and a missing first row makes Rows(0) throw.
        For i = 1 To 8
            W04K08DATA(i).Ave = DbTools.ToDouble(HeikinCache.Rows(0)("Kjk080" & CStr(i)), 0)
        Next i
    End Sub

    Private Sub CacheLank()
        ' Unlike CacheHeikin, this filters only by region and not by revenue band.
        Dim Sql As String = "SELECT * FROM TBLKJKJUNI WHERE CKUCOD = " & _
        DbTools.ToInt64(_TodofukenCode, 0)
        Me._LankCache = controler.SelectSQLtoPositioning(Sql).Tables(0)
    End Sub

    Private Sub CachePosition()

        ' The SELECT returns KsbKkd divided by 10000, but the WHERE clauses below compare the
        ' stored KsbKkd against five times X1KankoudakaHeikin for the derived code.
        Dim Sql1 As String = " SELECT (KsbKkd / 10000) AS KsbKkd, SgoHtn, KkdHtn, JssHtn, KjkHtn, GjsHtn, SskHtn FROM tblPosData"
        ' With Option Strict off, the string code is compared as a number, so both "0" and "00"
        ' take the branch without a CkuCod filter. KosCod is matched against ten times the code,
        ' for example 23 becomes 230.
        If _TodofukenCode = 0 Then
            Sql1 &= " WHERE KosCod = " & _KoushuCode * 10 & " and KsbKkd <= " & Comp.X1KankoudakaHeikin(_GyoushuCode) * 5
        Else
            Sql1 &= " WHERE KosCod = " & _KoushuCode * 10 & " and KsbKkd <= " & Comp.X1KankoudakaHeikin(_GyoushuCode) * 5 & " and CkuCod = " & DbTools.ToInt64(_TodofukenCode, 0)
        End If

        Me._PositionCache = controler.SelectSQLtoPositioning(Sql1).Tables(0)
        Dim dtrow1 As DataRow
        ' The lists are cleared first, so each Calc that reaches CachePosition holds only its
        ' own rows. All seven lists stay the same length and
        ' index-aligned per peer.
        Me._lstPositionP.Clear()
        Me._lstPositionX1.Clear()
        Me._lstPositionX2.Clear()
        Me._lstPositionY.Clear()
        Me._lstPositionZ.Clear()
        Me._lstPositionW.Clear()
        Me._lstPositionKankodaka.Clear()
        For Each dtrow1 In Me._PositionCache.Rows

            Me._lstPositionP.Add(DbTools.ToInt64(dtrow1.Item("SgoHtn"), 0))
            Me._lstPositionX1.Add(DbTools.ToInt64(dtrow1.Item("KkdHtn"), 0))
            Me._lstPositionX2.Add(DbTools.ToInt64(dtrow1.Item("JssHtn"), 0))
            Me._lstPositionY.Add(DbTools.ToInt64(dtrow1.Item("KjkHtn"), 0))
            Me._lstPositionZ.Add(DbTools.ToInt64(dtrow1.Item("GjsHtn"), 0))
            Me._lstPositionW.Add(DbTools.ToInt64(dtrow1.Item("SskHtn"), 0))
            _lstPositionKankodaka.Add(DbTools.ToInt64(dtrow1.Item("KsbKkd"), 0))


        Next

    End Sub

    ''' <summary>
    ''' C is ByRef, so the array element passed by ReadParameter is changed in place. Suw takes Max
    ''' when isUp is set and Min otherwise, for example 63.6 for index 3 and 0.9 for index 2.
    ''' </summary>
    Private Sub SetParameter(ByRef C As W04K08CHARTData, ByVal T As tYParams)
        C.Ave = T.nAve
        C.Max = T.nMax
        C.Min = T.nMin
        C.isUp = T.isUp
        If C.isUp Then
            C.Suw = C.Max
        Else
            C.Suw = C.Min
        End If
    End Sub

    ''' <summary>
    ''' The constants are written again on every call, so each Calc starts its chart array from the
    ''' same fixed limits whatever earlier runs left in it.
    ''' </summary>
    Protected Sub ReadParameter()

        With _Keieijoukyou
            .nPoint = 0
            .nKiyodo = 100
            .nSuchi = 0
            .isUp = True
            .nMin = 0
            .nMax = 1046
            .nWait = 0
            .nAve = 0
        End With

        With _JunShiharaiRisokuhiritsu
            .nPoint = 0
            .nKiyodo = 29.9
            .nSuchi = 0
            .isUp = False
            .nMin = -0.3
            .nMax = 5.1
            .nWait = 0
            .nAve = 0.698
        End With

        With _FusaikaitenKikan
            .nPoint = 0
            .nKiyodo = 11.4
            .nSuchi = 0
            .isUp = False
            .nMin = 0.9
            .nMax = 18
            .nWait = 0
            .nAve = 6.09
        End With

        With _SoushihonUriageSouriekiritsu
            .nPoint = 0
            .nKiyodo = 21.4
            .nSuchi = 0
            .isUp = True
            .nMin = 6.5
            .nMax = 63.6
            .nWait = 0
            .nAve = 25.3
        End With

        With _UriagedakaKeijoriekiritsu
            .nPoint = 0
            .nKiyodo = 5.7
            .nSuchi = 0
            .isUp = True
            .nMin = -8.5
            .nMax = 5.1
            .nWait = 0
            .nAve = 0.436
        End With

        With _JikoShihontaiKoteishisanhiritsu
            .nPoint = 0
            .nKiyodo = 6.8
            .nSuchi = 0
            .isUp = True
            .nMin = -76.5
            .nMax = 350
            .nWait = 0
            .nAve = 121.2
        End With

        With _JikoShihonhiritsu
            .nPoint = 0
            .nKiyodo = 14.6
            .nSuchi = 0
            .isUp = True
            .nMin = -68.6
            .nMax = 68.5
            .nWait = 0
            .nAve = 27.6
        End With

        With _EigyoCacheFlow
            .nPoint = 0
            .nKiyodo = 5.7
            .nSuchi = 0
            .isUp = True
            .nMin = -10
            .nMax = 15
            .nWait = 0
            .nAve = 0.18
        End With

        With _Riekijoyokin
            .nPoint = 0
            .nKiyodo = 4.4
            .nSuchi = 0
            .isUp = True
            .nMin = -3
            .nMax = 100
            .nWait = 0
            .nAve = 1.34
        End With


        ' Each call writes one array element in the same index order as YList and the Y1Param to
        ' Y8Param properties. The getters return copies, which SetParameter only reads.
        SetParameter(W04K08DATA(0), Keieijoukyou)
        SetParameter(W04K08DATA(1), JunShiharaiRisokuhiritsu)
        SetParameter(W04K08DATA(2), FusaikaitenKikan)
        SetParameter(W04K08DATA(3), SoushihonUriageSouriekiritsu)
        SetParameter(W04K08DATA(4), UriagedakaKeijoriekiritsu)
        SetParameter(W04K08DATA(5), JikoShihontaiKoteishisanhiritsu)
        SetParameter(W04K08DATA(6), JikoShihonhiritsu)
        SetParameter(W04K08DATA(7), EigyoCacheFlow)
        SetParameter(W04K08DATA(8), Riekijoyokin)

    End Sub

#End Region


End Class
