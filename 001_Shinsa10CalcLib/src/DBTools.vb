' Turns database values that may be DBNull or Nothing into typed values or display strings,
' returning a default instead of throwing. Each converter first tests the value with objIsNull,
' then tries a VB conversion inside a Try that swallows failures, so null input and unconvertible
' input both give the default. The date helpers either format Gregorian dates or convert to and
' from Japanese era notation, using "ja-JP" with JapaneseCalendar; one cached culture serves the
' weekday formatter. The module also builds SQL literals from strings, lists the changed columns
' of a DataRow, and maps between 1-based numbers and arrays of RadioButtons.
Imports System.Data
Imports System.Collections.Specialized
Imports System.Windows.Forms

Public Module DbTools

#Region "オブジェクトチェック"

    ''' <summary>
    ''' dbobjectがDBNull.ValueかNothingの時に、Trueを返します。
    ''' </summary>
    ''' <param name="o">チェックしたいオブジェクト</param>
    Public Function objIsNull(ByVal o As Object) As Boolean
        ' Both checks are needed because TypeOf Nothing Is DBNull is False; Or evaluates both
        ' operands, which does no harm since neither can throw.
        Return TypeOf o Is DBNull Or o Is Nothing
    End Function

    ''' <summary>
    ''' dbobjectがDBNull.ValueかNothingの時に、Falseを返します。
    ''' </summary>
    ''' <param name="o">チェックしたいオブジェクト</param>
    Public Function objIsNotNull(ByVal o As Object) As Boolean
        Return Not objIsNull(o)
    End Function

#End Region

