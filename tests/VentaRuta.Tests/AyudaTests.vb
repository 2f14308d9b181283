''' <summary>Help (F1, Ayuda, ?) and the calculator button. Recording xdg-open and calc.exe stand first on PATH.</summary>
Public Class AyudaTests
    ''' <summary>
    ''' Each run gets its own folder, with the Guid's "N" form giving 32 hex digits and no hyphens,
    ''' so the recording log is never shared with another run.
    ''' </summary>
    Private ReadOnly dir As String = IO.Path.Combine(IO.Path.GetTempPath(), "vr_ayuda_" & Guid.NewGuid().ToString("N"))
    Private path As String

    <OneTimeSetUp>
    Public Sub RecordingPrograms()
        IO.Directory.CreateDirectory(dir)
        For Each name As String In {"xdg-open", "calc.exe"}
            ' Each fake program is a shell script that appends its own name and its arguments to
            ' dir/log. Ran then reads exactly which program the app started and with what command
            ' line.
            IO.File.WriteAllText(dir & "/" & name, "#!/bin/sh" & vbLf & "echo """ & name & " $*"" >> """ & dir & "/log""" & vbLf)
            ' A file written by WriteAllText has no execute bit, and PATH lookup only runs
            ' executable files, so without chmod the real program would start instead.
            Diagnostics.Process.Start("chmod", "+x """ & dir & "/" & name & """").WaitForExit()
        Next
        ' The old PATH is kept so RestorePath can put it back once every test in the fixture has
        ' run.
        path = Environment.GetEnvironmentVariable("PATH")
        ' Prepending dir makes the recording scripts win the PATH lookup over any real xdg-open or
        ' calc.exe.
        Environment.SetEnvironmentVariable("PATH", dir & ":" & path)
    End Sub

    <OneTimeTearDown>
    Public Sub RestorePath()
        Environment.SetEnvironmentVariable("PATH", path)
        IO.Directory.Delete(dir, True)
    End Sub

    ''' <summary>The command line a recording program got, waited for.</summary>
    Private Function Ran() As String
        Dim log As String = dir & "/log"
        ' The app can return before the script has written its line, so this polls up to 50 times
        ' at 100 ms (about five seconds). If the log never appears, ReadAllText throws
        ' FileNotFoundException and the test fails.
        For i As Integer = 1 To 50
            If IO.File.Exists(log) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        ' This extra pause lets the echo finish its line once the file exists.
        Threading.Thread.Sleep(100)
        Ran = IO.File.ReadAllText(log).Trim()
        ' Deleting the log makes the next call wait for a new line instead of reading this one
        ' again.
        IO.File.Delete(log)
    End Function

    <Test>
    Public Sub HelpMenuOpensTheManualWithXdgOpen()
        Dim menu As MainMenu = Login()
        Click(menu.ToolStripMenuItem1)
        menu.Hide()
        Assert.AreEqual("xdg-open " & Application.StartupPath & "/Ayuda/PS_VRLManual.pdf", Ran())
    End Sub

    <Test>
    Public Sub CalculadoraStartsCalcExe()
        Dim menu As MainMenu = Login()
        Click(menu.Calculadora)
        menu.Hide()
        ' The script gets no arguments and writes "calc.exe " with a trailing space, which Trim
        ' removes.
        Assert.AreEqual("calc.exe", Ran())
    End Sub
End Class
