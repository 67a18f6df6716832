Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer. 
    'Do not modify it using the code editor.
    Friend WithEvents tabMain As System.Windows.Forms.TabControl
    Friend WithEvents pgCalculator As System.Windows.Forms.TabPage
    Friend WithEvents pgHistory As System.Windows.Forms.TabPage
    Friend WithEvents pgEULA As System.Windows.Forms.TabPage
    Friend WithEvents pgLicense As System.Windows.Forms.TabPage
    Friend WithEvents pgExit As System.Windows.Forms.TabPage
    Friend WithEvents pctObvoDor As System.Windows.Forms.PictureBox
    Friend WithEvents lblLicenseKey As System.Windows.Forms.Label
    Friend WithEvents lblLicenseInformation As System.Windows.Forms.Label
    Friend WithEvents lblLocalInformation As System.Windows.Forms.Label
    Friend WithEvents lblInstalledOn As System.Windows.Forms.Label
    Friend WithEvents txtLicenseKey As System.Windows.Forms.TextBox
    Friend WithEvents txtLocalInformation As System.Windows.Forms.TextBox
    Friend WithEvents txtInstalledOn As System.Windows.Forms.TextBox
    Friend WithEvents btnCheckKey As System.Windows.Forms.Button
    Friend WithEvents btnWebsite As System.Windows.Forms.Button
    Friend WithEvents btnDeclineEULA As System.Windows.Forms.Button
    Friend WithEvents lblEULAAccepted As System.Windows.Forms.Label
    Friend WithEvents btnAcceptEULA As System.Windows.Forms.Button
    Friend WithEvents txtEULA As System.Windows.Forms.TextBox
    Friend WithEvents lblTotalBoardFeet As System.Windows.Forms.Label
    Friend WithEvents txtTotalBoardFeet As System.Windows.Forms.TextBox
    Friend WithEvents lstHistory As System.Windows.Forms.ListBox
    Friend WithEvents cmbCalculationType As System.Windows.Forms.ComboBox
    Friend WithEvents lblCalculationType As System.Windows.Forms.Label
    Friend WithEvents cmbStandingTree As System.Windows.Forms.ComboBox
    Friend WithEvents lblDBH As System.Windows.Forms.Label
    Friend WithEvents lblHeight As System.Windows.Forms.Label
    Friend WithEvents txtDBH As System.Windows.Forms.TextBox
    Friend WithEvents txtHeight As System.Windows.Forms.TextBox
    Friend WithEvents btnCalculate As System.Windows.Forms.Button
    Friend WithEvents lblInches As System.Windows.Forms.Label
    Friend WithEvents lblFeet As System.Windows.Forms.Label
    Friend WithEvents lblVolume As System.Windows.Forms.Label
    Friend WithEvents btnAddHistory As System.Windows.Forms.Button
    Friend WithEvents btnClearHistory As System.Windows.Forms.Button
    Friend WithEvents txtVolume As System.Windows.Forms.TextBox
    Friend WithEvents btnClipboard As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmMain))
        Me.tabMain = New System.Windows.Forms.TabControl
        Me.pgCalculator = New System.Windows.Forms.TabPage
        Me.btnAddHistory = New System.Windows.Forms.Button
        Me.lblVolume = New System.Windows.Forms.Label
        Me.lblFeet = New System.Windows.Forms.Label
        Me.lblInches = New System.Windows.Forms.Label
        Me.txtVolume = New System.Windows.Forms.TextBox
        Me.btnCalculate = New System.Windows.Forms.Button
        Me.txtHeight = New System.Windows.Forms.TextBox
        Me.txtDBH = New System.Windows.Forms.TextBox
        Me.lblHeight = New System.Windows.Forms.Label
        Me.lblDBH = New System.Windows.Forms.Label
        Me.cmbStandingTree = New System.Windows.Forms.ComboBox
        Me.lblCalculationType = New System.Windows.Forms.Label
        Me.cmbCalculationType = New System.Windows.Forms.ComboBox
        Me.pgHistory = New System.Windows.Forms.TabPage
        Me.btnClipboard = New System.Windows.Forms.Button
        Me.btnClearHistory = New System.Windows.Forms.Button
        Me.lstHistory = New System.Windows.Forms.ListBox
        Me.txtTotalBoardFeet = New System.Windows.Forms.TextBox
        Me.lblTotalBoardFeet = New System.Windows.Forms.Label
        Me.pgEULA = New System.Windows.Forms.TabPage
        Me.btnDeclineEULA = New System.Windows.Forms.Button
        Me.lblEULAAccepted = New System.Windows.Forms.Label
        Me.btnAcceptEULA = New System.Windows.Forms.Button
        Me.txtEULA = New System.Windows.Forms.TextBox
        Me.pgLicense = New System.Windows.Forms.TabPage
        Me.btnCheckKey = New System.Windows.Forms.Button
        Me.btnWebsite = New System.Windows.Forms.Button
        Me.txtLicenseKey = New System.Windows.Forms.TextBox
        Me.txtLocalInformation = New System.Windows.Forms.TextBox
        Me.txtInstalledOn = New System.Windows.Forms.TextBox
        Me.lblLicenseKey = New System.Windows.Forms.Label
        Me.lblLicenseInformation = New System.Windows.Forms.Label
        Me.lblLocalInformation = New System.Windows.Forms.Label
        Me.lblInstalledOn = New System.Windows.Forms.Label
        Me.pctObvoDor = New System.Windows.Forms.PictureBox
        Me.pgExit = New System.Windows.Forms.TabPage
        Me.tabMain.SuspendLayout()
        Me.pgCalculator.SuspendLayout()
        Me.pgHistory.SuspendLayout()
        Me.pgEULA.SuspendLayout()
        Me.pgLicense.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabMain
        '
        Me.tabMain.Controls.Add(Me.pgCalculator)
        Me.tabMain.Controls.Add(Me.pgHistory)
        Me.tabMain.Controls.Add(Me.pgEULA)
        Me.tabMain.Controls.Add(Me.pgLicense)
        Me.tabMain.Controls.Add(Me.pgExit)
        Me.tabMain.Location = New System.Drawing.Point(0, 0)
        Me.tabMain.Name = "tabMain"
        Me.tabMain.SelectedIndex = 0
        Me.tabMain.Size = New System.Drawing.Size(520, 352)
        Me.tabMain.TabIndex = 0
        '
        'pgCalculator
        '
        Me.pgCalculator.BackColor = System.Drawing.Color.LightGreen
        Me.pgCalculator.Controls.Add(Me.btnAddHistory)
        Me.pgCalculator.Controls.Add(Me.lblVolume)
        Me.pgCalculator.Controls.Add(Me.lblFeet)
        Me.pgCalculator.Controls.Add(Me.lblInches)
        Me.pgCalculator.Controls.Add(Me.txtVolume)
        Me.pgCalculator.Controls.Add(Me.btnCalculate)
        Me.pgCalculator.Controls.Add(Me.txtHeight)
        Me.pgCalculator.Controls.Add(Me.txtDBH)
        Me.pgCalculator.Controls.Add(Me.lblHeight)
        Me.pgCalculator.Controls.Add(Me.lblDBH)
        Me.pgCalculator.Controls.Add(Me.cmbStandingTree)
        Me.pgCalculator.Controls.Add(Me.lblCalculationType)
        Me.pgCalculator.Controls.Add(Me.cmbCalculationType)
        Me.pgCalculator.Location = New System.Drawing.Point(4, 22)
        Me.pgCalculator.Name = "pgCalculator"
        Me.pgCalculator.Size = New System.Drawing.Size(512, 326)
        Me.pgCalculator.TabIndex = 0
        Me.pgCalculator.Text = "Calculator"
        '
        'btnAddHistory
        '
        Me.btnAddHistory.BackColor = System.Drawing.SystemColors.Control
        Me.btnAddHistory.Location = New System.Drawing.Point(192, 280)
        Me.btnAddHistory.Name = "btnAddHistory"
        Me.btnAddHistory.Size = New System.Drawing.Size(152, 32)
        Me.btnAddHistory.TabIndex = 14
        Me.btnAddHistory.Text = "Add to History"
        '
        'lblVolume
        '
        Me.lblVolume.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVolume.Location = New System.Drawing.Point(32, 248)
        Me.lblVolume.Name = "lblVolume"
        Me.lblVolume.Size = New System.Drawing.Size(136, 16)
        Me.lblVolume.TabIndex = 13
        Me.lblVolume.Text = "Volume in Board Feet"
        '
        'lblFeet
        '
        Me.lblFeet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFeet.Location = New System.Drawing.Point(304, 160)
        Me.lblFeet.Name = "lblFeet"
        Me.lblFeet.Size = New System.Drawing.Size(88, 16)
        Me.lblFeet.TabIndex = 12
        Me.lblFeet.Text = "in Feet"
        '
        'lblInches
        '
        Me.lblInches.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInches.Location = New System.Drawing.Point(304, 112)
        Me.lblInches.Name = "lblInches"
        Me.lblInches.Size = New System.Drawing.Size(88, 16)
        Me.lblInches.TabIndex = 11
        Me.lblInches.Text = "in Inches"
        '
        'txtVolume
        '
        Me.txtVolume.Location = New System.Drawing.Point(200, 240)
        Me.txtVolume.Name = "txtVolume"
        Me.txtVolume.ReadOnly = True
        Me.txtVolume.Size = New System.Drawing.Size(112, 20)
        Me.txtVolume.TabIndex = 10
        Me.txtVolume.Text = ""
        '
        'btnCalculate
        '
        Me.btnCalculate.BackColor = System.Drawing.SystemColors.Control
        Me.btnCalculate.Location = New System.Drawing.Point(192, 192)
        Me.btnCalculate.Name = "btnCalculate"
        Me.btnCalculate.Size = New System.Drawing.Size(152, 32)
        Me.btnCalculate.TabIndex = 7
        Me.btnCalculate.Text = "Calculate"
        '
        'txtHeight
        '
        Me.txtHeight.Location = New System.Drawing.Point(200, 152)
        Me.txtHeight.MaxLength = 5
        Me.txtHeight.Name = "txtHeight"
        Me.txtHeight.Size = New System.Drawing.Size(72, 20)
        Me.txtHeight.TabIndex = 6
        Me.txtHeight.Text = ""
        '
        'txtDBH
        '
        Me.txtDBH.Location = New System.Drawing.Point(200, 104)
        Me.txtDBH.MaxLength = 3
        Me.txtDBH.Name = "txtDBH"
        Me.txtDBH.Size = New System.Drawing.Size(48, 20)
        Me.txtDBH.TabIndex = 5
        Me.txtDBH.Text = ""
        '
        'lblHeight
        '
        Me.lblHeight.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeight.Location = New System.Drawing.Point(32, 160)
        Me.lblHeight.Name = "lblHeight"
        Me.lblHeight.Size = New System.Drawing.Size(152, 16)
        Me.lblHeight.TabIndex = 4
        Me.lblHeight.Text = "Height"
        '
        'lblDBH
        '
        Me.lblDBH.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDBH.Location = New System.Drawing.Point(32, 112)
        Me.lblDBH.Name = "lblDBH"
        Me.lblDBH.Size = New System.Drawing.Size(152, 16)
        Me.lblDBH.TabIndex = 3
        Me.lblDBH.Text = "Diameter Breast High (DBH)"
        '
        'cmbStandingTree
        '
        Me.cmbStandingTree.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStandingTree.Items.AddRange(New Object() {"Standing Tree", "Log"})
        Me.cmbStandingTree.Location = New System.Drawing.Point(272, 56)
        Me.cmbStandingTree.Name = "cmbStandingTree"
        Me.cmbStandingTree.Size = New System.Drawing.Size(152, 21)
        Me.cmbStandingTree.TabIndex = 2
        '
        'lblCalculationType
        '
        Me.lblCalculationType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCalculationType.Location = New System.Drawing.Point(24, 24)
        Me.lblCalculationType.Name = "lblCalculationType"
        Me.lblCalculationType.Size = New System.Drawing.Size(152, 16)
        Me.lblCalculationType.TabIndex = 1
        Me.lblCalculationType.Text = "Calculation Type"
        '
        'cmbCalculationType
        '
        Me.cmbCalculationType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCalculationType.Items.AddRange(New Object() {"Doyle", "International", "Scribner"})
        Me.cmbCalculationType.Location = New System.Drawing.Point(24, 56)
        Me.cmbCalculationType.Name = "cmbCalculationType"
        Me.cmbCalculationType.Size = New System.Drawing.Size(192, 21)
        Me.cmbCalculationType.TabIndex = 0
        '
        'pgHistory
        '
        Me.pgHistory.BackColor = System.Drawing.Color.LightGreen
        Me.pgHistory.Controls.Add(Me.btnClipboard)
        Me.pgHistory.Controls.Add(Me.btnClearHistory)
        Me.pgHistory.Controls.Add(Me.lstHistory)
        Me.pgHistory.Controls.Add(Me.txtTotalBoardFeet)
        Me.pgHistory.Controls.Add(Me.lblTotalBoardFeet)
        Me.pgHistory.Location = New System.Drawing.Point(4, 22)
        Me.pgHistory.Name = "pgHistory"
        Me.pgHistory.Size = New System.Drawing.Size(512, 326)
        Me.pgHistory.TabIndex = 1
        Me.pgHistory.Text = "History"
        '
        'btnClipboard
        '
        Me.btnClipboard.BackColor = System.Drawing.SystemColors.Control
        Me.btnClipboard.Location = New System.Drawing.Point(192, 40)
        Me.btnClipboard.Name = "btnClipboard"
        Me.btnClipboard.Size = New System.Drawing.Size(152, 32)
        Me.btnClipboard.TabIndex = 9
        Me.btnClipboard.Text = "Copy to Clipboard"
        '
        'btnClearHistory
        '
        Me.btnClearHistory.BackColor = System.Drawing.SystemColors.Control
        Me.btnClearHistory.Location = New System.Drawing.Point(24, 40)
        Me.btnClearHistory.Name = "btnClearHistory"
        Me.btnClearHistory.Size = New System.Drawing.Size(152, 32)
        Me.btnClearHistory.TabIndex = 8
        Me.btnClearHistory.Text = "Clear History"
        '
        'lstHistory
        '
        Me.lstHistory.Location = New System.Drawing.Point(24, 80)
        Me.lstHistory.Name = "lstHistory"
        Me.lstHistory.ScrollAlwaysVisible = True
        Me.lstHistory.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lstHistory.Size = New System.Drawing.Size(456, 238)
        Me.lstHistory.TabIndex = 2
        '
        'txtTotalBoardFeet
        '
        Me.txtTotalBoardFeet.Location = New System.Drawing.Point(368, 48)
        Me.txtTotalBoardFeet.Name = "txtTotalBoardFeet"
        Me.txtTotalBoardFeet.ReadOnly = True
        Me.txtTotalBoardFeet.Size = New System.Drawing.Size(120, 20)
        Me.txtTotalBoardFeet.TabIndex = 1
        Me.txtTotalBoardFeet.Text = "txtTotalBoardFeet"
        '
        'lblTotalBoardFeet
        '
        Me.lblTotalBoardFeet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalBoardFeet.Location = New System.Drawing.Point(368, 24)
        Me.lblTotalBoardFeet.Name = "lblTotalBoardFeet"
        Me.lblTotalBoardFeet.Size = New System.Drawing.Size(128, 16)
        Me.lblTotalBoardFeet.TabIndex = 0
        Me.lblTotalBoardFeet.Text = "Total Board Feet"
        '
        'pgEULA
        '
        Me.pgEULA.BackColor = System.Drawing.Color.LightGreen
        Me.pgEULA.Controls.Add(Me.btnDeclineEULA)
        Me.pgEULA.Controls.Add(Me.lblEULAAccepted)
        Me.pgEULA.Controls.Add(Me.btnAcceptEULA)
        Me.pgEULA.Controls.Add(Me.txtEULA)
        Me.pgEULA.Location = New System.Drawing.Point(4, 22)
        Me.pgEULA.Name = "pgEULA"
        Me.pgEULA.Size = New System.Drawing.Size(512, 326)
        Me.pgEULA.TabIndex = 2
        Me.pgEULA.Text = "EULA"
        '
        'btnDeclineEULA
        '
        Me.btnDeclineEULA.BackColor = System.Drawing.SystemColors.Control
        Me.btnDeclineEULA.Location = New System.Drawing.Point(268, 3)
        Me.btnDeclineEULA.Name = "btnDeclineEULA"
        Me.btnDeclineEULA.Size = New System.Drawing.Size(216, 32)
        Me.btnDeclineEULA.TabIndex = 7
        Me.btnDeclineEULA.Text = "Decline End User License Agreement"
        '
        'lblEULAAccepted
        '
        Me.lblEULAAccepted.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEULAAccepted.Location = New System.Drawing.Point(36, 3)
        Me.lblEULAAccepted.Name = "lblEULAAccepted"
        Me.lblEULAAccepted.Size = New System.Drawing.Size(192, 32)
        Me.lblEULAAccepted.TabIndex = 6
        Me.lblEULAAccepted.Text = "End User License Agreement Accepted on "
        '
        'btnAcceptEULA
        '
        Me.btnAcceptEULA.BackColor = System.Drawing.SystemColors.Control
        Me.btnAcceptEULA.Location = New System.Drawing.Point(28, 3)
        Me.btnAcceptEULA.Name = "btnAcceptEULA"
        Me.btnAcceptEULA.Size = New System.Drawing.Size(216, 32)
        Me.btnAcceptEULA.TabIndex = 5
        Me.btnAcceptEULA.Text = "Accept End User License Agreement"
        '
        'txtEULA
        '
        Me.txtEULA.BackColor = System.Drawing.SystemColors.Window
        Me.txtEULA.Location = New System.Drawing.Point(28, 43)
        Me.txtEULA.Multiline = True
        Me.txtEULA.Name = "txtEULA"
        Me.txtEULA.ReadOnly = True
        Me.txtEULA.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtEULA.Size = New System.Drawing.Size(456, 280)
        Me.txtEULA.TabIndex = 4
        Me.txtEULA.Text = "txtEULA"
        '
        'pgLicense
        '
        Me.pgLicense.BackColor = System.Drawing.Color.LightGreen
        Me.pgLicense.Controls.Add(Me.btnCheckKey)
        Me.pgLicense.Controls.Add(Me.btnWebsite)
        Me.pgLicense.Controls.Add(Me.txtLicenseKey)
        Me.pgLicense.Controls.Add(Me.txtLocalInformation)
        Me.pgLicense.Controls.Add(Me.txtInstalledOn)
        Me.pgLicense.Controls.Add(Me.lblLicenseKey)
        Me.pgLicense.Controls.Add(Me.lblLicenseInformation)
        Me.pgLicense.Controls.Add(Me.lblLocalInformation)
        Me.pgLicense.Controls.Add(Me.lblInstalledOn)
        Me.pgLicense.Controls.Add(Me.pctObvoDor)
        Me.pgLicense.Location = New System.Drawing.Point(4, 22)
        Me.pgLicense.Name = "pgLicense"
        Me.pgLicense.Size = New System.Drawing.Size(512, 326)
        Me.pgLicense.TabIndex = 3
        Me.pgLicense.Text = "License"
        '
        'btnCheckKey
        '
        Me.btnCheckKey.BackColor = System.Drawing.SystemColors.Control
        Me.btnCheckKey.Location = New System.Drawing.Point(312, 240)
        Me.btnCheckKey.Name = "btnCheckKey"
        Me.btnCheckKey.Size = New System.Drawing.Size(88, 32)
        Me.btnCheckKey.TabIndex = 16
        Me.btnCheckKey.Text = "Check Key"
        '
        'btnWebsite
        '
        Me.btnWebsite.BackColor = System.Drawing.SystemColors.Control
        Me.btnWebsite.Location = New System.Drawing.Point(120, 288)
        Me.btnWebsite.Name = "btnWebsite"
        Me.btnWebsite.Size = New System.Drawing.Size(216, 32)
        Me.btnWebsite.TabIndex = 15
        Me.btnWebsite.Text = "http://www.obvodor.example/"
        '
        'txtLicenseKey
        '
        Me.txtLicenseKey.Location = New System.Drawing.Point(168, 248)
        Me.txtLicenseKey.Name = "txtLicenseKey"
        Me.txtLicenseKey.Size = New System.Drawing.Size(112, 20)
        Me.txtLicenseKey.TabIndex = 14
        Me.txtLicenseKey.Text = "txtLicenseKey"
        '
        'txtLocalInformation
        '
        Me.txtLocalInformation.Location = New System.Drawing.Point(168, 208)
        Me.txtLocalInformation.Name = "txtLocalInformation"
        Me.txtLocalInformation.ReadOnly = True
        Me.txtLocalInformation.Size = New System.Drawing.Size(232, 20)
        Me.txtLocalInformation.TabIndex = 13
        Me.txtLocalInformation.Text = "txtLocalInformation"
        '
        'txtInstalledOn
        '
        Me.txtInstalledOn.Location = New System.Drawing.Point(168, 176)
        Me.txtInstalledOn.Name = "txtInstalledOn"
        Me.txtInstalledOn.ReadOnly = True
        Me.txtInstalledOn.Size = New System.Drawing.Size(232, 20)
        Me.txtInstalledOn.TabIndex = 12
        Me.txtInstalledOn.Text = "txtInstalledOn"
        '
        'lblLicenseKey
        '
        Me.lblLicenseKey.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLicenseKey.Location = New System.Drawing.Point(56, 256)
        Me.lblLicenseKey.Name = "lblLicenseKey"
        Me.lblLicenseKey.Size = New System.Drawing.Size(104, 16)
        Me.lblLicenseKey.TabIndex = 11
        Me.lblLicenseKey.Text = "License Key"
        '
        'lblLicenseInformation
        '
        Me.lblLicenseInformation.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLicenseInformation.Location = New System.Drawing.Point(16, 16)
        Me.lblLicenseInformation.Name = "lblLicenseInformation"
        Me.lblLicenseInformation.Size = New System.Drawing.Size(296, 152)
        Me.lblLicenseInformation.TabIndex = 10
        Me.lblLicenseInformation.Text = "lblLicenseInformation"
        '
        'lblLocalInformation
        '
        Me.lblLocalInformation.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLocalInformation.Location = New System.Drawing.Point(56, 216)
        Me.lblLocalInformation.Name = "lblLocalInformation"
        Me.lblLocalInformation.Size = New System.Drawing.Size(104, 16)
        Me.lblLocalInformation.TabIndex = 9
        Me.lblLocalInformation.Text = "Local Information"
        '
        'lblInstalledOn
        '
        Me.lblInstalledOn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInstalledOn.Location = New System.Drawing.Point(56, 176)
        Me.lblInstalledOn.Name = "lblInstalledOn"
        Me.lblInstalledOn.Size = New System.Drawing.Size(80, 24)
        Me.lblInstalledOn.TabIndex = 8
        Me.lblInstalledOn.Text = "Installed On"
        '
        'pctObvoDor
        '
        Me.pctObvoDor.Image = CType(resources.GetObject("pctObvoDor.Image"), System.Drawing.Image)
        Me.pctObvoDor.Location = New System.Drawing.Point(336, 8)
        Me.pctObvoDor.Name = "pctObvoDor"
        Me.pctObvoDor.Size = New System.Drawing.Size(168, 168)
        Me.pctObvoDor.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pctObvoDor.TabIndex = 0
        Me.pctObvoDor.TabStop = False
        '
        'pgExit
        '
        Me.pgExit.BackColor = System.Drawing.Color.LightGreen
        Me.pgExit.Location = New System.Drawing.Point(4, 22)
        Me.pgExit.Name = "pgExit"
        Me.pgExit.Size = New System.Drawing.Size(512, 326)
        Me.pgExit.TabIndex = 4
        Me.pgExit.Text = "Exit"
        '
        'frmMain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.LightGreen
        Me.ClientSize = New System.Drawing.Size(520, 350)
        Me.Controls.Add(Me.tabMain)
        Me.Name = "frmMain"
        Me.Text = "Board Feet Calculator"
        Me.tabMain.ResumeLayout(False)
        Me.pgCalculator.ResumeLayout(False)
        Me.pgHistory.ResumeLayout(False)
        Me.pgEULA.ResumeLayout(False)
        Me.pgLicense.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
