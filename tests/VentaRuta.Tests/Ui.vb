Imports System.Data.Common
Imports System.Reflection

''' <summary>Drives the forms as a user does, answers the modal dialogs they open, and reads the test database.</summary>
Public Module Ui
    Public ReadOnly Jet As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "\Delfin.mdb"

    ''' <summary>Clicks a toolbar or menu item: its Click, then its ToolStrip's ItemClicked.</summary>
    Public Sub Click(ByVal item As ToolStripItem)
        item.PerformClick()
        If item.Owner IsNot Nothing AndAlso Not TypeOf item.Owner Is ToolStripDropDown Then
            GetType(ToolStrip).GetMethod("OnItemClicked", BindingFlags.Instance Or BindingFlags.NonPublic) _
                .Invoke(item.Owner, New Object() {New ToolStripItemClickedEventArgs(item)})
        End If
        Application.DoEvents()
    End Sub

    ''' <summary>Presses a key on a control (or form): KeyDown, then KeyPress for Enter, Esc and Backspace.</summary>
    Public Sub Key(ByVal target As Control, ByVal k As Keys)
        Raise(target, "OnKeyDown", New KeyEventArgs(k))
        If k = Keys.Enter OrElse k = Keys.Escape OrElse k = Keys.Back Then Raise(target, "OnKeyPress", New KeyPressEventArgs(ChrW(k)))
        Application.DoEvents()
    End Sub

    ''' <summary>Types text into a box, key by key through KeyPress, as a user does.</summary>
    Public Sub Type(ByVal box As Control, ByVal text As String)
        For Each c As Char In text
            Dim e As New KeyPressEventArgs(c)
            Raise(box, "OnKeyPress", e)
            If Not e.Handled Then box.Text &= c
        Next
        Application.DoEvents()
    End Sub

    Public Sub Raise(ByVal target As Control, ByVal method As String, ByVal e As EventArgs)
        target.GetType().GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, New Type() {e.GetType()}, Nothing) _
            .Invoke(target, New Object() {e})
    End Sub

    ''' <summary>A new Entrada, shown.</summary>
    Public Function OpenEntrada() As Entrada
        Dim entrada As New Entrada()
        entrada.Show()
        Application.DoEvents()
        Return entrada
    End Function

    ''' <summary>Logs in on a new Entrada with company 1 picked; returns the main menu, new for each login.</summary>
    Public Function Login(Optional ByVal user As String = "SIST", Optional ByVal pass As String = "sist") As MainMenu
        VentaRuta.My.MyProject.Forms.MainMenu = Nothing
        SignIn(OpenEntrada(), user, pass)
        Return VentaRuta.My.MyProject.Forms.MainMenu
    End Function

    ''' <summary>Picks company 1 on entrada, types user and pass and presses Enter.</summary>
    Public Sub SignIn(ByVal entrada As Entrada, ByVal user As String, ByVal pass As String)
        entrada.Enterprises.SelectedIndex = 0
        entrada.User.Text = user
        entrada.Pass.Text = pass
        Key(entrada, Keys.Enter)
    End Sub

    ''' <summary>Opens the screen of a main-menu item and runs body on it; the screen is then closed. The other answers go to the
    ''' dialogs the body opens, in order. Returns "caption: message" of those dialogs.</summary>
    Public Function Drive(Of T As Form)(ByVal item As ToolStripItem, ByVal body As Action(Of T), ByVal ParamArray answers() As Object) As String()
        Dim failure As Exception = Nothing
        Dim run As Action(Of Form) = Sub(f)
                                         Try
                                             body(CType(f, T))
                                         Catch ex As Exception
                                             failure = ex
                                         Finally
                                             f.DialogResult = DialogResult.Cancel
                                         End Try
                                     End Sub
        Using d As New Dialogs(New Object() {run}.Concat(answers).ToArray())
            Click(item)
            If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
            Return d.Shown.Skip(1).ToArray()
        End Using
    End Function

    ''' <summary>Answers a search window: filters by text and picks the first row.</summary>
    Public Function Pick(ByVal text As String) As Action(Of Form)
        Return Sub(f)
                   f.Controls("Filtro").Text = text
                   Key(f.Controls("Grid"), Keys.Enter)
               End Sub
    End Function

    Public Function Db() As Pacific.DataBase
        Return New Pacific.DataBase(Application.StartupPath, 1S, Jet)
    End Function

    ''' <summary>Runs SQL on the company database with @p0, @p1... as the values; returns the first value read.</summary>
    Public Function Sql(ByVal text As String, ByVal ParamArray values() As Object) As Object
        Return Run(Db().CreateDBConnection(), text, values)
    End Function

    ''' <summary>The same on the Delfin database.</summary>
    Public Function DelfinSql(ByVal text As String, ByVal ParamArray values() As Object) As Object
        Return Run(Db().CreateDBConnectionDelfin(Application.StartupPath, Jet), text, values)
    End Function

    Private Function Run(ByVal conn As DbConnection, ByVal text As String, ByVal values() As Object) As Object
        Using conn
            Dim cmd As DbCommand = conn.CreateCommand()
            cmd.CommandText = text
            For i As Integer = 0 To values.Length - 1
                Dim p As DbParameter = cmd.CreateParameter()
                p.ParameterName = "@p" & i
                p.Value = values(i)
                cmd.Parameters.Add(p)
            Next
            conn.Open()
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>The sessions the program's database user holds on the server: each connection left open keeps one.</summary>
    Public Function Sessions() As Long
        Return CLng(Sql("SELECT COUNT(*) FROM information_schema.PROCESSLIST WHERE USER=SUBSTRING_INDEX(USER(),'@',1)"))
    End Function

    Public Function Ini(ByVal section As String, ByVal key As String) As String
        Return Pacific.FunctionStatic.ReadIni(section, key, Application.StartupPath)
    End Function

    ''' <summary>The job that ends the process (run in a child process): the program's own start, log in, Archivo > Salir, Yes.</summary>
    Public Function ExitJob(ByVal user As String) As Integer
        Dim start As New Timer With {.Interval = 200}
        AddHandler start.Tick, Sub()
                                   start.Stop()
                                   SignIn(Application.OpenForms.OfType(Of Entrada)().Single(), user, "sist")
                                   Using New Dialogs(DialogResult.Yes)
                                       Click(VentaRuta.My.MyProject.Forms.MainMenu.mnuFileExi)
                                   End Using
                               End Sub
        start.Start()
        MainVentaRuta.main()
        Return 3
    End Function
End Module

''' <summary>Answers the modal dialogs opened while it lives, in order: a DialogResult, or an
''' Action(Of Form) that fills the dialog and sets its DialogResult. Unexpected ones get Cancel.
''' Shown holds "caption: message" of each dialog answered.</summary>
Public Class Dialogs
    Implements IDisposable

    Public ReadOnly Shown As New List(Of String)
    Private ReadOnly answers As New Queue(Of Object)
    Private ReadOnly handled As New HashSet(Of Form)
    Private WithEvents timer As New Timer With {.Interval = 50}

    Public Sub New(ByVal ParamArray queued() As Object)
        For Each a As Object In queued
            answers.Enqueue(a)
        Next
        timer.Start()
    End Sub

    Private Sub Tick(ByVal sender As Object, ByVal e As EventArgs) Handles timer.Tick
        Dim dialog As Form = Nothing
        For Each f As Form In Application.OpenForms
            If f.Visible AndAlso f.Modal AndAlso Not handled.Contains(f) Then dialog = f
        Next
        If dialog Is Nothing Then Return
        handled.Add(dialog)
        Dim field As FieldInfo = dialog.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
        Shown.Add(dialog.Text & ": " & If(field Is Nothing, "", CStr(field.GetValue(dialog))))
        Dim answer As Object = If(answers.Count > 0, answers.Dequeue(), DialogResult.Cancel)
        If TypeOf answer Is Action(Of Form) Then
            dialog.BeginInvoke(answer, dialog)
        Else
            dialog.DialogResult = CType(answer, DialogResult)
        End If
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        timer.Stop()
        timer.Dispose()
    End Sub
End Class

<SetUpFixture>
Public Class Setup
    <OneTimeSetUp>
    Public Sub PointAtTestDatabase()
        Dim delfin As String = If(Environment.GetEnvironmentVariable("VR_DELFIN_DB"), "delfin_test")
        Pacific.FunctionStatic.WriteIni("DELFIN", "CONEXION", "Server=127.0.0.1;Port=3306;Database=" & delfin & ";User ID=ventaruta;Password=ventaruta;", Application.StartupPath)
    End Sub
End Class
