Imports System.Windows.Forms
Imports Xunit

Public Class LicenseTests
    Inherits FormsTest

    <Fact>
    Public Sub FirstStartShowsEulaAndAcceptLeadsToTrialLicense()
        ' Without License.ini the start counts as a first start, so the EULA is shown.
        NewFolder(bAccepted:=False)
        Dim frm As frmMain = OpenMain()
        Run(Sub()
                Assert.Same(frm.pgEULA, frm.tabMain.SelectedTab)
                frm.tabMain.SelectedTab = frm.pgCalculator
                ' Choosing another tab before accepting is undone, and the EULA stays selected.
                Assert.Same(frm.pgEULA, frm.tabMain.SelectedTab)

                frm.btnAcceptEULA.PerformClick()

                ' Accepting writes License.ini, stamps the label with today's date in MM/dd/yyyy,
                ' and moves to the license tab with a full 10-day trial.
                Assert.True(IO.File.Exists("License.ini"))
                Assert.EndsWith(Format(Today, "MM/dd/yyyy"), frm.lblEULAAccepted.Text)
                Assert.Same(frm.pgLicense, frm.tabMain.SelectedTab)
                Assert.Equal(Today.ToShortDateString(), frm.txtInstalledOn.Text)
                ' Local information is expected to be the first line of /etc/machine-id with its
                ' hyphens removed.
                Assert.Equal(IO.File.ReadAllLines("/etc/machine-id")(0).Replace("-", ""), frm.txtLocalInformation.Text)
                Assert.StartsWith("You have 10 days left on the 10-day trial period.", frm.lblLicenseInformation.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub LaterStartShowsEulaAcceptedAndLicenseTab()
        NewFolder()
        Dim frm As frmMain = OpenMain()
        Run(Sub()
                Assert.Same(frm.pgLicense, frm.tabMain.SelectedTab)
                frm.tabMain.SelectedTab = frm.pgEULA
                Assert.Same(frm.pgEULA, frm.tabMain.SelectedTab)
                Assert.False(frm.btnAcceptEULA.Visible)
                Assert.False(frm.btnDeclineEULA.Visible)
                Assert.True(frm.lblEULAAccepted.Visible)
            End Sub)
    End Sub

    <Fact>
    Public Sub WrongKeyLeavesProgramUnlicensed()
        NewFolder()
        Dim frm As frmMain = OpenMain()
        Run(Sub()
                frm.txtLicenseKey.Text = "NOT-A-KEY"
                frm.btnCheckKey.PerformClick()
                ' A rejected key leaves License.ini empty and the key box still editable, with
                ' Check Key shown.
                Assert.Equal("", IO.File.ReadAllText("License.ini"))
                Assert.True(frm.btnCheckKey.Visible)
                Assert.False(frm.txtLicenseKey.ReadOnly)
            End Sub)
    End Sub

    <Fact>
    Public Sub ExpiredTrialKeepsUserOnLicenseTab()
        Dim sFolder As String = NewFolder()
        ' A fresh folder gives today as the install date. Setting the folder's last-write time 20
        ' days back puts the start past the 10-day trial, so the calculator tab must stay out of
        ' reach.
        IO.Directory.SetLastWriteTime(sFolder, Now.AddDays(-20))
        Dim frm As frmMain = OpenMain()
        Run(Sub()
                frm.tabMain.SelectedTab = frm.pgCalculator
                Assert.Same(frm.pgLicense, frm.tabMain.SelectedTab)
                Assert.Contains("10-day trial period has completed", frm.lblLicenseInformation.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub WebsiteButtonOpensSiteInBrowser()
        Dim sFolder As String = NewFolder(), sPath As String = Environment.GetEnvironmentVariable("PATH")
        ' A shell script named IExplore.exe records its arguments in "opened". Putting this folder
        ' first on PATH makes the website button run it. PATH is restored in Finally, even when an
        ' assertion fails.
        IO.File.WriteAllText("IExplore.exe", "#!/bin/sh" & vbLf & "echo ""$@"" > """ & sFolder & "/opened""" & vbLf)
        Process.Start("chmod", "+x IExplore.exe").WaitForExit()
        Environment.SetEnvironmentVariable("PATH", sFolder & ":" & sPath)
        Try
            Dim frm As frmMain = OpenMain()
            Run(Sub() frm.btnWebsite.PerformClick())
            ' The script runs as a separate process, so the file is polled until it has content.
            Until(Function() IO.File.Exists("opened") AndAlso IO.File.ReadAllText("opened") <> "")
            Assert.Equal("http://www.obvodor.example/", IO.File.ReadAllText("opened").Trim())
        Finally
            Environment.SetEnvironmentVariable("PATH", sPath)
        End Try
    End Sub

    <Fact>
    Public Sub DeclineEndsProgram()
        NewFolder(bAccepted:=False)
        ' On a first start, three Tabs and a space must press Decline, which should end the
        ' program with exit code 0.
        Assert.True(ProgramEnds("Tab Tab Tab space"))
    End Sub

End Class
