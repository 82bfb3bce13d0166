' Wraps a SQL Server Compact connection to the master data file for lookups and single statements.
' Callers open the connection with SetCONN, build a condition with ResetWhere, AddWhere and
' GetWhere, and store the statement with SetSQL. They then run it with GetDataSet, which fills
' ResultData, or with ExecSql for statements that return no rows. The condition and SQL text live
' in instance fields, so each query overwrites the previous one's text.
Imports System.Data.SqlServerCe
Imports System.Data.Common

Public Class MasterDbLib

    '############################################################################
    'メンバ設定：Conn
    '############################################################################
    Public Property CONN() As SqlCeConnection
        Get
            Return _conn
        End Get
        Set(ByVal value As SqlCeConnection)
            _conn = value
        End Set
    End Property

    ''' <summary>
    ''' Each call creates and opens a new connection and replaces _conn. ADO.NET resolves
    ''' |DataDirectory| from the application's data directory setting.
    ''' </summary>
    Public Sub SetCONN()

        Try
            _conn = New SqlCeConnection

            With CONN
                .ConnectionString = "Data Source=|DataDirectory|\data\" & "ShinsaFormMasterdata.sdf" & ";" _
                                  & "Password=ShinsaForm" & ";" _
                                  & "Persist Security Info=True"
                .Open()
            End With

            Exit Sub
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private _ErrMsg As String
    Private _conn As SqlCeConnection = Nothing
    Private _sql As String

    Private _Where As String = ""             'Where文字列
    ''' <summary>
    ''' Replaced by each successful GetDataSet; after a failure it still holds the earlier result.
    ''' </summary>
    Public ResultData As New DataSet() '取得データセット
    Public ResultTable As DataTable  '取得データセット

    Public Property ErrMsg() As String
        Get
            Return _ErrMsg
        End Get
        Set(ByVal value As String)
            _ErrMsg = value
        End Set
    End Property

    Public Property SQL() As String
        Get
            Return _sql
        End Get
        Set(ByVal value As String)
            _sql = value
        End Set
    End Property

    Public Sub SetSQL(ByVal strSql As String)
        _sql = strSql
    End Sub

    '############################################################################
    'WHERE文字列作成用(Where文字列に追記)   呼び出し順固定
    '############################################################################
    Public Sub ResetWhere()
        _Where = ""
        Exit Sub
    End Sub

    ''' <summary>
    ''' Appends column, operator and number with no spaces. After ResetWhere, AddWhere("CKID", "=",
    ''' 3) then AddWhere("ItemNo", "=", 5) leave CKID=3 And ItemNo=5.
    ''' </summary>
    Public Sub AddWhere(ByVal strColName As String, ByVal strJouken As String, ByVal intVal As Integer)

        If _Where.Length > 0 Then
            _Where += " And "
        End If

        _Where += strColName + strJouken + CStr(intVal)

        Exit Sub

    End Sub

    Public Sub AddWhere(ByVal strColName As String, ByVal strJouken As String, ByVal strVal As String)

        If _Where.Length > 0 Then
            _Where += " And "
        End If

        ' The value is single-quoted and embedded apostrophes are doubled, so a'b becomes 'a''b'.
        _Where += strColName + strJouken + "'" + Replace(strVal, "'", "''") + "'"
        Exit Sub

    End Sub

    Public Function GetWhere() As String
        ' With no condition added, this returns ' Where ' alone, so at least one AddWhere must
        ' come before it.
        Return " Where " & _Where
    End Function

    'データセット取得
    Public Function GetDataSet() As Boolean

        Dim DS As New DataSet()       '空のデータセット作成
        Dim DA As SqlCeDataAdapter = Nothing
        Dim blnRet As Boolean = False

        Try
            ' CONN must already have been created by SetCONN. Without a connection, Fill fails,
            ' its message goes to ErrMsg and the method returns False.
            DA = New SqlCeDataAdapter(SQL, CONN)      'データアダプタのコンストラクタの第1引数にSQL文、第2引数にコネクションを設定

            DA.Fill(DS)                                 'SQL文をデータベースに送る--取得したデータセットに格納

            ResultData = DS                             'データセットをプロパティに設定

            blnRet = True
        Catch ex As Exception
            ErrMsg = ex.Message
        Finally
            ' Only the adapter and its command are disposed; the connection stays with this
            ' instance.
            If DA IsNot Nothing Then
                If DA.SelectCommand IsNot Nothing Then DA.SelectCommand.Dispose()
                DA.Dispose()
            End If
            DA = Nothing
        End Try

        Return blnRet
    End Function

    'SQLの実行
    Public Function ExecSql() As Boolean

        Dim Cmd As SqlCeCommand
        Dim blnRet As Boolean = False

        ' Unlike GetDataSet, this opens a connection on demand.
        If _conn Is Nothing Then SetCONN()

        Cmd = _conn.CreateCommand                'コマンドオブジェクトを生成
        Cmd.CommandText = SQL                    'SQL文を設定
        Try
            Cmd.ExecuteNonQuery()                    'SQL文を実行
            blnRet = True

        Catch ex As SqlCeException
            ErrMsg = ex.Message
            Throw ex
        Finally
            Cmd.Dispose()
            Cmd = Nothing
        End Try

        Return blnRet
    End Function

    ''' <summary>
    ''' Runs the given text directly and leaves the SQL property unchanged.
    ''' </summary>
    Public Function ExecSql(ByVal strSql As String) As Boolean

        Dim Cmd As SqlCeCommand
        Dim blnRet As Boolean = False

        If _conn Is Nothing Then SetCONN()

        Cmd = _conn.CreateCommand                'コマンドオブジェクトを生成
        Cmd.CommandText = strSql            'SQL文を設定

        Try
            Cmd.ExecuteNonQuery()                    'SQL文を実行
            blnRet = True

        Catch ex As SqlCeException
            ErrMsg = ex.Message
            Throw ex
        Finally
            Cmd.Dispose()
            Cmd = Nothing
        End Try

        Return blnRet
    End Function

End Class
