''' <summary>
''' Builds SQL statement text for SELECT, INSERT, UPDATE and DELETE by collecting clause fragments
''' in protected string fields and joining them when asked. Callers reset state with Clear, call the
''' Add... overloads, and then call SelectFromWhereOrder, InsertFromValue, UpdateFromWhere or
''' DeleteFromWhere. The Add... overloads append to the select, from, where, having, group by, order
''' by, column and value lists, each with its own separator. The insert, update and delete builders
''' also store their result in SQL. The insert and update builders share _ValueString, so one Clear
''' cycle should build only one of those two kinds of statement. The data-access members at the end
''' return their type's default value here; they are Overridable, as is SetConn, which Clear calls
''' last.
''' </summary>
Public Class DBCommon
    '   int  System.32bit
    '   long  System.64bit

    Protected _ErrMsg As String
    Protected _ConnString As String         '   NotLog  コネクション文字列
    '   SQL文の文字列
    Protected _SelectString As String
    Protected _FromString As String
    ''' <summary>
    ''' Conditions are joined with ' and ', and each condition added by a three-argument AddWhere
    ''' overload starts with a space.
    ''' </summary>
    Protected _WhereString As String
    Protected _OrderByString As String
    ''' <summary>
    ''' Holds the last text produced by InsertFromValue, UpdateFromWhere or DeleteFromWhere;
    ''' SelectFromWhereOrder returns its text without storing it here.
    ''' </summary>
    Protected _SQL As String
    '   Insert,Update用   
    Protected _ValueString As String
    ''' <summary>
    ''' AddInsert and AddParamInsert grow this list and _ValueString together, so the nth column
    ''' pairs with the nth value.
    ''' </summary>
    Protected _InsertColString As String
    '   Execute用
    Protected _ActSQL As String

    Protected _CommandTimeout As Integer    '   NotLog   SQL実行時のタイムアウト
    Protected _ParamString As String
    Protected _GroupByString As String
    Protected _HavingString As String
    ''' <summary>
    ''' MyTable is the value after Clear and also the getter's fallback.
    ''' </summary>
    Protected _TableSetName As String
    ''' <summary>
    ''' Clear does not reset the two count fields, so they start at 0 and keep their values across
    ''' resets.
    ''' </summary>
    Protected _RecCountLng As Integer     '   NotLog
    Protected _ColCountLng As Integer     '   NotLog
    Protected hc As New BsCommon
    Public TableSet As DataTable
    Public ds As New DataSet

    ''' <summary>
    ''' Calls Clear so every clause field starts as an empty string; the Length checks in the Add...
    ''' methods read these fields directly.
    ''' </summary>
    Public Sub New()
        Clear()
    End Sub

    ''' <summary>
    ''' Resets the clause fields, SQL, the error text, the timeout (to 5000) and the table-set name.
    ''' It leaves _ConnString, both counts, TableSet and ds as they are. SetConn runs after the
    ''' reset, and because New calls Clear, an override of SetConn runs before a derived class's
    ''' constructor body.
    ''' </summary>
    Public Overridable Sub Clear()
        _SQL = ""
        _ErrMsg = ""
        _ValueString = ""
        _InsertColString = ""
        _SelectString = ""
        _FromString = ""
        _WhereString = ""
        _HavingString = ""
        _OrderByString = ""
        _ParamString = ""
        _GroupByString = ""
        _CommandTimeout = 5000
        _TableSetName = "MyTable"
        SetConn()
    End Sub

    ''' <summary>
    ''' Has an empty body here; Clear calls it at the end of every reset.
    ''' </summary>
    Public Overridable Sub SetConn()

    End Sub

    ''' <summary>
    ''' The getter passes the field through hc.bsVal with an empty-string fallback, and the setter
    ''' stores the value as given; the other string properties below follow the same pattern.
    ''' </summary>
    Public Overridable Property SQL() As String
        Get
            Return hc.bsVal(_SQL, "")
        End Get
        Set(ByVal value As String)
            Try
                _SQL = value
            Catch ex As Exception
                _SQL = ""
            End Try
        End Set
    End Property

    Public Overridable Property ErrMsg() As String
        Get
            Return hc.bsVal(_ErrMsg, "")
        End Get
        Set(ByVal value As String)
            Try
                _ErrMsg = value
            Catch ex As Exception
                _ErrMsg = ""
            End Try
        End Set
    End Property

    ''' <summary>
    ''' The getter has no fallback; Clear sets 5000, and nothing in this class passes the value to a
    ''' command.
    ''' </summary>
    Public Overridable Property CommandTimeout() As Integer
        Get
            Return _CommandTimeout
        End Get
        Set(ByVal value As Integer)
            Try
                _CommandTimeout = value
            Catch ex As Exception
                _CommandTimeout = 0
            End Try
        End Set
    End Property

    Public Overridable Property TableSetName() As String
        Get
            Return hc.bsVal(_TableSetName, "MyTable")
        End Get
        Set(ByVal value As String)
            Try
                _TableSetName = value
            Catch ex As Exception
                _TableSetName = "MyTable"
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Both getter and setter go through hc.bsVal with -1 as the fallback; nothing in this class
    ''' assigns a count.
    ''' </summary>
    Public Overridable Property RecCount() As Integer
        Get
            Return hc.bsVal(_RecCountLng, -1)
        End Get
        Set(ByVal value As Integer)
            Try
                _RecCountLng = hc.bsVal(value, -1)
            Catch ex As Exception
                _RecCountLng = -1
            End Try
        End Set
    End Property

    Public Overridable Property ColCount() As Integer
        Get
            Return hc.bsVal(_ColCountLng, -1)
        End Get
        Set(ByVal value As Integer)
            Try
                _ColCountLng = hc.bsVal(value, -1)
            Catch ex As Exception
                _ColCountLng = -1
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Assigning here replaces the whole condition list that AddWhere appends to and that the
    ''' select, update and delete builders read.
    ''' </summary>
    Public Overridable Property WhereString() As String
        Get
            Return hc.bsVal(_WhereString, "")
        End Get
        Set(ByVal value As String)
            Try
                _WhereString = value
            Catch ex As Exception
                _WhereString = ""
            End Try
        End Set
    End Property

    Public Overridable Property HavingString() As String
        Get
            Return hc.bsVal(_HavingString, "")
        End Get
        Set(ByVal value As String)
            Try
                _HavingString = value
            Catch ex As Exception
                _HavingString = ""
            End Try
        End Set
    End Property

    Public Overridable Property ParamString() As String
        Get
            Return hc.bsVal(_ParamString, "")
        End Get
        Set(ByVal value As String)
            Try
                _ParamString = value
            Catch ex As Exception
                _ParamString = ""
            End Try
        End Set
    End Property

    Public Overridable Property SelectString() As String
        Get
            Return hc.bsVal(_SelectString, "")
        End Get
        Set(ByVal value As String)
            Try
                _SelectString = value
            Catch ex As Exception
                _SelectString = ""
            End Try
        End Set
    End Property

    Public Overridable Property OrderByString() As String
        Get
            Return hc.bsVal(_OrderByString, "")
        End Get
        Set(ByVal value As String)
            Try
                _OrderByString = value
            Catch ex As Exception
                _OrderByString = ""
            End Try
        End Set
    End Property

    Public Overridable Property GroupByString() As String
        Get
            Return hc.bsVal(_GroupByString, "")
        End Get
        Set(ByVal value As String)
            Try
                _GroupByString = value
            Catch ex As Exception
                _GroupByString = ""
            End Try
        End Set
    End Property

    Public Overridable Property FromString() As String
        Get
            Return hc.bsVal(_FromString, "")
        End Get
        Set(ByVal value As String)
            Try
                _FromString = value
            Catch ex As Exception
                _FromString = ""
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Clear leaves this field alone, so the connection string survives resets.
    ''' </summary>
    Public Overridable Property ConnString() As String
        Get
            Return hc.bsVal(_ConnString, "")
        End Get
        Set(ByVal value As String)
            Try
                _ConnString = value
            Catch ex As Exception
                _ConnString = ""
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Holds insert values or update assignments, depending on which Add... family filled it.
    ''' </summary>
    Public Overridable Property ValueString() As String
        Get
            Return hc.bsVal(_ValueString, "")
        End Get
        Set(ByVal value As String)
            Try
                _ValueString = value
            Catch ex As Exception
                _ValueString = ""
            End Try
        End Set
    End Property

    Public Overridable Property InsertColString() As String
        Get
            Return hc.bsVal(_InsertColString, "")
        End Get
        Set(ByVal value As String)
            Try
                _InsertColString = value
            Catch ex As Exception
                _InsertColString = ""
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Joins items with a comma and no space, so AddSelect("a") followed by AddSelect("b") gives
    ''' a,b. There is no Try here, so if SelectString was set to Nothing through the property,
    ''' Length throws.
    ''' </summary>
    Public Overridable Sub AddSelect(ByVal strText As String)
        If _SelectString.Length > 0 Then
            _SelectString = _SelectString & "," & hc.bsVal(strText, "")
        Else
            _SelectString = hc.bsVal(strText, "")
        End If
    End Sub

    ''' <summary>
    ''' Assembles the clauses in SQL order (Select, From, Where, Group by, Having, Order by) and
    ''' skips each empty optional clause. From is always written, even when FromString is empty. For
    ''' example, FromString T, AddWhere("a","&gt;",1) and AddOrderBy("a") give Select * From T Where
    ''' a&gt;1 Order by a; the double space comes from the overload's leading space.
    ''' </summary>
    Public Overridable Function SelectFromWhereOrder() As String
        Dim strSQL As String = ""
        Try
            If Len(SelectString) > 0 Then
                strSQL = "Select " & SelectString
            Else
                strSQL = "Select *"
            End If

            strSQL = strSQL & " From " & FromString

            ' The checks test the fields, but the text appends the property values.
            If Len(_WhereString) > 0 Then
                strSQL = strSQL & " Where " & WhereString
            End If
            If Len(_GroupByString) > 0 Then
                strSQL = strSQL & " Group by " & GroupByString
            End If
            If Len(_HavingString) > 0 Then
                strSQL = strSQL & " Having " & HavingString
            End If
            If Len(_OrderByString) > 0 Then
                strSQL = strSQL & " Order by " & OrderByString
            End If
        Catch ex As Exception
        Finally
            ' Assigned in Finally, so whatever was built before a failure is still returned.
            SelectFromWhereOrder = strSQL
        End Try
    End Function

    ''' <summary>
    ''' Comma-joins the same way AddSelect does; the no-argument insert, update and delete builders
    ''' use the whole string as the table name.
    ''' </summary>
    Public Overridable Sub AddFrom(ByVal strText As String)
        If _FromString.Length > 0 Then
            _FromString = _FromString & "," & hc.bsVal(strText, "")
        Else
            _FromString = hc.bsVal(strText, "")
        End If
    End Sub

    ''' <summary>
    ''' Appends raw condition text and inserts ' and ' only when a condition already exists, so any
    ''' OR grouping has to be written inside one strText.
    ''' </summary>
    Public Overridable Sub AddWhere(ByVal strText As String)
        Dim strAnd As String = ""
        Try

            If _WhereString.Length > 0 Then
                strAnd = " and "
            End If

            _WhereString = _WhereString & strAnd & hc.bsVal(strText, "")

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Builds a space, the column, the operator and the quoted value, after removing every single
    ''' quote from the value. On an empty list, AddWhere("name","=","O'Neil") gives " name='ONeil'".
    ''' strFugou is inserted as given with no spaces around it, so the caller supplies any spacing,
    ''' for example " like ".
    ''' </summary>
    Public Overridable Sub AddWhere(ByVal colName As String, ByVal strFugou As String, ByVal strVal As String)
        Dim strAnd As String = ""
        Try
            If _WhereString.Length > 0 Then
                strAnd = " and "
            End If
            '   SQLインジェクション対応
            _WhereString = _WhereString & strAnd & " " & colName & strFugou & "'" & hc.bsVal(strVal, "").Replace("'", "") & "'"

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Appends the number unquoted using CStr; after an existing condition, AddWhere("id","=",5)
    ''' adds " and  id=5".
    ''' </summary>
    Public Overridable Sub AddWhere(ByVal colName As String, ByVal strFugou As String, ByVal numVal As Integer)
        Dim strAnd As String = ""
        Try
            If _WhereString.Length > 0 Then
                strAnd = " and "
            End If

            _WhereString = _WhereString & strAnd & " " & colName & strFugou & CStr(numVal)

        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Writes the date as quoted text in yyyy-MM-dd HH:mm:ss, where HH is the 24-hour hour, so 3 PM
    ''' appears as 15.
    ''' </summary>
    Public Overridable Sub AddWhere(ByVal colName As String, ByVal strFugou As String, ByVal dateVal As Date)
        Dim strAnd As String = ""
        Try
            If _WhereString.Length > 0 Then
                strAnd = " and "
            End If

            _WhereString = _WhereString & strAnd & " " & colName & strFugou & "'" & _
                            Format(dateVal, "yyyy-MM-dd HH:mm:ss") & "'"

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same shape as the Integer form, with CStr of the Double appended unquoted.
    ''' </summary>
    Public Overridable Sub AddWhere(ByVal colName As String, ByVal strFugou As String, ByVal numVal As Double)
        Dim strAnd As String = ""
        Try
            If _WhereString.Length > 0 Then
                strAnd = " and "
            End If

            _WhereString = _WhereString & strAnd & " " & colName & strFugou & CStr(numVal)

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Mirrors the raw-text AddWhere for the HAVING list, joining with ' and '.
    ''' </summary>
    Public Overridable Sub AddHaving(ByVal strText As String)
        Dim strAnd As String = ""
        Try
            If _HavingString.Length > 0 Then
                strAnd = " and "
            End If

            _HavingString = _HavingString & strAnd & hc.bsVal(strText, "")

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Uses the same leading space, quoting and quote removal as the matching AddWhere overload,
    ''' applied to _HavingString.
    ''' </summary>
    Public Overridable Sub AddHaving(ByVal colName As String, ByVal strFugou As String, ByVal strVal As String)
        Dim strAnd As String = ""
        Try
            If _HavingString.Length > 0 Then
                strAnd = " and "
            End If
            '   SQLインジェクション対応
            _HavingString = _HavingString & strAnd & " " & colName & strFugou & "'" & hc.bsVal(strVal, "").Replace("'", "") & "'"

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Appends the Integer unquoted, as the AddWhere counterpart does.
    ''' </summary>
    Public Overridable Sub AddHaving(ByVal colName As String, ByVal strFugou As String, ByVal numVal As Integer)
        Dim strAnd As String = ""
        Try
            If _HavingString.Length > 0 Then
                strAnd = " and "
            End If

            _HavingString = _HavingString & strAnd & " " & colName & strFugou & CStr(numVal)

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Uses the same quoted yyyy-MM-dd HH:mm:ss date text as AddWhere.
    ''' </summary>
    Public Overridable Sub AddHaving(ByVal colName As String, ByVal strFugou As String, ByVal dateVal As Date)
        Dim strAnd As String = ""
        Try
            If _HavingString.Length > 0 Then
                strAnd = " and "
            End If

            _HavingString = _HavingString & strAnd & " " & colName & strFugou & "'" & _
                            Format(dateVal, "yyyy-MM-dd HH:mm:ss") & "'"

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Appends the Double unquoted through CStr.
    ''' </summary>
    Public Overridable Sub AddHaving(ByVal colName As String, ByVal strFugou As String, ByVal numVal As Double)
        Dim strAnd As String = ""
        Try
            If _HavingString.Length > 0 Then
                strAnd = " and "
            End If

            _HavingString = _HavingString & strAnd & " " & colName & strFugou & CStr(numVal)

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Order items are comma-joined; a direction goes inside strText, as in AddOrderBy("a desc").
    ''' </summary>
    Public Overridable Sub AddOrderBy(ByVal strText As String)
        Try
            If _OrderByString.Length > 0 Then
                _OrderByString = _OrderByString & "," & hc.bsVal(strText, "")
            Else
                _OrderByString = hc.bsVal(strText, "")
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Comma-joins like AddOrderBy; SelectFromWhereOrder places this list after Where and before
    ''' Having.
    ''' </summary>
    Public Overridable Sub AddGroupBy(ByVal strText As String)
        Try
            If _GroupByString.Length > 0 Then
                _GroupByString = _GroupByString & "," & hc.bsVal(strText, "")
            Else
                _GroupByString = hc.bsVal(strText, "")
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Appends the value first and then the column, each with its own separator check, so both
    ''' lists grow by exactly one entry.
    ''' </summary>
    Public Overridable Sub AddInsert(ByVal colName As String, ByVal dateVal As Date)
        Dim strAnd As String
        Try
            If _ValueString.Length > 0 Then
                strAnd = ","
            Else
                strAnd = ""
            End If

            _ValueString = _ValueString & strAnd & "'" & _
                            Format(dateVal, "yyyy-MM-dd HH:mm:ss") & "'"

            If _InsertColString.Length > 0 Then
                strAnd = ","
            Else
                strAnd = ""
            End If

            _InsertColString = _InsertColString & strAnd & colName
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Calls Replace on strVal directly, without the hc.bsVal step used elsewhere. If strVal is
    ''' Nothing, that call throws before either list changes, and the Catch leaves both lists as
    ''' they were.
    ''' </summary>
    Public Overridable Sub AddInsert(ByVal colName As String, ByVal strVal As String)
        Dim strAnd As String
        Try
            If Len(_ValueString) > 0 Then
                strAnd = ","
            Else
                strAnd = ""
            End If

            '   SQLインジェクション対応

            _ValueString = _ValueString & strAnd & "'" & strVal.Replace("'", "") & "'"

            If Len(_InsertColString) > 0 Then
                strAnd = ","
            Else
                strAnd = ""
            End If
            _InsertColString = _InsertColString & strAnd & colName
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' AddInsert("id",5) followed by AddInsert("name","a'b") gives columns id,name and values
    ''' 5,'ab'.
    ''' </summary>
    Public Overridable Sub AddInsert(ByVal colName As String, ByVal numVal As Integer)
        Dim strAnd As String = ""
        Try
            If Len(_ValueString) > 0 Then
                strAnd = ","
            Else
                strAnd = ""
            End If

            _ValueString = _ValueString & strAnd & CStr(numVal)

            If Len(_InsertColString) > 0 Then
                strAnd = ","
            Else
                strAnd = ""
            End If
            _InsertColString = _InsertColString & strAnd & colName

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Appends CStr of the Double unquoted, paired with its column like the other overloads.
    ''' </summary>
    Public Overridable Sub AddInsert(ByVal colName As String, ByVal numVal As Double)
        Dim strAnd As String = ""
        Try
            If Len(_ValueString) > 0 Then
                strAnd = ","
            Else
                strAnd = ""
            End If

            _ValueString = _ValueString & strAnd & CStr(numVal)

            If Len(_InsertColString) > 0 Then
                strAnd = ","
            Else
                strAnd = ""
            End If
            _InsertColString = _InsertColString & strAnd & colName

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Appends strVal as given, with no quotes and no quote removal, so expression text reaches the
    ''' Values list unchanged.
    ''' </summary>
    Public Overridable Sub AddParamInsert(ByVal colName As String, ByVal strVal As String)
        Try
            Dim strAnd As String
            If Len(_ValueString) > 0 Then
                strAnd = ","
            Else
                strAnd = ""
            End If

            _ValueString = _ValueString & strAnd & strVal

            If Len(_InsertColString) > 0 Then
                strAnd = ","
            Else
                strAnd = ""
            End If
            _InsertColString = _InsertColString & strAnd & colName
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Produces text only when both lists are non-empty; otherwise SQL and the result are empty.
    ''' The counts of columns and values are not compared. Continuing the AddInsert example with
    ''' table T gives Insert into T (id,name) Values (5,'ab').
    ''' </summary>
    Public Overridable Function InsertFromValue(ByVal strTableName As String) As String
        Try
            If _InsertColString.Length > 0 And _ValueString.Length > 0 Then
                SQL = "Insert into " & strTableName & " (" & _
                    _InsertColString & ") Values (" & _ValueString & ")"
            Else
                SQL = ""
            End If
            Return SQL
        Catch ex As Exception
            SQL = ""
            Return SQL
        End Try
    End Function

    ''' <summary>
    ''' Same as the overload above, but the table name comes from FromString, so it expects AddFrom
    ''' to have been given a single table.
    ''' </summary>
    Public Overridable Function InsertFromValue() As String
        Try
            If _InsertColString.Length > 0 And _ValueString.Length > 0 Then
                SQL = "Insert into " & FromString & " (" & _
                    _InsertColString & ") Values (" & _ValueString & ")"
            Else
                SQL = ""
            End If
            Return SQL
        Catch ex As Exception
            SQL = ""
            Return SQL
        End Try
    End Function

    ''' <summary>
    ''' Each assignment starts with a space, so AddUpdate("a","x") then AddUpdate("b",2) gives "
    ''' a='x', b=2"; single quotes in the text are removed, as in AddWhere.
    ''' </summary>
    Public Overridable Sub AddUpdate(ByVal colName As String, ByVal strVal As String)
        Dim strAnd As String = ""
        Try
            If _ValueString.Length > 0 Then
                strAnd = ","
            End If

            _ValueString = _ValueString & strAnd & " " & colName & "='" & hc.bsVal(strVal, "").Replace("'", "") & "'"
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Appends col= and the Integer unquoted.
    ''' </summary>
    Public Overridable Sub AddUpdate(ByVal colName As String, ByVal numVal As Integer)
        Dim strAnd As String = ""
        Try
            If _ValueString.Length > 0 Then
                strAnd = ","
            End If

            _ValueString = _ValueString & strAnd & " " & colName & "=" & CStr(numVal)

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Appends col= and CStr of the Double unquoted.
    ''' </summary>
    Public Overridable Sub AddUpdate(ByVal colName As String, ByVal numVal As Double)
        Dim strAnd As String = ""
        Try
            If _ValueString.Length > 0 Then
                strAnd = ","
            End If

            _ValueString = _ValueString & strAnd & " " & colName & "=" & CStr(numVal)

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Writes the date as quoted yyyy-MM-dd HH:mm:ss text after col=.
    ''' </summary>
    Public Overridable Sub AddUpdate(ByVal colName As String, ByVal dateVal As Date)
        Dim strAnd As String = ""
        Try
            If _ValueString.Length > 0 Then
                strAnd = ","
            End If

            _ValueString = _ValueString & strAnd & " " & colName & "='" & _
                            Format(dateVal, "yyyy-MM-dd HH:mm:ss") & "'"

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Writes col=NULL, which is how an update built here sets a column to NULL.
    ''' </summary>
    Public Overridable Sub AddUpdate(ByVal colName As String)
        Dim strAnd As String = ""
        Try
            If _ValueString.Length > 0 Then
                strAnd = ","
            End If
            _ValueString = _ValueString & strAnd & " " & colName & "=NULL"
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Appends col= followed by strVal as given, unquoted.
    ''' </summary>
    Public Overridable Sub AddParamUpdate(ByVal colName As String, ByVal strVal As String)
        Dim strAnd As String = ""
        Try
            If _ValueString.Length > 0 Then
                strAnd = ","
            End If

            _ValueString = _ValueString & strAnd & " " & colName & "=" & strVal

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Produces text only when the table name, the assignments and the conditions are all
    ''' non-empty, so an update with no condition gives an empty string. A Nothing strTableName
    ''' makes Length throw, and the Catch sets SQL to empty. With the AddUpdate example and
    ''' AddWhere("id","=",5), table T gives Update T SET  a='x', b=2 Where  id=5.
    ''' </summary>
    Public Overridable Function UpdateFromWhere(ByVal strTableName As String) As String
        Try
            If strTableName.Length > 0 And Len(ValueString) > 0 And Len(WhereString) > 0 Then
                SQL = "Update " & strTableName & " SET " & _
                    ValueString & " Where " & WhereString
            Else
                SQL = ""
            End If
        Catch ex As Exception
            SQL = ""
        End Try
        UpdateFromWhere = SQL
    End Function

    ''' <summary>
    ''' Takes the table from FromString and applies the same three non-empty checks.
    ''' </summary>
    Public Overridable Function UpdateFromWhere() As String
        Try
            If Len(FromString) > 0 And Len(ValueString) > 0 And Len(WhereString) > 0 Then
                SQL = "Update " & FromString & " SET " & _
                    ValueString & " Where " & WhereString
            Else
                SQL = ""
            End If
        Catch ex As Exception
            SQL = ""
        End Try
        UpdateFromWhere = SQL
    End Function

    ''' <summary>
    ''' Unlike the update builders, an empty condition list still produces text: Delete from T with
    ''' no Where clause, which the database applies to every row. Only an empty table name gives an
    ''' empty result.
    ''' </summary>
    Public Overridable Function DeleteFromWhere(ByVal strTableName As String) As String
        Try
            If strTableName.Length > 0 Then
                If WhereString.Length > 0 Then
                    SQL = "Delete from " & strTableName & " Where " & _WhereString
                Else
                    SQL = "Delete from " & strTableName
                End If
            Else
                SQL = ""
            End If
        Catch ex As Exception
            SQL = ""
        End Try
        Return SQL
    End Function

    ''' <summary>
    ''' Same rules, with FromString used as the table name.
    ''' </summary>
    Public Overridable Function DeleteFromWhere() As String
        Try
            If Len(FromString) > 0 Then
                If Len(WhereString) > 0 Then
                    SQL = "Delete from " & FromString & " Where " & WhereString
                Else
                    SQL = "Delete from " & FromString
                End If
            Else
                SQL = ""
            End If
        Catch ex As Exception
            SQL = ""
        End Try
        Return SQL
    End Function

    ''' <summary>
    ''' Returns an empty string here. The three scalar getters below have empty bodies, so they
    ''' return 0, 0.0 and the default Date value.
    ''' </summary>
    Public Overridable Function GetValueString(ByVal strSQL As String) As String
        GetValueString = ""
    End Function

    Public Overridable Function GetValueInt(ByVal strSQL As String) As Integer

    End Function

    Public Overridable Function GetValueDbl(ByVal strSQL As String) As Double

    End Function

    Public Overridable Function GetValueDate(ByVal strSQL As String) As Date

    End Function

    ''' <summary>
    ''' The GetDataSet overloads return False in this class and do not read any of the built
    ''' strings.
    ''' </summary>
    Public Overridable Function GetDataSet() As Boolean

    End Function

    Public Overridable Function GetDataSet(ByVal stRow As Integer, ByVal RowCount As Integer) As Boolean

    End Function

    Public Overridable Function GetDataSet(ByVal strXMLFileName As String) As Boolean

    End Function

    ''' <summary>
    ''' Each ExecSQL overload returns False in this class.
    ''' </summary>
    Public Overridable Function ExecSQL() As Boolean

    End Function

    Public Overridable Function ExecSQL(ByVal strExecSQL As String) As Boolean

    End Function

    Public Overridable Function ExecSQL(ByVal strExecSQL As String()) As Boolean

    End Function


    ''' <summary>
    ''' Returns False here without reading strTempName.
    ''' </summary>
    Public Overridable Function GetTempTblDataSet(ByVal strTempName As String) As Boolean

    End Function

End Class
