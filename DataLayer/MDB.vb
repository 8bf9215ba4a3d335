Imports System.Data
Imports System.Data.OleDb

''' <summary>
''' Every query method shares the one MDBConn. It is created on first use and stays open between
''' calls while Priv_MDBStayConnected is True.
''' </summary>
Module MDB

    ' Private variables
    Private MDBConn As OleDbConnection
    Private Priv_MDBFileName As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "winfail2ban.mdb")
    ''' <summary>
    ''' While this is True, StopConn is never reached from the query methods.
    ''' </summary>
    Private Priv_MDBStayConnected As Boolean = True

    ' Used to store the last error / state message
    Private MDBLastLog As String = ""

    ''' <summary>
    ''' Create DB File
    ''' </summary>
    ''' <param name="dbPath">path of the database file</param>
    Private Sub CreateDB(ByVal dbPath As String)

        Try

            Dim mdbcatalog As New ADOX.Catalog

            ' Create DB File
            mdbcatalog.Create("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbPath)

            TextFileLogging("Database File created succesfully !")

            ' Create table to hold data
            Dim MDBConn As New OleDbConnection(ConnectionString)

            ' CreateTableSchema opens this connection itself if it is not already open.
            CreateTableSchema(MDBConn)
            MDBConn.Close()

            TextFileLogging("Database Schema created succesfully !")

        Catch ex As Exception
            TextFileLogging("Create Database fail" & ControlChars.NewLine & ex.Message)
            MDBLastLog = ex.ToString
        End Try

    End Sub

    ''' <summary>
    ''' Creates table( if missing )
    ''' </summary>
    ''' <param name="MDBConn">database connection</param>
    Private Sub CreateTableSchema(ByVal MDBConn As OleDbConnection)

        ' Create command and adapter
        Dim MDBComm As New OleDbCommand

        ' Ensure connection -- should already be open
        If MDBConn.State <> ConnectionState.Open Then MDBConn.Open()

        ' Create table(s) schema

        Try

            ' The statements run in order. The first OleDbException is logged, and every later
            ' table and seed row is skipped. So if Attacks already exists, nothing after it is
            ' created.
            Dim sql As String

            ' Attacks table
            sql = "CREATE TABLE Attacks ( [ID] int IDENTITY  NOT NULL , [IPAddress] varchar(15) NOT NULL , [Plugin] int NOT NULL , [AttackDate] datetime NOT NULL )"
            MDBComm = New OleDbCommand(sql, MDBConn)
            MDBComm.ExecuteNonQuery()

            ' BlackList table
            sql = "CREATE TABLE BlackList ( [ID] int IDENTITY  NOT NULL , [IPAddress] varchar(15) NOT NULL , [BannedDate] datetime NOT NULL , [Note] varchar(50) NULL  )"
            MDBComm = New OleDbCommand(sql, MDBConn)
            MDBComm.ExecuteNonQuery()

            ' Whitelist table
            sql = "CREATE TABLE WhiteList ( [ID] int IDENTITY  NOT NULL , [IPAddress] varchar(15) NOT NULL , [Note] varchar(50) NULL , [InsertDate] datetime NOT NULL )"
            MDBComm = New OleDbCommand(sql, MDBConn)
            MDBComm.ExecuteNonQuery()

            ' Plugins table
            sql = "CREATE TABLE Plugins ( [ID] int IDENTITY  NOT NULL , [PluginName] varchar(15) NOT NULL , [PluginID] int NOT NULL  )"
            MDBComm = New OleDbCommand(sql, MDBConn)
            MDBComm.ExecuteNonQuery()

            ' Seed Plugins
            sql = "INSERT INTO [Plugins] (" & "[PluginName],[PluginID]" & ") VALUES (" & "'RDP', 1" & ")"
            MDBComm = New OleDbCommand(sql, MDBConn)
            MDBComm.ExecuteNonQuery()


            sql = "INSERT INTO [Plugins] (" & "[PluginName],[PluginID]" & ") VALUES (" & "'MSSQL', 2" & ")"
            MDBComm = New OleDbCommand(sql, MDBConn)
            MDBComm.ExecuteNonQuery()


            sql = "INSERT INTO [Plugins] (" & "[PluginName],[PluginID]" & ") VALUES (" & "'FTP', 3" & ")"
            MDBComm = New OleDbCommand(sql, MDBConn)
            MDBComm.ExecuteNonQuery()


        Catch oleEx As OleDbException

            TextFileLogging(oleEx.ToString)


        End Try


    End Sub

    ''' <summary>
    ''' Check if the database file can be opened
    ''' </summary>
    ''' <param name="MDBConn">database connection</param>
    ''' <returns>True if the connection could be opened</returns>
    Private Function CheckDBExistance(ByVal MDBConn As OleDbConnection) As Boolean

        ' Test whether file exists
        Try

            MDBConn.Open()

            ' Exists
            Return True

        Catch ' Doesn't exist

            Return False

        End Try

    End Function

    ''' <summary>
    ''' Connection string
    ''' </summary>
    ''' <returns>The connection string</returns>
    Private Function ConnectionString() As String

        'Use Jet 4 provider for Access 2000, 2003 or 2007

        If Priv_MDBFileName = "" Then
            ' This placeholder is not a valid connection string, so any attempt to open with it
            ' fails.
            ConnectionString = "Missing File Name"
        Else
            ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=%filename%;"
        End If

        ConnectionString = Replace(ConnectionString, "%filename%", Priv_MDBFileName)

    End Function

    ''' <summary>
    ''' Test if the connection is ok
    ''' </summary>
    ''' <returns>True if the database exists and can be opened</returns>
    Public Function MDBTestConnection() As Boolean

        Dim strCon As String

        Try

            'Define the connection string
            If Priv_MDBFileName = "" Then

                TextFileLogging("Missing parameters")

                Return False

            End If

            ' Connection string
            strCon = ConnectionString()

            ' Open the database

            ' Connection object
            Dim con As New OleDbConnection(strCon)

            If Not CheckDBExistance(con) Then

                ' Waits for an answer from the user before going on.
                If MsgBox("Database doesn't exist, do you want to create it now ?", vbYesNo, "WinFail2Ban") = vbYes Then

                    ' Create the new DB
                    CreateDB(Priv_MDBFileName)

                    ' Close
                    con.Close()

                Else

                    ' Close
                    con.Close()

                    ' Log issue
                    TextFileLogging("DB Missing")

                End If

                ' Returns False even right after creating the file, so the first call on a new
                ' install reports failure.
                Return False

            Else

                con.Close()

                Return True

            End If

        Catch oleEx As OleDbException

            ' Only OleDbException is caught here. Other exceptions go to the caller.
            MDBLastLog = oleEx.ToString

            TextFileLogging("Connection failed" & ControlChars.NewLine & MDBLastLog)

            Return False

        End Try

    End Function

    Public Sub StartConn()
        Try

            ' A failure is recorded, not thrown. The next command then fails on the closed
            ' connection and lands in the caller's outer handler.
            MDBConn.Open()

        Catch ex As Exception

            MDBLastLog = ex.ToString

        End Try

    End Sub

    Public Sub StopConn()
        Try

            If MDBConn.State = ConnectionState.Open Then
                MDBConn.Close()
            End If

        Catch ex As Exception

            MDBLastLog = ex.ToString

        End Try
    End Sub

    ''' <summary>
    ''' Insert entry in MDB
    ''' </summary>
    ''' <param name="IPAddress">attacker address</param>
    ''' <param name="Plugin">plugin id</param>
    ''' <param name="AttackDate">date of the attack</param>
    ''' <returns>True if the insert was run</returns>
    Public Function MDBInsertIP(ByVal IPAddress As String, ByVal Plugin As Integer, ByVal AttackDate As Date) As Boolean

        Try

            If (IPAddress = "" Or Len(IPAddress) > 15) Then

                Exit Function

            End If

            Dim sql As String = ""

            ' Insert record query
            sql = "INSERT INTO [Attacks](" & "[IPAddress], " & "[Plugin], " & "[AttackDate]" & ") VALUES(" & "?, " & Plugin & ", ?" & ")"

            ' Open/create connection
            If MDBConn Is Nothing Then
                MDBConn = New OleDbConnection(ConnectionString)
                MDBConn.Open()
            Else ' reopen if closed
                If MDBConn.State <> ConnectionState.Open Then
                    StartConn()
                End If
            End If

            ' Create command
            Dim MDBComm As New OleDbCommand(sql, MDBConn)
            ' OLE DB parameters are positional. The order of AddWithValue calls must follow the
            ' order of ? marks in the SQL.
            MDBComm.Parameters.AddWithValue("?", IPAddress)
            MDBComm.Parameters.AddWithValue("?", AttackDate)

            Try
                MDBComm.ExecuteNonQuery()

            Catch oleEx As OleDbException

                ' Only this error code starts recovery: build the schema, then run the same
                ' command once more with its parameters still bound. A second failure, like any
                ' other error, goes to the handler below, which logs it and returns False.
                If oleEx.ErrorCode = -2147217865 Then
                    'This could mean that I have a wrong table schema or no table at all
                    CreateTableSchema(MDBConn)

                    If sql <> "" Then
                        MDBComm.CommandText = sql
                        MDBComm.ExecuteNonQuery()
                    End If

                Else

                    Throw

                End If

            End Try

            ' Close connection
            MDBComm.Dispose()

            If Priv_MDBStayConnected = False Then
                StopConn()
            End If

            Return True

        Catch e As Exception

            ' This matches the exact exception text. Any other wording is logged instead, and no
            ' file is created.
            If e.Message = "Could not find file '" & Priv_MDBFileName & "'." Then

                CreateDB(Priv_MDBFileName)

            Else

                TextFileLogging(e.ToString)

            End If

            Return False

        End Try

    End Function

    ''' <summary>
    ''' Insert blacklist entry in MDB
    ''' </summary>
    ''' <param name="IPAddress">banned address</param>
    ''' <param name="BannedDate">date of the ban</param>
    ''' <param name="Note">note</param>
    ''' <returns>True if the insert was run</returns>
    Public Function MDBBlackListIP(ByVal IPAddress As String, ByVal BannedDate As Date, _
                                    ByVal Note As String) As Boolean

        Try

            If (IPAddress = "" Or Len(IPAddress) > 15) Then

                Exit Function

            End If

            Dim sql As String = ""

            ' Insert record query
            sql = "INSERT INTO [BlackList](" & "[IPAddress], " & "[BannedDate], " & "[Note]" & ") VALUES(" & "?, ?, ?" & ")"

            ' Open/create connection
            If MDBConn Is Nothing Then
                MDBConn = New OleDbConnection(ConnectionString)
                MDBConn.Open()
            Else ' reopen if closed
                If MDBConn.State <> ConnectionState.Open Then
                    StartConn()
                End If
            End If

            ' Create command
            Dim MDBComm As New OleDbCommand(sql, MDBConn)
            MDBComm.Parameters.AddWithValue("?", IPAddress)
            MDBComm.Parameters.AddWithValue("?", BannedDate)
            ' Note is the third ?, after IPAddress and BannedDate. A Nothing note is passed as an
            ' empty string.
            MDBComm.Parameters.AddWithValue("?", If(Note, ""))

            Try
                MDBComm.ExecuteNonQuery()

            Catch oleEx As OleDbException

                If oleEx.ErrorCode = -2147217865 Then
                    'This could mean that I have a wrong table schema or no table at all
                    CreateTableSchema(MDBConn)

                    If sql <> "" Then
                        MDBComm.CommandText = sql
                        MDBComm.ExecuteNonQuery()
                    End If
                Else

                    TextFileLogging(oleEx.Message)

                    Return False

                End If

            End Try

            ' Close connection
            MDBComm.Dispose()

            If Priv_MDBStayConnected = False Then
                StopConn()
            End If

            Return True

        Catch e As Exception

            If e.Message = "Could not find file '" & Priv_MDBFileName & "'." Then

                CreateDB(Priv_MDBFileName)

            Else

                TextFileLogging(e.ToString)

            End If

            Return False

        End Try

    End Function

    ''' <summary>
    ''' Run check on MDB and see if an IP must be banned
    ''' </summary>
    ''' <param name="IPAddress">address to check</param>
    ''' <param name="TimeThreshold">time window in minutes</param>
    ''' <returns>Attack count</returns>
    Public Function MDBCheckIP(ByVal IPAddress As String, ByVal TimeThreshold As Integer) As Long

        Dim AttackCount As Long
        Dim sql As String = ""

        Try

            ' Invalid addresses count as 0, the same as an address with no recent attempts.
            If (IPAddress = "" Or Len(IPAddress) > 15) Then
                Return 0
            End If

            ' Counts attempts fewer than TimeThreshold minutes old. With a threshold of 10 and an
            ' attack at 12:00, a check at 12:09 counts it, but at 12:10 the difference is 10 and
            ' it does not. An address listed in WhiteList always counts 0.
            sql = "SELECT COUNT(IPAddress) FROM [Attacks]  WHERE DATEDIFF(""n"", AttackDate, Now()) < " & TimeThreshold & " AND IPAddress = ? AND (IPAddress NOT IN (SELECT IPAddress FROM WhiteList))"

            ' Open/create connection
            If MDBConn Is Nothing Then
                MDBConn = New OleDbConnection(ConnectionString)
                MDBConn.Open()
            Else ' reopen if closed
                If MDBConn.State <> ConnectionState.Open Then
                    StartConn()
                End If
            End If

            ' Create command
            Dim MDBComm As New OleDbCommand(sql, MDBConn)
            MDBComm.Parameters.AddWithValue("?", IPAddress)

            Try

                ' COUNT returns 0 when no rows match. The scalar is converted to Long implicitly.
                AttackCount = MDBComm.ExecuteScalar

            Catch oleEx As OleDbException

                If oleEx.ErrorCode = -2147217865 Then
                    'This could mean that I have a wrong table schema or no table at all
                    CreateTableSchema(MDBConn)

                    If sql <> "" Then
                        Try
                            MDBComm.CommandText = sql
                            AttackCount = MDBComm.ExecuteScalar
                        Catch ex As Exception
                            TextFileLogging(ex.Message)
                        End Try
                    End If
                Else
                    TextFileLogging(oleEx.Message)
                End If

            End Try

            MDBComm.Dispose()

            If Priv_MDBStayConnected = False Then
                StopConn()
            End If

            Return AttackCount

        Catch e As Exception

            If e.Message = "Could not find file '" & Priv_MDBFileName & "'." Then

                CreateDB(Priv_MDBFileName)

            End If

            MDBLastLog = e.ToString

            Return 0

        End Try

    End Function

    ''' <summary>
    ''' Return attack count for a month and plugin
    ''' </summary>
    ''' <param name="MonthNumber">the month number</param>
    ''' <param name="PluginId">plugin Id</param>
    ''' <returns>a long type (return 0 in case of problems)</returns>
    Public Function MDBStatsAttack(ByVal MonthNumber As Integer, ByVal PluginId As Integer) As Long

        Dim MDBComm As OleDbCommand
        Dim MDBReturnStats As Long

        Dim sql As String = ""

        Try

            ' There is no year filter, so 3 counts March attacks from every year stored.
            sql = "SELECT COUNT(*) AS Totale FROM Attacks  WHERE month(AttackDate) = " & MonthNumber & " AND Attacks.Plugin = " & PluginId

            ' Open/create connection
            If MDBConn Is Nothing Then
                MDBConn = New OleDbConnection(ConnectionString)
                MDBConn.Open()
            Else ' reopen if closed
                If MDBConn.State <> ConnectionState.Open Then
                    StartConn()
                End If
            End If

            ' Create command
            MDBComm = New OleDbCommand(sql, MDBConn)

            Try

                MDBReturnStats = MDBComm.ExecuteScalar

            Catch oleEx As OleDbException

                If oleEx.ErrorCode = -2147217865 Then
                    'This could mean that I have a wrong table schema or no table at all
                    CreateTableSchema(MDBConn)

                    If sql <> "" Then
                        Try
                            MDBComm.CommandText = sql
                            MDBReturnStats = MDBComm.ExecuteScalar
                        Catch ex As Exception
                            TextFileLogging(ex.Message)
                        End Try
                    End If
                Else
                    TextFileLogging(oleEx.Message)
                End If

            End Try

            MDBComm.Dispose()

            If Priv_MDBStayConnected = False Then
                StopConn()
            End If

            Return MDBReturnStats

        Catch e As Exception

            If e.Message = "Could not find file '" & Priv_MDBFileName & "'." Then

                CreateDB(Priv_MDBFileName)

            End If

            MDBLastLog = e.ToString

            Return 0

        End Try

    End Function

    ''' <summary>
    ''' Never throws to the caller, because a failure to write the log is swallowed.
    ''' </summary>
    Public Function TextFileLogging(ByVal MessageString As String)

        Dim LogFso, LogFile

        Try

            LogFso = CreateObject("Scripting.FileSystemObject")

            ' In FileSystemObject, mode 8 appends, and True creates log.txt if it is missing.
            LogFile = LogFso.OpenTextFile(AppDomain.CurrentDomain.BaseDirectory & "\log.txt", 8, True)

            LogFile.writeline(CStr(Now) & ControlChars.NewLine & "WinFail2Ban: " & MessageString & ControlChars.NewLine & "-------------------------")

            LogFile.Close()

        Catch ex As Exception
            ' do nothing
        End Try


    End Function

End Module
