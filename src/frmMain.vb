' Computes board-foot volume for standing trees or cut logs under one of three log rules, keeps a
' tab-separated history of results, and gates use behind an end-user agreement and a trial-or-key
' license check. At startup, frmMain_Load reads the license state through LicenseInfo, lets
' CheckEULA decide whether the agreement was accepted, picks the opening tab and then restores the
' two combo-box choices from the settings file. After that, the tab-change handler re-applies the
' agreement and trial rules on every tab switch and redirects to the agreement or license tab when
' needed. All state files are opened by bare name, so they live in the process's current
' directory, whose creation time also serves as the install date.
Option Explicit On 

Imports System
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Management

''' <summary>
''' The form holds all of its own state; slLicense caches the LicenseInfo result that the tab
''' handler consults on every switch.
''' </summary>
Public Class frmMain

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Holds two numeric lines written by SaveSettings and read back in the same order by
    ''' LoadSettings.
    ''' </summary>
    Private Const sFileSettings As String = "Settings.ini"
    ''' <summary>
    ''' The license file does double duty: its existence alone marks the agreement as accepted and
    ''' its creation time is shown as the acceptance date, while its first line, once written, holds
    ''' the license key.
    ''' </summary>
    Private Const sFileLicense As String = "License.ini"
    ''' <summary>
    ''' Each line is description, diameter, height or length, and volume separated by tabs;
    ''' LoadHistory sums the last field.
    ''' </summary>
    Private Const sFileHistory As String = "History.csv"
    ''' <summary>
    ''' Days of use allowed without a valid key, counted from the current directory's creation date;
    ''' the trial ends only once elapsed days exceed this value.
    ''' </summary>
    Private Const iTrialDays As Integer = 10
    Private Const sVersion As String = "1.0"
    Private Const sWebSite As String = "http://www.obvodor.example/"
    ''' <summary>
    ''' Accepted as valid on any machine alongside the per-machine hash, compared
    ''' case-insensitively.
    ''' </summary>
    Private Const sOverrideKey As String = "OVERRIDE-KEY-PLACEHOLDER"
    Private bSettingsChanged As Boolean = False
    ''' <summary>
    ''' Stays True until the end of frmMain_Load so that the combo-box and tab handlers ignore the
    ''' changes made while the form is being populated.
    ''' </summary>
    Private bLoading As Boolean = True
    ''' <summary>
    ''' Set by CheckEULA or btnAcceptEULA; while False, the tab handler forces the tab at index 2.
    ''' </summary>
    Private bEULAAccepted As Boolean = False
    ''' <summary>
    ''' Holds the keys InstallDate, SerialNumber, Keycode and ValidKey, as filled by LicenseInfo.
    ''' </summary>
    Private slLicense As New SortedList

    ''' <summary>
    ''' Returns the first line of the license file, or an empty string when the file does not exist;
    ''' an existing but empty file yields Nothing from ReadLine, which LicenseInfo turns into an
    ''' empty string with Trim.
    ''' </summary>
    Private Function LicenseRead() As String
        Dim sLicense As String = "", frLicense As IO.StreamReader

        If IO.File.Exists(sFileLicense) Then
            frLicense = IO.File.OpenText(sFileLicense)
            sLicense = frLicense.ReadLine()
            frLicense.Close()
        End If

        Return sLicense

    End Function
    ''' <summary>
    ''' Replaces the license file contents with the key and returns True; any failure creating or
    ''' writing the file jumps to L0 and returns False.
    ''' </summary>
    Private Function LicenseWrite(ByVal sKeycode As String) As Boolean

      On Error GoTo L0

100:  Dim fwLicense As IO.TextWriter

110:  fwLicense = IO.File.CreateText(sFileLicense)

200:  fwLicense.WriteLine(sKeycode)

210:  fwLicense.Close()

