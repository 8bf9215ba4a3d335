Option Strict On
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Threading
Imports System.Web.Mail
Imports System.Reflection
Imports System.Diagnostics
Imports System.Security.Cryptography
Imports System.Configuration.ConfigurationSettings

Imports System.Diagnostics.EventLog

Imports System.ServiceProcess

Public Class WinService
    Inherits System.ServiceProcess.ServiceBase
    Private components As System.ComponentModel.IContainer
    Private version As String
    Private name As String

    Dim WatchThread As System.Threading.Thread

    Public Sub New()
        MyBase.New()

        'This call is required by the Component Designer.
        InitializeComponent()
    End Sub

    'WinService overrides Dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    ' The main entry point for the process
    <MTAThread()> _
    Shared Sub Main()
        Dim ServicesToRun() As System.ServiceProcess.ServiceBase

        'Add additional services here. They will have to be compiled
        'together with WinService and will share its process.
        ServicesToRun = New System.ServiceProcess.ServiceBase() {New WinService}

        ' Run blocks until every service in the array has stopped.
        System.ServiceProcess.ServiceBase.Run(ServicesToRun)
    End Sub

    'Required by the Component Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ServiceName = "WinFail2Ban"
    End Sub

    'Set things in motion so your service can do its work.
    Protected Overrides Sub OnStart(ByVal args() As String)
        Try
            version = System.Reflection.Assembly.GetExecutingAssembly.GetName().Version.Major & "." & System.Reflection.Assembly.GetExecutingAssembly.GetName().Version.Minor
            name = System.Reflection.Assembly.GetExecutingAssembly.GetName().Name

            ' Settings are loaded before the first log entry so that VerboseLogging decides its
            ' wording.
            ReadParameters()

            If VerboseLogging = True Then
                TextFileLogging("Starting " & name & " " & version & " (enable verbose logging)")
            Else
                TextFileLogging("Starting " & name & " " & version)
            End If

            If Not SourceExists(name) Then
                CreateEventSource(name, "Application")
            End If

            ' Start the thread
            WatchThread = New Thread(AddressOf WaitForEvent)
            ' A background thread, so that the process can end once the service has stopped.
            WatchThread.IsBackground = True
            WatchThread.Start()
        Catch ex As Exception
            TextFileLogging(ex.ToString)
        End Try
    End Sub

    'Stop this service.
    Protected Overrides Sub OnStop()
        TextFileLogging("Stopping " & name & " " & version)
        ' WatchThread is Nothing when OnStart failed before creating it.
        If WatchThread IsNot Nothing Then WatchThread.Suspend()
    End Sub
End Class
