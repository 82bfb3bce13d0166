' Loads and saves one FormPrintInfo row per ShinsaCode: six text columns plus the
' GenkaFlag/GenkaGaku pair. GetPrintInfo fills the public strctPrintInfo and reports whether the
' row exists. SetFormPrintInfo uses that answer to choose UPDATE or INSERT. Both write methods
' build literal SQL from a PrintInfo and run it through ShinsaDbLib.ExecSql. Errors here are
' rethrown to the caller rather than shown in a message box.
Imports System.Data.SqlServerCe
Imports System.Windows.Forms

Public Class FormPrintInfoLib
    Inherits Shinsa10ChouhyouLib.ShinsaPrintBase

    ''' <summary>
    ''' Only GetPrintInfo writes this field. It holds the result of the last lookup, but
    ''' GetPrintInfo never sets its intShinsaCode.
    ''' </summary>
    Public strctPrintInfo As PrintInfo

    ''' <summary>
    ''' Returns True only when a row for intCode exists. DBNull columns come back as "" or 0 through
    ''' CommonUtil, so a stored NULL cannot be told apart from an empty value.
    ''' </summary>
    Public Function GetPrintInfo(ByVal intCode As Integer) As Boolean
        Dim Sdb As New ShinsaDbLib
        Dim cm As New CommonUtil

        GetPrintInfo = False

        Try
            Sdb.SetCONN()
            Sdb.ResetWhere()
            Sdb.AddWhere("ShinsaCode", "=", intCode)
            Dim strWhere As String = Sdb.GetWhere
            Sdb.SetSQL("select * from FormPrintInfo" & strWhere)

            If Sdb.GetDataSet = True Then
                Dim rec As Short
                With Sdb.ResultData
                    rec = .Tables(0).Rows.Count
                    If rec > 0 Then
                        Dim dr As DataRow
                        dr = .Tables(0).Rows(0)
                        strctPrintInfo.strShinseisya = cm.GetStringData(dr.Item("Shinseisya"))
                        strctPrintInfo.strRenrakuSyozoku = cm.GetStringData(dr.Item("RenrakuSyozoku"))
                        strctPrintInfo.strRenrakuShimei = cm.GetStringData(dr.Item("RenrakuShimei"))
                        strctPrintInfo.strRenrakuTel = cm.GetStringData(dr.Item("RenrakuTel"))
                        strctPrintInfo.strRenrakuFax = cm.GetStringData(dr.Item("RenrakuFax"))
                        strctPrintInfo.strSyoshi = cm.GetStringData(dr.Item("Syoshi"))
                        strctPrintInfo.shtGenkaFlag = cm.GetShortData(dr.Item("GenkaFlag")) '2012/09
                        strctPrintInfo.lGenkaGaku = cm.GetLongData(dr.Item("GenkaGaku")) '2012/09
                        GetPrintInfo = True
                    Else
                        ' With no row, only the text fields are cleared. shtGenkaFlag and
                        ' lGenkaGaku keep the values from an earlier call, and the method returns
                        ' False.
                        strctPrintInfo.strShinseisya = ""
                        strctPrintInfo.strRenrakuSyozoku = ""
                        strctPrintInfo.strRenrakuShimei = ""
                        strctPrintInfo.strRenrakuTel = ""
                        strctPrintInfo.strRenrakuFax = ""
                        strctPrintInfo.strSyoshi = ""
                    End If
                End With
            Else
                ' A failed query becomes an exception carrying ErrMsg, and the catch below passes
                ' it on to the caller.
                Throw New Exception(Sdb.ErrMsg)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            Sdb = Nothing
        End Try
    End Function

    ''' <summary>
    ''' The existence check goes through GetPrintInfo, which loads strctPrintInfo; the values
    ''' passed in are kept and saved. An existing key is updated, and a new key is inserted.
    ''' </summary>
    Public Sub SetFormPrintInfo(ByRef _PrintInfo As PrintInfo)
        Try
            ' The copy matters when the caller passes this instance's own strctPrintInfo ByRef.
            ' GetPrintInfo overwrites that field, and putting savedInfo back restores the caller's
            ' values before they are written.
            Dim savedInfo As PrintInfo = _PrintInfo
            Dim blnExists As Boolean = GetPrintInfo(_PrintInfo.intShinsaCode)
            _PrintInfo = savedInfo
            If blnExists Then
                UpdateFormPrintInfo(_PrintInfo)
            Else
                InsertFormPrintInfo(_PrintInfo)
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub InsertFormPrintInfo(ByRef _PrintInfo As PrintInfo)

        Dim Sdb As New ShinsaDbLib

        'SQL文字列を作成します
        Dim strSql As String
        ' The column list and the VALUES order must stay aligned. Single quotes in text are
        ' doubled, so a Syoshi of it's is written as 'it''s'. The numeric fields are concatenated
        ' as their string form.
        strSql = "INSERT INTO FormPrintInfo " & _
                 "(ShinsaCode, Shinseisya, RenrakuSyozoku, RenrakuShimei, RenrakuTel, RenrakuFax, Syoshi, GenkaFlag, GenkaGaku) " & _
                 "VALUES (" & _
                 _PrintInfo.intShinsaCode & ", " & _
                 "'" & Replace(_PrintInfo.strShinseisya, "'", "''") & "', " & _
                 "'" & Replace(_PrintInfo.strRenrakuSyozoku, "'", "''") & "', " & _
                 "'" & Replace(_PrintInfo.strRenrakuShimei, "'", "''") & "', " & _
                 "'" & Replace(_PrintInfo.strRenrakuTel, "'", "''") & "', " & _
                 "'" & Replace(_PrintInfo.strRenrakuFax, "'", "''") & "', " & _
                 "'" & Replace(_PrintInfo.strSyoshi, "'", "''") & "', " & _
                 _PrintInfo.shtGenkaFlag & ", " & _
                 _PrintInfo.lGenkaGaku & ") "

        Try
            Sdb.ExecSql(strSql)
        Catch cex As SqlCeException
            ' Only SqlCeException is named here, but other exception types also go up to the
            ' caller, since nothing else catches them.
            Throw cex
        Finally
            Sdb = Nothing
        End Try
    End Sub

    Public Sub UpdateFormPrintInfo(ByRef _PrintInfo As PrintInfo)

        Dim Sdb As New ShinsaDbLib

        'SQL文字列を作成します
        Dim strSql As String
        ' Writes every column except ShinsaCode for the row whose key is intShinsaCode. With no
        ' matching row the UPDATE changes nothing, which is why SetFormPrintInfo checks for the
        ' row first.
        strSql = "UPDATE FormPrintInfo SET " & _
                 "Shinseisya = '" & Replace(_PrintInfo.strShinseisya, "'", "''") & "', " & _
                 "RenrakuSyozoku = '" & Replace(_PrintInfo.strRenrakuSyozoku, "'", "''") & "', " & _
                 "RenrakuShimei = '" & Replace(_PrintInfo.strRenrakuShimei, "'", "''") & "', " & _
                 "RenrakuTel = '" & Replace(_PrintInfo.strRenrakuTel, "'", "''") & "', " & _
                 "RenrakuFax = '" & Replace(_PrintInfo.strRenrakuFax, "'", "''") & "', " & _
                 "Syoshi = '" & Replace(_PrintInfo.strSyoshi, "'", "''") & "', " & _
                 "GenkaFlag = " & _PrintInfo.shtGenkaFlag & ", " & _
                 "GenkaGaku = " & _PrintInfo.lGenkaGaku & _
                 " where ShinsaCode = " & _PrintInfo.intShinsaCode

        Try
            Sdb.ExecSql(strSql)
        Catch cex As SqlCeException
            Throw cex
        Finally
            Sdb = Nothing
        End Try
    End Sub

    Public Structure PrintInfo
        ''' <summary>
        ''' The table key, used by SetFormPrintInfo for the existence check and by both write
        ''' methods. The other fields match the FormPrintInfo columns of the same names without
        ''' their type prefixes.
        ''' </summary>
        Dim intShinsaCode As Integer
        Dim strShinseisya As String
        Dim strRenrakuSyozoku As String
        Dim strRenrakuShimei As String
        Dim strRenrakuTel As String
        Dim strRenrakuFax As String
        Dim strSyoshi As String
        Dim shtGenkaFlag As Short '2012/09
        Dim lGenkaGaku As Long '2012/09
    End Structure
End Class