300:  Return True
L0:
        Return False
    End Function
    ''' <summary>
    ''' Builds a fresh SortedList of everything the license checks depend on: the install date as a
    ''' short date string, the operating system serial with dashes stripped, the stored key, and
    ''' whether that key matches the serial's hash or the override key.
    ''' </summary>
    Private Function LicenseInfo() As SortedList

        Dim objItem As Management.ManagementObject

        Dim colItems As Management.ManagementObjectCollection

        Dim objSearch As Management.ManagementObjectSearcher

        Dim sLicenses As New SortedList()

        Dim tStartDate As New Date(), sSerialNumber As String, sKeycode As String

        Dim lHash As Long

        ' The creation time of the working directory is taken as the install date, which the trial
        ' countdown measures from.
        tStartDate = IO.Directory.GetCreationTime(IO.Directory.GetCurrentDirectory())

        sLicenses.Add("InstallDate", tStartDate.ToShortDateString())

        ' WMI query; the first operating system instance with a non-empty serial supplies the
        ' value, and the serial stays empty if none has one.
        objSearch = New Management.ManagementObjectSearcher("select * from Win32_OperatingSystem")

        colItems = objSearch.Get

        sSerialNumber = ""

        For Each objItem In colItems

            sSerialNumber = CStr(objItem("SerialNumber"))

            sSerialNumber = Trim(sSerialNumber)

            If Len(sSerialNumber) > 0 Then Exit For

        Next

        ' Stripping dashes means the last four characters that HashPin reads never include a dash.
        sSerialNumber = Replace(sSerialNumber, "-", "")

        sLicenses.Add("SerialNumber", sSerialNumber)

        objSearch.Dispose()
        objSearch = Nothing

        objItem.Dispose()
        objItem = Nothing

        sKeycode = LicenseRead()
        sKeycode = Trim(sKeycode)

        sLicenses.Add("Keycode", (sKeycode))

        lHash = HashPin(sSerialNumber)

        ' Str puts a leading space before a positive number, so the hash is trimmed before the
        ' case-insensitive comparison; an empty key never matches, since Str always yields at
        ' least one digit.
        If StrComp(sKeycode, Trim(Str(lHash)), CompareMethod.Text) = 0 Or _
           StrComp(sKeycode, sOverrideKey, CompareMethod.Text) = 0 Then

            sLicenses.Add("ValidKey", True)
        
        Else

            sLicenses.Add("ValidKey", False)

        End If


        Return sLicenses

    End Function
    ''' <summary>
    ''' Derives the expected key from a serial by keeping only its last four characters; the loop
    ''' steps by 2, so it uses the first and third of these, each as (character code + 6) times a
    ''' power of 31. For a serial ending in 1234, '1' (code 49) gives 55 × 31^3 = 1638505 and '3'
    ''' (code 51) gives 57 × 31 = 1767, for a key of 1640272. An empty serial returns 0.
    ''' </summary>
    Private Function HashPin(ByVal sSerial As String) As Long
        Dim lHash As Long = 0, iChar As Integer, lCalculation As Long = 0
        sSerial = Trim(sSerial)
        iChar = Len(sSerial)
        If iChar <> 0 Then
            sSerial = Mid(sSerial, iChar - 3, 4)
            For iChar = 1 To Len(sSerial) Step 2
                Dim sTemp As String
                sTemp = Trim(Mid(sSerial, iChar, 1))
                ' The ^ operator works in Double, and the result is converted back to Long on
                ' assignment.
                lCalculation = 31 ^ (Len(sSerial) - iChar)
                lCalculation = (Asc(sTemp) + 6) * lCalculation
                lHash = lHash + lCalculation
            Next
        End If
        Return lHash

    End Function
    ''' <summary>
    ''' Reloads slLicense and fills the license tab. With a valid key, the stored key is shown
    ''' read-only and the check button is hidden. Otherwise, the key box is cleared and the label
    ''' reports either expiry or the days left. Any error shows a message and can leave the controls
    ''' partly filled.
    ''' </summary>
    Private Sub SetLicenseScreen()

100:  On Error GoTo L0

110:  slLicense = New SortedList

      slLicense = LicenseInfo()

200:  txtInstalledOn.Text = slLicense("InstallDate")
      txtLocalInformation.Text = slLicense("SerialNumber")

210:  If slLicense("ValidKey") Then

          txtLicenseKey.Text = slLicense("Keycode")
          txtLicenseKey.ReadOnly = True
          btnCheckKey.Visible = False

          lblLicenseInformation.Text = "Board Feet Calculator (Version " & sVersion & ").  Please visit RD Concepts' website (http://www.obvodor.example/) if you have any questions."

      Else

220:      txtLicenseKey.Text = ""
          btnCheckKey.Visible = True

          ' Counts whole days elapsed since the install date; DateDiff converts the stored short
          ' date string back to a Date.
          Dim iDaysLeft As Integer = DateDiff(DateInterval.Day, slLicense("InstallDate"), Now, , )


230:      If iDaysLeft > iTrialDays Then

              lblLicenseInformation.Text = "Unfortunately, your " & Trim(Str(iTrialDays)) & "-day trial period has completed.  Please visit RD Concepts' website (http://www.obvodor.example/) to purchase a valid license to run Board Feet Calculator."
240:      Else

              ' Example: installed 3 days ago gives 10 − 3 = 7 days left; 9 days ago gives 1,
              ' shown in the singular; exactly 10 days ago is not yet over the limit and shows 0
              ' days left.
              iDaysLeft = iTrialDays - iDaysLeft

              lblLicenseInformation.Text = "You have " & Trim(Str(iDaysLeft)) & " day"

              If iDaysLeft <> 1 Then lblLicenseInformation.Text &= "s"

              lblLicenseInformation.Text &= " left on the " & Trim(Str(iTrialDays)) & "-day trial period.  Please visit RD Concepts' website (http://www.obvodor.example/) to purchase a valid license to run Board Feet Calculator permanently."


          End If

      End If

999:  Return

L0:
      MsgBox("Error setting the license screen", MsgBoxStyle.OkOnly, Nothing)

    End Sub
    ''' <summary>
    ''' Launches Internet Explorer by executable name with the site address as its argument.
    ''' </summary>
    Private Sub btnWebsite_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnWebsite.Click

        System.Diagnostics.Process.Start("IExplore.exe", sWebSite)

    End Sub
    ''' <summary>
    ''' Checks a typed key against the hash of the serial shown on screen, or against the override
    ''' key. Only on a match is the key saved to the license file and the screen rebuilt, and that
    ''' rebuild re-reads the file so ValidKey turns True. A mismatch changes nothing visible.
    ''' </summary>
    Private Sub btnCheckKey_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCheckKey.Click

        txtLicenseKey.Text = Trim(txtLicenseKey.Text)

        ' The Long from HashPin is converted to a string implicitly, which adds no leading space,
        ' so it matches the same digits that LicenseInfo compares after Trim(Str(...)).
        If StrComp(txtLicenseKey.Text, HashPin(txtLocalInformation.Text), CompareMethod.Text) = 0 Or _
           StrComp(txtLicenseKey.Text, sOverrideKey, CompareMethod.Text) = 0 Then

            ' The return value is ignored; SetLicenseScreen re-reads the file either way.
            LicenseWrite(txtLicenseKey.Text)

            SetLicenseScreen()

        End If

    End Sub
    ''' <summary>
    ''' Fills in the agreement text and decides acceptance only from whether the license file
    ''' exists, so the agreement buttons never reappear once a key or an empty marker file has been
    ''' written.
    ''' </summary>
    Private Sub CheckEULA()


