' Drives ConfigureFrm inside this process: most tests open the window, click its icons through the
' protected OnClick, and read whichever screen opens from Application.OpenForms. Each test works
' on its own temporary copy of the shipped settings, which becomes the working folder, so saves
' never touch the shipped file. Dispose closes every open form and then deletes that folder.
Imports System.Drawing
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports WinFail2BanGUI

''' <summary>
''' The settings window in this process, under the X display that xvfb-run gives; its icons are
''' clicked as the user would, and what opens is read from its controls.
''' </summary>
Public Class GuiTests
    Implements IDisposable

    ''' <summary>
    ''' The pixel colours the service-state icon shows while the service runs and while it is
    ''' stopped.
    ''' </summary>
    Private Shared ReadOnly Accept As Color = Color.FromArgb(40, 160, 40)
    Private Shared ReadOnly Remove As Color = Color.FromArgb(200, 40, 40)
    ''' <summary>
    ''' The name is new for each instance, and xUnit creates one per test, so no two tests share a
    ''' settings folder.
    ''' </summary>
    Private ReadOnly Settings As String = Path.Combine(Path.GetTempPath(), "winfail2ban-gui-" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        ' The window opens winfail2ban.exe.config from the working folder.
        Directory.CreateDirectory(Settings)
        File.Copy(ServiceRun.SettingsFile, Path.Combine(Settings, "winfail2ban.exe.config"))
        Environment.CurrentDirectory = Settings
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' ToList copies the forms first, because closing a form removes it from OpenForms during
        ' the walk; no leftover screen can then be picked up by a later test's Last().
        For Each form In Application.OpenForms.Cast(Of Form).ToList()
            form.Close()
        Next
        Directory.Delete(Settings, True)
    End Sub

    Private Shared Function Open() As ConfigureFrm
        Dim window As New ConfigureFrm
        window.Show()
        Return window
    End Function

    Private Shared Function Click(ByVal window As Form, ByVal name As String) As Form
        Dim control = window.Controls(name)
        ' OnClick is protected, so it is invoked by reflection; it raises Click as a user's click
        ' would, which picture boxes need because they lack PerformClick.
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {EventArgs.Empty})
        Application.DoEvents()
        ' The newest open form is taken to be the screen the click opened; if the click opened
        ' nothing, this is simply the last form already open.
        Return Application.OpenForms.Cast(Of Form).Last()
    End Function

    Private Shared Function Fill(ByVal icon As Control) As Color
        ' One pixel of the icon's bitmap stands for its colour; the casts throw unless the control
        ' is a PictureBox holding a Bitmap.
        Return CType(CType(icon, PictureBox).Image, Bitmap).GetPixel(16, 16)
    End Function

    ''' <summary>Each row of a screen's grid, its cells joined by spaces.</summary>
    Private Shared Function GridRows(ByVal screen As Form) As String()
        Dim grid = CType(screen.Controls("DataGridView1"), DataGridView)
        ' Cells are joined through ToString, so a date cell is formatted by the current culture,
        ' as are the expected strings that join a date literal with &.
        Return grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join(" ", r.Cells.Cast(Of DataGridViewCell).Select(Function(c) c.Value))).ToArray()
    End Function

    <Fact>
    Public Sub StartsAsksToCreateTheDatabaseAndShowsTheServiceState()
        RemoveDatabase()
        ' The dialog that MsgBox shows, titled WinFail2Ban: its buttons, and Yes as the answer.
        Dim asked As String = Nothing
        ' A Forms timer ticks on the UI thread even inside MsgBox's modal loop, so it can answer
        ' the prompt while Open is still blocked.
        Dim answer As New Timer With {.Interval = 200, .Enabled = True}
        AddHandler answer.Tick, Sub()
                                    Dim dialog = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Text = "WinFail2Ban")
                                    If dialog Is Nothing Then Return
                                    asked = String.Join(" ", dialog.Controls.Cast(Of Control).Select(Function(c) c.Text))
                                    ' The timer stops before answering, so a later tick cannot
                                    ' answer some other window with the same title.
                                    answer.Stop()
                                    dialog.DialogResult = DialogResult.Yes
                                End Sub
        Dim window = Open()
        Assert.Equal("Yes No", asked)
        Assert.True(File.Exists(DatabaseFile))
        Assert.Equal("Settings", window.Text)
        Assert.Equal(6, window.Controls.OfType(Of PictureBox).Count(Function(icon) icon.Image IsNot Nothing))
        Assert.Equal(Remove, Fill(window.Controls("PictureBox3")))
        ' Each check opens a new window to read the state afresh; ServiceRun keeps its lock file
        ' beside the test assembly, which is where ServiceController looks for it.
        Using New ServiceRun()
            Assert.Equal(Accept, Fill(Open().Controls("PictureBox3")))
        End Using
        Assert.Equal(Remove, Fill(Open().Controls("PictureBox3")))
    End Sub

    <Fact>
    Public Sub TheSoundIconSwitchesOffAndOnAtEachClick()
        NewDatabase()
        Dim window = Open()
        Dim soundOn = Fill(window.Controls("PictureBox2"))
        Click(window, "PictureBox2")
        ' Off shows grey, and a second click restores exactly the colour the icon started with.
        Assert.Equal(Color.FromArgb(150, 150, 150), Fill(window.Controls("PictureBox2")))
        Click(window, "PictureBox2")
        Assert.Equal(soundOn, Fill(window.Controls("PictureBox2")))
    End Sub

    <Fact>
    Public Sub ViewDataListsEveryAttemptWithItsPluginName()
        NewDatabase()
        Dim dl As New DataLayer.DBClass
        dl.InsertAttack("10.0.1.1", 1, #12/1/2026 10:00:00 AM#)
        dl.InsertAttack("10.0.1.2", 3, #12/2/2026 11:30:00 AM#)
        Dim rows = GridRows(Click(Open(), "PictureBox1"))
        ' The grid names each attempt's plugin through the join on Plugins: plugin 1 appears as
        ' RDP and plugin 3 as FTP.
        Assert.Equal({"10.0.1.1 RDP " & #12/1/2026 10:00:00 AM#, "10.0.1.2 FTP " & #12/2/2026 11:30:00 AM#}, rows)
    End Sub

    <Fact>
    Public Sub SettingsScreensShowTheSettingsAndSaveOnlyWhatChanged()
        NewDatabase()
        Dim configFile = Path.Combine(Settings, "winfail2ban.exe.config")
        ' Comments are added outside and inside appSettings, so the final comparison proves that
        ' saving keeps them.
        File.WriteAllText(configFile, File.ReadAllText(configFile).Replace("  <appSettings>", "  <!-- service -->" & vbLf & "  <appSettings>" & vbLf & "    <!-- keys -->"))
        ' The window writes the file without the final line break that the shipped one has.
        Dim original = File.ReadAllText(configFile).TrimEnd()
        ' This value is set before the window opens, so the e-mail screen has to show it, and the
        ' expected file includes it.
        AppConfigFileSettings.UpdateAppSettings("SMTPReceiverAddress", "admin@example.com")
        Dim window = Open()

        Dim parameters = Click(window, "PictureBox3")
        Assert.Equal("10", parameters.Controls("ThresholdTextBox").Text)
        Assert.False(CType(parameters.Controls("VerboseLoggingCheckBox"), CheckBox).Checked)
        parameters.Controls("ThresholdTextBox").Text = "3"
        ' Buttons have PerformClick, so saving needs no reflection; Save closes its screen, which
        ' lets the next Click find the new screen as the last form.
        CType(parameters.Controls("SaveButton"), Button).PerformClick()

        Dim firewall = Click(window, "PictureBox4")
        Assert.False(CType(firewall.Controls("IPTableBanningCheckBox"), CheckBox).Checked)
        CType(firewall.Controls("BadRouteBanningCheckBox"), CheckBox).Checked = True
        CType(firewall.Controls("SaveButton"), Button).PerformClick()

        Dim email = Click(window, "PictureBox5")
        Assert.Equal("admin@example.com", email.Controls("SMTPReceiverAddressTextBox").Text)
        email.Controls("SMTPServerTextBox").Text = "127.0.0.1"
        CType(email.Controls("SaveButton"), Button).PerformClick()

        ' Exactly four values differ: VerboseLogging and IPTableBanning stay as written because
        ' only changed keys are saved, and check boxes save as True or False, the spelling the
        ' file already uses.
        Assert.Equal(original.Replace("""Threshold"" value=""10""", """Threshold"" value=""3""").Replace(
            """BadRouteBanning"" value=""False""", """BadRouteBanning"" value=""True""").Replace(
            """SMTPServer"" value=""""", """SMTPServer"" value=""127.0.0.1""").Replace(
            """SMTPReceiverAddress"" value=""""", """SMTPReceiverAddress"" value=""admin@example.com"""), File.ReadAllText(configFile))
    End Sub

    <Fact>
    Public Sub StatsCountsTheAttemptsOfEachMonthAndPlugin()
        NewDatabase()
        Dim dl As New DataLayer.DBClass
        dl.InsertAttack("10.0.2.1", 1, #3/3/2026#)
        dl.InsertAttack("10.0.2.1", 1, #3/4/2026#)
        dl.InsertAttack("10.0.2.2", 2, #3/5/2026#)
        dl.InsertAttack("10.0.2.3", 3, #11/6/2026#)
        Dim counts = GridRows(Click(Open(), "PictureBox6"))
        ' There is one row per month in order, so March is row 2 with 2, 1 and 0 attempts for
        ' plugins 1, 2 and 3.
        Assert.Equal(12, counts.Length)
        Assert.Equal(MonthName(3) & " 2 1 0", counts(2))
        Assert.Equal(MonthName(11) & " 0 0 1", counts(10))
        Assert.Equal(MonthName(1) & " 0 0 0", counts(0))
    End Sub

    <Fact>
    Public Sub RandomNumberGivesEveryValueFromLowToHighInclusive()
        Dim window As New ConfigureFrm
        ' 300 draws from 1 to 3 must produce all three values, so both bounds are inclusive;
        ' missing one by chance has a probability of about 3×(2/3)^300.
        Dim values = Enumerable.Range(0, 300).Select(Function(i) window.RandomNumber(1, 3)).Distinct().OrderBy(Function(v) v)
        Assert.Equal({1, 2, 3}, values)
    End Sub
End Class
