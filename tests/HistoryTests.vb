Imports System.Windows.Forms
Imports Xunit

Public Class HistoryTests
    Inherits FormsTest

    ''' <summary>
    ''' The lines are written before frmMain opens, so the form finds them when it loads. The
    ''' history tab is then selected.
    ''' </summary>
    Private Shared Function OpenHistory(ByVal ParamArray sLines() As String) As frmMain
        IO.File.WriteAllLines("History.csv", sLines)
        Dim frm As frmMain = OpenMain()
        Run(Sub() frm.tabMain.SelectedTab = frm.pgHistory)
        Return frm
    End Function

    <Fact>
    Public Sub AddToHistoryAppendsDescribedResult()
        NewFolder()
        Dim frm As frmMain = OpenMain()
        Run(Sub()
                frm.tabMain.SelectedTab = frm.pgCalculator
                frm.txtDBH.Text = "20"
                frm.txtHeight.Text = "32"
                frm.btnCalculate.PerformClick()
            End Sub)
        ' The first click opens one input box with this prompt, and the Ui user types "Oak" and
        ' presses OK. WaitActive lets the main window regain focus before the second click.
        Assert.Equal({"Please enter the description of the tree/log?"}, Answering(Sub() frm.btnAddHistory.PerformClick(), "Oak"))
        WaitActive(frm)
        Answering(Sub() frm.btnAddHistory.PerformClick(), "Elm")
        ' Each entry is appended as description, diameter, height and volume, separated by tabs,
        ' with the volume's leading space kept.
        Assert.Equal({"Oak" & vbTab & "20" & vbTab & "32" & vbTab & " 220.76", "Elm" & vbTab & "20" & vbTab & "32" & vbTab & " 220.76"}, IO.File.ReadAllLines("History.csv"))
    End Sub

    <Fact>
    Public Sub HistoryTabListsLinesAndTotalsTheirVolumes()
        NewFolder()
        Dim frm As frmMain = OpenHistory("Oak" & vbTab & "20" & vbTab & "32" & vbTab & " 220.76", "note" & vbTab & "none", "Elm" & vbTab & "10" & vbTab & "16" & vbTab & "4.24")
        Assert.Equal(3, Run(Function() frm.lstHistory.Items.Count))
        ' The total is 220.76 + 4.24 = 225. The "note" line is still listed, making 3 items, but
        ' adds nothing to the total.
        Assert.Equal("225", Run(Function() frm.txtTotalBoardFeet.Text.Trim()))
    End Sub

    <Fact>
    Public Sub ClearHistoryDeletesFileAndEmptiesList()
        NewFolder()
        Dim frm As frmMain = OpenHistory("Oak" & vbTab & "1")
        Run(Sub() frm.btnClearHistory.PerformClick())
        Assert.False(IO.File.Exists("History.csv"))
        Assert.Equal(0, Run(Function() frm.lstHistory.Items.Count))
    End Sub

    <Fact>
    Public Sub CopyToClipboardCopiesEachLineWithCrLf()
        NewFolder()
        Dim frm As frmMain = OpenHistory("Oak" & vbTab & "1", "Elm" & vbTab & "2")
        Run(Sub() frm.btnClipboard.PerformClick())
        ' Every line, the last included, is followed by CrLf.
        Assert.Equal("Oak" & vbTab & "1" & vbCrLf & "Elm" & vbTab & "2" & vbCrLf, Run(Function() Clipboard.GetText()))
    End Sub

End Class
