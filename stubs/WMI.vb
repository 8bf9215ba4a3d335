' Stand-in for WMI, which the service reaches through GetObject("winmgmts:..."): this machine has
' no COM. This module's GetObject takes the place of Interaction.GetObject in the service. Only the
' two queries the service makes: the creation of event-log entries, for which NextEvent waits for
' the next new entry in any of Mono's event logs, and this machine's network adapters.
Imports System.Net.NetworkInformation
Imports System.Net.Sockets
Imports System.Threading

Friend Module WMI
    Public Function GetObject(ByVal PathName As String) As Object
        If Not PathName.StartsWith("winmgmts:", StringComparison.OrdinalIgnoreCase) Then Return Interaction.GetObject(PathName)
        Return New SWbemServices
    End Function
End Module

Friend Class SWbemServices
    ' select * from __InstanceCreationEvent where TargetInstance isa 'Win32_NTLogEvent'
    Public Function ExecNotificationQuery(ByVal query As String) As Object
        Return New SWbemEventSource
    End Function

    ' SELECT * FROM Win32_NetworkAdapterConfiguration WHERE IPEnabled=TRUE
    Public Function ExecQuery(ByVal query As String) As Object
        Dim adapters As New List(Of Win32_NetworkAdapterConfiguration)
        For Each adapter In NetworkInterface.GetAllNetworkInterfaces()
            If adapter.NetworkInterfaceType = NetworkInterfaceType.Loopback OrElse adapter.OperationalStatus <> OperationalStatus.Up Then Continue For
            Dim properties = adapter.GetIPProperties()
            Dim addresses = (From a In properties.UnicastAddresses Order By a.Address.AddressFamily <> AddressFamily.InterNetwork Select Text = a.Address.ToString()).ToArray()
            Dim gateways = (From g In properties.GatewayAddresses Select Text = g.Address.ToString()).ToArray()
            If addresses.Length = 0 Then Continue For
            adapters.Add(New Win32_NetworkAdapterConfiguration With {.IPAddress = addresses, .DefaultIPGateway = If(gateways.Length = 0, DBNull.Value, gateways)})
        Next
        Return adapters
    End Function
End Class

Friend Class Win32_NetworkAdapterConfiguration
    Public IPAddress As String()
    Public DefaultIPGateway As Object
End Class

Friend Class SWbemEventSource
    ' How many entries of each log were there when the query was made, or have been handed on since.
    Private ReadOnly Seen As New Dictionary(Of String, Integer)

    Public Sub New()
        For Each log In EventLog.GetEventLogs()
            Seen(log.Log) = log.Entries.Count
        Next
    End Sub

    ' Blocks until an entry is written to any log, and returns it as its creation event.
    Public Function NextEvent() As Object
        Do
            For Each log In EventLog.GetEventLogs()
                Dim count As Integer
                Seen.TryGetValue(log.Log, count)
                If log.Entries.Count > count Then
                    Dim entry As EventLogEntry
                    Try
                        entry = log.Entries(count)
                    Catch ex As NullReferenceException
                        ' Mono reads an entry that is still being written as incomplete: next turn.
                        Continue For
                    End Try
                    Seen(log.Log) = count + 1
                    Return New InstanceCreationEvent With {.TargetInstance = New Win32_NTLogEvent With {
                        .EventCode = CInt(entry.InstanceId And &HFFFF), .SourceName = entry.Source, .Message = entry.Message}}
                End If
            Next
            Thread.Sleep(250)
        Loop
    End Function
End Class

Friend Class InstanceCreationEvent
    Public TargetInstance As Win32_NTLogEvent
End Class

Friend Class Win32_NTLogEvent
    Public EventCode As Integer
    Public SourceName As String
    Public Message As Object
End Class
