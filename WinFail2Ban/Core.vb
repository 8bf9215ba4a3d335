' Holds the service's settings and turns new Windows event-log entries into recorded attacks and
' bans. WaitForEvent subscribes through WMI to every new event-log entry, picks out failed RDP,
' SQL Server and FTP logons by event code, and asks the matching parser for the client address.
' AttackDetected stores each hit through dl, reads back the recent count for that address and,
' when it is above Threshold, bans it through Fw1, blacklists it and optionally sends mail. The
' public settings must be filled in before WaitForEvent runs, because it copies the banning flags
' into Fw1 only once, at its start.
Imports System.Net.Mail
Imports System.Reflection
Imports DataLayer
Imports Microsoft.SqlServer
Imports System.ServiceProcess
Imports System.DirectoryServices
Imports System.Math
Imports System.Web.Mail

Module Core
    'Application wide configuration
    Public VerboseLogging As Boolean = False
    ''' <summary>
    ''' Length of the look-back window, passed to dl.CheckIP, over which attacks from one address
    ''' are counted.
    ''' </summary>
    Public Minutes As Integer = 10
    ''' <summary>
    ''' The ban needs a count strictly greater than this, so with the default 10 a count of 10 does
    ''' not ban and 11 does.
    ''' </summary>
    Public Threshold As Integer = 10
    Public IPTableBanningEnabled As Boolean = False
    Public BadRouteBanningEnabled As Boolean = False
    Public SMTPNotification As Boolean = False
    Public SMTPReceiverAddress As String = ""
    Public SMTPSenderName As String = ""
    Public SMTPSenderAddress As String = ""
    Public SMTPAuthenticated As Boolean = False
    Public SMTPAuthUsername As String = ""
    Public SMTPAuthPassword As String = ""
    Public SMTPServer As String = ""
    Public dl As New DBClass()
    ''' <summary>
    ''' Shared by every detection and created when the module is first used, so its constructor's
    ''' gateway lookup runs before any setting is copied into it.
    ''' </summary>
    Dim Fw1 As New Firewall

    ''' <summary>
    ''' Run when attack is detected
    ''' </summary>
    Private Sub AttackDetected(ByVal IPString As String, ByVal Plugin As Integer, ByVal AttackTime As DateTime)
        ' Every failure is logged and swallowed here, so one bad entry does not end the event loop
        ' in WaitForEvent.
        Try
            '####################################################################################
            'Do not process matched items if not valid IP address
            'This can happen for example IP address not showing on MSFTP log yet
            '####################################################################################
            If Trim(IPString) = "" Then
                Return
            End If

            Dim i As Integer = 0
            '####################################################################################
            'Add detected attack to the database
            '####################################################################################
            If VerboseLogging Then Utilities.TextFileLogging("AttackDetected " & IPString)
            ' The attack is stored before counting so that the count read next can include it.
            dl.InsertAttack(IPString, Plugin, AttackTime)

            '####################################################################################
            'Retreive number of attack count received from this IP address
            '####################################################################################
            i = dl.CheckIP(IPString, Minutes)
            If VerboseLogging Then Utilities.TextFileLogging("Total Attack from IP " & IPString & " during last " & CStr(Minutes) & " are " & CStr(i))

            '####################################################################################
            'Perform banning if attack from this IP exceed threshold
            '####################################################################################
            If i > Threshold Then
                '########################################################################
                'Ban IP address
                '########################################################################
                Fw1.BanIP(IPString)
                ' Fw1.BanIP swallows its own errors, so the address is blacklisted even when no
                ' ban method is enabled or a ban fails.
                dl.BlackListIP(IPString, Now, "")
                '########################################################################
                'Send e-mail notification if required
                '########################################################################
                If SMTPNotification = True Then
                    Dim MessageBody As String
                    MessageBody = "WinFail2Ban banned IP: " & IPString & " due to " & CStr(i) & " attacks"
                    Utilities.EMailNotify("WinFail2Ban Notification", MessageBody)
                End If
            End If

        Catch ex As Exception
            Utilities.TextFileLogging(ex.ToString)
        End Try

    End Sub


    ''' <summary>
    ''' Event handler. Sits around and waits for an event to be fired.
    '''     Then, if the event code matches a given entry, launch the
    '''     appropriate detection script
    ''' </summary>
    Public Sub WaitForEvent()
        Dim objWMIService As Object
        Dim objEvents As Object
        Dim objEvent As Object
        Dim objInstance As Object
        Dim intEventCode As Integer
        Dim strSourceName As String
        Dim strMessage As String
        Dim endTime As Integer

        Try
            Fw1.VerboseLogging = VerboseLogging
            Fw1.BadRoute = BadRouteBanningEnabled
            Fw1.IPTable = IPTableBanningEnabled
            If VerboseLogging Then Utilities.TextFileLogging("Wait for events...")
            ' Impersonation with the Security privilege is requested so that entries from the
            ' Security log, where event 529 is written, are delivered too.
            objWMIService = GetObject("winmgmts:{impersonationLevel=impersonate,(Security,Backup)}!\\.\root\cimv2")
            objEvents = objWMIService.ExecNotificationQuery _
            ("select * from __InstanceCreationEvent " & _
             " where TargetInstance isa " & _
             " 'Win32_NTLogEvent'")
            endTime = 0
            ' endTime is never changed, so the loop runs until an exception ends it; NextEvent
            ' blocks until the next entry is written.
            While endTime = 0
                objEvent = objEvents.NextEvent
                objInstance = objEvent.TargetInstance
                intEventCode = objInstance.EventCode
                strSourceName = objInstance.SourceName
                ' Message can come back as DBNull; substituting "N/A" keeps the string tests below
                ' from failing.
                If IsDBNull(objInstance.Message) Then
                    strMessage = "N/A"
                Else
                    strMessage = objInstance.Message
                End If

                ' Codes map to plugin numbers: 529 with USER32 in the text is RDP (1), 18456 is
                ' SQL Server (2), and 100 from MSFTPSVC is FTP (3). The FTP case ignores the
                ' message and reads the address from the FTP log instead.
                If intEventCode = 529 And InStr(UCase(strMessage), "USER32") <> 0 Then
                    AttackDetected(ParseRDPMessage(strMessage), 1, Now)
                ElseIf intEventCode = 18456 Then
                    AttackDetected(ParseMSSQLMessage(strMessage), 2, Now)
                ElseIf intEventCode = 100 And UCase(strSourceName) = "MSFTPSVC" Then
                    AttackDetected(ParseFTPMessage(), 3, Now)
                End If
            End While
        Catch ex As Exception
            Utilities.TextFileLogging(ex.ToString)
        End Try
        Return
    End Sub
End Module
