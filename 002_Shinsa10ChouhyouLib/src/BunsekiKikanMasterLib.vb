' Looks up single fields of BunsekikikanMaster by BunsekikikanCode. Each lookup makes its own
' ShinsaDbLib, builds a one-condition filter, appends it to a fixed SELECT, runs the query and
' reads only the first row. The lookups share no state with each other. Errors, including a failed
' query, are shown in a message box and not passed on. So a caller gets an empty string both when
' no row matches and when the query fails. GetDataCnt only reports the DataCnt field.
Imports System.Data.SqlServerCe
Imports System.Windows.Forms

Public Class BunsekiKikanMasterLib
    Inherits Shinsa10ChouhyouLib.ShinsaPrintBase

    Public strctMasterData As MasterData

    Private ds As DataSet = Nothing
    Private DataCnt As Integer = 0

    'マスタ値設定用構造体
    Public Structure MasterData
        Dim shtCode As Short
        Dim strName As String
        Dim strDaihyo As String
    End Structure

    Public Function GetDataCnt() As Integer
        GetDataCnt = DataCnt
    End Function

    ''' <summary>
    ''' Returns BunsekikikanName from the first row whose BunsekikikanCode equals code. It returns
    ''' an empty string when nothing matches or when any exception is raised.
    ''' </summary>
    Public Function GetBunsekikikanName(ByVal code As String) As String

        Dim sqlstr As String
        Dim sdb As New ShinsaDbLib
        Dim rtn As String

        rtn = ""

        Try

            sdb.SetCONN()

            ' The filter is cleared and then given the single code condition. GetWhere returns
            ' that clause as text, which is appended to the SELECT.
            sdb.ResetWhere()
            sdb.AddWhere("BunsekikikanCode", "=", code)
            Dim strWhere As String = sdb.GetWhere()

            sqlstr = "select BunsekikikanName from BunsekikikanMaster" + strWhere

            sdb.SetSQL(sqlstr)

            If sdb.GetDataSet = True Then
                Dim rec As Short
                Dim dr As DataRow

                With sdb.ResultData
                    rec = .Tables(0).Rows.Count

                    If rec > 0 Then
                        dr = .Tables(0).Rows(0)
                        ' Only row 0 is read, so other rows sharing the code are ignored. A DBNull
                        ' name fails the implicit String conversion and ends in the message box,
                        ' leaving rtn empty.
                        rtn = dr.Item("BunsekikikanName")
                    End If
                End With
            Else
                ' A failed query is turned into an exception carrying ErrMsg, so it takes the same
                ' message-box path as any other error.
                Throw New Exception(sdb.ErrMsg)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)

        Finally

            sdb = Nothing
        End Try

        Return rtn
    End Function

    ''' <summary>
    ''' Same lookup as GetBunsekikikanName, but it reads DaihyoName from the same row.
    ''' </summary>
    Public Function GetDaihyoName(ByVal code As String) As String

        Dim sqlstr As String
        Dim sdb As New ShinsaDbLib
        Dim rtn As String

        rtn = ""

        Try

            sdb.SetCONN()

            sdb.ResetWhere()
            sdb.AddWhere("BunsekikikanCode", "=", code)
            Dim strWhere As String = sdb.GetWhere()

            sqlstr = "select DaihyoName from BunsekikikanMaster" + strWhere

            sdb.SetSQL(sqlstr)

            If sdb.GetDataSet = True Then
                Dim rec As Short
                Dim dr As DataRow

                With sdb.ResultData
                    rec = .Tables(0).Rows.Count

                    If rec > 0 Then
                        dr = .Tables(0).Rows(0)
                        rtn = dr.Item("DaihyoName")
                    End If
                End With
            Else
                Throw New Exception(sdb.ErrMsg)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)

        Finally

            sdb = Nothing
        End Try

        Return rtn
    End Function


End Class
