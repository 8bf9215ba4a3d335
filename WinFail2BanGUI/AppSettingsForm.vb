''' <summary>
''' The settings screens: each control whose Tag names a key of winfail2ban.exe.config shows that
''' key's value (a check box as checked when True, a text box as its text) and saves it back when
''' the user changed it. The service reads them at its next start.
''' </summary>
Module AppSettingsForm
    Public Sub ShowSettings(ByVal form As Form)
        For Each control As Control In form.Controls
            If TypeOf control.Tag Is String Then
                Dim value As String = AppConfigFileSettings.GetAppSettings(control.Tag)
                If TypeOf control Is CheckBox Then
                    CType(control, CheckBox).Checked = CBool(value)
                Else
                    control.Text = value
                End If
            End If
        Next
    End Sub

    Public Sub SaveSettings(ByVal form As Form)
        For Each control As Control In form.Controls
            If TypeOf control.Tag Is String Then
                Dim value As String = If(TypeOf control Is CheckBox, CStr(CType(control, CheckBox).Checked), control.Text)
                If value <> AppConfigFileSettings.GetAppSettings(control.Tag) Then AppConfigFileSettings.UpdateAppSettings(control.Tag, value)
            End If
        Next
    End Sub
End Module
