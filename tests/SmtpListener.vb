Imports System.IO
Imports System.Net
Imports System.Net.Sockets

''' <summary>A mail server on 127.0.0.1:25 that takes one message and keeps the whole exchange.</summary>
Public NotInheritable Class SmtpListener
    Implements IDisposable

    Private ReadOnly Listener As New TcpListener(IPAddress.Loopback, 25)
    Private ReadOnly Exchange As Task(Of String)

    Public Sub New()
        Listener.Start()
        ' Listening starts before the task runs, so a client that connects early is still queued.
        Exchange = Task.Run(AddressOf Converse)
    End Sub

    Private Function Converse() As String
        Dim transcript As New Text.StringBuilder
        Using client = Listener.AcceptTcpClient(), reader As New StreamReader(client.GetStream()),
              writer As New StreamWriter(client.GetStream()) With {.AutoFlush = True, .NewLine = vbCrLf}
            writer.WriteLine("220 localhost")
            Dim line = reader.ReadLine()
            Do Until line Is Nothing
                transcript.AppendLine(line)
                ' QUIT gets 221 and leaves the loop without the usual 250.
                If line.ToUpperInvariant() = "QUIT" Then
                    writer.WriteLine("221 bye")
                    Exit Do
                ElseIf line.ToUpperInvariant() = "DATA" Then
                    writer.WriteLine("354 go ahead")
                    line = reader.ReadLine()
                    ' The lone dot ending the body is not stored; the 250 below then acknowledges
                    ' the message.
                    Do Until line = "."
                        transcript.AppendLine(line)
                        line = reader.ReadLine()
                    Loop
                End If
                writer.WriteLine("250 ok")
                line = reader.ReadLine()
            Loop
        End Using
        Return transcript.ToString()
    End Function

    Public Function Receive() As String
        ' This throws after 20000 ms if the exchange has not finished.
        If Not Exchange.Wait(20000) Then Throw New TimeoutException()
        Return Exchange.Result
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Listener.Stop()
    End Sub
End Class
