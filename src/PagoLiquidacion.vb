Option Explicit On
Option Infer Off
Imports System.ComponentModel


Public Class PagoLiquidacion

    ''' <summary>
    ''' Built on first use of the class, so the company must already be loaded when Instance is
    ''' first read.
    ''' </summary>
    Private Shared _instance As PagoLiquidacion = New PagoLiquidacion

    Public Shared ReadOnly Property Instance As PagoLiquidacion
        Get
            Return _instance
        End Get
    End Property

    Private Sub New()
        InitializeComponent()
        ControlPagoLiquidacion.FillControls(Application.StartupPath, MainVentaRuta.Company.Id)
    End Sub

    Protected Overrides Sub OnClosing(ByVal e As CancelEventArgs)
        ' Cancelling the user's close keeps the shared instance alive; a closed form would be
        ' disposed and Instance would then hand out an unusable window. An exit or a shutdown
        ' is let through in FormClosing.
        e.Cancel = True
        Me.Visible = False
    End Sub

    Private Sub PagoLiquidacion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub PagoLiquidacion_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.ApplicationExitCall OrElse e.CloseReason = CloseReason.WindowsShutDown OrElse e.CloseReason = CloseReason.TaskManagerClosing Then e.Cancel = False
    End Sub

    Private Sub Regresar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Regresar.Click
        Me.Close()
    End Sub

    Private Sub Borrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Borrar.Click

        ControlPagoLiquidacion.FillControls(Application.StartupPath, MainVentaRuta.Company.Id)
    End Sub

    Private Sub PagoLiquidacion_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Fires only because KeyPreview is on; the user's Close is cancelled in OnClosing, so
        ' this just hides.
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

End Class
