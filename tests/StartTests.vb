Imports System.Windows.Forms
Imports Xunit

Public Class StartTests

    <Fact>
    Public Sub SplashHandsOverToMainWindowOnKeyPress()
        NewFolder()
        Try
            Dim frmStart As frmSplash = Run(Function()
                                                Dim frm As New frmSplash
                                                frm.Show()
                                                Return frm
                                            End Function)
            ActivateWindow()
            Xdotool("key a")
            ' Well before the splash's own 10 s timer would hand over.
            Until(Function() Run(Function() Application.OpenForms.OfType(Of frmMain).Any(Function(f) f.Visible)), 5)
            Assert.False(Run(Function() frmStart.Visible))
        Finally
            CloseAll()
        End Try
    End Sub

End Class
