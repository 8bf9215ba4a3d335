' Stand-in for Windows' Scripting.FileSystemObject, which CreateObject finds by its ProgId. Only
' OpenTextFile is here; the writer it returns has the WriteLine and Close that the program calls.
Imports System.IO
Imports System.Runtime.InteropServices

Namespace Global.Scripting

    <ProgId("Scripting.FileSystemObject")>
    Public Class FileSystemObject
        Private Const ForAppending As Integer = 8

        Public Function OpenTextFile(ByVal FileName As String, ByVal IOMode As Integer, ByVal Create As Boolean) As StreamWriter
            If Not Create AndAlso Not File.Exists(FileName) Then Throw New FileNotFoundException("File not found", FileName)
            Return New StreamWriter(FileName, IOMode = ForAppending)
        End Function
    End Class

End Namespace
