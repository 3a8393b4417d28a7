' Stand-in for SQL Server Compact (System.Data.SqlServerCe), a Windows-only engine that no registry
' serves for this machine. It holds only the members DistrictTracker calls and hands the work on to
' SQLite through Mono.Data.Sqlite, keeping the behaviours the program relies on: DELETE without FROM,
' text compared ignoring case and trailing spaces, "No data exists for the row/column." when a reader
' has no current row, engine errors as SqlCeException, no silent new database file, and Compact.
Namespace System.Data.SqlServerCe

    Public Class SqlCeException
        Inherits Exception
        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub
    End Class

    ''' <summary>
    ''' Replaces SQLite's NOCASE collation on every connection: SQL Server Compact compares text
    ''' ignoring case and trailing spaces, so grade = 'Junior ' finds 'Junior'.
    ''' </summary>
    <SqliteFunction(Name:="NOCASE", Arguments:=2, FuncType:=FunctionType.Collation)>
    Public Class NoCaseCollation
        Inherits SqliteFunction
        Public Overrides Function Compare(ByVal param1 As String, ByVal param2 As String) As Integer
            Return String.Compare(param1.TrimEnd(" "c), param2.TrimEnd(" "c), StringComparison.OrdinalIgnoreCase)
        End Function
    End Class

    Public Class SqlCeConnection
        Implements IDisposable
        Friend ReadOnly Inner As SqliteConnection
        Friend ReadOnly Path As String
        Friend ReadOnly OpenReaders As New List(Of SqlCeDataReader)

        Shared Sub New()
            SqliteFunction.RegisterFunction(GetType(NoCaseCollation))
        End Sub

        ''' <summary>Takes "Data Source=path": the text after the first "=", without quotes.</summary>
        Public Sub New(ByVal connectionString As String)
            Path = connectionString.Substring(connectionString.IndexOf("="c) + 1).Trim().Trim("'"c)
            Inner = New SqliteConnection("Data Source=" & Path & ";FailIfMissing=True")
        End Sub

        Public Sub Open()
            If Not IO.File.Exists(Path) Then
                Throw New SqlCeException("No database file at " & Path, Nothing)
            End If
            Engine(Sub() Inner.Open())
        End Sub

        Public Sub Close()
            For Each reader In OpenReaders.ToArray()
                reader.Close()
            Next
            Inner.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
            Inner.Dispose()
        End Sub

        ''' <summary>Runs a call into SQLite and turns its errors into SqlCeException.</summary>
        Friend Shared Function Engine(Of T)(ByVal work As Func(Of T)) As T
            Try
                Return work()
            Catch ex As SqliteException
                Throw New SqlCeException(ex.Message, ex)
            End Try
        End Function

        Friend Shared Sub Engine(ByVal work As Action)
            Engine(Function()
                       work()
                       Return True
                   End Function)
        End Sub
    End Class

    Public Class SqlCeParameterCollection
        Private ReadOnly command As SqliteCommand
        Friend Sub New(ByVal command As SqliteCommand)
            Me.command = command
        End Sub
        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As Object
            Return command.Parameters.AddWithValue(parameterName, If(value, DBNull.Value))
        End Function
    End Class

    Public Class SqlCeCommand
        Private ReadOnly inner As SqliteCommand
        Private ReadOnly connection As SqlCeConnection
        Public ReadOnly Parameters As SqlCeParameterCollection
        Public Property CommandType As CommandType = CommandType.Text

        Public Sub New(ByVal commandText As String, ByVal connection As SqlCeConnection)
            ' SQL Server Compact takes DELETE table WHERE ... without FROM; SQLite needs the FROM.
            commandText = Text.RegularExpressions.Regex.Replace(commandText, "^\s*DELETE\s+(?!FROM\b)(?=[\[\w])", "DELETE FROM ",
                                                               Text.RegularExpressions.RegexOptions.IgnoreCase)
            Me.connection = connection
            inner = New SqliteCommand(commandText, connection.Inner)
            Parameters = New SqlCeParameterCollection(inner)
        End Sub

        Public Sub Prepare()
        End Sub

        Public Function ExecuteNonQuery() As Integer
            Return SqlCeConnection.Engine(Function() inner.ExecuteNonQuery())
        End Function

        Public Function ExecuteReader() As SqlCeDataReader
            Dim reader As New SqlCeDataReader(SqlCeConnection.Engine(Function() inner.ExecuteReader()), connection)
            connection.OpenReaders.Add(reader)
            Return reader
        End Function
    End Class

    Public Class SqlCeDataReader
        Private ReadOnly inner As SqliteDataReader
        Private ReadOnly connection As SqlCeConnection
        Private onRow As Boolean

        Friend Sub New(ByVal inner As SqliteDataReader, ByVal connection As SqlCeConnection)
            Me.inner = inner
            Me.connection = connection
        End Sub

        Public Function Read() As Boolean
            onRow = SqlCeConnection.Engine(Function() inner.Read())
            Return onRow
        End Function

        Default Public ReadOnly Property Item(ByVal ordinal As Integer) As Object
            Get
                If Not onRow Then Throw New InvalidOperationException("No data exists for the row/column.")
                Return inner.GetValue(ordinal)
            End Get
        End Property

        Public Sub Close()
            onRow = False
            inner.Close()
            connection.OpenReaders.Remove(Me)
        End Sub
    End Class

    Public Class SqlCeEngine
        Private ReadOnly connectionString As String
        Public Sub New(ByVal connectionString As String)
            Me.connectionString = connectionString
        End Sub

        ''' <summary>Compacts the database in place.</summary>
        Public Sub Compact(ByVal destinationConnectionString As String)
            Using connection As New SqlCeConnection(connectionString)
                connection.Open()
                Call New SqlCeCommand("VACUUM", connection).ExecuteNonQuery()
            End Using
        End Sub
    End Class
End Namespace
