Partial Public Class frmSplash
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
    Friend WithEvents pctObvoDor As System.Windows.Forms.PictureBox
    Friend WithEvents tmrSplash As System.Windows.Forms.Timer
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmSplash))
        Me.pctObvoDor = New System.Windows.Forms.PictureBox
        Me.tmrSplash = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'pctObvoDor
        '
        Me.pctObvoDor.Image = CType(resources.GetObject("pctObvoDor.Image"), System.Drawing.Image)
        Me.pctObvoDor.Location = New System.Drawing.Point(0, 0)
        Me.pctObvoDor.Name = "pctObvoDor"
        Me.pctObvoDor.Size = New System.Drawing.Size(448, 384)
        Me.pctObvoDor.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pctObvoDor.TabIndex = 0
        Me.pctObvoDor.TabStop = False
        '
        'tmrSplash
        '
        Me.tmrSplash.Interval = 10000
        '
        'frmSplash
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(448, 376)
        Me.Controls.Add(Me.pctObvoDor)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSplash"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Board Feet Calculator"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub

End Class
