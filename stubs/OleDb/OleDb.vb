' Stand-in for Jet OLE DB (System.Data.OleDb with Provider=Microsoft.Jet.OLEDB.4.0), which Mono
' does not implement. Only the members MicroLog calls are here. The "Data Source" of the
' connection string names an SQLite file, and every call is handed on to Mono.Data.Sqlite.
Namespace Global.System.Data.OleDb

    Public NotInheritable Class OleDbSchemaGuid
        Public Shared ReadOnly Tables As Guid = New Guid("c8b52229-5cf3-11ce-ade5-00aa0044773d")
    End Class

    Public Class OleDbConnection
        Implements IDisposable

        Private ReadOnly DataSource As String
        Friend Sqlite As SqliteConnection
        Friend ReadOnly Commands As New List(Of SqliteCommand)

        ''' <summary>
        ''' This leaves the data source unset, and the stub has no ConnectionString property, so
        ''' Open on such a connection always throws. The real class accepts the string later through
        ''' that property.
        ''' </summary>
        Public Sub New()
        End Sub

        Public Sub New(ByVal ConnectionString As String)
            For Each Part As String In ConnectionString.Split(";"c)
                Dim Eq As Integer = Part.IndexOf("="c)
                If Eq > 0 AndAlso Part.Substring(0, Eq).Trim.Equals("Data Source", StringComparison.OrdinalIgnoreCase) Then
                    DataSource = Part.Substring(Eq + 1).Trim
                End If
            Next
        End Sub

        Public Sub Open()
            ' Jet refuses a file that is not there; SQLite would make an empty one.
            If DataSource Is Nothing OrElse Not IO.File.Exists(DataSource) Then
                Throw New InvalidOperationException("Could not find file '" & DataSource & "'.")
            End If
            Sqlite = New SqliteConnection("Data Source=" & DataSource & ";Version=3")
            Sqlite.Open()
        End Sub

        ''' <summary>
        ''' A statement that is not finalized keeps its lock on the file after Close, so the command
        ''' of every reader still open on this connection is disposed first.
        ''' </summary>
        Public Sub Close()
            For Each Cmd As SqliteCommand In Commands
                Cmd.Dispose()
            Next
            Commands.Clear()
            If Sqlite IsNot Nothing Then Sqlite.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
            If Sqlite IsNot Nothing Then Sqlite.Dispose()
            Sqlite = Nothing
        End Sub

        ''' <summary>
        ''' Tables only: one row per table, restricted by TABLE_NAME (restriction 3) when given.
        ''' </summary>
        Public Function GetOleDbSchemaTable(ByVal Schema As Guid, ByVal Restrictions As Object()) As DataTable
            Dim Result As New DataTable("Tables")
            For Each Col As String In {"TABLE_CATALOG", "TABLE_SCHEMA", "TABLE_NAME", "TABLE_TYPE"}
                Result.Columns.Add(Col, GetType(String))
            Next
            Dim Sql As String = "SELECT name FROM sqlite_master WHERE type = 'table'"
            Dim Name As Object = If(Restrictions IsNot Nothing AndAlso Restrictions.Length > 2, Restrictions(2), Nothing)
            If Name IsNot Nothing Then Sql &= " AND name = ? COLLATE NOCASE"
            Using Cmd As New SqliteCommand(Sql, Sqlite)
                If Name IsNot Nothing Then Cmd.Parameters.Add(New SqliteParameter With {.Value = Name})
                Using Rdr As SqliteDataReader = Cmd.ExecuteReader()
                    While Rdr.Read()
                        Result.Rows.Add(Nothing, Nothing, Rdr.GetString(0), "TABLE")
                    End While
                End Using
            End Using
            Return Result
        End Function
    End Class

    Public Class OleDbParameterCollection
        Friend ReadOnly Values As New List(Of Object)

        ''' <summary>
        ''' OLE DB binds "?" markers by position; the name is only a label.
        ''' </summary>
        Public Function AddWithValue(ByVal ParameterName As String, ByVal Value As Object) As Object
            ' The value itself is returned, whereas the real AddWithValue returns the new
            ' OleDbParameter.
            Values.Add(Value)
            Return Value
        End Function
    End Class

    Public Class OleDbCommand
        Implements IDisposable

        Private ReadOnly CommandText As String
        Private ReadOnly Connection As OleDbConnection
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(ByVal CmdText As String, ByVal Conn As OleDbConnection)
            CommandText = CmdText
            Connection = Conn
        End Sub

        Friend Function MakeSqliteCommand() As SqliteCommand
            Dim Cmd As New SqliteCommand(CommandText, Connection.Sqlite)
            For Each Value As Object In Parameters.Values
                Cmd.Parameters.Add(New SqliteParameter With {.Value = Value})
            Next
            Return Cmd
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Dim Cmd As SqliteCommand = MakeSqliteCommand()
            Connection.Commands.Add(Cmd)
            Return New OleDbDataReader(Cmd.ExecuteReader(), Cmd, Connection)
        End Function

        Public Function ExecuteNonQuery() As Integer
            Using Cmd As SqliteCommand = MakeSqliteCommand()
                Return Cmd.ExecuteNonQuery()
            End Using
        End Function

        Public Function ExecuteScalar() As Object
            Using Cmd As SqliteCommand = MakeSqliteCommand()
                Return Cmd.ExecuteScalar()
            End Using
        End Function

        ''' <summary>
        ''' This does nothing, unlike the real class. The SQLite commands are disposed by the
        ''' Execute methods, by a reader's Close or by the connection's Close instead.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class OleDbDataReader
        Private ReadOnly Rdr As SqliteDataReader
        Private ReadOnly Cmd As SqliteCommand
        Private ReadOnly Conn As OleDbConnection

        Friend Sub New(ByVal Reader As SqliteDataReader, ByVal Command As SqliteCommand, ByVal Connection As OleDbConnection)
            Rdr = Reader : Cmd = Command : Conn = Connection
        End Sub

        Public Function Read() As Boolean
            Return Rdr.Read()
        End Function

        Public ReadOnly Property HasRows As Boolean
            Get
                Return Rdr.HasRows
            End Get
        End Property

        Public ReadOnly Property IsClosed As Boolean
            Get
                Return Rdr.IsClosed
            End Get
        End Property

        Public Sub Close()
            Rdr.Close()
            Cmd.Dispose()
            Conn.Commands.Remove(Cmd)
        End Sub

        ''' <summary>
        ''' Jet matches column names without regard to case.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal Name As String) As Object
            Get
                For i As Integer = 0 To Rdr.FieldCount - 1
                    If String.Equals(Rdr.GetName(i), Name, StringComparison.OrdinalIgnoreCase) Then Return Rdr.GetValue(i)
                Next
                Throw New IndexOutOfRangeException(Name)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal Index As Integer) As Object
            Get
                Return Rdr.GetValue(Index)
            End Get
        End Property

        Public Function GetSchemaTable() As DataTable
            Return Rdr.GetSchemaTable()
        End Function
    End Class

    Public Class OleDbDataAdapter
        Private ReadOnly SelectCommand As OleDbCommand

        Public Sub New(ByVal Sql As String, ByVal Conn As OleDbConnection)
            SelectCommand = New OleDbCommand(Sql, Conn)
        End Sub

        ''' <summary>
        ''' This returns the table's total row count, including rows that were already there. The
        ''' real Fill returns only the number of rows it added.
        ''' </summary>
        Public Function Fill(ByVal Table As DataTable) As Integer
            Using Cmd As SqliteCommand = SelectCommand.MakeSqliteCommand(), Rdr As SqliteDataReader = Cmd.ExecuteReader()
                Table.Load(Rdr)
            End Using
            Return Table.Rows.Count
        End Function
    End Class

End Namespace
