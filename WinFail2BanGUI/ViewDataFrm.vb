''' <summary>
''' Fills the form's Attacks dataset table through its table adapter when the form loads, so
''' controls bound to that table have rows to show.
''' </summary>
Public Class ViewDataFrm
    Private Sub ViewDataFrm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Load runs before the form is first displayed, so the rows are already in place when it
        ' appears.
        Me.AttacksTableAdapter.Fill(Me.AttacksDS.Attacks)

    End Sub

    Private Sub AttacksBindingSource_CurrentChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AttacksBindingSource.CurrentChanged

    End Sub
End Class
