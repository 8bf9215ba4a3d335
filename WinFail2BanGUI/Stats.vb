Public Class Stats
    Private Sub Stats_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' One row a month, one column a plugin: RDP (1), MSSQL (2) and FTP (3).
        Dim db As New DataLayer.DBClass
        For MonthNumber As Integer = 1 To 12
            DataGridView1.Rows.Add(MonthName(MonthNumber), db.StatsAttack(MonthNumber, 1), db.StatsAttack(MonthNumber, 2), db.StatsAttack(MonthNumber, 3))
        Next
    End Sub
End Class
