' Stand-in for the IIS metabase as System.DirectoryServices shows it at "IIS://<machine>/msftpsvc":
' the children are the FTP sites (class IIsFtpServer), one for each MSFTPSVC<n> folder under the
' log folder that the setting FTPLogFileDirectory names (relative to the program's folder).
Imports System.Configuration
Imports System.IO

Namespace Global.System.DirectoryServices

    Friend Class DirectoryEntry
        Public ReadOnly Name As String
        Public ReadOnly SchemaClassName As String
        Public ReadOnly Properties As New Dictionary(Of String, PropertyValueCollection)
        Public ReadOnly Children As New List(Of DirectoryEntry)

        Public Sub New(ByVal path As String)
            Dim logFolder = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, ConfigurationManager.AppSettings("FTPLogFileDirectory"))
            For Each site In Directory.GetDirectories(logFolder, "MSFTPSVC*")
                Children.Add(New DirectoryEntry(IO.Path.GetFileName(site).Substring("MSFTPSVC".Length), logFolder))
            Next
        End Sub

        Private Sub New(ByVal site As String, ByVal logFolder As String)
            Name = site
            SchemaClassName = "IIsFtpServer"
            Properties("LogFileDirectory") = New PropertyValueCollection With {.Value = logFolder}
        End Sub
    End Class

    Friend Class PropertyValueCollection
        Public Value As Object
    End Class

End Namespace
