' Reads and rewrites appSettings entries in an XML config file found by relative path, matching
' each element's first attribute to the key and using its second attribute as the value; each call
' reloads the file, so a read sees earlier updates.
Imports System.Xml
Public Class AppConfigFileSettings
    Private Const ConfigFile As String = "winfail2ban.exe.config"

    Public Shared Sub UpdateAppSettings(ByVal KeyName As String, ByVal KeyValue As String)
        Dim x As New System.Xml.XmlDocument
        ' External resources such as DTDs are not resolved during loading.
        x.XmlResolver = Nothing
        x.Load(ConfigFile)
        For Each section As XmlNode In x.DocumentElement
            If section.Name = "appSettings" Then
                For Each i As XmlNode In section.ChildNodes
                    If i.NodeType = XmlNodeType.Element AndAlso i.Attributes(0).Value = KeyName Then
                        ' Every matching element is changed, and the file is saved even when no
                        ' key matched.
                        i.Attributes(1).Value = KeyValue
                    End If
                Next
            End If
        Next
        x.Save(ConfigFile)
    End Sub

    Public Shared Function GetAppSettings(ByVal KeyName As String) As String
        Dim x As New System.Xml.XmlDocument
        x.XmlResolver = Nothing
        x.Load(ConfigFile)
        For Each section As XmlNode In x.DocumentElement
            If section.Name = "appSettings" Then
                For Each i As XmlNode In section.ChildNodes
                    If i.NodeType = XmlNodeType.Element AndAlso i.Attributes(0).Value = KeyName Then
                        ' Returns the first match only.
                        Return i.Attributes(1).Value
                    End If
                Next
            End If
        Next
        ' Reached when no element matches the key.
        Return Nothing
    End Function
End Class
