' Stand-in for the maker's Pacific library: shared functions (the settings file VentaRuta.ini, ...).
Namespace Pacific
    Public Module FunctionStatic
        Private Function IniFile(ByVal folder As String) As String
            Return System.IO.Path.Combine(folder, "VentaRuta.ini")
        End Function

        ''' <summary>The value of key in [section]; "" when either is missing.</summary>
        Public Function ReadIni(ByVal section As String, ByVal key As String, ByVal folder As String) As String
            Dim file As String = IniFile(folder)
            If Not System.IO.File.Exists(file) Then Return ""
            Dim current As String = ""
            For Each line As String In System.IO.File.ReadAllLines(file)
                Dim text As String = line.Trim()
                If text.StartsWith("[") AndAlso text.EndsWith("]") Then
                    current = text.Substring(1, text.Length - 2).Trim()
                ElseIf String.Equals(current, section, StringComparison.OrdinalIgnoreCase) AndAlso text.Contains("=") Then
                    Dim name As String = text.Substring(0, text.IndexOf("=")).Trim()
                    If String.Equals(name, key, StringComparison.OrdinalIgnoreCase) Then Return text.Substring(text.IndexOf("=") + 1).Trim()
                End If
            Next
            Return ""
        End Function

        ''' <summary>Sets key in [section], adding the section or the key when missing.</summary>
        Public Sub WriteIni(ByVal section As String, ByVal key As String, ByVal value As Object, ByVal folder As String)
            Dim file As String = IniFile(folder)
            Dim lines As New List(Of String)
            If System.IO.File.Exists(file) Then lines.AddRange(System.IO.File.ReadAllLines(file))
            Dim entry As String = key & "=" & Convert.ToString(value)
            Dim current As String = ""
            Dim sectionEnd As Integer = -1
            For i As Integer = 0 To lines.Count - 1
                Dim text As String = lines(i).Trim()
                If text.StartsWith("[") AndAlso text.EndsWith("]") Then
                    current = text.Substring(1, text.Length - 2).Trim()
                    If String.Equals(current, section, StringComparison.OrdinalIgnoreCase) Then sectionEnd = i + 1
                ElseIf String.Equals(current, section, StringComparison.OrdinalIgnoreCase) AndAlso text.Contains("=") Then
                    If String.Equals(text.Substring(0, text.IndexOf("=")).Trim(), key, StringComparison.OrdinalIgnoreCase) Then
                        lines(i) = entry
                        System.IO.File.WriteAllLines(file, lines)
                        Return
                    End If
                    sectionEnd = i + 1
                End If
            Next
            If sectionEnd < 0 Then
                lines.Add("[" & section & "]")
                sectionEnd = lines.Count
            End If
            lines.Insert(sectionEnd, entry)
            System.IO.File.WriteAllLines(file, lines)
        End Sub

    ''' <summary>True for a digit or Backspace.</summary>
    Public Function NumericInt(ByVal c As Char) As Boolean
        Return Char.IsDigit(c) OrElse c = vbBack
    End Function

    ''' <summary>True for a letter or Backspace.</summary>
    Public Function OnlyText(ByVal c As Char) As Boolean
        Return Char.IsLetter(c) OrElse c = vbBack
    End Function

    ''' <summary>
    ''' The route's next folio of a type (tblRutas: type digit, prefix, number, e.g. "1AB0000001"); when incrementa, the
    ''' route's counter moves on to the next number ("1AB0000002"). "" when the route has none.
    ''' </summary>
    Public Function FolioRuta(ByVal incrementa As Boolean, ByVal ruta As Object, ByVal tipo As TypeFolio, ByVal startupPath As String, ByVal companyId As Short, ByVal companiesDB As String) As String
        Dim column As String = {"FOL_VTA", "FOL_PAG", "FOL_PED", "FOL_DEV", "FOL_CAM"}(tipo)
        Dim db As New DataBase(startupPath, companyId, companiesDB)
        Dim rows As DataTable = db.Rows("SELECT " & column & " FROM tblRutas WHERE COD_RUTA=@p0", Convert.ToString(ruta))
        Dim folio As String = If(rows.Rows.Count > 0, Convert.ToString(rows.Rows(0)(0)), "")
        If incrementa AndAlso folio.Length > 3 Then
            Dim number As String = folio.Substring(3)
            db.Execute("UPDATE tblRutas SET " & column & "=@p1 WHERE COD_RUTA=@p0", Convert.ToString(ruta), folio.Substring(0, 3) & (CLng(number) + 1).ToString().PadLeft(number.Length, "0"c))
        End If
        Return folio
    End Function
    End Module
End Namespace
