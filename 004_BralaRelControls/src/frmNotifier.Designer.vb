<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNotifier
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
        Me.components = New System.ComponentModel.Container
        Me.lblMessage = New System.Windows.Forms.Label
        Me.picPicture = New System.Windows.Forms.PictureBox
        Me.lnkLink = New System.Windows.Forms.LinkLabel
        Me.picClose = New System.Windows.Forms.PictureBox
        Me.tmrAnimate = New System.Windows.Forms.Timer(Me.components)
        Me.Label1 = New System.Windows.Forms.Label
        Me.picBack = New System.Windows.Forms.PictureBox
        Me.picNext = New System.Windows.Forms.PictureBox
        Me.lblNotificationCount = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        CType(Me.picPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picClose, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBack, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picNext, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblMessage
        '
        Me.lblMessage.BackColor = System.Drawing.Color.Transparent
        Me.lblMessage.Location = New System.Drawing.Point(72, 28)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(115, 45)
        Me.lblMessage.TabIndex = 2
        Me.lblMessage.Text = "[Message]"
        '
        'picPicture
        '
        Me.picPicture.BackColor = System.Drawing.Color.Transparent
        Me.picPicture.Location = New System.Drawing.Point(6, 30)
        Me.picPicture.Name = "picPicture"
        Me.picPicture.Size = New System.Drawing.Size(60, 78)
        Me.picPicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picPicture.TabIndex = 1
        Me.picPicture.TabStop = False
        '
        'lnkLink
        '
        Me.lnkLink.AutoSize = True
        Me.lnkLink.BackColor = System.Drawing.Color.Transparent
        Me.lnkLink.Location = New System.Drawing.Point(72, 73)
        Me.lnkLink.Name = "lnkLink"
        Me.lnkLink.Size = New System.Drawing.Size(39, 13)
        Me.lnkLink.TabIndex = 3
        Me.lnkLink.TabStop = True
        Me.lnkLink.Text = "[Label]"
        Me.lnkLink.Visible = False
        '
        'picClose
        '
        Me.picClose.BackColor = System.Drawing.Color.Transparent
        Me.picClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picClose.Image = Global.BralaRel.Controls.My.Resources.Resources.profile_action_icon_remove
        Me.picClose.Location = New System.Drawing.Point(184, 5)
        Me.picClose.Name = "picClose"
        Me.picClose.Size = New System.Drawing.Size(18, 18)
        Me.picClose.TabIndex = 4
        Me.picClose.TabStop = False
        '
        'tmrAnimate
        '
        Me.tmrAnimate.Interval = 10
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(20, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(149, 15)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "BralaRel Notification!"
        '
        'picBack
        '
        Me.picBack.BackColor = System.Drawing.Color.Transparent
        Me.picBack.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picBack.Image = Global.BralaRel.Controls.My.Resources.Resources.Back
        Me.picBack.Location = New System.Drawing.Point(163, 89)
        Me.picBack.Name = "picBack"
        Me.picBack.Size = New System.Drawing.Size(18, 18)
        Me.picBack.TabIndex = 6
        Me.picBack.TabStop = False
        '
        'picNext
        '
        Me.picNext.BackColor = System.Drawing.Color.Transparent
        Me.picNext.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picNext.Image = Global.BralaRel.Controls.My.Resources.Resources._Next
        Me.picNext.Location = New System.Drawing.Point(180, 89)
        Me.picNext.Name = "picNext"
        Me.picNext.Size = New System.Drawing.Size(18, 18)
        Me.picNext.TabIndex = 7
        Me.picNext.TabStop = False
        '
        'lblNotificationCount
        '
        Me.lblNotificationCount.AutoSize = True
        Me.lblNotificationCount.BackColor = System.Drawing.Color.Transparent
        Me.lblNotificationCount.Location = New System.Drawing.Point(72, 89)
        Me.lblNotificationCount.Name = "lblNotificationCount"
        Me.lblNotificationCount.Size = New System.Drawing.Size(56, 13)
        Me.lblNotificationCount.TabIndex = 8
        Me.lblNotificationCount.Text = "[Message]"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = Global.BralaRel.Controls.My.Resources.Resources.up
        Me.PictureBox1.Location = New System.Drawing.Point(2, 4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(20, 18)
        Me.PictureBox1.TabIndex = 9
        Me.PictureBox1.TabStop = False
        '
        'frmNotifier
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImage = Global.BralaRel.Controls.My.Resources.Resources.MSN
        Me.ClientSize = New System.Drawing.Size(199, 114)
        Me.ControlBox = False
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.lblNotificationCount)
        Me.Controls.Add(Me.picNext)
        Me.Controls.Add(Me.picBack)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.picClose)
        Me.Controls.Add(Me.lnkLink)
        Me.Controls.Add(Me.picPicture)
        Me.Controls.Add(Me.lblMessage)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNotifier"
        CType(Me.picPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picClose, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBack, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picNext, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents picPicture As System.Windows.Forms.PictureBox
    Friend WithEvents lnkLink As System.Windows.Forms.LinkLabel
    Friend WithEvents picClose As System.Windows.Forms.PictureBox
    Friend WithEvents tmrAnimate As System.Windows.Forms.Timer
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents picBack As System.Windows.Forms.PictureBox
    Friend WithEvents picNext As System.Windows.Forms.PictureBox
    Friend WithEvents lblNotificationCount As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
End Class
