Imports System.IO
Imports System.Xml

''' <summary>
''' The service started as the README starts it: the build's programs and the shipped settings
''' copied to a folder of its own with a new database, settings changed in its
''' winfail2ban.exe.config, its own event log, stubs/ on PATH, run by mono-service until Dispose
''' stops it.
''' </summary>
Public NotInheritable Class ServiceRun
    Implements IDisposable

    Public Shared ReadOnly Root As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", ".."))
    Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "winfail2ban-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly Host As Process
    ' The settings as shipped, whatever a try has changed in bin/.
    Public Shared ReadOnly SettingsFile As String = Path.Combine(Root, "WinFail2Ban", "app.config")
    ' Beside the test assembly, where the settings window in this process looks for it.
    Private Shared ReadOnly LockFile As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "WinFail2Ban.lock")

    Public Sub New(ParamArray settings() As String)
        Directory.CreateDirectory(Folder)
        For Each file In {"*.exe", "*.dll"}.SelectMany(Function(pattern) Directory.GetFiles(Path.Combine(Root, "bin"), pattern))
            IO.File.Copy(file, Path.Combine(Folder, Path.GetFileName(file)))
        Next
        IO.File.Copy(SettingsFile, Path.Combine(Folder, "winfail2ban.exe.config"))
        NewDatabase()
        IO.File.Copy(DatabaseFile, Path.Combine(Folder, "winfail2ban.mdb"))
        Dim config As New XmlDocument
        config.Load(Path.Combine(Folder, "winfail2ban.exe.config"))
        For Each setting In settings
            Dim pair = setting.Split({"="c}, 2)
            config.SelectSingleNode("//appSettings/add[@key='" & pair(0) & "']/@value").Value = pair(1)
        Next
        config.Save(Path.Combine(Folder, "winfail2ban.exe.config"))

        Environment.SetEnvironmentVariable("MONO_EVENTLOG_TYPE", "local:" & Path.Combine(Folder, "eventlog"))
        Dim start As New ProcessStartInfo("mono-service", "--no-daemon -l:" & LockFile & " winfail2ban.exe") With {
            .WorkingDirectory = Folder, .UseShellExecute = False}
        start.EnvironmentVariables("PATH") = Path.Combine(Root, "stubs") & ":" & start.EnvironmentVariables("PATH")
        Host = Process.Start(start)
        WaitFor(Function() Log.Contains("Starting "))
    End Sub

    Public ReadOnly Property Log As String
        Get
            Return If(File.Exists(Path.Combine(Folder, "log.txt")), File.ReadAllText(Path.Combine(Folder, "log.txt")), "")
        End Get
    End Property

    ''' <summary>Writes an entry to the service's event log once its watch runs (verbose logging).</summary>
    Public Sub Raise(ByVal source As String, ByVal eventID As Integer, ByVal message As String)
        WaitFor(Function() Log.Contains("Wait for events..."))
        Threading.Thread.Sleep(1000)
        EventLog.WriteEntry(source, message, EventLogEntryType.FailureAudit, eventID)
    End Sub

    Public Function Query(ByVal sql As String) As Object
        Return TestDatabase.Query(sql, Path.Combine(Folder, "winfail2ban.mdb"))
    End Function

    Public Shared Sub WaitFor(ByVal condition As Func(Of Boolean))
        Dim deadline = Now.AddSeconds(20)
        Do Until condition()
            If Now > deadline Then Throw New TimeoutException()
            Threading.Thread.Sleep(200)
        Loop
    End Sub

    ''' <summary>Stops the service as the README does, and waits for its process to end.</summary>
    Public Sub [Stop]()
        If Host.HasExited Then Return
        ' mono-service takes SIGTERM as a stop once it handles the signal (bit 15 of SigCgt); before
        ' that, the signal ends it and leaves its lock file behind.
        WaitFor(Function() (Convert.ToInt64(File.ReadAllLines("/proc/" & Host.Id & "/status").First(Function(l) l.StartsWith("SigCgt:")).Substring(7).Trim(), 16) And &H4000L) <> 0)
        Process.Start("kill", File.ReadAllText(LockFile).Trim()).WaitForExit()
        Host.WaitForExit(20000)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        [Stop]()
        Directory.Delete(Folder, True)
    End Sub
End Class
