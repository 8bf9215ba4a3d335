' Bans one address by whichever methods are switched on through IPTable and BadRoute, each carried
' out by running a shell command. BanIP dispatches to Ban_IPTable, which adds an inbound Windows
' Firewall block rule with netsh, and to Ban_BadRoute, which adds a single-host route to
' BadGateway. Both write an event-log entry under the assembly's name and hand their command to
' RunCommand. BadGateway is filled once, in the constructor, by ObtainIPAddress.
Imports System.Net.Sockets
Imports system.Collections
Imports System.IO

Public Class Firewall
    Private _IPTable As Boolean = False
    Private _BadRoute As Boolean = False
    Private _VerboseLogging As Boolean = False
    ''' <summary>
    ''' Declared without a type, so it holds whatever ObtainIPAddress returns; BadGateway reads and
    ''' writes it as a String.
    ''' </summary>
    Private _BadGateway

    Public Sub New()
        ' Runs before any property can be set, so _VerboseLogging is still False and
        ' ObtainIPAddress logs nothing here.
        _BadGateway = ObtainIPAddress()
    End Sub

    Public Property VerboseLogging() As Boolean
        Get
            Return _VerboseLogging
        End Get
        Set(ByVal value As Boolean)
            _VerboseLogging = value
        End Set
    End Property
    Public Property IPTable() As Boolean
        Get
            Return _IPTable
        End Get
        Set(ByVal value As Boolean)
            _IPTable = value
        End Set
    End Property

    Public Property BadRoute() As Boolean
        Get
            Return _BadRoute
        End Get
        Set(ByVal value As Boolean)
            _BadRoute = value
        End Set
    End Property

    Public Property BadGateway() As String
        Get
            Return _BadGateway
        End Get
        Set(ByVal value As String)
            _BadGateway = value
        End Set
    End Property

    ''' <summary>
    ''' Accepts an IP address
    ''' This method will ban given IP address using the banning methods
    ''' configured
    ''' </summary>
    ''' <param name="IPAddress"></param>
    Public Sub BanIP(ByVal IPAddress As String)
        ' Both methods run when both flags are set; with neither set, only the log line is
        ' written. Exceptions here are discarded without logging.
        Try
            If _VerboseLogging Then Utilities.TextFileLogging("BanIP " & IPAddress)
            If _IPTable Then Ban_IPTable(IPAddress)
            If _BadRoute Then Ban_BadRoute(IPAddress)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Ban_IPTable(ByVal IPAddress As String)
        Try
            If _VerboseLogging Then Utilities.TextFileLogging("Ban_IPTable " & IPAddress)
            'Only well-formed IP addresses are passed to the command line
            Dim ParsedIP As System.Net.IPAddress = Nothing
            ' TryParse rejects anything that is not an address, and ToString rewrites it in
            ' normalized form, so only that text reaches cmd.exe.
            If Not System.Net.IPAddress.TryParse(IPAddress, ParsedIP) Then Return
            IPAddress = ParsedIP.ToString()
            Dim EventLogName As String = System.Reflection.Assembly.GetExecutingAssembly().GetName().Name
            ' EventLog.WriteEntry uses the assembly name as the event source, the same name used
            ' for the firewall rule.
            EventLog.WriteEntry(EventLogName, "Banned IP " & IPAddress & " using WINDOWS FIREWALL")

            'Block the address with a Windows Firewall rule
            Dim mystring As String = RunCommand("netsh advfirewall firewall add rule name=""" & EventLogName & " " & IPAddress & """ dir=in action=block remoteip=" & IPAddress)
            If _VerboseLogging Then Utilities.TextFileLogging("Ban_IPTable Output: " & mystring)
        Catch ex As Exception
            Utilities.TextFileLogging(ex.ToString)
        End Try
    End Sub

    Private Sub Ban_BadRoute(ByVal IPAddress As String)
        Try
            If _VerboseLogging Then Utilities.TextFileLogging("Ban_BadRoute " & IPAddress)
            'Only well-formed IP addresses are passed to the command line
            Dim ParsedIP As System.Net.IPAddress = Nothing
            If Not System.Net.IPAddress.TryParse(IPAddress, ParsedIP) Then Return
            IPAddress = ParsedIP.ToString()
            Dim EventLogName As String = System.Reflection.Assembly.GetExecutingAssembly().GetName().Name
            EventLog.WriteEntry(EventLogName, "Banned IP " & IPAddress & " using BAD ROUTE to " & _BadGateway)

            'Start ROUTE process using command line
            Dim mystring As String = RunCommand("ROUTE ADD " & IPAddress & " MASK 255.255.255.255 " & _BadGateway)
            If _VerboseLogging Then Utilities.TextFileLogging("Ban_BadRoute Output: " & mystring)
        Catch ex As Exception
            Utilities.TextFileLogging(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Runs a command through cmd.exe
    ''' </summary>
    ''' <returns>What the command printed</returns>
    Private Function RunCommand(ByVal Command As String) As String
        Dim myProcess As New Process()
        Dim myStreamReader As StreamReader
        Dim mystring As String = ""
        ' /C makes cmd.exe exit after the one command; UseShellExecute must be False for standard
        ' output to be redirected.
        myProcess.StartInfo.FileName = "cmd.exe"
        myProcess.StartInfo.Arguments = "/C " & Command
        myProcess.StartInfo.UseShellExecute = False
        myProcess.StartInfo.RedirectStandardOutput = True
        myProcess.Start()
        ' Output is read to the end before waiting, so the child cannot stall on a full output
        ' pipe while this side waits for it to exit.
        myStreamReader = myProcess.StandardOutput
        'Read the standard output of the process
        mystring = myStreamReader.ReadToEnd
        ' This waits at most 30 seconds, then ends a command that has not exited.
        If Not myProcess.WaitForExit(30000) Then myProcess.Kill()
        myProcess.Dispose()
        Return mystring
    End Function

    ''' <summary>
    '''Obtain Current Machine IP Address
    ''' </summary>
    ''' <returns>IP Address</returns>
    Private Function ObtainIPAddress() As String
        Try
            If _VerboseLogging Then Utilities.TextFileLogging("ObtainIPAddress")
            Dim objWMIService As Object
            Dim strQuery As String
            Dim objNetAdapters As Object
            Dim objAdapter As Object

            'Initialize Query
            objWMIService = GetObject("winmgmts:\\.\root\cimv2")
            ' Only adapters with IP enabled are listed; the first one with a default gateway
            ' supplies its first address.
            strQuery = "SELECT * FROM Win32_NetworkAdapterConfiguration WHERE IPEnabled=TRUE"
            objNetAdapters = objWMIService.ExecQuery(strQuery)

            For Each objAdapter In objNetAdapters
                If _VerboseLogging Then Utilities.TextFileLogging("ObtainIPAddress IP: " & objAdapter.IPAddress(0))
                If Not IsDBNull(objAdapter.DefaultIPGateway) Then
                    Return objAdapter.IPAddress(0)
                End If
            Next
            objNetAdapters = Nothing

            ' Falls back to the loopback address when no adapter has a gateway or the WMI query
            ' fails.
            Return "127.0.0.1"
        Catch ex As Exception
            Return "127.0.0.1"
        End Try

    End Function

End Class
