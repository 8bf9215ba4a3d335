' Stand-in for the Service Control Manager as ServiceController shows it (Mono's throws
' NotImplementedException): a service is Running while the lock file that mono-service keeps for
' it, <service name>.lock beside the program, names a live process, and Stopped otherwise.
Imports System.IO

Namespace Global.System.ServiceProcess

    Friend Class ServiceController
        Private ReadOnly LockFile As String
        Public Status As ServiceControllerStatus

        Public Sub New(ByVal name As String)
            LockFile = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, name & ".lock")
            Refresh()
        End Sub

        Public Sub Refresh()
            Status = ServiceControllerStatus.Stopped
            Dim pid As Integer
            If File.Exists(LockFile) AndAlso Integer.TryParse(File.ReadAllText(LockFile).Trim(), pid) Then
                Try
                    Process.GetProcessById(pid)
                    Status = ServiceControllerStatus.Running
                Catch ex As ArgumentException
                End Try
            End If
        End Sub

        ' The lock file is read and closed by Refresh, so there is nothing left to release.
        Public Sub Close()
        End Sub
    End Class

End Namespace