#Region "オブジェクト文字列化処理"

    ''' <summary>
    ''' Culture cache behind JapaneseCultureInfo; it stays Nothing until the first call.
    ''' </summary>
    Private ___JapaneseCultureInfo As Globalization.CultureInfo

    Private Function JapaneseCultureInfo() As Globalization.CultureInfo
        ' Built on first use and reused afterwards; the calendar is replaced so that this
        ' culture's DateTimeFormat follows the Japanese era calendar.
        If ___JapaneseCultureInfo Is Nothing Then
            ___JapaneseCultureInfo = New Globalization.CultureInfo("ja-JP")
            ___JapaneseCultureInfo.DateTimeFormat.Calendar = New Globalization.JapaneseCalendar
        End If
        Return ___JapaneseCultureInfo
    End Function

    ''' <summary>
    ''' DB上にNullがある可能性のあるデータの取得
    ''' </summary>
    ''' <param name="defaultValue">省略時はString.Empty</param>
    ''' <remarks>
    ''' DB上にNullがある可能性がある場合には、この関数を挟むことで
    ''' 例外が発生するのを防ぐことができます。
    ''' 例：culture_name = DbTools.ToString(dr("culture_name"))
    ''' </remarks>
    Public Function ToString(ByVal o As Object, Optional ByVal defaultValue As String = "") As String
        Dim ret As String = defaultValue
        If Not objIsNull(o) Then
            Try
                ' VB conversion turns numbers, dates and booleans into text (12 becomes "12"); an
                ' object type with no String conversion throws, and the catch leaves the default
                ' in place.
                ret = CType(o, String)
            Catch ex As Exception
                'NOP
            End Try
        End If
        Return ret
    End Function

    ''' <summary>
    ''' DB上にNullがある可能性のあるデータの取得
    ''' </summary>
    ''' <param name="defaultValue">省略時は-1</param>
    ''' <remarks>
    ''' DB上にNullがある可能性がある場合には、この関数を挟むことで
    ''' 例外が発生するのを防ぐことができます。
    ''' 例：tenpo_count = DbTools.ToInteger(dr("tenpo_count"))
    ''' </remarks>
    Public Function ToInteger(ByVal o As Object, _
        Optional ByVal defaultValue As Integer = -1) As Integer
        ' The default of -1 cannot be told apart from a stored -1; ToIntNullString relies on that
        ' value to print nothing.
        Dim ret As Integer = defaultValue
        If Not objIsNull(o) Then
            Try
                ' VB conversion parses numeric strings and rounds fractions to even: "12" gives
                ' 12, 2.5 gives 2, 3.5 gives 4, and "abc" throws, which returns -1.
                ret = CType(o, Integer)
            Catch ex As Exception
                'NOP
            End Try
        End If
        Return ret
    End Function

    ''' <summary>
    ''' DB上にNullがある可能性のあるデータの取得
    ''' </summary>
    ''' <param name="defaultValue">省略時は-1</param>
    ''' <remarks>
    ''' DB上にNullがある可能性がある場合には、この関数を挟むことで
    ''' 例外が発生するのを防ぐことができます。
    ''' 例：bigint_prop = DbTools.ToInt64(dr("bigint_prop"))
    ''' </remarks>
    Public Function ToInt64(ByVal o As Object, _
       Optional ByVal defaultValue As Int64 = -1) As Int64
        Dim ret As Int64 = defaultValue
        If Not objIsNull(o) Then
            Try
                ' Same rules as ToInteger at 64-bit range, so values beyond Integer range (for
                ' example 3000000000) convert here instead of falling back to the default.
                ret = CType(o, Int64)
            Catch ex As Exception
                'NOP
            End Try
        End If
        Return ret
    End Function

    ''' <summary>
    ''' DB上にNullがある可能性のあるデータの取得
    ''' </summary>
    ''' <param name="defaultValue">省略時は-1</param>
    ''' <remarks>
    ''' DB上にNullがある可能性がある場合には、この関数を挟むことで
    ''' 例外が発生するのを防ぐことができます。
    ''' 例：double_prop = DbTools.ToDouble(dr("double_prop"))
    ''' </remarks>
    Public Function ToDouble(ByVal o As Object, _
    Optional ByVal defaultValue As Double = -1) As Double
        Dim ret As Double = defaultValue
        If Not objIsNull(o) Then
            Try
                ' Numeric strings and numeric types convert; text that is not a number throws and
                ' leaves the default, so -1 comes back both for null and for bad input.
                ret = CType(o, Double)
            Catch ex As Exception
                'NOP
            End Try
        End If
        Return ret
    End Function

    ''' <summary>
    ''' DB上にNullがある可能性のある場合
    ''' </summary>
    ''' <param name="defaultValue">デフォルトで「False」</param>
    Public Function ToBoolean(ByVal o As Object, _
    Optional ByVal defaultValue As Boolean = False) As Boolean
        Dim ret As Boolean = defaultValue
        If Not objIsNull(o) Then
            Try
                ' Any nonzero number gives True and zero gives False; the strings "True" and
                ' "False" parse, and any other text throws and keeps the default.
                ret = CType(o, Boolean)
            Catch ex As Exception
                'NOP
            End Try
        End If
        Return ret
    End Function

    ''' <summary>
    ''' DB上にNullがある可能性のあるデータの取得
    ''' </summary>
    ''' <remarks>
    ''' DB上にNullがある可能性がある場合には、この関数を挟むことで
    ''' 例外が発生するのを防ぐことができます。
    ''' 例：datetime_prop = DbTools.ToDateTime(dr("datetime_prop"))
    ''' </remarks>
    Public Function ToDateTime(ByVal o As Object, _
        Optional ByVal defaultValue As DateTime = Nothing) As DateTime
        ' An omitted default is Nothing, which for DateTime is DateTime.MinValue (0001/01/01
        ' 00:00:00); ToDateTimeString turns that value into an empty string.
        Dim ret As DateTime = defaultValue
        If Not objIsNull(o) Then
            Try
                'IsDate関数が日付、数値（負数も含む）だけチェックして文字列を無視するため
                'これをチェックするのは仕様
                If IsDate(o) Then
                    ' When IsDate is False the default stays, so a value that cannot be read as a
                    ' date never raises an error here.
                    ret = CDate(o)
                End If
            Catch ex As Exception
                'NOP
            End Try
        End If
        Return ret
    End Function

    ''' <summary>
    ''' DB上にNullがある可能性のあるデータの取得
    ''' </summary>
    ''' <remarks>
    ''' DB上にNullがある可能性がある場合には、この関数を挟むことで
    ''' 例外が発生するのを防ぐことができます。
    ''' 例：int_prop_str = DbTools.ToIntegerString(dr("int_prop"))
    ''' </remarks>
    Public Function ToIntegerString(ByVal o As Object, _
        Optional ByVal Show0 As Boolean = False) As String
        Dim ret As String = ""
        If Not objIsNull(o) Then
            Try
                ' The value is converted to Integer first, so 7.6 becomes "8" and text that is not
                ' a number leaves "" through the catch.
                ret = CType(o, Integer).ToString
                ' With Show0 False a zero gives "" and not "0"; for example 0 gives "" while 15
                ' gives "15".
                If Not Show0 And CType(ret, Double) = 0 Then
                    ret = ""
                End If
            Catch ex As Exception
                'NOP
            End Try
        End If
        Return ret
    End Function

    ''' <summary>
    ''' DB上にNullがある可能性のあるデータの取得
    ''' </summary>
    ''' <param name="Show0">True=0のときにそのまま"0"を返す、False=0のときに""を返す</param>
    ''' <remarks>
    ''' DB上にNullがある可能性がある場合には、この関数を挟むことで
    ''' 例外が発生するのを防ぐことができます。
    ''' 例：bigint_prop_str = DbTools.ToInt64String(dr("bigint_prop"))
    ''' </remarks>
    Public Function ToInt64String(ByVal o As Object, _
        Optional ByVal Show0 As Boolean = False, _
        Optional ByVal Nullable As Boolean = False) As String

        ' There are three possible results: the number as text, "" (zero hidden, empty, or not
        ' convertible), or the keyword "NULL" when Nullable is set and the value is empty or null.
        Dim ret As String = ""
        If Not objIsNull(o) Then
            Try
                ' An empty string would fail the Int64 conversion, so it is sent to the Nullable
                ' branch and never converted.
                If o.ToString.Length > 0 Then
                    ret = CType(o, Int64).ToString
                    If Not Show0 And CType(ret, Double) = 0 Then
                        ret = ""
                    End If
                Else
                    If Nullable Then
                        ret = "NULL"
                    End If
                End If
            Catch ex As Exception
                'NOP
            End Try
        Else
            ' DBNull and Nothing follow the same Nullable rule as an empty string: "NULL" when
            ' Nullable is set, "" otherwise.
            If Nullable Then
                ret = "NULL"
            End If
        End If
        Return ret
    End Function

    ''' <summary>
    ''' DB上にNullがある可能性のあるデータの取得
    ''' </summary>
    ''' <returns>「-1」の場合に空文字を返します</returns>
    ''' <remarks>
    ''' DB上にNullがある可能性がある場合には、この関数を挟むことで
    ''' 例外が発生するのを防ぐことができます。
    ''' 例：bigint_prop_str = DbTools.ToIntNullString(dr("bigint_prop"))
    ''' </remarks>
    Public Function ToIntNullString(ByVal o As Object) As String
        Dim ret As String = ""
        If Not objIsNull(o) Then
            Try
                If o.ToString.Length > 0 Then
                    ' A -1 from the database prints as "", matching the -1 default of ToInteger
                    ' and ToInt64; any other value, including 0, keeps its digits.
                    ret = CType(o, Int64).ToString
                    If ret = "-1" Then
                        ret = ""
                    End If
                End If
            Catch ex As Exception
                'NOP
            End Try
        End If
        Return ret
    End Function

    ''' <summary>
    ''' DB上にNullがある可能性のあるデータの取得
    ''' </summary>
    ''' <remarks>
    ''' DB上にNullがある可能性がある場合には、この関数を挟むことで
    ''' 例外が発生するのを防ぐことができます。
    ''' 例：decimal_prop_str = DbTools.ToDecimalString(dr("decimal_prop"))
    ''' </remarks>
    Public Function ToDecimalString(ByVal o As Object) As String
        Dim ret As String = ""
        If Not objIsNull(o) Then
            Try
                ' The value passes through Single before formatting, so the text follows
                ' Single.ToString under the current culture, for example 1.5 gives "1.5".
                ret = CType(o, Single).ToString
            Catch ex As Exception
                'NOP
            End Try
        End If
        Return ret
    End Function

    ''' <summary>
    ''' DB上にNullがある可能性のあるデータの取得
    ''' </summary>
    ''' <remarks>
    ''' DB上にNullがある可能性がある場合には、この関数を挟むことで
    ''' 例外が発生するのを防ぐことができます。
    ''' 例：datetime_prop_str = DbTools.ToDateString(dr("datetime_prop"))
    ''' </remarks>
    Public Function ToDateString(ByVal o As Object) As String
        Dim ret As String = ""
        Try
            ' No objIsNull check is needed here because IsDate returns False for Nothing and
            ' DBNull, which leaves "".
            If IsDate(o) Then
                ret = CType(o, DateTime).ToString("yyyy/MM/dd")
            End If
            ' 1900/01/01 counts as an empty date and is shown blank.
            If ret = "1900/01/01" Then ret = ""
        Catch ex As Exception
            'NOP
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' DB上にNullがある可能性のあるデータの取得
    ''' </summary>
    ''' <remarks>
    ''' DB上にNullがある可能性がある場合には、この関数を挟むことで
    ''' 例外が発生するのを防ぐことができます。
    ''' 例：datetime_prop_str = DbTools.ToDateTimeString(dr("datetime_prop"))
    ''' </remarks>
    Public Function ToDateTimeString(ByVal o As Object) As String
        Dim ret As String = ""
        Try
            If IsDate(o) Then
                Dim dt As DateTime = CDate(o)
                Dim s As String = dt.ToString("yyyy/MM/dd HH:mm:ss")
                ' DateTime.MinValue, the value that ToDateTime returns by default and
                ' GymdToDateTime returns on failure, prints as an empty string.
                If s = "0001/01/01 00:00:00" Then
                    s = ""
                End If
                ret = s
            End If
        Catch ex As Exception
            'NOP
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' 元号、年、月、日をそれぞれ分割して渡すと、西暦日付に変換して、時分秒まで"0"で設定します
    ''' </summary>
    ''' <param name="g">元号</param>
    ''' <param name="y">年</param>
    ''' <param name="m">月</param>
    ''' <param name="d">日</param>
    Public Function ToDateTimeString(ByVal g As String, ByVal y As String, ByVal m As String, ByVal d As String) As String
        ' The era parts go through GymdToDateTime; if parsing fails, MinValue comes back and
        ' prints as "", so bad era input gives an empty string and no error.
        Return ToDateTimeString(GymdToDateTime(g, y, m, d))
    End Function


    ''' <summary>
    ''' 西暦の年、月、日をそれぞれ文字列で渡すと、指定の日時に変換します
    ''' </summary>
    Public Function ToDateTimeYMD(ByVal y As String, ByVal m As String, ByVal d As String, Optional ByVal def As DateTime = Nothing) As DateTime
        Dim r As DateTime = def

        ' The parts are joined with slashes: "2020","4","1" gives "2020/4/1"; an impossible date
        ' such as "2020/2/30" fails IsDate and returns def.
        Dim ss As String = y & "/" & m & "/" & d
        Try
            If IsDate(ss) Then
                r = CType(ss, DateTime)
            End If
        Catch ex As Exception

        End Try

        Return r
    End Function


    ''' <summary>
    ''' DB上にNullがある可能性のあるデータの取得
    ''' </summary>
    ''' <remarks>
    ''' DB上にNullがある可能性がある場合には、この関数を挟むことで
    ''' 例外が発生するのを防ぐことができます。
    ''' 例：datetime_prop_str = DbTools.ToJapaneseDateString(dr("datetime_prop"))
    ''' </remarks>
    Public Function ToJapaneseDateString(ByVal o As Object, Optional ByVal addWeek As Boolean = False) As String
        Dim ret As String = ""
        Try
            If IsDate(o) Then
                Dim dt As DateTime = CType(o, DateTime)
                ' Formats with the current culture's calendar, not the Japanese era: 2020/04/01
                ' gives "2020年04月01日", and "2020年04月01日(水)" with addWeek.
                ret = dt.ToString("yyyy年MM月dd日")
                If addWeek Then
                    ret &= "(" & ToJapaneseWeekString(dt) & ")"
                End If
            End If
        Catch ex As Exception
            'NOP
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' DB上にNullがある可能性のあるデータの取得
    ''' </summary>
    ''' <remarks>
    ''' DB上にNullがある可能性がある場合には、この関数を挟むことで
    ''' 例外が発生するのを防ぐことができます。
    ''' 例：datetime_prop_str = DbTools.ToJapaneseWeekString(dr("datetime_prop"))
    ''' </remarks>
    Public Function ToJapaneseWeekString(ByVal o As Object) As String
        Dim ret As String = ""
        Try
            If IsDate(o) Then
                ' "ddd" under ja-JP gives the one-character abbreviated weekday, such as "水" for a
                ' Wednesday.
                ret = CType(o, DateTime).ToString("ddd", JapaneseCultureInfo.DateTimeFormat)
            End If
        Catch ex As Exception
            'NOP
        End Try
        Return ret
    End Function

#Region "JavaScriptの和暦日付ソートのため追加"
    ''' <summary>
    ''' 元号（一文字）、年、月、日編集して、日付を返す
    ''' </summary>
    ''' <param name="g">年号</param>
    ''' <param name="y">年</param>
    ''' <param name="m">月</param>
    ''' <param name="d">日</param>
    Public Function GymdToDateTime(ByVal g As String, ByVal y As String, ByVal m As String, ByVal d As String) As DateTime
        ' New DateTime() is MinValue, which is returned when any part is empty or parsing fails.
        Dim dt As New DateTime()
        ' A fresh ja-JP culture with user overrides is built on each call; the shared cache in
        ' JapaneseCultureInfo is not used here.
        Dim jpCalendar As New System.Globalization.CultureInfo("ja-JP", True)
        jpCalendar.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar

        ' For example "平成","02","04","01" gives "平成02/04/01", which ParseExact reads with the era
        ' calendar as 1990/04/01.
        Dim jd As String = g & y & "/" & m & "/" & d

        Try
            ' A Nothing part throws NullReferenceException on .Length, and the catch returns
            ' MinValue, the same result as a failed parse.
            If g.Length > 0 And y.Length > 0 And m.Length > 0 And d.Length > 0 Then
                dt = DateTime.ParseExact(jd, "ggyy/MM/dd", jpCalendar)
            End If
        Catch ex As Exception

        End Try

        Return dt
    End Function

    ''' <summary>
    ''' 西暦を和暦に変換
    ''' </summary>
    Public Function DateTimeToGymd(ByVal d As DateTime) As String
        Dim s As String = ""
        Dim jpCalendar As New System.Globalization.CultureInfo("ja-JP", True)
        Try
            jpCalendar.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar
            ' 1990/04/01 gives "平成02年04月01日"; a date outside the range that JapaneseCalendar
            ' supports throws, and the result is "".
            s = d.ToString("ggyy年MM月dd日", jpCalendar)
            ' If the runtime writes an era's first year as "元年", it is replaced so that the year
            ' field stays numeric and two digits wide, like the other years.
            s = s.Replace("元年", "01年")
        Catch ex As Exception
            'NOP
        End Try
        Return s
    End Function
    ''' <summary>
    ''' 西暦を和年月に変換
    ''' </summary>
    Public Function DateTimeToGym(ByVal d As DateTime) As String
        Dim s As String = ""
        Dim jpCalendar As New System.Globalization.CultureInfo("ja-JP", True)
        Try
            jpCalendar.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar
            ' Same conversion without the day: 1990/04/01 gives "平成02年04月".
            s = d.ToString("ggyy年MM月", jpCalendar)
            s = s.Replace("元年", "01年")
        Catch ex As Exception
            'NOP
        End Try
        Return s
    End Function
    ''' <summary>
    ''' 西暦を和暦決算に変換
    ''' </summary>
    Public Function DateTimeToGymdKessan(ByVal d As DateTime) As String
        Dim s As String = ""
        Dim jpCalendar As New System.Globalization.CultureInfo("ja-JP", True)
        Try
            jpCalendar.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar
            ' Same conversion with a "期" suffix for a fiscal period: 1990/04/01 gives "平成02年04月期".
            s = d.ToString("ggyy年MM月期", jpCalendar)
            s = s.Replace("元年", "01年")
        Catch ex As Exception
            'NOP
        End Try
        Return s
    End Function

#End Region

#End Region

#Region "オブジェクトシングルクォート処理"

    ''' <summary>
    ''' オブジェクトのシングルクォートを修正したり
    ''' UnicodeでのSQL文(N'....')を構成する 
    ''' 空文字の場合は"NULL"を返す
    ''' </summary>
    ''' <param name="s">処理する文字列</param>
    ''' <param name="nullable">NULL値を許すか(デフォルトTrue)</param>
    ''' <param name="isUnicode">Unicode文字型文字列を構成する(デフォルトTrue)</param>
    Public Function ToQuotedString(ByVal s As String, _
        Optional ByVal nullable As Boolean = True, _
        Optional ByVal isUnicode As Boolean = True) As String
        ' Passing through ToString turns Nothing into "", so Nothing is treated as an empty
        ' string.
        s = ToString(s)
        ' Only an empty string gives the bare keyword NULL; with nullable False it becomes an
        ' empty literal N'' (or '').
        If s = "" And nullable = True Then
            Return "NULL"
        End If
        If s.IndexOf("'") > -1 Then
            ' Each single quote is doubled inside the literal: O'Neil gives N'O''Neil'.
            s = s.Replace("'", "''")
        End If
        If isUnicode Then
            Return "N'" & s & "'"
        Else
            Return "'" & s & "'"
        End If
    End Function

    ''' <summary>
    ''' int型用のSQLに入れるString にNULL判定を先にしているところ
    ''' </summary>
    Public Function IntegerString(ByVal s As String, _
        Optional ByVal nullable As Boolean = True, _
        Optional ByVal defaultValue As Integer = 0) As String

        ' In VB, Nothing = "" is True, so Nothing also takes this branch.
        If s = "" Then
            If nullable Then
                Return "NULL"
            Else
                Return defaultValue.ToString
            End If
        End If

        Try
            ' CInt rounds to even: "2.5" gives "2" and "3.5" gives "4"; non-numeric or
            ' out-of-range text throws and returns defaultValue.
            Return CInt(s).ToString
        Catch ex As Exception
            Return CStr(defaultValue)
        End Try

    End Function