100:  On Error GoTo L0

110:  txtEULA.Text = "END-USER LICENSE AGREEMENT FOR RD Concepts SOFTWAREIMPORTANT—READ CAREFULLY: This End-User License Agreement (""EULA"") is a legal agreement between you (either an individual or a single entity) and RD Concepts, LLC for the RD Concepts' software that accompanies this EULA, which includes associated media and RD Concepts Internet-based services (""Software"").  An amendment or addendum to this EULA may accompany the Software.  YOU AGREE TO BE BOUND BY THE TERMS OF THIS EULA BY INSTALLING, COPYING, OR USING THE SOFTWARE.  IF YOU DO NOT AGREE, DO NOT INSTALL, COPY, OR USE THE SOFTWARE; YOU MAY RETURN IT TO YOUR PLACE OF PURCHASE FOR A FULL REFUND, IF APPLICABLE." & vbCrLf & vbCrLf & _
          "1." & vbTab & "GRANT OF LICENSE.  RD Concepts grants you the following rights provided that you comply with all terms and conditions of this EULA:" & vbCrLf & _
          "1.1" & vbTab & "Installation and use.  You may install and use a copy of the Software on one personal computer or other device" & vbCrLf & _
          "1.2" & vbTab & "Alternative Rights for Storage/Network Use.  You may install a copy of the Software on a network storage device, such as a server computer, and allow one access device, such as a personal computer, to access and use that licensed copy of the Software over a private network.  You must obtain a license to the Software for each additional device that accesses and uses the Software installed on the network storage device.  " & vbCrLf & _
          "1.3" & vbTab & "License Grant for Documentation.  The documentation that accompanies the Software is licensed for internal, non-commercial reference purposes only." & vbCrLf & vbCrLf & _
          "2." & vbTab & "DESCRIPTION OF OTHER RIGHTS AND LIMITATIONS" & vbCrLf & _
          "2.1" & vbTab & "Mandatory Activation.  THERE ARE TECHNOLOGICAL MEASURES IN THIS SOFTWARE THAT ARE DESIGNED TO PREVENT UNLICENSED USE OF THE SOFTWARE.   You may not be able to exercise your rights to the Software under this EULA after a finite number of product launches unless you activate your copy of the Software in the manner described during the launch sequence.  You may also need to reactivate the Software if you modify your computer hardware or alter the Software.  RD Concepts will use those measures to confirm you have a legally licensed copy of the Software.  If you are not using a licensed copy of the Software, you are not allowed to install the Software or future Software updates.  RD Concepts will not collect any personally identifiable information from your device during this process." & vbCrLf & _
          "2.2" & vbTab & "Internet-Based Services.  You may not use any RD Concepts Internet-based services associated with the Software in any manner that could damage, disable, overburden, or impair such services or interfere with any other party's use and enjoyment of them. You may not attempt to gain unauthorized access to any service, account, computer systems or networks associated with the Internet-based services.  " & vbCrLf & vbCrLf & _
          "3." & vbTab & "RESERVATION OF RIGHTS AND OWNERSHIP.  RD Concepts reserves all rights not expressly granted to you in this EULA.  The Software is protected by copyright and other intellectual property laws and treaties. RD Concepts own the title, copyright, and other intellectual property rights in the Software.  The Software is licensed, not sold.  This EULA does not grant you any rights to trademarks or service marks of RD Concepts." & vbCrLf & vbCrLf & _
          "4." & vbTab & "LIMITATIONS ON REVERSE ENGINEERING, DECOMPILATION, AND DISASSEMBLY.  You may not reverse engineer, decompile, or disassemble the Software, except and only to the extent that such activity is expressly permitted by applicable law notwithstanding this limitation." & vbCrLf & vbCrLf & _
          "5." & vbTab & "NO RENTAL/COMMERCIAL HOSTING. You may not rent, lease, lend or provide commercial hosting services with the Software." & vbCrLf & vbCrLf & _
          "6." & vbTab & "CONSENT TO USE OF DATA.  You agree that RD Concepts may collect and use technical information gathered as part of the product support services provided to you, if any, related to the Software.  RD Concepts may use this information solely to improve our products or to provide customized services or technologies to you and will not disclose this information in a form that personally identifies you." & vbCrLf & vbCrLf & _
          "7." & vbTab & "ADDITIONAL SOFTWARE/SERVICES.  This EULA applies to updates, supplements, add-on components, or Internet-based services components, of the Software that RD Concepts may provide to you or make available to you after the date you obtain your initial copy of the Software, unless they are accompanied by separate terms.  RD Concepts reserves the right to discontinue Internet-based services provided to you or made available to you through the use of the Software." & vbCrLf & vbCrLf & _
          "8." & vbTab & "UPGRADES. To use Software identified as an upgrade, you must first be licensed for the software identified by RD Concepts as eligible for the upgrade. After installing the upgrade, you may no longer use the original software that formed the basis for your upgrade eligibility, except as part of the upgraded software." & vbCrLf & vbCrLf & _
          "9." & vbTab & "EXPORT RESTRICTIONS.  You acknowledge that the Software is subject to U.S. export jurisdiction.  You agree to comply with all applicable international and national laws that apply to the Software, including the U.S. Export Administration Regulations, as well as end-user, end-use, and destination restrictions issued by U.S. and other governments." & vbCrLf & vbCrLf & _
          "10." & vbTab & "SEPARATION OF COMPONENTS.  The Software is licensed as a single product. Its component parts may not be separated for use on more than one device." & vbCrLf & vbCrLf & _
          "11." & vbTab & "SOFTWARE TRANSFER.  Internal.  You may transfer your copy of the Software to a different device.  After the transfer, you must completely remove the Software from the former device.  Transfer to Third Party.  If you are the person who initially licensed the Software, you may make a one-time permanent transfer of this EULA,  Software and Certificate of Authenticity (if applicable) to another end user, provided that you do not retain any copies of the Software.  This transfer must include all of the Software (including all component parts, the media and printed materials, any upgrades, this EULA, and, if applicable, the Certificate of Authenticity).  The transfer may not be an indirect transfer, such as a consignment.  Prior to the transfer, the end user receiving the Software must agree to all the EULA terms." & vbCrLf & vbCrLf & _
          "12." & vbTab & "TERMINATION.  Without prejudice to any other rights, RD Concepts may terminate this EULA if you fail to comply with the terms and conditions of this EULA. In such event, you must destroy all copies of the Software and all of its component parts." & vbCrLf & vbCrLf & _
          "13." & vbTab & "EXCLUSION OF INCIDENTAL, CONSEQUENTIAL AND CERTAIN OTHER DAMAGES.  TO THE MAXIMUM EXTENT PERMITTED BY APPLICABLE LAW, IN NO EVENT SHALL RD Concepts BE LIABLE FOR ANY SPECIAL, INCIDENTAL, PUNITIVE, INDIRECT, OR CONSEQUENTIAL DAMAGES WHATSOEVER (INCLUDING, BUT NOT LIMITED TO, DAMAGES FOR LOSS OF PROFITS OR CONFIDENTIAL OR OTHER INFORMATION, FOR BUSINESS INTERRUPTION, FOR PERSONAL INJURY, FOR LOSS OF PRIVACY, FOR FAILURE TO MEET ANY DUTY INCLUDING OF GOOD FAITH OR OF REASONABLE CARE, FOR NEGLIGENCE, AND FOR ANY OTHER PECUNIARY OR OTHER LOSS WHATSOEVER) ARISING OUT OF OR IN ANY WAY RELATED TO THE USE OF OR INABILITY TO USE THE SOFTWARE, THE PROVISION OF OR FAILURE TO PROVIDE SUPPORT OR OTHER SERVICES, INFORMATON, SOFTWARE, AND RELATED CONTENT THROUGH THE SOFTWARE OR OTHERWISE ARISING OUT OF THE USE OF THE SOFTWARE, OR OTHERWISE UNDER OR IN CONNECTION WITH ANY PROVISION OF THIS EULA, EVEN IN THE EVENT OF THE FAULT, TORT (INCLUDING NEGLIGENCE), MISREPRESENTATION, STRICT LIABILITY, BREACH OF CONTRACT OR BREACH OF WARRANTY OF RD Concepts, AND EVEN IF RD Concepts HAS BEEN ADVISED OF THE POSSIBILITY OF SUCH DAMAGES. " & vbCrLf & vbCrLf & _
          "15." & vbTab & "LIMITATION OF LIABILITY AND REMEDIES. Notwithstanding any damages that you might incur for any reason whatsoever (including, without limitation, all damages referenced herein and all direct or general damages in contract or anything else), the entire liability of RD Concepts under any provision of this EULA and your exclusive remedy hereunder shall be limited to the greater of the actual damages you incur in reasonable reliance on the Software up to the amount actually paid by you for the Software.  The foregoing limitations, exclusions and disclaimers shall apply to the maximum extent permitted by applicable law, even if any remedy fails its essential purpose."

