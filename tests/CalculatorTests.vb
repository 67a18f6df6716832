Imports System.Windows.Forms
Imports Xunit

Public Class CalculatorTests
    Inherits FormsTest

    ''' <summary>
    ''' Sets the tree kind, the rule and both inputs on the calculator tab, then clicks Calculate on
    ''' the forms' loop through Answering, so the result is the text of each box that opened. An
    ''' empty list means the inputs were accepted.
    ''' </summary>
    Private Shared Function Calculate(ByVal frm As frmMain, ByVal iKind As Integer, ByVal iRule As Integer, ByVal sDiameter As String, ByVal sHeight As String) As List(Of String)
        Return Answering(Sub()
                             frm.tabMain.SelectedTab = frm.pgCalculator
                             frm.cmbStandingTree.SelectedIndex = iKind
                             frm.cmbCalculationType.SelectedIndex = iRule
                             frm.txtDBH.Text = sDiameter
                             frm.txtHeight.Text = sHeight
                             frm.btnCalculate.PerformClick()
                         End Sub)
    End Function

    <Fact>
    Public Sub EachRuleGivesItsVolumeForTreeAndLog()
        NewFolder()
        Dim frm As frmMain = OpenMain()
        ' 20 inches by 32 feet, two 16-foot logs, worked out by hand from each rule's formula.
        Dim sExpected(,) As String = {{"220.76", "292.42", "267.51"}, {"512", "643.61", "544"}}
        ' Kind 0 is the standing tree and kind 1 the log, as the relabelling test shows. The
        ' expected table is indexed by kind, then by rule.
        For iKind As Integer = 0 To 1
            For iRule As Integer = 0 To 2
                Assert.Empty(Calculate(frm, iKind, iRule, "20", "32"))
                ' Trimmed because the volume text can carry a leading space, as the History.csv
                ' line " 220.76" shows.
                Assert.Equal(sExpected(iKind, iRule), Run(Function() frm.txtVolume.Text.Trim()))
            Next
        Next
        ' Scribner gives a negative volume for a 2-inch log, which shows as 0.
        Calculate(frm, 1, 2, "2", "16")
        Assert.Equal("0", Run(Function() frm.txtVolume.Text.Trim()))
    End Sub

    <Fact>
    Public Sub LogAndStandingTreeRelabelTheInputs()
        NewFolder()
        Dim frm As frmMain = OpenMain()
        Run(Sub()
                frm.cmbStandingTree.SelectedIndex = 1
                Assert.Equal("Diameter at Smaller End", frm.lblDBH.Text)
                Assert.Equal("Length", frm.lblHeight.Text)
                frm.cmbStandingTree.SelectedIndex = 0
                Assert.Equal("Diameter Breast High (DBH)", frm.lblDBH.Text)
                Assert.Equal("Merchantable Height", frm.lblHeight.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub BadInputsAreRefusedAndEditsClearTheResult()
        NewFolder()
        Dim frm As frmMain = OpenMain()
        ' Each call has exactly one bad input, so exactly one box is expected, and the volume must
        ' stay empty after it.
        Assert.Equal({"Height/Length must be entered"}, Calculate(frm, 0, 0, "20", ""))
        Assert.Equal("", Run(Function() frm.txtVolume.Text))
        Assert.Equal({"Diameter must be numeric"}, Calculate(frm, 0, 0, "2x", "32"))
        Assert.Equal("", Run(Function() frm.txtVolume.Text))

        ' After a valid calculation, editing either input must clear the volume and hide the Add
        ' to History button. This means no volume can be added that no longer matches the inputs.
        For Each txtInput As TextBox In {frm.txtDBH, frm.txtHeight}
            Calculate(frm, 0, 0, "20", "32")
            Run(Sub()
                    Assert.True(frm.btnAddHistory.Visible)
                    txtInput.Text = "24"
                    Assert.Equal("", frm.txtVolume.Text)
                    Assert.False(frm.btnAddHistory.Visible)
                End Sub)
        Next
    End Sub

    <Fact>
    Public Sub ChosenRuleAndKindAreSavedAndRestored()
        NewFolder()
        Dim frm As frmMain = OpenMain()
        Run(Sub()
                ' No save action follows, so just changing either selection must write
                ' Settings.ini. The rule index goes on line one and the kind index on line two.
                frm.cmbCalculationType.SelectedIndex = 2
                frm.cmbStandingTree.SelectedIndex = 1
            End Sub)
        Assert.Equal({"2", "1"}, IO.File.ReadAllLines("Settings.ini"))
        ' Disposing every form makes the next OpenMain build a new frmMain that reads Settings.ini
        ' afresh.
        CloseAll()

        frm = OpenMain()
        Assert.Equal({2, 1}, Run(Function() {frm.cmbCalculationType.SelectedIndex, frm.cmbStandingTree.SelectedIndex}))
        CloseAll()

        ' A non-numeric first line is skipped but still counted as the calculation type's line.
        IO.File.WriteAllLines("Settings.ini", {"Scribner", "1", "2"})
        frm = OpenMain()
        ' The rule keeps its default index 0, the kind takes "1" from line two, and the third line
        ' "2" goes unused.
        Assert.Equal({0, 1}, Run(Function() {frm.cmbCalculationType.SelectedIndex, frm.cmbStandingTree.SelectedIndex}))
    End Sub

    <Fact>
    Public Sub ExitTabEndsProgram()
        NewFolder()
        ' Under mono, after the splash is passed, a single Right key on the main window must end
        ' the process with exit code 0 within 10 s.
        Assert.True(ProgramEnds("Right"))
    End Sub

End Class
