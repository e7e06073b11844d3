<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.btnWindowMin = New System.Windows.Forms.PictureBox()
        Me.btnWindowExit = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.txtUsername = New System.Windows.Forms.TextBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.btnEnable = New System.Windows.Forms.PictureBox()
        Me.btnExit = New System.Windows.Forms.PictureBox()
        Me.btnSupport = New System.Windows.Forms.PictureBox()
        Me.btnSettings = New System.Windows.Forms.PictureBox()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.PictureBox8 = New System.Windows.Forms.PictureBox()
        Me.PictureBox15 = New System.Windows.Forms.PictureBox()
        Me.lblExpiry = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblAccountName = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.PictureBox17 = New System.Windows.Forms.PictureBox()
        Me.PictureBox16 = New System.Windows.Forms.PictureBox()
        Me.pnlAccountDetails = New System.Windows.Forms.Panel()
        Me.PictureBox10 = New System.Windows.Forms.PictureBox()
        Me.picStatus = New System.Windows.Forms.PictureBox()
        Me.lblConnectionDetails1 = New System.Windows.Forms.Label()
        Me.lblConnectionStatus = New System.Windows.Forms.Label()
        Me.picConnectionDetailsHeading = New System.Windows.Forms.PictureBox()
        Me.pnlConnectionDetails = New System.Windows.Forms.Panel()
        Me.lblConnectionDetails3 = New System.Windows.Forms.Label()
        Me.lblServerName = New System.Windows.Forms.Label()
        Me.picLoading = New System.Windows.Forms.PictureBox()
        Me.lblStatus = New System.Windows.Forms.Label()
        CType(Me.btnWindowMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnWindowExit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnEnable, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnExit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnSupport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnSettings, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox16, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlAccountDetails.SuspendLayout()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picConnectionDetailsHeading, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlConnectionDetails.SuspendLayout()
        CType(Me.picLoading, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnWindowMin
        '
        Me.btnWindowMin.BackColor = System.Drawing.Color.FromArgb(CType(CType(28, Byte), Integer), CType(CType(28, Byte), Integer), CType(CType(28, Byte), Integer))
        Me.btnWindowMin.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnWindowMin.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnWindowMin.Image = My.Resources.Resources.minimize
        Me.btnWindowMin.Location = New System.Drawing.Point(367, 2)
        Me.btnWindowMin.Name = "btnWindowMin"
        Me.btnWindowMin.Size = New System.Drawing.Size(16, 17)
        Me.btnWindowMin.TabIndex = 19
        Me.btnWindowMin.TabStop = False
        '
        'btnWindowExit
        '
        Me.btnWindowExit.BackColor = System.Drawing.Color.FromArgb(CType(CType(28, Byte), Integer), CType(CType(28, Byte), Integer), CType(CType(28, Byte), Integer))
        Me.btnWindowExit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnWindowExit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnWindowExit.Image = My.Resources.Resources._exit
        Me.btnWindowExit.Location = New System.Drawing.Point(389, 2)
        Me.btnWindowExit.Name = "btnWindowExit"
        Me.btnWindowExit.Size = New System.Drawing.Size(16, 17)
        Me.btnWindowExit.TabIndex = 18
        Me.btnWindowExit.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.SizeAll
        Me.PictureBox1.Image = My.Resources.Resources.banner1
        Me.PictureBox1.Location = New System.Drawing.Point(4, 2)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(400, 68)
        Me.PictureBox1.TabIndex = 17
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.Title1
        Me.PictureBox2.Location = New System.Drawing.Point(39, 76)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(326, 108)
        Me.PictureBox2.TabIndex = 20
        Me.PictureBox2.TabStop = False
        '
        'txtPassword
        '
        Me.txtPassword.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPassword.Font = New System.Drawing.Font("Trebuchet MS", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPassword.Location = New System.Drawing.Point(108, 234)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(273, 20)
        Me.txtPassword.TabIndex = 48
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = My.Resources.Resources.textbox_bg
        Me.PictureBox4.Location = New System.Drawing.Point(99, 227)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(290, 33)
        Me.PictureBox4.TabIndex = 51
        Me.PictureBox4.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = My.Resources.Resources.login_labels
        Me.PictureBox3.Location = New System.Drawing.Point(17, 195)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(69, 63)
        Me.PictureBox3.TabIndex = 50
        Me.PictureBox3.TabStop = False
        '
        'txtUsername
        '
        Me.txtUsername.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtUsername.Font = New System.Drawing.Font("Trebuchet MS", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUsername.Location = New System.Drawing.Point(108, 195)
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.Size = New System.Drawing.Size(273, 20)
        Me.txtUsername.TabIndex = 47
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = My.Resources.Resources.textbox_bg
        Me.PictureBox5.Location = New System.Drawing.Point(99, 188)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(290, 33)
        Me.PictureBox5.TabIndex = 49
        Me.PictureBox5.TabStop = False
        '
        'btnEnable
        '
        Me.btnEnable.BackgroundImage = My.Resources.Resources.enable
        Me.btnEnable.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnEnable.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnEnable.Location = New System.Drawing.Point(12, 266)
        Me.btnEnable.Name = "btnEnable"
        Me.btnEnable.Size = New System.Drawing.Size(379, 48)
        Me.btnEnable.TabIndex = 52
        Me.btnEnable.TabStop = False
        '
        'btnExit
        '
        Me.btnExit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnExit.Image = My.Resources.Resources.footer_exit
        Me.btnExit.Location = New System.Drawing.Point(323, 460)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(80, 67)
        Me.btnExit.TabIndex = 55
        Me.btnExit.TabStop = False
        '
        'btnSupport
        '
        Me.btnSupport.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSupport.Image = My.Resources.Resources.footer_support1
        Me.btnSupport.Location = New System.Drawing.Point(83, 460)
        Me.btnSupport.Name = "btnSupport"
        Me.btnSupport.Size = New System.Drawing.Size(80, 67)
        Me.btnSupport.TabIndex = 54
        Me.btnSupport.TabStop = False
        '
        'btnSettings
        '
        Me.btnSettings.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSettings.Image = My.Resources.Resources.footer_settings
        Me.btnSettings.Location = New System.Drawing.Point(3, 460)
        Me.btnSettings.Name = "btnSettings"
        Me.btnSettings.Size = New System.Drawing.Size(80, 67)
        Me.btnSettings.TabIndex = 53
        Me.btnSettings.TabStop = False
        '
        'PictureBox7
        '
        Me.PictureBox7.BackgroundImage = My.Resources.Resources.footer_blank
        Me.PictureBox7.Image = My.Resources.Resources.footer_blank
        Me.PictureBox7.Location = New System.Drawing.Point(155, 460)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(90, 67)
        Me.PictureBox7.TabIndex = 54
        Me.PictureBox7.TabStop = False
        '
        'PictureBox8
        '
        Me.PictureBox8.Image = My.Resources.Resources.footer_blank
        Me.PictureBox8.Location = New System.Drawing.Point(243, 460)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(82, 67)
        Me.PictureBox8.TabIndex = 56
        Me.PictureBox8.TabStop = False
        '
        'PictureBox15
        '
        Me.PictureBox15.Image = My.Resources.Resources.account_details1
        Me.PictureBox15.Location = New System.Drawing.Point(3, -1)
        Me.PictureBox15.Name = "PictureBox15"
        Me.PictureBox15.Size = New System.Drawing.Size(119, 19)
        Me.PictureBox15.TabIndex = 95
        Me.PictureBox15.TabStop = False
        '
        'lblExpiry
        '
        Me.lblExpiry.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExpiry.Location = New System.Drawing.Point(128, 17)
        Me.lblExpiry.Name = "lblExpiry"
        Me.lblExpiry.Size = New System.Drawing.Size(232, 24)
        Me.lblExpiry.TabIndex = 96
        Me.lblExpiry.Text = "0 Days"
        Me.lblExpiry.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(46, 17)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(82, 24)
        Me.Label2.TabIndex = 97
        Me.Label2.Text = "Days Left:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAccountName
        '
        Me.lblAccountName.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAccountName.Location = New System.Drawing.Point(128, 37)
        Me.lblAccountName.Name = "lblAccountName"
        Me.lblAccountName.Size = New System.Drawing.Size(232, 24)
        Me.lblAccountName.TabIndex = 98
        Me.lblAccountName.Text = "Account Details"
        Me.lblAccountName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(46, 37)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(82, 24)
        Me.Label4.TabIndex = 99
        Me.Label4.Text = "Account:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox17
        '
        Me.PictureBox17.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox17.Image = My.Resources.Resources.calendar
        Me.PictureBox17.Location = New System.Drawing.Point(8, 21)
        Me.PictureBox17.Name = "PictureBox17"
        Me.PictureBox17.Size = New System.Drawing.Size(26, 18)
        Me.PictureBox17.TabIndex = 100
        Me.PictureBox17.TabStop = False
        '
        'PictureBox16
        '
        Me.PictureBox16.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox16.Image = My.Resources.Resources.user
        Me.PictureBox16.Location = New System.Drawing.Point(8, 42)
        Me.PictureBox16.Name = "PictureBox16"
        Me.PictureBox16.Size = New System.Drawing.Size(26, 18)
        Me.PictureBox16.TabIndex = 101
        Me.PictureBox16.TabStop = False
        '
        'pnlAccountDetails
        '
        Me.pnlAccountDetails.Controls.Add(Me.PictureBox16)
        Me.pnlAccountDetails.Controls.Add(Me.PictureBox17)
        Me.pnlAccountDetails.Controls.Add(Me.Label4)
        Me.pnlAccountDetails.Controls.Add(Me.lblAccountName)
        Me.pnlAccountDetails.Controls.Add(Me.Label2)
        Me.pnlAccountDetails.Controls.Add(Me.lblExpiry)
        Me.pnlAccountDetails.Controls.Add(Me.PictureBox15)
        Me.pnlAccountDetails.Location = New System.Drawing.Point(12, 320)
        Me.pnlAccountDetails.Name = "pnlAccountDetails"
        Me.pnlAccountDetails.Size = New System.Drawing.Size(378, 63)
        Me.pnlAccountDetails.TabIndex = 96
        Me.pnlAccountDetails.Visible = False
        '
        'PictureBox10
        '
        Me.PictureBox10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox10.Image = My.Resources.Resources.external
        Me.PictureBox10.Location = New System.Drawing.Point(8, 43)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(26, 18)
        Me.PictureBox10.TabIndex = 90
        Me.PictureBox10.TabStop = False
        '
        'picStatus
        '
        Me.picStatus.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picStatus.Image = My.Resources.Resources.vpnsec_notconnected
        Me.picStatus.Location = New System.Drawing.Point(8, 22)
        Me.picStatus.Name = "picStatus"
        Me.picStatus.Size = New System.Drawing.Size(26, 18)
        Me.picStatus.TabIndex = 88
        Me.picStatus.TabStop = False
        '
        'lblConnectionDetails1
        '
        Me.lblConnectionDetails1.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConnectionDetails1.Location = New System.Drawing.Point(46, 19)
        Me.lblConnectionDetails1.Name = "lblConnectionDetails1"
        Me.lblConnectionDetails1.Size = New System.Drawing.Size(82, 24)
        Me.lblConnectionDetails1.TabIndex = 82
        Me.lblConnectionDetails1.Text = "Status:"
        Me.lblConnectionDetails1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblConnectionStatus
        '
        Me.lblConnectionStatus.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConnectionStatus.Location = New System.Drawing.Point(128, 19)
        Me.lblConnectionStatus.Name = "lblConnectionStatus"
        Me.lblConnectionStatus.Size = New System.Drawing.Size(232, 24)
        Me.lblConnectionStatus.TabIndex = 78
        Me.lblConnectionStatus.Text = "Not Connected"
        Me.lblConnectionStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'picConnectionDetailsHeading
        '
        Me.picConnectionDetailsHeading.Image = My.Resources.Resources.connection_details
        Me.picConnectionDetailsHeading.Location = New System.Drawing.Point(3, 1)
        Me.picConnectionDetailsHeading.Name = "picConnectionDetailsHeading"
        Me.picConnectionDetailsHeading.Size = New System.Drawing.Size(119, 19)
        Me.picConnectionDetailsHeading.TabIndex = 77
        Me.picConnectionDetailsHeading.TabStop = False
        '
        'pnlConnectionDetails
        '
        Me.pnlConnectionDetails.Controls.Add(Me.PictureBox10)
        Me.pnlConnectionDetails.Controls.Add(Me.picStatus)
        Me.pnlConnectionDetails.Controls.Add(Me.lblConnectionDetails1)
        Me.pnlConnectionDetails.Controls.Add(Me.lblConnectionDetails3)
        Me.pnlConnectionDetails.Controls.Add(Me.lblConnectionStatus)
        Me.pnlConnectionDetails.Controls.Add(Me.lblServerName)
        Me.pnlConnectionDetails.Controls.Add(Me.picConnectionDetailsHeading)
        Me.pnlConnectionDetails.Location = New System.Drawing.Point(12, 389)
        Me.pnlConnectionDetails.Name = "pnlConnectionDetails"
        Me.pnlConnectionDetails.Size = New System.Drawing.Size(379, 65)
        Me.pnlConnectionDetails.TabIndex = 97
        Me.pnlConnectionDetails.Visible = False
        '
        'lblConnectionDetails3
        '
        Me.lblConnectionDetails3.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConnectionDetails3.Location = New System.Drawing.Point(46, 40)
        Me.lblConnectionDetails3.Name = "lblConnectionDetails3"
        Me.lblConnectionDetails3.Size = New System.Drawing.Size(82, 24)
        Me.lblConnectionDetails3.TabIndex = 84
        Me.lblConnectionDetails3.Text = "Server:"
        Me.lblConnectionDetails3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblServerName
        '
        Me.lblServerName.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblServerName.Location = New System.Drawing.Point(128, 40)
        Me.lblServerName.Name = "lblServerName"
        Me.lblServerName.Size = New System.Drawing.Size(232, 24)
        Me.lblServerName.TabIndex = 80
        Me.lblServerName.Text = "Not Connected"
        Me.lblServerName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'picLoading
        '
        Me.picLoading.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picLoading.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picLoading.Image = My.Resources.Resources._5_0
        Me.picLoading.Location = New System.Drawing.Point(186, 273)
        Me.picLoading.Name = "picLoading"
        Me.picLoading.Size = New System.Drawing.Size(37, 37)
        Me.picLoading.TabIndex = 98
        Me.picLoading.TabStop = False
        Me.picLoading.Visible = False
        '
        'lblStatus
        '
        Me.lblStatus.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.Location = New System.Drawing.Point(29, 312)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(351, 34)
        Me.lblStatus.TabIndex = 102
        Me.lblStatus.Text = "Authenticating"
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblStatus.Visible = False
        '
        'frmMain
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImage = My.Resources.Resources.form_bg
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(406, 528)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.picLoading)
        Me.Controls.Add(Me.pnlConnectionDetails)
        Me.Controls.Add(Me.pnlAccountDetails)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnSupport)
        Me.Controls.Add(Me.btnSettings)
        Me.Controls.Add(Me.btnEnable)
        Me.Controls.Add(Me.txtPassword)
        Me.Controls.Add(Me.PictureBox4)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.txtUsername)
        Me.Controls.Add(Me.PictureBox5)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.btnWindowMin)
        Me.Controls.Add(Me.btnWindowExit)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.PictureBox8)
        Me.Controls.Add(Me.PictureBox7)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximumSize = New System.Drawing.Size(406, 584)
        Me.MinimumSize = New System.Drawing.Size(406, 484)
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Skyline Smarter DNS"
        CType(Me.btnWindowMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnWindowExit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnEnable, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnExit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnSupport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnSettings, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox16, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlAccountDetails.ResumeLayout(False)
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picConnectionDetailsHeading, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlConnectionDetails.ResumeLayout(False)
        CType(Me.picLoading, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnWindowMin As System.Windows.Forms.PictureBox
    Friend WithEvents btnWindowExit As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents txtUsername As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents btnEnable As System.Windows.Forms.PictureBox
    Friend WithEvents btnExit As System.Windows.Forms.PictureBox
    Friend WithEvents btnSupport As System.Windows.Forms.PictureBox
    Friend WithEvents btnSettings As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox15 As System.Windows.Forms.PictureBox
    Private WithEvents lblExpiry As System.Windows.Forms.Label
    Private WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents lblAccountName As System.Windows.Forms.Label
    Private WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents PictureBox17 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox16 As System.Windows.Forms.PictureBox
    Friend WithEvents pnlAccountDetails As System.Windows.Forms.Panel
    Friend WithEvents PictureBox10 As System.Windows.Forms.PictureBox
    Friend WithEvents picStatus As System.Windows.Forms.PictureBox
    Private WithEvents lblConnectionDetails1 As System.Windows.Forms.Label
    Private WithEvents lblConnectionStatus As System.Windows.Forms.Label
    Friend WithEvents picConnectionDetailsHeading As System.Windows.Forms.PictureBox
    Friend WithEvents pnlConnectionDetails As System.Windows.Forms.Panel
    Private WithEvents lblConnectionDetails3 As System.Windows.Forms.Label
    Private WithEvents lblServerName As System.Windows.Forms.Label
    Friend WithEvents picLoading As System.Windows.Forms.PictureBox
    Private WithEvents lblStatus As System.Windows.Forms.Label

End Class