200:  If System.IO.File.Exists(sFileLicense) Then

          ' The file's creation time is reported as the acceptance date and appended to the
          ' label's existing text.
          Dim tAccepted As Date = System.IO.File.GetCreationTime(sFileLicense)

          bEULAAccepted = True

          lblEULAAccepted.Text &= " " & Format(tAccepted, "MM/dd/yyyy")

      End If

210:  If bEULAAccepted Then

          ' Once acceptance is recorded, both buttons are hidden so the choice cannot be repeated.
          btnAcceptEULA.Visible = False
          btnDeclineEULA.Visible = False

      Else

          ' Until acceptance, the agreement tab is selected and the acceptance label hidden, while
          ' the buttons stay visible.
          tabMain.SelectedTab = pgEULA

          lblEULAAccepted.Visible = False

      End If


999:  Return

L0:
      MsgBox("Error during the checking of the EULA", MsgBoxStyle.OkOnly, Nothing)

    End Sub
    ''' <summary>
    ''' Declining terminates the application immediately with End.
    ''' </summary>
    Private Sub btnDeclineEULA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDeclineEULA.Click

        End

    End Sub
    ''' <summary>
    ''' Records acceptance by creating an empty license file, which later makes CheckEULA treat the
    ''' agreement as accepted while LicenseInfo still sees an empty, invalid key. bEULAAccepted is
    ''' set before the tab switch at the end, because that switch raises the tab handler, which
    ''' would otherwise send the user back to the tab at index 2.
    ''' </summary>
    Private Sub btnAcceptEULA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAcceptEULA.Click

100:  On Error GoTo L0

200:  Dim fwLicense As IO.TextWriter

      fwLicense = IO.File.CreateText(sFileLicense)

210:  fwLicense.Close()

300:  Dim tAccepted As Date = System.IO.File.GetCreationTime(sFileLicense)

      lblEULAAccepted.Text &= " " & Format(tAccepted, "MM/dd/yyyy")
      lblEULAAccepted.Visible = True

310:  btnAcceptEULA.Visible = False
      btnDeclineEULA.Visible = False

400:  bEULAAccepted = True

410:  tabMain.SelectedTab = pgLicense

999:  Return

L0:
      MsgBox("Error during the accepting of the EULA", MsgBoxStyle.OkOnly, Nothing)

    End Sub
    ''' <summary>
    ''' Relabels the inputs for the chosen mode (index 0 for a standing tree, anything else for a
    ''' log) and saves the choice once loading has finished.
    ''' </summary>
    Private Sub cmbStandingTree_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbStandingTree.SelectedIndexChanged

        If cmbStandingTree.SelectedIndex = 0 Then

            lblDBH.Text = "Diameter Breast High (DBH)"
            lblHeight.Text = "Merchantable Height"

        Else

            lblDBH.Text = "Diameter at Smaller End"
            lblHeight.Text = "Length"

        End If

        If bLoading = False Then SaveSettings()

    End Sub
    ''' <summary>
    ''' Estimates standing-tree volume from diameter at breast height and merchantable height,
    ''' counted in 16-foot logs, using a quadratic in both for the chosen rule. Example, Doyle with
    ''' height 32 (2 logs) and diameter 20: 55.88185 − 298.913 + 463.796 = 220.76485, rounded to
    ''' 220.76. Negative results are clamped to 0, and on any error a message is shown and 0
    ''' returned.
    ''' </summary>
    Private Function StandingTreeCalc() As Decimal


