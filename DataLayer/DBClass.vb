''' <summary>
''' Database access class
''' </summary>

Public Class DBClass

    ''' <summary>
    ''' Addresses that are empty or over 15 characters are skipped, and the success flag from the
    ''' insert is discarded.
    ''' </summary>
    Public Sub InsertAttack(ByVal ipaddress As String, ByVal plugin As Integer, ByVal attackdate As Date)

        MDBInsertIP(ipaddress, plugin, attackdate)

    End Sub

    Public Sub BlackListIP(ByVal ipaddress As String, ByVal banneddate As Date, ByVal note As String)

        MDBBlackListIP(ipaddress, banneddate, note)

    End Sub

    ''' <summary>
    ''' Counts this address's attacks in the last TimeThreshold minutes, unless it is whitelisted,
    ''' and returns 0 on bad input or error.
    ''' </summary>
    Public Function CheckIP(ByVal IPAddress As String, ByVal TimeThreshold As Integer) As Long

        Return MDBCheckIP(IPAddress, TimeThreshold)

    End Function

    Public Sub CheckDB()

        MDBTestConnection()

    End Sub

    ''' <summary>
    ''' Matches the month number only, so that month is counted across all years.
    ''' </summary>
    Public Function StatsAttack(ByVal MonthNumber As Integer, ByVal PluginId As Integer) As Long

        Return MDBStatsAttack(MonthNumber, PluginId)

    End Function


End Class
