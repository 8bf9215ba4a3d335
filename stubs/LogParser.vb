' Stand-in for Log Parser's COM classes (MSUtil): runs a query of the form
' "SELECT <field> from <file> WHERE <field> = <value>" over a W3C extended log, whose columns its
' #Fields: line names. Recordset and record are classes here, under the interfaces' names.
Imports System.IO
Imports System.Text.RegularExpressions

Namespace Global.MSUtil

    Friend Class COMW3CInputContextClassClass
    End Class

    Friend Class LogQueryClassClass
        Public Function Execute(ByVal query As String, ByVal inputContext As Object) As ILogRecordset
            Dim parts = Regex.Match(query, "^SELECT (\S+) from (.+) WHERE (\S+) = (\S+)$", RegexOptions.IgnoreCase).Groups
            Dim fields As String() = {}
            Dim records As New List(Of ILogRecord)
            For Each line In File.ReadLines(parts(2).Value)
                If line.StartsWith("#Fields:") Then
                    fields = line.Substring("#Fields:".Length).Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
                ElseIf line <> "" AndAlso Not line.StartsWith("#") Then
                    Dim values = line.Split(" "c)
                    If values(Array.IndexOf(fields, parts(3).Value)) = parts(4).Value Then
                        records.Add(New ILogRecord(values(Array.IndexOf(fields, parts(1).Value))))
                    End If
                End If
            Next
            Return New ILogRecordset(records)
        End Function
    End Class

    Friend Class ILogRecordset
        Private ReadOnly Records As List(Of ILogRecord)
        Private Position As Integer

        Public Sub New(ByVal records As List(Of ILogRecord))
            Me.Records = records
        End Sub

        Public Function atEnd() As Boolean
            Return Position >= Records.Count
        End Function

        Public Function getRecord() As ILogRecord
            Return Records(Position)
        End Function

        Public Sub moveNext()
            Position += 1
        End Sub

        ' Execute read the whole file, so nothing stays open.
        Public Sub close()
        End Sub
    End Class

    Friend Class ILogRecord
        Private ReadOnly Field As String

        Public Sub New(ByVal field As String)
            Me.Field = field
        End Sub

        Public Function getValue(ByVal index As Integer) As Object
            Return Field
        End Function
    End Class

End Namespace
