''' <summary>
''' Provides the same error message, SQL list and value helpers as ShinsaDataCls, but over a
''' DbMaster held in db and without inheriting from that class. All fields are set in the
''' constructor, with RecCount at -1 and an empty message. SetConn forwards a file name to
''' db.SetConn. Nothing in the class calls SetConn, so callers decide whether and when it runs.
''' </summary>
Public Class ShinsaDataMstCls

    Protected cc As BsCommon
    Public db As DbMaster
    Public RecCount As Integer
    Protected strErrMsg As String
    Protected SqlString() As String
    Protected SqlStringCount As Integer

    ''' <summary>
    ''' Fields are assigned here rather than inline, so a subclass constructor gets db and cc ready
    ''' through its implicit call to this New.
    ''' </summary>
    Public Sub New()
        db = New DbMaster
        cc = New BsCommon
        RecCount = -1
        strErrMsg = ""
        SqlStringCount = 0
    End Sub

    Public Sub SetConn(ByVal strFileName As String)
        db.SetConn(strFileName)
    End Sub

    Public Overridable Property ErrMsg() As String
        Get
            Return cc.bsVal(strErrMsg, "")
        End Get
        Set(ByVal strMsg As String)
            strErrMsg = cc.bsVal(strMsg, "")
        End Set
    End Property

    Public Overridable Function GetData() As Boolean
        Return False
    End Function

    Public Overridable Function GetSqlUpdate() As String
        Return ""
    End Function

    Public Overridable Function GetSqlDelete() As String
        Return ""
    End Function

    Public Overridable Function GetSqlInsert() As String
        Return ""
    End Function

    Public Overridable Sub NewSqlString()
        SqlStringCount = 0
        ' As in ShinsaDataCls, index 0 is created but AddSql never fills it.
        ReDim SqlString(SqlStringCount)
    End Sub

    Public Overridable WriteOnly Property AddSql() As String
        Set(ByVal sql As String)
            ' Increment first: statements sit at 1 to SqlStringCount, and ExecSqls sends the whole
            ' array, slot 0 included.
            SqlStringCount += 1
            ReDim Preserve SqlString(SqlStringCount)
            SqlString(SqlStringCount) = sql
        End Set
    End Property

    Public Overridable Function ExecSqls() As Boolean
        Return db.ExecSQL(SqlString)
    End Function

    ''' <summary>
    ''' Returns "" for 0 and the number's digits otherwise, e.g. -7 gives "-7".
    ''' </summary>
    Public Overridable Function SetCell(ByVal intVal As Integer) As String
        SetCell = ""
        Try
            If intVal <> 0 Then SetCell = CStr(intVal)
        Catch ex As Exception
        End Try
    End Function

    Public Overridable Function SetCell(ByVal intVal As Long) As String
        SetCell = ""
        Try
            If intVal <> 0 Then SetCell = CStr(intVal)
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Strings pass through unchanged, so "0" is not blanked the way a numeric 0 is.
    ''' </summary>
    Public Overridable Function SetCell(ByVal strVal As String) As String
        Return strVal
    End Function

    ''' <summary>
    ''' Each overload forwards to cc.bsVal; the type of DefData sets the return type.
    ''' </summary>
    Public Overridable Function SetData(ByVal MyVal As Object, ByVal DefData As String) As String
        Return cc.bsVal(MyVal, DefData)
    End Function

    Public Overridable Function SetData(ByVal MyVal As Object, ByVal DefData As Integer) As Integer
        Return cc.bsVal(MyVal, DefData)
    End Function

    Public Overridable Function SetData(ByVal MyVal As Object, ByVal DefData As Long) As Long
        Return cc.bsVal(MyVal, DefData)
    End Function

    Public Overridable Function SetData(ByVal MyVal As Object, ByVal DefData As DateTime) As DateTime
        Return cc.bsVal(MyVal, DefData)
    End Function

End Class
