' Finds the address behind a failed FTP logon by reading the FTP server's W3C log rather than the
' event message. ParseFTPMessage delegates to ParseW3CLog, which asks GetFTPLogFile for the newest
' log of the FTP site found through the IIS directory service. It then runs a Log Parser query
' over that file for the client addresses of 331 responses.
Imports System.Net.Mail
Imports System.Reflection
Imports System.IO
Imports DataLayer
Imports Microsoft.SqlServer
Imports System.ServiceProcess
Imports System.DirectoryServices
Imports System.Math
Imports System.Web.Mail

Module FTP
    '####################################################################################################
    'Detect attack by parsing MSFTP log
    '####################################################################################################
    Public Function GetFTPLogFile()
        Dim rv As String
        Dim sMachineName As String = System.Environment.MachineName
        Dim dirEnt As New DirectoryEntry("IIS://" & sMachineName & "/msftpsvc")
        Dim FTPChild As DirectoryEntry
        Dim logLocation As String

        'Child Entry for each FTP site in server
        For Each FTPChild In dirEnt.Children
            ' When several FTP sites exist, the last one enumerated wins, since logLocation is
            ' overwritten on each match.
            If FTPChild.SchemaClassName = "IIsFtpServer" Then
                logLocation = System.IO.Path.Combine(FTPChild.Properties("LogFileDirectory").Value.ToString(), "MSFTPSVC" & FTPChild.Name)
            End If
        Next

        Dim info As New DirectoryInfo(logLocation)
        Dim logFiles As FileInfo() = info.GetFiles("*.log")
        ' Log files are named by date, so in name order the newest comes last.
        Array.Sort(logFiles, Function(x, y) String.Compare(x.Name, y.Name, StringComparison.OrdinalIgnoreCase))
        ' After the sort, this loop leaves rv at the last file in name order, the newest one.
        For Each fileinfo As FileInfo In logFiles
            rv = fileinfo.FullName
        Next

        Return rv
    End Function

    Public Function ParseFTPMessage() As String
        If VerboseLogging Then Utilities.TextFileLogging("ParseFTPMessage")
        Return ParseW3CLog()
    End Function


    Public Function ParseW3CLog() As String
        Dim temp As String
        Dim logquery As MSUtil.LogQueryClassClass = Nothing
        Dim inputContext As MSUtil.COMW3CInputContextClassClass = Nothing
        Dim logRecordset As MSUtil.ILogRecordset = Nothing
        Dim record As MSUtil.ILogRecord = Nothing
        Dim queryString As String = Nothing

        Try
            logquery = New MSUtil.LogQueryClassClass()
            inputContext = New MSUtil.COMW3CInputContextClassClass()
            If VerboseLogging Then Utilities.TextFileLogging("ParseW3CLog")
            ' Status 331 is the FTP reply asking for a password after a user name, so each
            ' matching row is a logon attempt.
            queryString = "SELECT c-ip from " & GetFTPLogFile() & " WHERE sc-status = 331"
            logRecordset = logquery.Execute(queryString, inputContext)

            ' Only the last row read is kept, so the result is the client of the last 331 line in
            ' the file.
            While Not logRecordset.atEnd()
                record = logRecordset.getRecord()
                logRecordset.moveNext()
            End While

            ' With no matching rows, record stays Nothing and so does the result, which
            ' AttackDetected skips as blank.
            If record IsNot Nothing Then temp = CType(record.getValue(0), String)

        Finally
            ' Closing in Finally releases the recordset even when the query throws; the exception
            ' still reaches the caller.
            If logRecordset IsNot Nothing Then logRecordset.close()
        End Try

        Return temp

    End Function
End Module
