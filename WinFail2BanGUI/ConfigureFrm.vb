' A form that serves as a menu: clicking its picture boxes opens other forms. On load, it reads
' embedded icon streams, calls the data layer's CheckDB, and shows whether the WinFail2Ban Windows
' service is running. The streams are opened once in Load and kept in fields, because the sound
' toggle rebuilds its icon from them on every click. Load must therefore run before PictureBox2 is
' clicked.
Imports DataLayer
Imports System.ServiceProcess

Public Class ConfigureFrm
    'Sound Status
    Private _imageStreamON As IO.Stream
    Private _imageStreamOFF As IO.Stream
    'FW Status
    Private _imageStreamFWON As IO.Stream
    Private _imageStreamFWOFF As IO.Stream
    'General Status
    Private _imageStreamMainON As IO.Stream
    Private _imageStreamMainOFF As IO.Stream
    Private _assembly As System.Reflection.Assembly
    ''' <summary>
    ''' True means the next click on PictureBox2 switches to the off icon.
    ''' </summary>
    Private SoundStatus As Boolean = True
    Private FirewallStatus As Boolean = True

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ViewDataFrm.Show()
    End Sub
    Public Function RandomNumber(ByVal low As Integer, ByVal high As Integer) As Integer
        ' Static creates one Random on the first call and reuses it afterwards. Next excludes its
        ' upper bound, hence high + 1, so RandomNumber(1, 6) returns 1 through 6 inclusive.
        Static Generator As New Random
        Return Generator.Next(low, high + 1)
    End Function

    Private Sub ConfigureFrm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            _assembly = System.Reflection.Assembly.GetExecutingAssembly()
            _imageStreamON = _assembly.GetManifestResourceStream("WinFail2BanGUI.sound.ico")
            _imageStreamOFF = _assembly.GetManifestResourceStream("WinFail2BanGUI.sound_off.ico")
            _imageStreamFWON = _assembly.GetManifestResourceStream("WinFail2BanGUI.firewallON.png")
            _imageStreamFWOFF = _assembly.GetManifestResourceStream("WinFail2BanGUI.firewallOFF.png")
            _imageStreamMainON = _assembly.GetManifestResourceStream("WinFail2BanGUI.computer_accept.ico")
            _imageStreamMainOFF = _assembly.GetManifestResourceStream("WinFail2BanGUI.computer_remove.ico")
            ' If CheckDB throws, the service check below is skipped and the Catch reports the
            ' error instead.
            Dim db As New DataLayer.DBClass
            db.CheckDB()
            Dim service As New ServiceController("WinFail2Ban")
            ' Refresh drops any cached status so that Status reflects the service's current state.
            service.Refresh()
            ' Compares the enum's name, so any other state, such as StartPending or Stopped, gets
            ' the off icon.
            If service.Status.ToString() = "Running" Then
                PictureBox3.Image = New Bitmap(_imageStreamMainON)
            Else
                PictureBox3.Image = New Bitmap(_imageStreamMainOFF)
            End If
            service.Close()
        Catch ex As Exception
            ' Matches the exact exception text for a missing service on the local machine; the
            ' full exception is shown next in every case.
            If ex.Message = "Service WinFail2Ban was not found on computer '.'." Then
                MessageBox.Show("WinFail2Ban service is not present, reinstall it", "WinFail2Ban Critical Error")
            End If
            MessageBox.Show(ex.ToString, "Error")
        End Try
    End Sub

    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        ' Sound starts on, so the first click switches to the off icon. Each stream is read again
        ' from its start, and the icon it replaces is released.
        Dim OldImage As Image = PictureBox2.Image
        If SoundStatus Then
            _imageStreamOFF.Position = 0
            PictureBox2.Image = New Bitmap(_imageStreamOFF)
            SoundStatus = False
        Else
            _imageStreamON.Position = 0
            PictureBox2.Image = New Bitmap(_imageStreamON)
            SoundStatus = True
        End If
        ' Disposed only after the new image is assigned, so the picture box never displays a
        ' disposed bitmap.
        If OldImage IsNot Nothing Then OldImage.Dispose()
    End Sub

    Private Sub PictureBox4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        FWConfig.Show()
    End Sub

    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        Parameters.Show()
    End Sub

    Private Sub PictureBox5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        EMailNotificationFrm.Show()
    End Sub

    Private Sub PictureBox6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        Stats.Show()
    End Sub
End Class