100:  On Error GoTo L0

      Dim dLogs As Decimal, dBoardFeet As Decimal, iDBH As Integer, lHeight As Long

      ' Preset so that the error path returns 0.
      StandingTreeCalc = 0

110:  lHeight = CLng(txtHeight.Text)
      ' CLng above rounds a fractional height to a whole number first; the / operator then keeps
      ' fractions, so 40 feet gives 2.5 logs.
      dLogs = lHeight / 16
      ' CInt rounds the diameter to a whole number, sending halves to the even neighbour.
      iDBH = CInt(txtDBH.Text)

200:  Select Case cmbCalculationType.SelectedIndex

          ' Index 1 selects International and index 2 selects Scribner; index 0, or no selection
          ' at all, falls through to Doyle.
          Case 1 ' INTERNATIONAL 1/4 INCH RULE

210:          dBoardFeet = (1.52968 * (dLogs ^ 2)) + (9.58615 * dLogs) - 13.35212 + _
                           ((1.7962 - (0.27465 * (dLogs ^ 2)) - (2.59995 * dLogs)) * iDBH) + _
                           ((0.04482 - (0.00961 * (dLogs ^ 2)) + (0.45997 * dLogs)) * iDBH ^ 2)

          Case 2 ' SCRIBNER DECIMAL C RULE

