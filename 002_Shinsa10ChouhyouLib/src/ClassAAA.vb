Option Explicit On

Public Class ClassAAA
    Inherits ShinsaDataCls

    ''' <summary>
    ''' Holds the three values of one record for the statement builders below.
    ''' </summary>
    Structure strctAAA
        Dim aa As String
        Dim bb As Integer
        Dim cc As Date
    End Structure
    Public DataDDD As strctAAA


    Private Const TableName As String = "ZZZ"

#Region "UPDATESQL"
    ''' <summary>
    ''' Uses aa as the condition and sets bb and cc. If any step throws, the result stays an empty
    ''' string.
    ''' </summary>
    Public Function GetSqlUpdate() As String
        GetSqlUpdate = ""
        Try
            db.Clear()
            db.AddFrom(TableName)
            db.AddWhere("aa", "=", DataDDD.aa)
            db.AddUpdate("bb", DataDDD.bb)
            db.AddUpdate("cc", DataDDD.cc)
            GetSqlUpdate = db.UpdateFromWhere()
        Catch ex As Exception
        End Try
    End Function

#End Region

#Region "INSERTSQL"
    ''' <summary>
    ''' Adds aa, bb and cc in that order. An exception leaves the result empty.
    ''' </summary>
    Public Function GetSqlInsert() As String
        GetSqlInsert = ""
        Try
            db.Clear()
            db.AddFrom(TableName)
            db.AddInsert("aa", DataDDD.aa)
            db.AddInsert("bb", DataDDD.bb)
            db.AddInsert("cc", DataDDD.cc)
            GetSqlInsert = db.InsertFromValue()
        Catch ex As Exception
        End Try
    End Function
#End Region

#Region "DELETESQL"
    ''' <summary>
    ''' Uses only aa as the condition, and no other field of DataDDD is read.
    ''' </summary>
    Public Function GetSqlDelete() As String
        GetSqlDelete = ""
        Try
            db.Clear()
            db.AddFrom(TableName)
            db.AddWhere("aa", "=", DataDDD.aa)
            GetSqlDelete = db.DeleteFromWhere()
        Catch ex As Exception
        End Try
    End Function
#End Region
End Class
