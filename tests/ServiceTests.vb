' Each test starts the service through a ServiceRun built from setting strings, raises event log
' entries through it, and polls with WaitFor until the Attacks table, the BlackList table or the
' log reaches an expected state. It then asserts on the stored address and plugin number, on the
' command lines written to cmd.exe.log, or on the mail taken by an SmtpListener. The last test
' checks IPCounter directly, using real sleeps.
Imports System.IO
Imports System.Text.RegularExpressions

Public Class ServiceTests

    <Fact>
    Public Sub StartsWithItsSettingsRegistersItsSourceAndLogsTheStop()
        Using service As New ServiceRun()
            ' Without settings the start line ends in CRLF right after the version, so no option
            ' suffix is added.
            Assert.Contains("Starting winfail2ban 1.0" & vbCrLf, service.Log)
        End Using
        Using service As New ServiceRun("VerboseLogging=True")
            Assert.Contains("Starting winfail2ban 1.0 (enable verbose logging)", service.Log)
            ' The source and stop checks come only after the service logs that it is waiting for
            ' events.
            ServiceRun.WaitFor(Function() service.Log.Contains("Wait for events..."))
            Assert.True(EventLog.SourceExists("winfail2ban"))
            service.Stop()
            Assert.Contains("Stopping winfail2ban 1.0", service.Log)
        End Using
    End Sub

    <Fact>
    Public Sub SqlServerFailedLoginStoresTheClientAddressAsPlugin2()
        Using service As New ServiceRun("VerboseLogging=True")
            service.Raise("MSSQLSERVER", 18456, "Login failed for user 'sa'. Reason: Password did not match. [CLIENT: 10.1.2.3]")
            ' This entry has no [CLIENT: ...] part, so its row holds the text ERROR instead of an
            ' address, still under plugin 2.
            service.Raise("MSSQLSERVER", 18456, "Login failed for user 'sa'.")
            ServiceRun.WaitFor(Function() service.Query("SELECT COUNT(*) FROM Attacks") = 2)
            Assert.Equal("10.1.2.3 2,ERROR 2", service.Query("SELECT group_concat(IPAddress || ' ' || Plugin) FROM Attacks"))
        End Using
    End Sub

    <Fact>
    Public Sub RemoteDesktopFailedLogonThroughUser32StoresTheSourceAddressAsPlugin1()
        Using service As New ServiceRun("VerboseLogging=True")
            ' An NtLmSsp logon process stores nothing; only the User32 entry gives a row, so the
            ' count stays at one.
            service.Raise("Security", 529, "Logon Failure:" & vbLf & vbTab & "Logon Process:" & vbTab & "NtLmSsp" & vbLf & vbTab & "Source Network Address:" & vbTab & "10.2.2.2")
            service.Raise("Security", 529, "Logon Failure:" & vbLf & vbTab & "Logon Process:" & vbTab & "User32" & vbLf & vbTab & "Source Network Address:" & vbTab & "10.3.3.33" & vbLf & vbTab & "Source Port:" & vbTab & "1234")
            ServiceRun.WaitFor(Function() service.Query("SELECT COUNT(*) FROM Attacks") = 1)
            ' The stored address stops at the line end, before the Source Port line.
            Assert.Equal("10.3.3.33 1", service.Query("SELECT group_concat(IPAddress || ' ' || Plugin) FROM Attacks"))
        End Using
    End Sub

    <Fact>
    Public Sub FtpFailedLoginStoresTheLastAddressAskedForAPasswordInTheNewestLogAsPlugin3()
        Using service As New ServiceRun("VerboseLogging=True")
            ' The FTP logs are read from LogFiles\MSFTPSVC1 under the service folder.
            Dim site = Directory.CreateDirectory(Path.Combine(service.Folder, "LogFiles", "MSFTPSVC1")).FullName
            ' A log where nobody was asked for a password yet gives no address, and the watch goes on.
            File.WriteAllText(Path.Combine(site, "ex261218.log"), "#Fields: time c-ip cs-method sc-status" & vbLf & "09:59:59 10.4.4.9 QUIT 221" & vbLf)
            service.Raise("MSFTPSVC", 100, "The server was unable to logon the Windows NT account 'bob'.")
            service.Raise("MSSQLSERVER", 18456, "Login failed for user 'sa'. [CLIENT: 10.4.4.9]")
            ServiceRun.WaitFor(Function() service.Query("SELECT COUNT(*) FROM Attacks") = 1)
            File.WriteAllText(Path.Combine(site, "ex261217.log"), "#Fields: time c-ip cs-method sc-status" & vbLf & "09:00:00 10.4.4.1 USER 331" & vbLf)
            File.WriteAllText(Path.Combine(site, "ex261218.log"), "#Software: Microsoft Internet Information Services 6.0" & vbLf &
                "#Fields: time c-ip cs-method sc-status" & vbLf & "10:00:01 10.4.4.2 USER 331" & vbLf &
                "10:00:02 10.4.4.3 USER 331" & vbLf & "10:00:03 10.4.4.3 PASS 530" & vbLf & "10:00:04 10.4.4.4 QUIT 221" & vbLf)
            service.Raise("MSFTPSVC", 100, "The server was unable to logon the Windows NT account 'bob'.")
            ServiceRun.WaitFor(Function() service.Query("SELECT COUNT(*) FROM Attacks") = 2)
            Assert.Equal("10.4.4.9 2,10.4.4.3 3", service.Query("SELECT group_concat(IPAddress || ' ' || Plugin) FROM Attacks"))
        End Using
    End Sub

    <Fact>
    Public Sub AnAddressPastTheThresholdIsBannedByRouteAndFirewallRuleAndBlackListed()
        Using service As New ServiceRun("VerboseLogging=True", "Threshold=2", "BadRouteBanning=True", "IPTableBanning=True")
            For Each address In {"10.5.5.1", "10.5.5.1", "10.5.5.2", "10.5.5.2", "10.5.5.2"}
                service.Raise("MSSQLSERVER", 18456, "Login failed for user 'sa'. [CLIENT: " & address & "]")
            Next
            ServiceRun.WaitFor(Function() service.Log.Contains("Ban_BadRoute Output"))
            Assert.Equal("10.5.5.2", service.Query("SELECT group_concat(IPAddress) FROM BlackList"))
            ' cmd.exe.log records each command line run: the firewall rule first, then the route,
            ' and nothing else.
            Dim commands = File.ReadAllLines(Path.Combine(service.Folder, "cmd.exe.log"))
            Assert.Equal("netsh advfirewall firewall add rule name=""winfail2ban 10.5.5.2"" dir=in action=block remoteip=10.5.5.2", commands(0))
            ' The gateway is any dotted quad, so the test does not depend on the machine's
            ' network.
            Assert.Matches("^ROUTE ADD 10\.5\.5\.2 MASK 255\.255\.255\.255 \d+\.\d+\.\d+\.\d+$", commands(1))
            Assert.Equal(2, commands.Length)
            Assert.Contains("Ban_BadRoute Output: " & commands(1), service.Log)
        End Using
    End Sub

    <Fact>
    Public Sub AValueThatIsNoAddressIsBlackListedButReachesNoCommandLine()
        Using service As New ServiceRun("VerboseLogging=True", "Threshold=1", "BadRouteBanning=True", "IPTableBanning=True")
            ' Two entries without an address store ERROR twice, which passes Threshold=1.
            service.Raise("MSSQLSERVER", 18456, "Login failed for user 'sa'.")
            service.Raise("MSSQLSERVER", 18456, "Login failed for user 'sa'.")
            ServiceRun.WaitFor(Function() service.Log.Contains("Ban_BadRoute ERROR"))
            Assert.Equal("ERROR", service.Query("SELECT group_concat(IPAddress) FROM BlackList"))
            ' ERROR is blacklisted, yet neither ban writes a command line for it.
            Assert.False(File.Exists(Path.Combine(service.Folder, "cmd.exe.log")))
        End Using
    End Sub

    <Fact>
    Public Sub ABanIsMailedThroughTheSmtpServer()
        ' The listener must be accepting before a ban can send mail; Threshold=1 with two failures
        ' gives "due to 2 attacks".
        Using smtp As New SmtpListener(), service As New ServiceRun("VerboseLogging=True", "Threshold=1", "SMTPNotification=True",
                "SMTPServer=127.0.0.1", "SMTPReceiverAddress=admin@example.com", "SMTPSenderAddress=winfail2ban@example.com")
            service.Raise("MSSQLSERVER", 18456, "Login failed for user 'sa'. [CLIENT: 10.6.6.6]")
            service.Raise("MSSQLSERVER", 18456, "Login failed for user 'sa'. [CLIENT: 10.6.6.6]")
            ' This blocks for up to 20 seconds until the SMTP exchange ends.
            Dim message = smtp.Receive()
            Assert.Contains("RCPT TO: <admin@example.com>", message)
            Assert.Contains("Subject: WinFail2Ban Notification", message)
            Assert.Contains("WinFail2Ban banned IP: 10.6.6.6 due to 2 attacks", message)
        End Using
    End Sub

    <Fact>
    Public Sub IPCounterCountsFromOneAndRaisesEndTimeAtOnceThenEveryTenSeconds()
        Dim fired As Integer
        Dim item As New WinFail2Ban.IPCounter
        ' Interlocked is used because the handler may run on another thread.
        AddHandler item.EndTime, Sub() Threading.Interlocked.Increment(fired)
        ' One Increase on a new counter gives "2", so the count starts at one.
        item.Increase()
        Assert.Equal("2", item.Number)
        Threading.Thread.Sleep(1000)
        Assert.Equal(1, fired)
        ' After 10.5 seconds in all, a second EndTime shows it repeats within ten seconds of the
        ' first.
        Threading.Thread.Sleep(9500)
        Assert.Equal(2, fired)
    End Sub
End Class
