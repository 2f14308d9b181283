' Stands in for the Windows shell's opening of a document by System.Diagnostics.Process.Start, which Mono cannot do:
' an existing document opens with xdg-open; anything else (a program such as calc.exe) goes to System.Diagnostics.Process.Start.
Public Class Process
    Public Shared Sub Start(ByVal fileName As String)
        Dim path As String = fileName.Replace("\", "/")
        If IO.File.Exists(path) Then
            System.Diagnostics.Process.Start(New System.Diagnostics.ProcessStartInfo("xdg-open", """" & path & """") With {.UseShellExecute = False})
        Else
            System.Diagnostics.Process.Start(fileName)
        End If
    End Sub
End Class
