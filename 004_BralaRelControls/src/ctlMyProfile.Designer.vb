<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlMyProfile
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
        Me.lbMyName = New System.Windows.Forms.Label
        Me.lnkPhotos = New System.Windows.Forms.LinkLabel
        Me.lnkViewProfile = New System.Windows.Forms.LinkLabel
        Me.lnkEvents = New System.Windows.Forms.LinkLabel
        Me.lblLastUpdated = New System.Windows.Forms.Label
        Me.lblStatus = New System.Windows.Forms.Label
        Me.flpLastUpdated = New System.Windows.Forms.FlowLayoutPanel
        Me.lnkEdit = New System.Windows.Forms.LinkLabel
        Me.picProfile = New System.Windows.Forms.PictureBox
        Me.pnlTwitter = New System.Windows.Forms.Panel
        Me.chkSyncWithFacebook = New System.Windows.Forms.CheckBox
        Me.flpTwitterLastUpdated = New System.Windows.Forms.FlowLayoutPanel
        Me.lblTwitterLastUpdated = New System.Windows.Forms.Label
        Me.lnkTwitterEdit = New System.Windows.Forms.LinkLabel
        Me.lblTwitterStatus = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.flpLastUpdated.SuspendLayout()
        CType(Me.picProfile, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTwitter.SuspendLayout()
        Me.flpTwitterLastUpdated.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbMyName
        '
        Me.lbMyName.AutoSize = True
        Me.lbMyName.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.55!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbMyName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbMyName.Location = New System.Drawing.Point(90, 4)
        Me.lbMyName.Name = "lbMyName"
        Me.lbMyName.Size = New System.Drawing.Size(41, 13)
        Me.lbMyName.TabIndex = 12
        Me.lbMyName.Text = "[Name]"
        '
        'lnkPhotos
        '
        Me.lnkPhotos.AutoSize = True
        Me.lnkPhotos.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.55!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkPhotos.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkPhotos.LinkColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lnkPhotos.Location = New System.Drawing.Point(3, 122)
        Me.lnkPhotos.Name = "lnkPhotos"
        Me.lnkPhotos.Size = New System.Drawing.Size(66, 13)
        Me.lnkPhotos.TabIndex = 16
        Me.lnkPhotos.TabStop = True
        Me.lnkPhotos.Text = "View Photos"
        '
        'lnkViewProfile
        '
        Me.lnkViewProfile.AutoSize = True
        Me.lnkViewProfile.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.55!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkViewProfile.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkViewProfile.LinkColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lnkViewProfile.Location = New System.Drawing.Point(3, 99)
        Me.lnkViewProfile.Name = "lnkViewProfile"
        Me.lnkViewProfile.Size = New System.Drawing.Size(62, 13)
        Me.lnkViewProfile.TabIndex = 15
        Me.lnkViewProfile.TabStop = True
        Me.lnkViewProfile.Text = "View Profile"
        '
        'lnkEvents
        '
        Me.lnkEvents.AutoSize = True
        Me.lnkEvents.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.55!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkEvents.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkEvents.LinkColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lnkEvents.Location = New System.Drawing.Point(3, 146)
        Me.lnkEvents.Name = "lnkEvents"
        Me.lnkEvents.Size = New System.Drawing.Size(66, 13)
        Me.lnkEvents.TabIndex = 17
        Me.lnkEvents.TabStop = True
        Me.lnkEvents.Text = "View Events"
        '
        'lblLastUpdated
        '
        Me.lblLastUpdated.AutoSize = True
        Me.lblLastUpdated.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLastUpdated.ForeColor = System.Drawing.Color.DimGray
        Me.lblLastUpdated.Location = New System.Drawing.Point(3, 0)
        Me.lblLastUpdated.Name = "lblLastUpdated"
        Me.lblLastUpdated.Size = New System.Drawing.Size(66, 12)
        Me.lblLastUpdated.TabIndex = 19
        Me.lblLastUpdated.Text = "[Last Updated]"
        '
        'lblStatus
        '
        Me.lblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.55!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblStatus.Location = New System.Drawing.Point(90, 25)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(205, 42)
        Me.lblStatus.TabIndex = 20
        Me.lblStatus.Text = "[Status]"
        '
        'flpLastUpdated
        '
        Me.flpLastUpdated.Controls.Add(Me.lblLastUpdated)
        Me.flpLastUpdated.Controls.Add(Me.lnkEdit)
        Me.flpLastUpdated.Location = New System.Drawing.Point(93, 70)
        Me.flpLastUpdated.Name = "flpLastUpdated"
        Me.flpLastUpdated.Size = New System.Drawing.Size(200, 36)
        Me.flpLastUpdated.TabIndex = 21
        '
        'lnkEdit
        '
        Me.lnkEdit.AutoSize = True
        Me.lnkEdit.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkEdit.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkEdit.LinkColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lnkEdit.Location = New System.Drawing.Point(75, 0)
        Me.lnkEdit.Name = "lnkEdit"
        Me.lnkEdit.Size = New System.Drawing.Size(26, 12)
        Me.lnkEdit.TabIndex = 20
        Me.lnkEdit.TabStop = True
        Me.lnkEdit.Text = "(edit)"
        '
        'picProfile
        '
        Me.picProfile.Location = New System.Drawing.Point(4, 4)
        Me.picProfile.Name = "picProfile"
        Me.picProfile.Size = New System.Drawing.Size(80, 81)
        Me.picProfile.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picProfile.TabIndex = 0
        Me.picProfile.TabStop = False
        '
        'pnlTwitter
        '
        Me.pnlTwitter.Controls.Add(Me.chkSyncWithFacebook)
        Me.pnlTwitter.Controls.Add(Me.flpTwitterLastUpdated)
        Me.pnlTwitter.Controls.Add(Me.lblTwitterStatus)
        Me.pnlTwitter.Controls.Add(Me.PictureBox1)
        Me.pnlTwitter.Location = New System.Drawing.Point(93, 122)
        Me.pnlTwitter.Name = "pnlTwitter"
        Me.pnlTwitter.Size = New System.Drawing.Size(200, 130)
        Me.pnlTwitter.TabIndex = 26
        '
        'chkSyncWithFacebook
        '
        Me.chkSyncWithFacebook.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSyncWithFacebook.Location = New System.Drawing.Point(123, 1)
        Me.chkSyncWithFacebook.Name = "chkSyncWithFacebook"
        Me.chkSyncWithFacebook.Size = New System.Drawing.Size(76, 33)
        Me.chkSyncWithFacebook.TabIndex = 25
        Me.chkSyncWithFacebook.Text = "Sync with Facebook"
        Me.chkSyncWithFacebook.UseVisualStyleBackColor = True
        '
        'flpTwitterLastUpdated
        '
        Me.flpTwitterLastUpdated.Controls.Add(Me.lblTwitterLastUpdated)
        Me.flpTwitterLastUpdated.Controls.Add(Me.lnkTwitterEdit)
        Me.flpTwitterLastUpdated.Location = New System.Drawing.Point(5, 89)
        Me.flpTwitterLastUpdated.Name = "flpTwitterLastUpdated"
        Me.flpTwitterLastUpdated.Size = New System.Drawing.Size(191, 38)
        Me.flpTwitterLastUpdated.TabIndex = 24
        Me.flpTwitterLastUpdated.Visible = False
        '
        'lblTwitterLastUpdated
        '
        Me.lblTwitterLastUpdated.AutoSize = True
        Me.lblTwitterLastUpdated.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTwitterLastUpdated.ForeColor = System.Drawing.Color.DimGray
        Me.lblTwitterLastUpdated.Location = New System.Drawing.Point(3, 0)
        Me.lblTwitterLastUpdated.Name = "lblTwitterLastUpdated"
        Me.lblTwitterLastUpdated.Size = New System.Drawing.Size(66, 12)
        Me.lblTwitterLastUpdated.TabIndex = 19
        Me.lblTwitterLastUpdated.Text = "[Last Updated]"
        '
        'lnkTwitterEdit
        '
        Me.lnkTwitterEdit.AutoSize = True
        Me.lnkTwitterEdit.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkTwitterEdit.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkTwitterEdit.LinkColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lnkTwitterEdit.Location = New System.Drawing.Point(75, 0)
        Me.lnkTwitterEdit.Name = "lnkTwitterEdit"
        Me.lnkTwitterEdit.Size = New System.Drawing.Size(26, 12)
        Me.lnkTwitterEdit.TabIndex = 20
        Me.lnkTwitterEdit.TabStop = True
        Me.lnkTwitterEdit.Text = "(edit)"
        '
        'lblTwitterStatus
        '
        Me.lblTwitterStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.55!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTwitterStatus.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblTwitterStatus.Location = New System.Drawing.Point(5, 40)
        Me.lblTwitterStatus.Name = "lblTwitterStatus"
        Me.lblTwitterStatus.Size = New System.Drawing.Size(191, 44)
        Me.lblTwitterStatus.TabIndex = 23
        Me.lblTwitterStatus.Text = "[Status]"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.Twitter_logo_sm
        Me.PictureBox1.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(100, 27)
        Me.PictureBox1.TabIndex = 22
        Me.PictureBox1.TabStop = False
        '
        'ctlMyProfile
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.pnlTwitter)
        Me.Controls.Add(Me.flpLastUpdated)
        Me.Controls.Add(Me.lbMyName)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.lnkEvents)
        Me.Controls.Add(Me.lnkPhotos)
        Me.Controls.Add(Me.lnkViewProfile)
        Me.Controls.Add(Me.picProfile)
        Me.Name = "ctlMyProfile"
        Me.Size = New System.Drawing.Size(295, 255)
        Me.flpLastUpdated.ResumeLayout(False)
        Me.flpLastUpdated.PerformLayout()
        CType(Me.picProfile, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTwitter.ResumeLayout(False)
        Me.flpTwitterLastUpdated.ResumeLayout(False)
        Me.flpTwitterLastUpdated.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents picProfile As System.Windows.Forms.PictureBox
    Friend WithEvents lbMyName As System.Windows.Forms.Label
    Friend WithEvents lnkPhotos As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkViewProfile As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkEvents As System.Windows.Forms.LinkLabel
    Friend WithEvents lblLastUpdated As System.Windows.Forms.Label
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents flpLastUpdated As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents lnkEdit As System.Windows.Forms.LinkLabel
    Friend WithEvents pnlTwitter As System.Windows.Forms.Panel
    Friend WithEvents lblTwitterStatus As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents flpTwitterLastUpdated As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents lblTwitterLastUpdated As System.Windows.Forms.Label
    Friend WithEvents lnkTwitterEdit As System.Windows.Forms.LinkLabel
    Friend WithEvents chkSyncWithFacebook As System.Windows.Forms.CheckBox

End Class
