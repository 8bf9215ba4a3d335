Imports System.IO
Imports System.Reflection
Imports Mono.Data.Sqlite

' The program's parts share files beside the executable (winfail2ban.mdb, log.txt), so the tests
' run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' winfail2ban.mdb and log.txt named as the program names them; the database is read with SQLite.
''' </summary>
Module TestDatabase
    Public ReadOnly DatabaseFile As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "winfail2ban.mdb")
    Public ReadOnly LogFile As String = AppDomain.CurrentDomain.BaseDirectory & "\log.txt"

    ''' <summary>Closes the data layer's shared connection and deletes the file.</summary>
    Public Sub RemoveDatabase()
        Dim field = GetType(DataLayer.DBClass).Assembly.GetType("DataLayer.MDB").GetField("MDBConn", BindingFlags.NonPublic Or BindingFlags.Static)
        Dim connection = field.GetValue(Nothing)
        If connection IsNot Nothing Then connection.Close()
        field.SetValue(Nothing, Nothing)
        File.Delete(DatabaseFile)
    End Sub

    ''' <summary>An empty database, created by the data layer's first InsertAttack.</summary>
    Public Sub NewDatabase()
        RemoveDatabase()
        Call New DataLayer.DBClass().InsertAttack("0.0.0.0", 1, Now)
    End Sub

    Public Function Query(ByVal sql As String, Optional ByVal file As String = Nothing) As Object
        Using connection As New SqliteConnection("Data Source=" & If(file, DatabaseFile))
            connection.Open()
            Using command As New SqliteCommand(sql, connection)
                Return command.ExecuteScalar()
            End Using
        End Using
    End Function
End Module
