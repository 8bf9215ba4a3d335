' Pulls the client address out of a SQL Server failed-logon message, taking the text between
' "[CLIENT: " and "]".
Imports System.Net.Mail
Imports System.Reflection
Imports DataLayer
Imports Microsoft.SqlServer
Imports System.ServiceProcess
Imports System.DirectoryServices
Imports System.Math
Imports System.Web.Mail

Module MSSQL

    Public Function ParseMSSQLMessage(ByVal message As String) As String
        If VerboseLogging Then Utilities.TextFileLogging("ParseMSSQLMessage")
        Dim index As Integer
        index = InStr(message, "[CLIENT: ")
        'Empty the string if null is returned
        If index = 0 Then
            Return "ERROR"
        End If
        message = message.Substring(index + 8)
        index = InStr(message, "]")
        'Empty the string if null is returned
        If index = 0 Then
            Return "ERROR"
        End If
        message = message.Substring(0, index - 1)

        Return message
    End Function
End Module