220:          dBoardFeet = (17.53508 * dLogs) - (0.59242 * (dLogs ^ 2)) - 22.50365 + _
                           ((3.02988 - (0.02302 * (dLogs ^ 2)) - (4.34381 * dLogs)) * iDBH) + _
                           ((0.51593 * dLogs) - (0.02035 * (dLogs ^ 2)) - 0.01969) * iDBH ^ 2


          Case Else ' DOYLE

230:          dBoardFeet = (0.55743 * (dLogs ^ 2)) + (41.51275 * dLogs) - 29.37337 + _
                           ((2.78043 - (0.04516 * (dLogs ^ 2)) - (8.77272 * dLogs)) * iDBH) + _
                           ((0.04177 - (0.01578 * (dLogs ^ 2)) + (0.59042 * dLogs)) * iDBH ^ 2)

      End Select

240:  dBoardFeet = Math.Round(dBoardFeet, 2)

300:  If dBoardFeet < 0 Then dBoardFeet = 0

900:  StandingTreeCalc = dBoardFeet

999:  Exit Function

L0:
      MsgBox("Error during the standing tree calculation", MsgBoxStyle.OkOnly, Nothing)

    End Function
    ''' <summary>
    ''' Estimates log volume from small-end diameter and length in feet. Doyle gives (20 − 4)^2 ×
    ''' 16/16 = 256 for a 20-inch, 16-foot log; Scribner gives (0.79 × 400 − 40 − 4) × 1 = 272.
    ''' Small diameters can make Scribner negative (2 inches gives −4.84 per 16 feet), which the
    ''' clamp turns into 0. Errors show a message and return 0.
    ''' </summary>
    Private Function LogCalc() As Decimal

100:  On Error GoTo L0

      Dim dBoardFeet As Decimal, iDBH As Integer, lHeight As Long

      LogCalc = 0

110:  lHeight = CLng(txtHeight.Text)
      iDBH = CInt(txtDBH.Text)

200:  Select Case cmbCalculationType.SelectedIndex

          Case 1 ' INTERNATIONAL 1/4 INCH RULE


210:          dBoardFeet = ((0.04976191 * lHeight * (iDBH ^ 2)) + (0.006220239 * (lHeight ^ 2) * iDBH) - (0.1854762 * lHeight * iDBH) + (0.000259176 * (lHeight ^ 3)) - (0.01159226 * (lHeight ^ 2)) + (0.04222222 * lHeight))


          Case 2 ' SCRIBNER DECIMAL C RULE

220:          dBoardFeet = ((0.79 * (iDBH ^ 2)) - (2 * (iDBH)) - 4) * lHeight / 16


          Case Else ' DOYLE

230:          dBoardFeet = ((iDBH - 4) ^ 2) * (lHeight / 16)

      End Select

240:  dBoardFeet = Math.Round(dBoardFeet, 2)

300:  If dBoardFeet < 0 Then dBoardFeet = 0

900:  LogCalc = dBoardFeet

999:  Exit Function
L0:
      MsgBox("Error during the log calculation", MsgBoxStyle.OkOnly, Nothing)

    End Function
    ''' <summary>
    ''' Validates both inputs, then routes to LogCalc when the mode combo is at index 1 and to
    ''' StandingTreeCalc otherwise, and shows the add-to-history button once a result is written.
    ''' </summary>
    Private Sub btnCalculate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalculate.Click

100:  On Error GoTo L0

      txtVolume.Text = ""

110:  txtHeight.Text = Trim(txtHeight.Text)
      ' Trimming can change the text and so raise the TextChanged handlers, which clear the volume
      ' and hide the history button; the result is written only afterwards, so it survives.
      txtDBH.Text = Trim(txtDBH.Text)

200:  If Len(txtHeight.Text) = 0 Then

          MsgBox("Height/Length must be entered")

210:  ElseIf Len(txtDBH.Text) = 0 Then

          MsgBox("Diameter must be entered")

220:  ElseIf IsNumeric(txtHeight.Text) = False Then

          MsgBox("Height/Length must be numeric")

230:  ElseIf IsNumeric(txtDBH.Text) = False Then

          MsgBox("Diameter must be numeric")

      Else

