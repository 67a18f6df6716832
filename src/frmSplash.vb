Option Strict On
Option Explicit On

Imports Microsoft.VisualBasic
Imports System
Imports System.ComponentModel
Imports System.Windows.Forms

Partial Public Class frmSplash

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub tmrSplash_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrSplash.Tick

        'Proceed to the start form.
        FormTransfer()

    End Sub

    ''' <summary>
    ''' The timer is turned off before the main form opens so a later tick cannot open a second
    ''' copy. The splash is only hidden, so it stays loaded while the main form runs.
    ''' </summary>
    Private Sub FormTransfer()

        'Disable the splash screen timer.
        tmrSplash.Enabled = False

        'Create an instance of the main start form.
        Dim frmMain As New frmMain

        'Hide this form.
        Me.Hide()

        'Display the start form.
        frmMain.Show()


    End Sub

    Private Sub frmSplash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' 10000 ms is ten seconds, the same value the designer sets. Counting starts only once the
        ' form loads.
        tmrSplash.Interval = 10000
        tmrSplash.Enabled = True

    End Sub

    Private Sub pctObvoDor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pctObvoDor.Click

        ' The picture starts at (0, 0) and is sized to the form, so a click almost anywhere ends
        ' the splash early.
        FormTransfer()

    End Sub

    Private Sub frmSplash_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress

        'Suppresses the system beep for the key press.
        e.Handled = True

        'Transfer to start form.
        FormTransfer()

    End Sub

End Class
