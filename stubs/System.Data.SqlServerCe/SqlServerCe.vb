' Stand-in for Microsoft SQL Server Compact (System.Data.SqlServerCe), a Windows-only engine that
' can't be had here. Only the members that the project calls; the work is handed to SQLite through
' Mono.Data.Sqlite. The .sdf files are SQLite files that the build makes from the SQL shipped with
' 002_Shinsa10ChouhyouLib (data/*.sql).
Imports System.IO
Imports Mono.Data.Sqlite

Namespace System.Data.SqlServerCe

    Public Class SqlCeException
        Inherits Exception

        Public Sub New(ByVal message As String, Optional ByVal inner As Exception = Nothing)
            MyBase.New(message, inner)
        End Sub
    End Class

    Public Class SqlCeConnection
        Implements IDisposable

        Private _inner As SqliteConnection
        Private _file As String
        Friend Transaction As SqlCeTransaction

        Public Property ConnectionString As String = ""

        Public Sub New()
        End Sub

        Public Sub New(ByVal connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        ''' <summary>The file named by Data Source: |DataDirectory| resolved, backslashes as folders.</summary>
        Public ReadOnly Property DataSource As String
            Get
                For Each part As String In ConnectionString.Split(";"c)
                    Dim kv As String() = part.Split(New Char() {"="c}, 2)
                    If kv.Length = 2 AndAlso kv(0).Trim().Equals("Data Source", StringComparison.OrdinalIgnoreCase) Then
                        Dim dir As String = TryCast(AppDomain.CurrentDomain.GetData("DataDirectory"), String)
                        If String.IsNullOrEmpty(dir) Then dir = AppDomain.CurrentDomain.BaseDirectory
                        Dim path As String = kv(1).Trim().Replace("|DataDirectory|", dir & "\")
                        Return path.Replace("\"c, IO.Path.DirectorySeparatorChar).Replace(IO.Path.DirectorySeparatorChar & IO.Path.DirectorySeparatorChar, IO.Path.DirectorySeparatorChar)
                    End If
                Next
                Return ""
            End Get
        End Property

        ' Password and Persist Security Info are left out: the files are plain SQLite files. A missing
        ' file fails here; the SQLite handle itself opens with the first command, so the many
        ' connections that the callers open and never use hold no file.
        Public Sub Open()
            Dim file As String = DataSource
            If Not IO.File.Exists(file) Then
                Throw New SqlCeException("The database file cannot be found. Check the path to the database. [ Data Source = " & file & " ]")
            End If
            _file = file
        End Sub

        Public Sub Close()
            If _inner IsNot Nothing Then _inner.Close()
            _inner = Nothing
            _file = Nothing
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub

        Public Function CreateCommand() As SqlCeCommand
            Return New SqlCeCommand("", Me)
        End Function

        Public Function BeginTransaction() As SqlCeTransaction
            Transaction = New SqlCeTransaction(Me, Inner.BeginTransaction())
            Return Transaction
        End Function

        Friend ReadOnly Property Inner As SqliteConnection
            Get
                If _file Is Nothing Then Throw New SqlCeException("The connection is not open.")
                If _inner Is Nothing Then
                    _inner = New SqliteConnection("Data Source=" & _file & ";FailIfMissing=True")
                    _inner.Open()
                    Using cmd As New SqliteCommand("PRAGMA busy_timeout=30000", _inner)
                        cmd.ExecuteNonQuery()
                    End Using
                End If
                Return _inner
            End Get
        End Property

        ''' <summary>A SQLite command for the T-SQL text and its parameters, inside the transaction open on this connection.</summary>
        Friend Function NewCommand(ByVal sql As String, ByVal parameters As SqlCeParameterCollection) As SqliteCommand
            Dim cmd As New SqliteCommand(ToSqlite(sql), Inner)
            For Each p As SqlCeParameter In parameters
                cmd.Parameters.AddWithValue(p.ParameterName, p.Value)
            Next
            If Transaction IsNot Nothing AndAlso Transaction.Inner IsNot Nothing Then cmd.Transaction = Transaction.Inner
            Return cmd
        End Function

        ''' <summary>
        ''' Reads the T-SQL that the project's SQL uses and SQLite doesn't: N'…' literals, and + between
        ''' two operands, which joins them when either is text (as SQL Server does) and adds them otherwise.
        ''' </summary>
        Friend Shared Function ToSqlite(ByVal sql As String) As String
            If sql Is Nothing Then Return ""
            Dim tokens As New List(Of String)
            Dim i As Integer = 0
            While i < sql.Length
                Dim c As Char = sql(i)
                Dim j As Integer = i + 1
                If c = "'"c Then
                    Do While j < sql.Length
                        If sql(j) = "'"c Then
                            If j + 1 < sql.Length AndAlso sql(j + 1) = "'"c Then j += 1 Else Exit Do
                        End If
                        j += 1
                    Loop
                    j = Math.Min(j + 1, sql.Length)
                    ' An N or n token right before a quoted literal is dropped, so N'abc' reaches
                    ' SQLite as 'abc'; SQL Server Compact reads the N prefix itself and needs no
                    ' such rewrite.
                    If tokens.Count > 0 AndAlso (tokens(tokens.Count - 1) = "N" OrElse tokens(tokens.Count - 1) = "n") Then tokens.RemoveAt(tokens.Count - 1)
                ElseIf c = "["c Then
                    j = sql.IndexOf("]"c, i) + 1
                    If j = 0 Then j = sql.Length
                ElseIf Char.IsLetterOrDigit(c) OrElse c = "_"c OrElse c = "."c OrElse c = "@"c Then
                    Do While j < sql.Length AndAlso (Char.IsLetterOrDigit(sql(j)) OrElse sql(j) = "_"c OrElse sql(j) = "."c)
                        j += 1
                    Loop
                End If
                tokens.Add(sql.Substring(i, j - i))
                i = j
            End While

            ' operand + operand → CASE on the operands' types
            For k As Integer = tokens.Count - 1 To 0 Step -1
                If tokens(k) <> "+" Then Continue For
                Dim a As Integer = k - 1
                While a >= 0 AndAlso tokens(a).Trim() = ""
                    a -= 1
                End While
                Dim b As Integer = k + 1
                While b < tokens.Count AndAlso tokens(b).Trim() = ""
                    b += 1
                End While
                ' Only single-token operands on both sides are rewritten; in a + (b) the "(" is no
                ' operand, so that + reaches SQLite unchanged as arithmetic, where SQL Server
                ' Compact would join two text operands.
                If a < 0 OrElse b >= tokens.Count OrElse Not IsOperand(tokens(a)) OrElse Not IsOperand(tokens(b)) Then Continue For
                Dim x As String = tokens(a), y As String = tokens(b)
                ' For 'A' + Name this gives (CASE WHEN typeof('A')='text' OR typeof(Name)='text'
                ' THEN 'A' || Name ELSE 'A' + Name END); a NULL Name makes || yield NULL, as the
                ' engine's text + NULL does.
                Dim joined As String = String.Format("(CASE WHEN typeof({0})='text' OR typeof({1})='text' THEN {0} || {1} ELSE {0} + {1} END)", x, y)
                tokens.RemoveRange(a, b - a + 1)
                tokens.Insert(a, joined)
                k = a
            Next
            Return String.Concat(tokens)
        End Function

        Private Shared Function IsOperand(ByVal t As String) As Boolean
            If t.StartsWith("'") OrElse t.StartsWith("[") Then Return True
            If t.Length = 0 OrElse Not (Char.IsLetterOrDigit(t(0)) OrElse t(0) = "_"c) Then Return False
            Select Case t.ToUpperInvariant()
                Case "SELECT", "WHERE", "AND", "OR", "NOT", "AS", "FROM", "ON", "SET", "VALUES", "BY", "THEN", "ELSE", "WHEN", "CASE", "END", "IN", "IS", "NULL", "LIKE"
                    Return False
            End Select
            Return True
        End Function
    End Class

    Public Class SqlCeTransaction
        Implements IDisposable

        Private ReadOnly _conn As SqlCeConnection
        Friend Inner As SqliteTransaction

        Friend Sub New(ByVal conn As SqlCeConnection, ByVal inner As SqliteTransaction)
            _conn = conn
            Me.Inner = inner
        End Sub

        Public Sub Commit()
            Inner.Commit()
            Finish()
        End Sub

        Public Sub Rollback()
            Inner.Rollback()
            Finish()
        End Sub

        Private Sub Finish()
            If _conn.Transaction Is Me Then _conn.Transaction = Nothing
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            If _conn.Transaction Is Me Then
                Inner.Dispose()
                Finish()
            End If
        End Sub
    End Class

    Public Class SqlCeParameter
        Public Property ParameterName As String
        Public Property Value As Object
    End Class

    Public Class SqlCeParameterCollection
        Inherits List(Of SqlCeParameter)

        Public Overloads Function Add(ByVal parameterName As String, ByVal value As Object) As SqlCeParameter
            Dim p As New SqlCeParameter With {.ParameterName = parameterName, .Value = value}
            MyBase.Add(p)
            Return p
        End Function
    End Class

    Public Class SqlCeCommand
        Implements IDisposable

        Public Property CommandText As String = ""
        Public Property CommandTimeout As Integer
        Public Property Connection As SqlCeConnection
        ' SQLite runs every command on a connection inside its open transaction, so this names the
        ' transaction that the command joins but doesn't choose it.
        Public Property Transaction As SqlCeTransaction
        Public ReadOnly Property Parameters As New SqlCeParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(ByVal commandText As String, ByVal connection As SqlCeConnection)
            Me.CommandText = commandText
            Me.Connection = connection
        End Sub

        Private Function Run(Of T)(ByVal work As Func(Of SqliteCommand, T)) As T
            If Connection Is Nothing Then Throw New InvalidOperationException("The connection property has not been initialized.")
            Try
                Using cmd As SqliteCommand = Connection.NewCommand(CommandText, Parameters)
                    Return work(cmd)
                End Using
            Catch ex As SqliteException
                Throw New SqlCeException(ex.Message & " [ " & CommandText & " ]", ex)
            End Try
        End Function

        Public Function ExecuteNonQuery() As Integer
            Return Run(Function(cmd) cmd.ExecuteNonQuery())
        End Function

        Public Function ExecuteScalar() As Object
            Return Run(Function(cmd) cmd.ExecuteScalar())
        End Function

        ''' <summary>
        ''' Empty body: disposing releases nothing here, unlike the library's command, which frees
        ''' its resources; each SQLite command that Run makes is already disposed when the call
        ''' returns.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class SqlCeDataAdapter
        Implements IDisposable

        Public Property SelectCommand As SqlCeCommand

        Public Sub New()
        End Sub

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As SqlCeConnection)
            Me.New(New SqlCeCommand(selectCommandText, selectConnection))
        End Sub

        Public Sub New(ByVal selectCommand As SqlCeCommand)
            Me.SelectCommand = selectCommand
        End Sub

        Private Function Run(ByVal work As Func(Of SqliteDataAdapter, Integer)) As Integer
            If SelectCommand Is Nothing OrElse SelectCommand.Connection Is Nothing Then Throw New InvalidOperationException("Fill: SelectCommand.Connection property has not been initialized.")
            Try
                Using cmd As SqliteCommand = SelectCommand.Connection.NewCommand(SelectCommand.CommandText, SelectCommand.Parameters), da As New SqliteDataAdapter(cmd)
                    Return work(da)
                End Using
            Catch ex As SqliteException
                Throw New SqlCeException(ex.Message & " [ " & SelectCommand.CommandText & " ]", ex)
            End Try
        End Function

        Public Function Fill(ByVal dataSet As DataSet) As Integer
            Return Run(Function(da) da.Fill(dataSet))
        End Function

        Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            Return Run(Function(da) da.Fill(dataSet, srcTable))
        End Function

        Public Function Fill(ByVal dataSet As DataSet, ByVal startRecord As Integer, ByVal maxRecords As Integer, ByVal srcTable As String) As Integer
            Return Run(Function(da) da.Fill(dataSet, startRecord, maxRecords, srcTable))
        End Function

        ''' <summary>
        ''' Empty body, as for the command; each SQLite adapter that Run makes is disposed as soon
        ''' as its Fill returns.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace
