<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSettings
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSettings))
        Me.btnWindowExit = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.btnSaveAndClose = New System.Windows.Forms.PictureBox()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.lstLocation = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lstAdapter = New System.Windows.Forms.ComboBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.btnResetGoogle = New System.Windows.Forms.PictureBox()
        Me.btnResetDHCP = New System.Windows.Forms.PictureBox()
        Me.QuaneVoSupportLinks1 = New RalleRa.QuaneVoSupportLinks()
        CType(Me.btnWindowExit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnSaveAndClose, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnResetGoogle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnResetDHCP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnWindowExit
        '
        Me.btnWindowExit.BackColor = System.Drawing.Color.FromArgb(CType(CType(28, Byte), Integer), CType(CType(28, Byte), Integer), CType(CType(28, Byte), Integer))
        Me.btnWindowExit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnWindowExit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnWindowExit.Image = My.Resources.Resources.exit1
        Me.btnWindowExit.Location = New System.Drawing.Point(541, 3)
        Me.btnWindowExit.Name = "btnWindowExit"
        Me.btnWindowExit.Size = New System.Drawing.Size(16, 17)
        Me.btnWindowExit.TabIndex = 18
        Me.btnWindowExit.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.wizard_banner
        Me.PictureBox1.Location = New System.Drawing.Point(2, 2)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(557, 81)
        Me.PictureBox1.TabIndex = 17
        Me.PictureBox1.TabStop = False
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = My.Resources.Resources.Settings_title_settings
        Me.PictureBox4.Location = New System.Drawing.Point(11, 93)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(83, 22)
        Me.PictureBox4.TabIndex = 91
        Me.PictureBox4.TabStop = False
        '
        'btnSaveAndClose
        '
        Me.btnSaveAndClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSaveAndClose.Image = My.Resources.Resources.btn_saveandclose
        Me.btnSaveAndClose.Location = New System.Drawing.Point(362, 312)
        Me.btnSaveAndClose.Name = "btnSaveAndClose"
        Me.btnSaveAndClose.Size = New System.Drawing.Size(138, 35)
        Me.btnSaveAndClose.TabIndex = 92
        Me.btnSaveAndClose.TabStop = False
        '
        'lblVersion
        '
        Me.lblVersion.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersion.Location = New System.Drawing.Point(41, 329)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(157, 19)
        Me.lblVersion.TabIndex = 94
        Me.lblVersion.Text = "Version: 0.0.0.0"
        Me.lblVersion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox7
        '
        Me.PictureBox7.Image = My.Resources.Resources.textbox_bg
        Me.PictureBox7.Location = New System.Drawing.Point(210, 128)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(290, 33)
        Me.PictureBox7.TabIndex = 88
        Me.PictureBox7.TabStop = False
        '
        'lstLocation
        '
        Me.lstLocation.BackColor = System.Drawing.Color.White
        Me.lstLocation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lstLocation.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lstLocation.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstLocation.ForeColor = System.Drawing.Color.Black
        Me.lstLocation.FormattingEnabled = True
        Me.lstLocation.Items.AddRange(New Object() {"United States", "Australia", "France", "Germany", "Netherlands", "Sweden", "United Kingdom", "Ukraine", "Luxembourge", "Ireland", "New Zealand", "Singapore", "Panama", "Czech", "Finland", "Egypt", "Italy", "Japan"})
        Me.lstLocation.Location = New System.Drawing.Point(217, 132)
        Me.lstLocation.Name = "lstLocation"
        Me.lstLocation.Size = New System.Drawing.Size(276, 26)
        Me.lstLocation.TabIndex = 89
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(41, 134)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(127, 19)
        Me.Label4.TabIndex = 90
        Me.Label4.Text = "Default Location"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(41, 183)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(127, 19)
        Me.Label3.TabIndex = 97
        Me.Label3.Text = "Default Adapter"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lstAdapter
        '
        Me.lstAdapter.BackColor = System.Drawing.Color.White
        Me.lstAdapter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lstAdapter.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lstAdapter.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstAdapter.ForeColor = System.Drawing.Color.Black
        Me.lstAdapter.FormattingEnabled = True
        Me.lstAdapter.Location = New System.Drawing.Point(217, 181)
        Me.lstAdapter.Name = "lstAdapter"
        Me.lstAdapter.Size = New System.Drawing.Size(276, 26)
        Me.lstAdapter.TabIndex = 96
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.textbox_bg
        Me.PictureBox2.Location = New System.Drawing.Point(210, 177)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(290, 33)
        Me.PictureBox2.TabIndex = 95
        Me.PictureBox2.TabStop = False
        '
        'btnResetGoogle
        '
        Me.btnResetGoogle.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnResetGoogle.Image = My.Resources.Resources.reset_google
        Me.btnResetGoogle.Location = New System.Drawing.Point(214, 229)
        Me.btnResetGoogle.Name = "btnResetGoogle"
        Me.btnResetGoogle.Size = New System.Drawing.Size(132, 50)
        Me.btnResetGoogle.TabIndex = 92
        Me.btnResetGoogle.TabStop = False
        '
        'btnResetDHCP
        '
        Me.btnResetDHCP.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnResetDHCP.Image = My.Resources.Resources.reset_dhcp
        Me.btnResetDHCP.Location = New System.Drawing.Point(357, 229)
        Me.btnResetDHCP.Name = "btnResetDHCP"
        Me.btnResetDHCP.Size = New System.Drawing.Size(132, 50)
        Me.btnResetDHCP.TabIndex = 98
        Me.btnResetDHCP.TabStop = False
        '
        'QuaneVoSupportLinks1
        '
        Me.QuaneVoSupportLinks1.BackColor = System.Drawing.Color.Transparent
        Me.QuaneVoSupportLinks1.Location = New System.Drawing.Point(44, 287)
        Me.QuaneVoSupportLinks1.Name = "QuaneVoSupportLinks1"
        Me.QuaneVoSupportLinks1.Size = New System.Drawing.Size(117, 39)
        Me.QuaneVoSupportLinks1.TabIndex = 93
        '
        'frmSettings
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImage = My.Resources.Resources.wizard_bg
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(561, 359)
        Me.Controls.Add(Me.btnResetDHCP)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lstAdapter)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.QuaneVoSupportLinks1)
        Me.Controls.Add(Me.btnResetGoogle)
        Me.Controls.Add(Me.btnSaveAndClose)
        Me.Controls.Add(Me.PictureBox4)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lstLocation)
        Me.Controls.Add(Me.PictureBox7)
        Me.Controls.Add(Me.btnWindowExit)
        Me.Controls.Add(Me.PictureBox1)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "QuaneVo Settings"
        Me.TransparencyKey = System.Drawing.Color.Magenta
        CType(Me.btnWindowExit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnSaveAndClose, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnResetGoogle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnResetDHCP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnWindowExit As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents btnSaveAndClose As System.Windows.Forms.PictureBox
    Friend WithEvents QuaneVoSupportLinks1 As RalleRa.QuaneVoSupportLinks
    Private WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents lstLocation As System.Windows.Forms.ComboBox
    Private WithEvents Label4 As System.Windows.Forms.Label
    Private WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lstAdapter As System.Windows.Forms.ComboBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents btnResetGoogle As System.Windows.Forms.PictureBox
    Friend WithEvents btnResetDHCP As System.Windows.Forms.PictureBox
End Class
