<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ElneVoProgressBar
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.progBG = New System.Windows.Forms.PictureBox()
        Me.progIncrement = New System.Windows.Forms.PictureBox()
        CType(Me.progBG, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.progIncrement, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'progBG
        '
        Me.progBG.Image = Global.RalleRa.My.Resources.Resources.bg
        Me.progBG.Location = New System.Drawing.Point(0, 0)
        Me.progBG.Name = "progBG"
        Me.progBG.Size = New System.Drawing.Size(304, 37)
        Me.progBG.TabIndex = 1
        Me.progBG.TabStop = False
        '
        'progIncrement
        '
        Me.progIncrement.BackgroundImage = Global.RalleRa.My.Resources.Resources.progress
        Me.progIncrement.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.progIncrement.Image = Global.RalleRa.My.Resources.Resources.progress
        Me.progIncrement.Location = New System.Drawing.Point(2, 2)
        Me.progIncrement.Name = "progIncrement"
        Me.progIncrement.Size = New System.Drawing.Size(120, 33)
        Me.progIncrement.TabIndex = 2
        Me.progIncrement.TabStop = False
        '
        'ElneVoProgressBar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.progIncrement)
        Me.Controls.Add(Me.progBG)
        Me.MaximumSize = New System.Drawing.Size(304, 37)
        Me.MinimumSize = New System.Drawing.Size(304, 37)
        Me.Name = "ElneVoProgressBar"
        Me.Size = New System.Drawing.Size(304, 37)
        CType(Me.progBG, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.progIncrement, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents progBG As System.Windows.Forms.PictureBox
    Friend WithEvents progIncrement As System.Windows.Forms.PictureBox

End Class