300:      Select Case cmbStandingTree.SelectedIndex

              Case 1

                  ' Str formats the Decimal with a leading space for non-negative values, which
                  ' LoadHistory still reads as numeric.
                  txtVolume.Text = Str(LogCalc)

              Case Else

                  txtVolume.Text = Str(StandingTreeCalc)

          End Select

310:      btnAddHistory.Visible = True

      End If

999:  Return

L0:
      MsgBox("Error during calculation", MsgBoxStyle.OkOnly, Nothing)

    End Sub
    ''' <summary>
    ''' Startup clears the inputs, reads the license state, applies the agreement check, then
    ''' chooses the calculator or license tab. Because bLoading suppresses the tab handler here, the
    ''' license screen has to be filled explicitly.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        bSettingsChanged = False

        txtDBH.Text = ""
        txtHeight.Text = ""
        txtVolume.Text = ""
        txtTotalBoardFeet.Text = ""

        lstHistory.Items.Clear()

        btnAddHistory.Visible = False

        slLicense = LicenseInfo()

        CheckEULA()

        If bEULAAccepted Then

            If slLicense("ValidKey") Then

                tabMain.SelectedTab = pgCalculator

            Else

                tabMain.SelectedTab = pgLicense
                SetLicenseScreen()

            End If


        End If

        ' Settings are restored while bLoading is still True, so the combo handlers do not try to
        ' save them back to the file that is being read.
        LoadSettings()

        bLoading = False

    End Sub
    ''' <summary>
    ''' Enforces the gates on every tab switch, in order: index 4 exits, a missing agreement forces
    ''' index 2, and an invalid key past the trial forces index 3. After that, index 3 rebuilds the
    ''' license screen and index 1 reloads the history. Assigning SelectedIndex here raises this
    ''' handler again, so a redirected tab is processed by the nested call.
    ''' </summary>
    Private Sub tabMain_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabMain.SelectedIndexChanged


100:  On Error GoTo L0

110:  If bLoading Then Exit Sub

200:  If tabMain.SelectedIndex = 4 Then End

300:  If bEULAAccepted = False And tabMain.SelectedIndex <> 2 And tabMain.SelectedIndex <> 4 Then tabMain.SelectedIndex = 2

310:  If Not slLicense("ValidKey") And DateDiff(DateInterval.Day, slLicense("InstallDate"), Now, , ) > iTrialDays And tabMain.SelectedIndex <> 3 And tabMain.SelectedIndex <> 4 Then tabMain.SelectedIndex = 3

      If tabMain.SelectedIndex = 3 Then SetLicenseScreen()

410:  If tabMain.SelectedIndex = 1 Then LoadHistory()


999:  Return

L0:
      MsgBox("Error during the tabbing", MsgBoxStyle.OkOnly, Nothing)

    End Sub
    ''' <summary>
    ''' Rebuilds the history list from the file, listing every line as it stands and adding the
    ''' numeric text after each line's last tab to the total. If the file is missing, opening it
    ''' fails and the error path leaves the list and total empty, which is how a cleared history
    ''' shows an empty view.
    ''' </summary>
    Private Sub LoadHistory()

100:  On Error GoTo L0

      Dim dTotalBoardFeet As Double = 0

110:  lstHistory.Items.Clear()
      txtTotalBoardFeet.Text = ""

200:  Dim frHistory As IO.TextReader = IO.File.OpenText(sFileHistory)

      Dim sLine As String, sBoardFeet As String, iPtr As Integer

210:  Do

220:      sLine = frHistory.ReadLine

230:      If Not sLine Is Nothing Then

                lstHistory.Items.Add(sLine)


                ' The volume is the last field, so the search runs from the end; a line without a
                ' tab, or with a non-numeric last field, is listed but not counted.
                iPtr = InStrRev(sLine, vbTab)

                If iPtr > 0 Then

                    sBoardFeet = Mid(sLine, iPtr + 1)

                    If IsNumeric(sBoardFeet) Then

                        dTotalBoardFeet += CDbl(sBoardFeet)

                    End If

                End If

            End If

240:  Loop Until sLine Is Nothing

250:  frHistory.Close()

300:  txtTotalBoardFeet.Text = Str(dTotalBoardFeet)

999:  Return

