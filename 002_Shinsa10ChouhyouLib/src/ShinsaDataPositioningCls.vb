' Follows the same shared-state pattern as ShinsaDataMstCls, built around a DbPosition in db. It
' has ErrMsg, the overridable default accessors and the SQL list, but no SetCell, SetData or
' SetConn members.
Imports System.Data.OleDb
Imports System.Data.SqlClient

Public Class ShinsaDataPositioningCls

    Public db As DbPosition
    Protected cc As BsCommon
    Public RecCount As Integer
    Protected strErrMsg As String
    Protected SqlString() As String
    Protected SqlStringCount As Integer

    Public Sub New()
        db = New DbPosition
        cc = New BsCommon
        RecCount = -1
        strErrMsg = ""
        SqlStringCount = 0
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

    ''' <summary>
    ''' Resets the list to one empty slot at index 0.
    ''' </summary>
    Public Overridable Sub NewSqlString()
        SqlStringCount = 0
        ReDim SqlString(SqlStringCount)
    End Sub

    Public Overridable WriteOnly Property AddSql() As String
        Set(ByVal sql As String)
            ' Statements occupy indexes 1 to SqlStringCount; ExecSqls passes the full array to
            ' db.ExecSQL, slot 0 included.
            SqlStringCount += 1
            ReDim Preserve SqlString(SqlStringCount)
            SqlString(SqlStringCount) = sql
        End Set
    End Property

    Public Overridable Function ExecSqls() As Boolean
        Return db.ExecSQL(SqlString)
    End Function

End Class
