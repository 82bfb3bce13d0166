' Supplies the table readers with one shared db, the cc helper, RecCount, an error message and a
' list of pending SQL strings. Subclasses query through db and report failures through ErrMsg, and
' they can replace the empty overridable GetData and GetSql methods. NewSqlString resets the list,
' AddSql appends to it and ExecSqls hands the whole array to db.ExecSQL, so those calls go in that
' order.
Imports System.Data.OleDb
Imports System.Data.SqlClient

Public Class ShinsaDataCls

    Protected cc As New BsCommon
    Public db As New DbUser
    ''' <summary>
    ''' Stays -1 until a subclass's full read sets it to the row count.
    ''' </summary>
    Public RecCount As Integer = -1
    Protected strErrMsg As String = ""
    Protected SqlString() As String
    Protected SqlStringCount As Integer = 0

#Region " プロパティ "
    Public Overridable Property ErrMsg() As String
        Get
            ' Both the getter and the setter go through cc.bsVal with "" as the default.
            Return cc.bsVal(strErrMsg, "")
        End Get
        Set(ByVal strMsg As String)
            strErrMsg = cc.bsVal(strMsg, "")
        End Set
    End Property
#End Region

#Region " データアクセッサ "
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
        Me.SqlStringCount = 0
        ' Leaves a single slot at index 0 that AddSql never writes to.
        ReDim Me.SqlString(SqlStringCount)
    End Sub

    Public Overridable WriteOnly Property AddSql() As String
        Set(ByVal sql As String)
            ' The count is raised before storing, so the first statement lands at index 1, the
            ' next at 2, and index 0 stays empty. AddSql also works without NewSqlString, because
            ' ReDim Preserve creates the array when it is Nothing.
            Me.SqlStringCount += 1
            ReDim Preserve Me.SqlString(SqlStringCount)
            Me.SqlString(SqlStringCount) = sql
        End Set
    End Property

    Public Overridable Function ExecSqls() As Boolean
        ' The array passed includes the unused slot 0 as well as entries 1 to SqlStringCount.
        Return db.ExecSQL(SqlString)
    End Function
#End Region

#Region " DATAゲットセッター "
    ''' <summary>
    ''' Zero becomes an empty string and other values become their digits, e.g. 0 gives "" and 15
    ''' gives "15".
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

    Public Overridable Function SetCell(ByVal strVal As String) As String
        Return strVal
    End Function

    ''' <summary>
    ''' The SetData overloads differ only in the type of DefData, which sets the return type; each
    ''' one just forwards to cc.bsVal.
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
#End Region

End Class
