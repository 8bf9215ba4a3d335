' Stand-in for the Jet OLE DB provider (System.Data.OleDb and ADOX.Catalog), which this machine
' does not have. Same names and only the members the program calls, over SQLite (Mono.Data.Sqlite).
' Jet's SQL runs unchanged: int IDENTITY columns number themselves, DATEDIFF, Now and month are
' SQL functions, and date parameters are stored as ISO text.
Imports System.Globalization
Imports System.IO
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Friend Class OleDbConnection
        Friend ReadOnly DataSource As String
        Friend ReadOnly Sqlite As SqliteConnection

        Public Sub New(ByVal connectionString As String)
            DataSource = Regex.Match(connectionString, "Data Source=([^;]*)", RegexOptions.IgnoreCase).Groups(1).Value
            Sqlite = New SqliteConnection("Data Source=" & DataSource)
        End Sub

        Public ReadOnly Property State As ConnectionState
            Get
                Return Sqlite.State
            End Get
        End Property

        Public Sub Open()
            ' Jet opens only a file that exists, where SQLite would create it.
            If Not File.Exists(DataSource) Then Throw New OleDbException("Could not find file '" & DataSource & "'.", OleDbException.E_FAIL)
            Sqlite.Open()
        End Sub

        Public Sub Close()
            Sqlite.Close()
        End Sub
    End Class

    Friend Class OleDbCommand
        Implements IDisposable

        ' How a date is stored: ISO text, to the second.
        Friend Const IsoDate As String = "yyyy-MM-dd HH:mm:ss"

        Public CommandText As String
        Public ReadOnly Parameters As New OleDbParameterCollection
        Private ReadOnly Connection As OleDbConnection

        Public Sub New()
        End Sub

        Public Sub New(ByVal sql As String, ByVal connection As OleDbConnection)
            CommandText = sql
            Me.Connection = connection
        End Sub

        Public Function ExecuteNonQuery() As Integer
            Return Run(Function(c) c.ExecuteNonQuery())
        End Function

        Public Function ExecuteScalar() As Object
            Return Run(Function(c) c.ExecuteScalar())
        End Function

        Public Function ExecuteReader() As IDataReader
            Return Run(Function(c) c.ExecuteReader())
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

        Private Function Run(Of T)(ByVal work As Func(Of SqliteCommand, T)) As T
            Dim sql = Regex.Replace(CommandText, "\bint IDENTITY\b", "INTEGER PRIMARY KEY AUTOINCREMENT", RegexOptions.IgnoreCase)
            Dim command As New SqliteCommand(sql, Connection.Sqlite)
            ' OLE DB parameters are positional: each value fills the next ? mark.
            For Each value In Parameters.Values
                command.Parameters.Add(New SqliteParameter With {.Value = If(TypeOf value Is Date, CDate(value).ToString(IsoDate, CultureInfo.InvariantCulture), value)})
            Next
            Try
                Return work(command)
            Catch ex As SqliteException
                Throw New OleDbException(ex.Message, If(ex.Message.Contains("no such table"), OleDbException.DB_E_NOTABLE, OleDbException.E_FAIL))
            End Try
        End Function
    End Class

    Friend Class OleDbParameterCollection
        Friend ReadOnly Values As New List(Of Object)

        Public Sub AddWithValue(ByVal name As String, ByVal value As Object)
            Values.Add(value)
        End Sub
    End Class

    Friend Class OleDbException
        Inherits Runtime.InteropServices.ExternalException

        Friend Const E_FAIL As Integer = &H80004005
        Friend Const DB_E_NOTABLE As Integer = &H80040E37

        Public Sub New(ByVal message As String, ByVal errorCode As Integer)
            MyBase.New(message, errorCode)
        End Sub
    End Class

    ' Jet's functions, registered with SQLite by their attribute. Dates arrive as ISO text.
    <SqliteFunction(Name:="DATEDIFF", Arguments:=3, FuncType:=FunctionType.Scalar)>
    Friend Class JetDateDiff
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            Return DateDiff(CStr(args(0)), CDate(args(1)), CDate(args(2)))
        End Function
    End Class

    <SqliteFunction(Name:="Now", Arguments:=0, FuncType:=FunctionType.Scalar)>
    Friend Class JetNow
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            Return Now.ToString(OleDbCommand.IsoDate, CultureInfo.InvariantCulture)
        End Function
    End Class

    <SqliteFunction(Name:="month", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class JetMonth
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            Return Month(CDate(args(0)))
        End Function
    End Class

End Namespace

Namespace Global.ADOX

    Friend Class Catalog
        ' Creates the empty database file that the connection string's Data Source names.
        Public Sub Create(ByVal connectionString As String)
            Dim dataSource = New Data.OleDb.OleDbConnection(connectionString).DataSource
            If File.Exists(dataSource) Then Throw New Data.OleDb.OleDbException("Database already exists.", Data.OleDb.OleDbException.E_FAIL)
            SqliteConnection.CreateFile(dataSource)
        End Sub
    End Class

End Namespace
