Imports System.Windows.Forms
Imports Xunit

Public Class StartTests
    Inherits FormsTest

    <Fact>
    Public Sub SplashHandsOverToMainWindowOnKeyPress()
        NewFolder()
        ' The splash is created and shown on the forms' own loop, so its handover to frmMain can
        ' be watched in-process.
        Dim frmStart As frmSplash = Run(Function()
                                            Dim frm As New frmSplash
                                            frm.Show()
                                            Return frm
                                        End Function)
        ActivateWindow()
        Xdotool("key a")
        ' Well before the splash's own 10 s timer would hand over.
        Until(Function() Run(Function() Application.OpenForms.OfType(Of frmMain).Any(Function(f) f.Visible)), 5)
        ' Once it has handed over, the splash must no longer be visible.
        Assert.False(Run(Function() frmStart.Visible))
    End Sub

End Class