L0:
      lstHistory.Items.Clear()

    End Sub
    ''' <summary>
    ''' Appends one tab-separated record built from a description typed into an input box plus the
    ''' current diameter, height and volume text, creating the file on first use. Nothing is saved
    ''' while the volume box is empty.
    ''' </summary>
    Private Sub SaveHistory()

100:  On Error GoTo L0

110:  If Len(Trim(txtVolume.Text)) = 0 Then

          MsgBox("Cannot add history when volume is empty")

120:      Exit Sub

200:  Else

          ' Places the input box at the active form's top-left corner.
          Dim iParentLeft As Integer = Form.ActiveForm.Left, iParentTop As Integer = Form.ActiveForm.Top

210:      Dim sEntry As String, sDescription As String = InputBox("Please enter the description of the tree/log?", "Caculator", "", iParentLeft, iParentTop)

          sDescription = Trim(sDescription)

300:      sEntry = sDescription & vbTab & txtDBH.Text & vbTab & txtHeight.Text & vbTab & txtVolume.Text

400:      Dim fwHistory As IO.TextWriter

          If System.IO.File.Exists(sFileHistory) Then

              fwHistory = IO.File.AppendText(sFileHistory)

          Else

              fwHistory = IO.File.CreateText(sFileHistory)

          End If

410:      fwHistory.WriteLine(sEntry)

420:      fwHistory.Close()

      End If

999:  Return


L0:
      MsgBox("Error during the saving of history", MsgBoxStyle.OkOnly, Nothing)

    End Sub
    ''' <summary>
    ''' Overwrites the settings file with two lines, the calculation-type index and then the mode
    ''' index, in the order LoadSettings expects.
    ''' </summary>
    Private Sub SaveSettings()

100:  On Error GoTo L0

110:  Dim fwSettings As IO.TextWriter = IO.File.CreateText(sFileSettings)

210:  fwSettings.WriteLine(cmbCalculationType.SelectedIndex)

      fwSettings.WriteLine(cmbStandingTree.SelectedIndex)

220:  fwSettings.Close()

999:  bSettingsChanged = False

      Return

L0:
      MsgBox("Error during the saving of the settings", MsgBoxStyle.OkOnly, Nothing)

    End Sub
    ''' <summary>
    ''' Resets both combos to index 0 (Nothing converts to 0 for an Integer), then applies the
    ''' file's first line to the calculation type and its second to the mode. The counter advances
    ''' on every line, numeric or not, so a bad first line cannot shift the second into its place,
    ''' and extra lines are ignored. An out-of-range index raises an error that is reported at L0.
    ''' </summary>
    Private Sub LoadSettings()

100:  On Error GoTo L0

      Dim iCount As Integer = 0

110:  cmbCalculationType.SelectedIndex = Nothing

      cmbStandingTree.SelectedIndex = Nothing

200:  If System.IO.File.Exists(sFileSettings) Then

210:      Dim frSettings As IO.TextReader = IO.File.OpenText(sFileSettings)

          Dim sLine As String

220:      Do

230:          sLine = frSettings.ReadLine

              If sLine Is Nothing = False Then

                  If IsNumeric(sLine) Then

                      Dim i As Integer

                      i = CInt(sLine)

                      If iCount = 0 Then cmbCalculationType.SelectedIndex = i

                      If iCount = 1 Then cmbStandingTree.SelectedIndex = i

                  End If

              End If

              iCount += 1

          Loop Until sLine Is Nothing

240:      frSettings.Close()

      End If

999:  Return
L0:
      MsgBox("Error during the loading of the settings", MsgBoxStyle.OkOnly, Nothing)

    End Sub
    ''' <summary>
    ''' Saves both combo indexes whenever the rule changes after loading.
    ''' </summary>
    Private Sub cmbCalculationType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCalculationType.SelectedIndexChanged

        If bLoading = False Then SaveSettings()

    End Sub
    Private Sub btnAddHistory_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddHistory.Click

        SaveHistory()

    End Sub
    ''' <summary>
    ''' Deletes the history file and reloads, which leaves the list and total empty.
    ''' </summary>
    Private Sub btnClearHistory_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClearHistory.Click

100:  On Error GoTo L0

200:  If IO.File.Exists(sFileHistory) Then

          IO.File.Delete(sFileHistory)

      End If

210:  LoadHistory()

999:  Return

L0:
      MsgBox("Error during the clearing of history", MsgBoxStyle.OkOnly, Nothing)


    End Sub
    ''' <summary>
    ''' Copies every history line, each ending in CRLF, to the clipboard as one text block.
    ''' </summary>
    Private Sub btnClipboard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClipboard.Click


100:  On Error GoTo L0

110:  Dim i As Integer, sClipboard As String = ""

200:  For i = 0 To lstHistory.Items.Count - 1

          sClipboard = sClipboard & lstHistory.Items(i) & vbCrLf

      Next

210:  Clipboard.SetDataObject(sClipboard)

999:  Return

L0:
      MsgBox("Error copying history to clipboard", MsgBoxStyle.OkOnly, Nothing)


    End Sub

    ''' <summary>
    ''' Any edit to an input invalidates the shown volume, so it is cleared and the history button
    ''' hidden until the next calculation.
    ''' </summary>
    Private Sub txtDBH_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDBH.TextChanged

        txtVolume.Text = ""
        btnAddHistory.Visible = False

    End Sub

    ''' <summary>
    ''' Applies the same invalidation as the diameter box.
    ''' </summary>
    Private Sub txtHeight_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtHeight.TextChanged

        txtVolume.Text = ""
        btnAddHistory.Visible = False

    End Sub

End Class
