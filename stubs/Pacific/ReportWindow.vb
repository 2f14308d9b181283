' Stand-in for the maker's report previews: a plain read-only window showing the computed report lines.
Namespace Pacific

    ''' <summary>A report's lines in a read-only monospaced TextBox named "Lineas", under the report's title.</summary>
    Public Class ReportWindow
        Inherits Form

        Public Sub New(ByVal title As String, ByVal lines As IEnumerable(Of String))
            Text = title
            StartPosition = FormStartPosition.CenterParent
            ClientSize = New Size(720, 600)
            Controls.Add(New TextBox With {.Name = "Lineas", .Multiline = True, .ReadOnly = True, .WordWrap = False, .ScrollBars = ScrollBars.Both,
                                           .Dock = DockStyle.Fill, .Font = New Font(FontFamily.GenericMonospace, 9), .Text = String.Join(vbCrLf, lines)})
        End Sub

        ''' <summary>Shows the report modally.</summary>
        Public Shared Sub Preview(ByVal title As String, ByVal lines As IEnumerable(Of String))
            Using window As New ReportWindow(title, lines)
                window.ShowDialog()
            End Using
        End Sub
    End Class

End Namespace
