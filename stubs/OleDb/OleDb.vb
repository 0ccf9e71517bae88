' Stand-in for System.Data.OleDb over SQLite (Mono has no OleDb). The program's Access SQL runs
' on the SQLite file named by the connection string, through Mono.Data.Sqlite; AccessSql.vb
' translates the SQL and gives the Access behaviours the program relies on.
' Only the members the program calls are here.

Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Enum OleDbType
        LongVarWChar = 203
    End Enum

    Public Class OleDbConnection
        Private ReadOnly dataSource As String
        Friend Sqlite As SqliteConnection

        Shared Sub New()
            AccessSql.RegisterFunctions()
        End Sub

        Public Sub New(ByVal connectionString As String)
            For Each part As String In connectionString.Split(";"c)
                Dim pair() As String = part.Split("="c)
                If pair(0).Trim().ToLowerInvariant() = "data source" Then dataSource = pair(1).Trim().Replace("\", "/")
            Next
        End Sub

        Public ReadOnly Property State As ConnectionState
            Get
                If Sqlite Is Nothing Then Return ConnectionState.Closed
                Return ConnectionState.Open
            End Get
        End Property

        ' Like ACE, fails when the database file is missing; it never creates one.
        Public Sub Open()
            If Not IO.File.Exists(dataSource) Then Throw New IO.FileNotFoundException("Could not find file '" & dataSource & "'.", dataSource)
            Dim connection As New SqliteConnection("Data Source=" & dataSource)
            connection.Open()
            Sqlite = connection
        End Sub

        Public Sub Close()
            If Sqlite IsNot Nothing Then Sqlite.Close()
            Sqlite = Nothing
            Pending = Nothing
        End Sub

        ' The transaction that the connection's commands must name until it is committed or
        ' rolled back (closing the connection rolls it back).
        Friend Pending As OleDbTransaction

        Public Function BeginTransaction() As OleDbTransaction
            Pending = New OleDbTransaction(Me, Sqlite.BeginTransaction())
            Return Pending
        End Function
    End Class

    Public Class OleDbTransaction
        Private ReadOnly owner As OleDbConnection
        Private ReadOnly transaction As SqliteTransaction

        Friend Sub New(ByVal owner As OleDbConnection, ByVal transaction As SqliteTransaction)
            Me.owner = owner
            Me.transaction = transaction
        End Sub

        ' Like OLE DB's, Nothing once the transaction is committed or rolled back.
        Public ReadOnly Property Connection As OleDbConnection
            Get
                If owner.Pending Is Me Then Return owner
                Return Nothing
            End Get
        End Property

        Public Sub Commit()
            transaction.Commit()
            owner.Pending = Nothing
        End Sub

        Public Sub Rollback()
            If owner.Pending Is Me Then transaction.Rollback()
            owner.Pending = Nothing
        End Sub
    End Class

    Public Class OleDbParameter
        Friend ReadOnly Value As Object

        Friend Sub New(ByVal value As Object)
            Me.Value = value
        End Sub

        ' Only the value is used: parameters are bound by position, whatever their name or type.
        Public Sub New(ByVal parameterName As String, ByVal dbType As OleDbType, ByVal size As Integer, ByVal direction As ParameterDirection, ByVal isNullable As Boolean, ByVal precision As Byte, ByVal scale As Byte, ByVal srcColumn As String, ByVal srcVersion As DataRowVersion, ByVal value As Object)
            Me.Value = value
        End Sub
    End Class

    Public Class OleDbParameterCollection
        Friend ReadOnly Items As New List(Of OleDbParameter)

        Public Function Add(ByVal value As OleDbParameter) As OleDbParameter
            Items.Add(value)
            Return value
        End Function

        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As OleDbParameter
            Return Add(New OleDbParameter(value))
        End Function
    End Class

    Public Class OleDbCommand
        Private ReadOnly commandText As String
        Private ReadOnly connection As OleDbConnection
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Private ReadOnly transaction As OleDbTransaction

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            commandText = cmdText
            Me.connection = connection
        End Sub

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection, ByVal transaction As OleDbTransaction)
            Me.New(cmdText, connection)
            Me.transaction = transaction
        End Sub

        ' The rows are read at once, so the reader holds nothing open on the connection.
        Public Function ExecuteReader() As OleDbDataReader
            Using command As SqliteCommand = MakeCommand()
                Return New OleDbDataReader(command)
            End Using
        End Function

        ' After an INSERT or UPDATE the written table's typed columns are converted as Access
        ' converts values put into them.
        Public Function ExecuteNonQuery() As Integer
            Using command As SqliteCommand = MakeCommand()
                ExecuteNonQuery = command.ExecuteNonQuery()
            End Using
            Dim table As String = AccessSql.WrittenTable(commandText)
            If table IsNot Nothing Then AccessSql.ConvertTypedColumns(connection.Sqlite, table)
        End Function

        Public Sub Dispose()
        End Sub

        ' Like OLE DB, a command on a connection with a pending transaction must name it.
        Private Function MakeCommand() As SqliteCommand
            If connection.Pending IsNot Nothing AndAlso connection.Pending IsNot transaction Then Throw New InvalidOperationException("The command needs the connection's pending transaction.")
            Dim command As New SqliteCommand(AccessSql.Translate(commandText), connection.Sqlite)
            For Each parameter As OleDbParameter In Parameters.Items
                command.Parameters.Add(New SqliteParameter() With {.Value = AccessSql.ParameterValue(parameter.Value)})
            Next
            Return command
        End Function
    End Class

    Public Class OleDbDataReader
        Friend ReadOnly Names As New List(Of String)
        Friend ReadOnly Rows As New List(Of Object())
        Private current As Integer = -1

        Friend Sub New(ByVal command As SqliteCommand)
            Using reader As SqliteDataReader = command.ExecuteReader()
                For i As Integer = 0 To reader.FieldCount - 1
                    Names.Add(reader.GetName(i))
                Next
                While reader.Read()
                    Dim values(reader.FieldCount - 1) As Object
                    For i As Integer = 0 To reader.FieldCount - 1
                        values(i) = AccessSql.ReadValue(reader.GetDataTypeName(i), reader.GetValue(i))
                    Next
                    Rows.Add(values)
                End While
            End Using
        End Sub

        ' Column names match without regard to case.
        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Dim ordinal As Integer = Names.FindIndex(Function(n) String.Equals(n, name, StringComparison.OrdinalIgnoreCase))
                If ordinal < 0 Then Throw New IndexOutOfRangeException(name)
                Return Rows(current)(ordinal)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal ordinal As Integer) As Object
            Get
                Return Rows(current)(ordinal)
            End Get
        End Property

        Public Function Read() As Boolean
            current += 1
            Return current < Rows.Count
        End Function

        Public Sub Close()
            Rows.Clear()
        End Sub

        Public Function GetChars(ByVal ordinal As Integer, ByVal dataIndex As Long, ByVal buffer() As Char, ByVal bufferIndex As Integer, ByVal length As Integer) As Long
            Dim text As String = CStr(Rows(current)(ordinal))
            Dim count As Integer = Math.Min(length, text.Length - CInt(dataIndex))
            text.CopyTo(CInt(dataIndex), buffer, bufferIndex, count)
            Return count
        End Function
    End Class

    Public Class OleDbDataAdapter
        Private ReadOnly selectCommand As OleDbCommand

        Public Sub New(ByVal selectCommand As OleDbCommand)
            Me.selectCommand = selectCommand
        End Sub

        ' Fills the table's columns of the same names (without regard to case); a column the
        ' table lacks is added.
        Public Function Fill(ByVal dataTable As DataTable) As Integer
            Dim reader As OleDbDataReader = selectCommand.ExecuteReader()
            For Each name As String In reader.Names
                If Not dataTable.Columns.Contains(name) Then dataTable.Columns.Add(name, GetType(Object))
            Next
            For Each values() As Object In reader.Rows
                Dim row As DataRow = dataTable.NewRow()
                For i As Integer = 0 To values.Length - 1
                    row(reader.Names(i)) = values(i)
                Next
                dataTable.Rows.Add(row)
            Next
            Return reader.Rows.Count
        End Function
    End Class

End Namespace