#End Region

#Region "データ列"
    ''' <summary>
    ''' 指定された行で修正された列をコレクションで返します
    ''' </summary>
    Public Function ModifiedColumnList(ByVal row As DataRow) As StringCollection
        ' Every column is read in both the Current and Original versions, so the row must have
        ' both (for example, not a newly Added or a Deleted row); the DataRow indexer throws
        ' otherwise, and nothing here catches it.
        Dim list As New StringCollection
        Dim column As DataColumn
        For Each column In row.Table.Columns

            Dim cur, org, curS, orgS As String
            Dim curB, orgB As Boolean
            ' Only String, DateTime, Int32 and Boolean columns are compared; columns of any other
            ' type never appear in the result.
            Select Case column.DataType.FullName
                Case "System.String", "System.DateTime"
                    ' DateTime values are compared as their converted text, so two values that
                    ' give the same string count as unchanged.
                    cur = ToString(row(column, DataRowVersion.Current))
                    org = ToString(row(column, DataRowVersion.Original))
                    If Not cur.Equals(org) Then
                        list.Add(column.ColumnName)
                    End If
                Case "System.Int32"
                    ' With ToInt64String defaults, both 0 and DBNull give "", so a change between
                    ' 0 and null is not reported.
                    curS = ToInt64String(row(column, DataRowVersion.Current))
                    orgS = ToInt64String(row(column, DataRowVersion.Original))
                    If Not curS.Equals(orgS) Then
                        list.Add(column.ColumnName)
                    End If
                Case "System.Boolean"
                    ' ToBoolean maps null to False, so a change between null and False is not
                    ' reported either.
                    curB = ToBoolean(row(column, DataRowVersion.Current))
                    orgB = ToBoolean(row(column, DataRowVersion.Original))
                    If curB <> orgB Then
                        list.Add(column.ColumnName)
                    End If
            End Select

        Next

        Return list
    End Function

#End Region

#Region "ラジオボタンのチェック操作関連"
    ''' <summary>
    ''' DBの値に対応するラジオボタンをチェックする
    ''' </summary>
    ''' <param name="array">RadioButtonの配列</param>
    ''' <param name="n">DBから読み込んだ数値で指定</param>
    Public Sub CheckRadioButtonFromDb(ByVal array() As RadioButton, ByVal n As Integer)
        Try
            ' n is 1-based: n = 1 checks array(0); an n outside 1 to Length changes nothing, and a
            ' Nothing array is absorbed by the catch.
            For i As Integer = 1 To array.Length
                If i = n Then
                    array(i - 1).Checked = True
                End If
            Next
        Catch ex As Exception
            '成功すればOK なので特に何もなし
        End Try
    End Sub

    ''' <summary>
    ''' チェックされているラジオボタンの番号を返す
    ''' </summary>
    ''' <param name="array">RadioButtonの配列</param>
    ''' <returns>-1: エラー　1～=正常</returns>
    Public Function CheckRadioButtonIndexFromForm(ByVal array() As RadioButton) As Integer
        Dim r As Integer = -1
        Try
            ' This is the inverse of CheckRadioButtonFromDb: it returns the 1-based position of
            ' the first checked button, or -1 if none is checked or the array is Nothing.
            For i As Integer = 1 To array.Length
                If array(i - 1).Checked Then
                    r = i
                    Exit For
                End If
            Next
        Catch ex As Exception

        End Try
        Return r
    End Function

    ''' <summary>
    ''' チェックされているラジオボタンの表示文字列を返す
    ''' </summary>
    ''' <param name="array">ラジオボタンの配列</param>
    Public Function CheckRadioButtonCaptionFromForm(ByVal array() As RadioButton) As String
        Dim r As String = ""
        Try
            For i As Integer = 1 To array.Length
                If array(i - 1).Checked Then
                    ' Returns the Text of the first checked button; "" if none is checked.
                    r = array(i - 1).Text
                    Exit For
                End If
            Next
        Catch ex As Exception

        End Try
        Return r
    End Function
#End Region

End Module
