Imports System.Windows.Forms
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program's forms on one message loop of their own, in a fresh working folder, and
''' answers their message and input boxes, or presses keys on the program, as a user would.
''' </summary>
Module Ui

    Private ReadOnly lSaid As New List(Of String)
    Private sAnswer As String = ""
    Private ReadOnly ctlLoop As Control = StartLoop()

    ''' <summary>
    ''' Starts the loop, with a user who reads each message or input box that opens, types
    ''' sAnswer where it asks for text, and presses OK.
    ''' </summary>
    Private Function StartLoop() As Control
        Dim ctl As Control = Nothing, evReady As New Threading.ManualResetEvent(False)
        Dim tLoop As New Threading.Thread(Sub()
                                              ctl = New Control
                                              ctl.CreateControl()
                                              Dim tmrUser As New Timer With {.Interval = 100}
                                              AddHandler tmrUser.Tick, AddressOf AnswerBox
                                              tmrUser.Start()
                                              evReady.Set()
                                              Application.Run()
                                          End Sub)
        tLoop.SetApartmentState(Threading.ApartmentState.STA)
        tLoop.IsBackground = True
        tLoop.Start()
        evReady.WaitOne()
        Return ctl
    End Function

    Private Sub AnswerBox(ByVal sender As Object, ByVal e As EventArgs)
        Dim frmBox As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Modal AndAlso f.Visible)
        If frmBox Is Nothing Then Return
        Dim fiText = frmBox.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Dim sSaid As String = If(fiText Is Nothing, "", CStr(fiText.GetValue(frmBox)))
        For Each ctl As Control In frmBox.Controls
            If TypeOf ctl Is Label Then sSaid &= ctl.Text
            If TypeOf ctl Is TextBox Then ctl.Text = sAnswer
        Next
        lSaid.Add(sSaid)
        frmBox.Controls.OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick()
    End Sub

    Function Run(Of T)(ByVal fWork As Func(Of T)) As T
        Return CType(ctlLoop.Invoke(fWork), T)
    End Function

    Sub Run(ByVal aWork As Action)
        ctlLoop.Invoke(aWork)
    End Sub

    ''' <summary>Does aWork on the forms' loop, and gives back what the boxes it opened said.</summary>
    Function Answering(ByVal aWork As Action, Optional ByVal sTyped As String = "") As List(Of String)
        Return Run(Function()
                       lSaid.Clear()
                       sAnswer = sTyped
                       aWork()
                       Return lSaid.ToList()
                   End Function)
    End Function

    ''' <summary>Makes a new empty folder the working folder, as a first start of the program.</summary>
    Function NewFolder(Optional ByVal bAccepted As Boolean = True) As String
        Dim sFolder As String = IO.Path.Combine(IO.Path.GetTempPath(), "bfc-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(sFolder)
        IO.Directory.SetCurrentDirectory(sFolder)
        If bAccepted Then IO.File.WriteAllText("License.ini", "")
        Return sFolder
    End Function

    ''' <summary>Opens the main window as the splash's FormTransfer does, and waits until it is active.</summary>
    Function OpenMain() As frmMain
        Dim frm As frmMain = Nothing
        Assert.Empty(Answering(Sub()
                                   frm = New frmMain
                                   frm.Show()
                               End Sub))
        WaitActive(frm)
        Return frm
    End Function

    Sub WaitActive(ByVal frm As Form)
        Until(Function() Run(Function() Form.ActiveForm Is frm))
    End Sub

    Sub CloseAll()
        Run(Sub()
                For Each frm As Form In Application.OpenForms.Cast(Of Form).ToList()
                    frm.Dispose()
                Next
            End Sub)
    End Sub

    Sub Until(ByVal fDone As Func(Of Boolean), Optional ByVal iSeconds As Integer = 15)
        For iTry As Integer = 1 To iSeconds * 10
            If fDone() Then Return
            Threading.Thread.Sleep(100)
        Next
        Throw New TimeoutException("Waited " & iSeconds & " s in vain")
    End Sub

    Function Xdotool(ByVal sArguments As String) As String
        Dim pTool As Process = Process.Start(New ProcessStartInfo("xdotool", sArguments) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim sOut As String = pTool.StandardOutput.ReadToEnd()
        pTool.WaitForExit()
        Return sOut.Trim()
    End Function

    ''' <summary>Waits for a shown window of the program other than sOther, makes it active and gives its id.</summary>
    Function ActivateWindow(Optional ByVal sOther As String = "") As String
        Dim sWindow As String = ""
        Until(Function()
                  sWindow = Xdotool("search --onlyvisible --name ""^Board Feet Calculator$""")
                  Return sWindow <> "" AndAlso sWindow <> sOther AndAlso Not sWindow.Contains(vbLf)
              End Function)
        Xdotool("windowactivate --sync " & sWindow)
        Return sWindow
    End Function

    ''' <summary>
    ''' Starts the built program in the working folder, passes its splash with a key press, presses
    ''' sKeys on the main window, and gives back whether the program then ended.
    ''' </summary>
    Function ProgramEnds(ByVal sKeys As String) As Boolean
        Dim sProgram As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "BoardFeetCalculator.exe")
        Dim pProgram As Process = Process.Start(New ProcessStartInfo("mono", """" & sProgram & """") With {.UseShellExecute = False})
        Try
            Dim sSplash As String = ActivateWindow()
            Xdotool("key a")
            ActivateWindow(sSplash)
            Xdotool("key " & sKeys)
            Return pProgram.WaitForExit(10000) AndAlso pProgram.ExitCode = 0
        Finally
            If Not pProgram.HasExited Then pProgram.Kill()
        End Try
    End Function

End Module

''' <summary>Closes every form that a test opened, whether it passed or not.</summary>
Public MustInherit Class FormsTest
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseAll()
    End Sub

End Class
