Imports System.Data.OleDb

''' <summary>
''' The attempts as View Data lists them: table Attacks with each attempt's address, plugin name
''' and date.
''' </summary>
Public Class AttacksDS
    Inherits DataSet

    Public ReadOnly Attacks As DataTable = Tables.Add("Attacks")

    Public Sub New()
        Attacks.Columns.Add("IPAddress", GetType(String))
        Attacks.Columns.Add("PluginName", GetType(String))
        Attacks.Columns.Add("AttackDate", GetType(Date))
    End Sub
End Class

Namespace AttacksDSTableAdapters

    ''' <summary>
    ''' Reads Attacks joined to Plugins from winfail2ban.mdb beside the program.
    ''' </summary>
    Public Class AttacksTableAdapter
        Public Property ClearBeforeFill As Boolean

        Public Function Fill(ByVal dataTable As DataTable) As Integer
            Dim connection As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "winfail2ban.mdb"))
            connection.Open()
            Try
                If ClearBeforeFill Then dataTable.Clear()
                dataTable.Load(New OleDbCommand("SELECT Attacks.IPAddress, Plugins.PluginName, Attacks.AttackDate FROM Attacks INNER JOIN Plugins ON Attacks.Plugin = Plugins.PluginID", connection).ExecuteReader())
                Return dataTable.Rows.Count
            Finally
                connection.Close()
            End Try
        End Function
    End Class

End Namespace
