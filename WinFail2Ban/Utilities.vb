' Helper routines for the service. TextFileLogging appends timestamped entries to log.txt in the
' program folder, ReadParameters loads the application settings into shared variables, and
' EMailNotify sends an HTML notice over SMTP. ReadParameters must run before EMailNotify, because
' the mail routine reads the SMTP values and the VerboseLogging flag that it fills. EMailNotify
' and ReadParameters write their errors to the log file instead of raising them.
Imports System
Imports System.Runtime.InteropServices
Imports System.Math
Imports System.Net.Mail
Imports System.Web.Mail
Imports System.Configuration

Module Utilities
    Public Function TextFileLogging(ByVal MessageString As String)
        ' Any failure here, such as a locked file, is swallowed so that logging can never raise an
        ' error in its callers.
        Try
            Dim oShell As Object = CreateObject("Scripting.FileSystemObject")
            ' In FileSystemObject, mode 8 opens the file for appending and True creates the file
            ' if it does not exist.
            Dim oFile As Object = oShell.OpenTextFile(AppDomain.CurrentDomain.BaseDirectory & "\log.txt", 8, True)
            oFile.writeline(Now & vbCrLf & _
            "WinFail2Ban: " & MessageString & vbCrLf & _
            "-----------------------------------------")
            oFile.Close()
        Catch ex As Exception
        End Try
    End Function

    Public Function ReadParameters()
        Try
            ' Settings are read in order, so a value that CBool or CInt cannot convert jumps to
            ' the Catch and leaves every later setting unassigned.
            VerboseLogging = CBool(ConfigurationManager.AppSettings("VerboseLogging"))
            Minutes = CInt(ConfigurationManager.AppSettings("Minutes"))
            Threshold = CInt(ConfigurationManager.AppSettings("Threshold"))
            IPTableBanningEnabled = CBool(ConfigurationManager.AppSettings("IPTableBanning"))
            BadRouteBanningEnabled = CBool(ConfigurationManager.AppSettings("BadRouteBanning"))

            SMTPNotification = CBool(ConfigurationManager.AppSettings("SMTPNotification"))
            SMTPServer = ConfigurationManager.AppSettings("SMTPServer")
            SMTPReceiverAddress = ConfigurationManager.AppSettings("SMTPReceiverAddress")
            SMTPSenderAddress = ConfigurationManager.AppSettings("SMTPSenderAddress")
            SMTPSenderName = SMTPSenderAddress
            SMTPAuthenticated = CBool(ConfigurationManager.AppSettings("SMTPAuthenticated"))
            SMTPAuthUsername = ConfigurationManager.AppSettings("SMTPAuthUsername")
            SMTPAuthPassword = ConfigurationManager.AppSettings("SMTPAuthPassword")
        Catch ex As Exception
            TextFileLogging(ex.ToString)
        End Try
    End Function

    Public Function EMailNotify(ByVal Subject As String, ByVal MessageString As String) As Boolean
        Dim HTMLBody As String
        Dim SmtpMailMessage As New System.Web.Mail.MailMessage
        Try
            If (VerboseLogging = True) Then
                TextFileLogging("Trying to send e-mail...")
            End If

            HTMLBody = "<html>" & _
            "<p align='center'>" & _
            "<font face='tahoma' size='2'>" & MessageString.Replace(ControlChars.NewLine, "<br>") & "<br><br>" _
            & "Visit&nbsp;<a href='http://project.example'>http://project.example</a></font></p>" _
            & "</html>"

            SmtpMailMessage.To = SMTPReceiverAddress
            SmtpMailMessage.From = "" & """" & SMTPSenderName & """" & " <" & SMTPSenderAddress & ">"
            SmtpMailMessage.Subject = Subject
            SmtpMailMessage.Body = HTMLBody
            SmtpMailMessage.BodyFormat = Web.Mail.MailFormat.Html
            SmtpMailMessage.Headers.Add("X-Mailer", "HealthMonitor (http:/tools.example)")

            If (SMTPAuthenticated = True) Then
                If VerboseLogging = True Then
                    TextFileLogging("Activating SMTP Server Authentication")
                End If

                ' These CDO fields turn on basic SMTP authentication with the configured username
                ' and password.
                SmtpMailMessage.Fields.Add("http://schemas.microsoft.com/cdo/configuration/smtpauthenticate", "1")
                SmtpMailMessage.Fields.Add("http://schemas.microsoft.com/cdo/configuration/sendusername", SMTPAuthUsername)
                SmtpMailMessage.Fields.Add("http://schemas.microsoft.com/cdo/configuration/sendpassword", SMTPAuthPassword)
            End If

            ' SmtpServer is a shared property, so it is set again before each send.
            Web.Mail.SmtpMail.SmtpServer = SMTPServer
            Web.Mail.SmtpMail.Send(SmtpMailMessage)

            If (VerboseLogging = True) Then
                TextFileLogging("Mail has been sent from " & SMTPSenderAddress & " to " & SMTPReceiverAddress)
            End If

            Return True

        Catch ex As Exception
            TextFileLogging(ex.ToString)
            ' The error is already logged, so callers only see False.
            Return False
        End Try
    End Function
End Module
