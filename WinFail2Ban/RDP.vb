Imports System.Net.Mail
Imports System.Reflection
Imports DataLayer
Imports Microsoft.SqlServer
Imports System.ServiceProcess
Imports System.DirectoryServices
Imports System.Math
Imports System.Net
Imports System.Web.Mail

Module RDP
    ''' <summary>
    ''' Accepts entire EventLog message and parse out IP address for RDP attackers
    ''' </summary>
    ''' <param name="message">Entire message as contained in event log</param>
    ''' <returns>IP Address of RDP attackers</returns>
    ''' <remarks>This will take the message body from the RDP message in the event log since
    ''' firewall uses all nics the event id 529 will trigger for all RDP ports. Again, the firewall uses an exception for a
    ''' given port based upon IP.  This method will find the line in the message that begins with 
    ''' "Source Network Address"  the IP will be the next character field in the line (\t is the divider). 
    ''' Should it be decided (by decree instead of firewall constructs) that the source IP must 
    ''' come from a specific port then only the IP on that port can be selected.  This does require
    ''' the firewall audit notations to be enabled, which is a whole new can of worms.</remarks>
    Public Function ParseRDPMessage(ByVal message As String) As String
        Dim index As Integer
        Try
            If VerboseLogging Then Utilities.TextFileLogging("ParseRDPMessage")
            Dim data As String = ""
            'Find the segment of the message start with the string "Source Network Address:"
            index = InStr(message, "Source Network Address:")
            If index = 0 Then
                Return "ERROR"
            End If
            ' InStr is 1-based, so index - 1 is the 0-based start. Adding the marker length skips
            ' past the colon.
            message = message.Substring((index - 1) + Len("Source Network Address:"))
            ' Trim removes spaces only, not tabs, so a leading tab is removed separately below.
            message = Trim(message)
            'First IP field to the right of the text above
            data = message.Substring(0, 1)
            If Asc(data) = 9 Then
                message = message.Substring(1)
            End If
            Return ParseIPFromString(message)

        Catch ex As Exception
            Return ("ERROR")
        End Try

    End Function

    ''' <summary>
    ''' Parse string to retreive IP
    ''' </summary>
    Private Function ParseIPFromString(ByVal message As String) As String
        Dim ipaddress As String = ""
        Dim index As Integer


        'First octet
        index = InStr(message, ".")
        ' LTrim drops spaces left before the first octet.
        ipaddress = LTrim(message.Substring(0, index))
        message = message.Substring(index)
        'Second octet
        index = InStr(message, ".")
        ipaddress = ipaddress + message.Substring(0, index)
        message = message.Substring(index)
        'Third octet
        index = InStr(message, ".")
        ipaddress = ipaddress + message.Substring(0, index)
        message = message.Substring(index)
        'Forth digit
        If IsNumeric(message.Substring(0, 1)) Then
            ipaddress = ipaddress & message.Substring(0, 1)
            If IsNumeric(message.Substring(1, 1)) Then
                ipaddress = ipaddress & message.Substring(1, 1)
                If IsNumeric(message.Substring(2, 1)) Then
                    ipaddress = ipaddress & message.Substring(2, 1)
                End If
            End If
        End If
        Return LTrim(ipaddress)

    End Function
End Module
