' Holds one address with a hit count that starts at 1 and grows through Increase, and raises
' EndTime from a timer.
Imports System.Net.Mail
Imports DataLayer
Imports Microsoft.SqlServer
Imports System.ServiceProcess
Imports System.Threading
Imports System.DirectoryServices
Imports System.Math
Imports System.Web.Mail

Public Class IPCounter
    Private _IPValue As String = ""
    Private _NumValue As Long = 1
    Private _CreateTime As DateTime = Now()


    ''' <summary>
    ''' Starts at construction with no delay and fires every 10000 ms, 10 seconds, on a pool thread,
    ''' so EndTime handlers run off the caller's thread.
    ''' </summary>
    Private _Timer As Threading.Timer = New Timer(AddressOf TimerFire, Nothing, _
       0, 10000)

    Public Event EndTime()


    Public Property IP() As String
        Get
            Return _IPValue
        End Get
        Set(ByVal value As String)
            _IPValue = value
        End Set
    End Property

    Public ReadOnly Property Number() As String
        Get
            Return _NumValue
        End Get
    End Property
    Public Sub Increase()
        _NumValue = _NumValue + 1
    End Sub
    Public Sub TimerFire(ByVal udtObject As Object)
        RaiseEvent EndTime()
    End Sub
End Class
