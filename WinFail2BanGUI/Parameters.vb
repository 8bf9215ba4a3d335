''' <summary>
''' Reads the config values into its tagged controls at load; Save writes back the changed ones and
''' closes the window.
''' </summary>
Public Class Parameters
    Private Sub Parameters_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ShowSettings(Me)
    End Sub

    Private Sub SaveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveButton.Click
        SaveSettings(Me)
        Me.Close()
    End Sub
End Class
