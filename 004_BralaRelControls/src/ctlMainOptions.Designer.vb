<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlMainOptions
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
        Me.components = New System.ComponentModel.Container()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.txtRssFeed = New System.Windows.Forms.TextBox()
        Me.chkUnreadShares = New System.Windows.Forms.CheckBox()
        Me.chkUnreadPokes = New System.Windows.Forms.CheckBox()
        Me.txtMinutes = New System.Windows.Forms.TextBox()
        Me.chkGroupInvites = New System.Windows.Forms.CheckBox()
        Me.chkWallPosts = New System.Windows.Forms.CheckBox()
        Me.chkUnreadMail = New System.Windows.Forms.CheckBox()
        Me.chkFriendInvites = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chkEventInvites = New System.Windows.Forms.CheckBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.grpTwitter = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtTwitterUsername = New System.Windows.Forms.TextBox()
        Me.txtTwitterPassword = New System.Windows.Forms.TextBox()
        Me.chkSyncTwitterStatusWithFacebook = New System.Windows.Forms.CheckBox()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.chkDisableSounds = New System.Windows.Forms.CheckBox()
        Me.chkPlayDefaultSound = New System.Windows.Forms.CheckBox()
        Me.btnOpenAudioFile = New System.Windows.Forms.Button()
        Me.txtSoundPath = New System.Windows.Forms.TextBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.chkAutoStart = New System.Windows.Forms.CheckBox()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.chkShowSummaryOnStartup = New System.Windows.Forms.CheckBox()
        Me.Panel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpTwitter.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.TabControl1)
        Me.Panel1.Controls.Add(Me.lblVersion)
        Me.Panel1.Controls.Add(Me.btnOk)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(295, 304)
        Me.Panel1.TabIndex = 41
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(7, 7)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(280, 260)
        Me.TabControl1.TabIndex = 40
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.picIcon)
        Me.TabPage1.Controls.Add(Me.txtRssFeed)
        Me.TabPage1.Controls.Add(Me.chkUnreadShares)
        Me.TabPage1.Controls.Add(Me.chkUnreadPokes)
        Me.TabPage1.Controls.Add(Me.txtMinutes)
        Me.TabPage1.Controls.Add(Me.chkGroupInvites)
        Me.TabPage1.Controls.Add(Me.chkWallPosts)
        Me.TabPage1.Controls.Add(Me.chkUnreadMail)
        Me.TabPage1.Controls.Add(Me.chkFriendInvites)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.chkEventInvites)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(272, 234)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Notifications"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 176)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(232, 13)
        Me.Label7.TabIndex = 20
        Me.Label7.Text = "Copy and Paste your Facebook RSS Feed here"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(128, 134)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(43, 13)
        Me.Label6.TabIndex = 19
        Me.Label6.Text = "minutes"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 13)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "Check for:"
        '
        'picIcon
        '
        Me.picIcon.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picIcon.Image = My.Resources.Resources.feed
        Me.picIcon.Location = New System.Drawing.Point(242, 198)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(17, 14)
        Me.picIcon.TabIndex = 17
        Me.picIcon.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picIcon, "Subscription Help")
        '
        'txtRssFeed
        '
        Me.txtRssFeed.BackColor = System.Drawing.SystemColors.Info
        Me.txtRssFeed.Location = New System.Drawing.Point(14, 195)
        Me.txtRssFeed.Name = "txtRssFeed"
        Me.txtRssFeed.Size = New System.Drawing.Size(216, 20)
        Me.txtRssFeed.TabIndex = 16
        '
        'chkUnreadShares
        '
        Me.chkUnreadShares.AutoSize = True
        Me.chkUnreadShares.Checked = True
        Me.chkUnreadShares.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUnreadShares.Location = New System.Drawing.Point(132, 76)
        Me.chkUnreadShares.Name = "chkUnreadShares"
        Me.chkUnreadShares.Size = New System.Drawing.Size(97, 17)
        Me.chkUnreadShares.TabIndex = 4
        Me.chkUnreadShares.Text = "Unread Shares"
        Me.chkUnreadShares.UseVisualStyleBackColor = True
        '
        'chkUnreadPokes
        '
        Me.chkUnreadPokes.AutoSize = True
        Me.chkUnreadPokes.Checked = True
        Me.chkUnreadPokes.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUnreadPokes.Location = New System.Drawing.Point(132, 53)
        Me.chkUnreadPokes.Name = "chkUnreadPokes"
        Me.chkUnreadPokes.Size = New System.Drawing.Size(94, 17)
        Me.chkUnreadPokes.TabIndex = 5
        Me.chkUnreadPokes.Text = "Unread Pokes"
        Me.chkUnreadPokes.UseVisualStyleBackColor = True
        '
        'txtMinutes
        '
        Me.txtMinutes.Location = New System.Drawing.Point(80, 130)
        Me.txtMinutes.Name = "txtMinutes"
        Me.txtMinutes.Size = New System.Drawing.Size(42, 20)
        Me.txtMinutes.TabIndex = 14
        '
        'chkGroupInvites
        '
        Me.chkGroupInvites.AutoSize = True
        Me.chkGroupInvites.Checked = True
        Me.chkGroupInvites.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkGroupInvites.Location = New System.Drawing.Point(15, 76)
        Me.chkGroupInvites.Name = "chkGroupInvites"
        Me.chkGroupInvites.Size = New System.Drawing.Size(89, 17)
        Me.chkGroupInvites.TabIndex = 3
        Me.chkGroupInvites.Text = "Group Invites"
        Me.chkGroupInvites.UseVisualStyleBackColor = True
        '
        'chkWallPosts
        '
        Me.chkWallPosts.AutoSize = True
        Me.chkWallPosts.Checked = True
        Me.chkWallPosts.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkWallPosts.Location = New System.Drawing.Point(14, 99)
        Me.chkWallPosts.Name = "chkWallPosts"
        Me.chkWallPosts.Size = New System.Drawing.Size(76, 17)
        Me.chkWallPosts.TabIndex = 13
        Me.chkWallPosts.Text = "Wall Posts"
        Me.chkWallPosts.UseVisualStyleBackColor = True
        '
        'chkUnreadMail
        '
        Me.chkUnreadMail.AutoSize = True
        Me.chkUnreadMail.Checked = True
        Me.chkUnreadMail.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUnreadMail.Location = New System.Drawing.Point(132, 30)
        Me.chkUnreadMail.Name = "chkUnreadMail"
        Me.chkUnreadMail.Size = New System.Drawing.Size(83, 17)
        Me.chkUnreadMail.TabIndex = 6
        Me.chkUnreadMail.Text = "Unread Mail"
        Me.chkUnreadMail.UseVisualStyleBackColor = True
        '
        'chkFriendInvites
        '
        Me.chkFriendInvites.AutoSize = True
        Me.chkFriendInvites.Checked = True
        Me.chkFriendInvites.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFriendInvites.Location = New System.Drawing.Point(15, 30)
        Me.chkFriendInvites.Name = "chkFriendInvites"
        Me.chkFriendInvites.Size = New System.Drawing.Size(89, 17)
        Me.chkFriendInvites.TabIndex = 2
        Me.chkFriendInvites.Text = "Friend Invites"
        Me.chkFriendInvites.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(11, 134)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 13)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Frequency"
        '
        'chkEventInvites
        '
        Me.chkEventInvites.AutoSize = True
        Me.chkEventInvites.Checked = True
        Me.chkEventInvites.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkEventInvites.Location = New System.Drawing.Point(15, 53)
        Me.chkEventInvites.Name = "chkEventInvites"
        Me.chkEventInvites.Size = New System.Drawing.Size(88, 17)
        Me.chkEventInvites.TabIndex = 1
        Me.chkEventInvites.Text = "Event Invites"
        Me.chkEventInvites.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.PictureBox1)
        Me.TabPage3.Controls.Add(Me.grpTwitter)
        Me.TabPage3.Controls.Add(Me.chkSyncTwitterStatusWithFacebook)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(272, 234)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Twitter"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.Twitter_logo_sm
        Me.PictureBox1.Location = New System.Drawing.Point(31, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(100, 27)
        Me.PictureBox1.TabIndex = 21
        Me.PictureBox1.TabStop = False
        '
        'grpTwitter
        '
        Me.grpTwitter.Controls.Add(Me.Label3)
        Me.grpTwitter.Controls.Add(Me.Label4)
        Me.grpTwitter.Controls.Add(Me.txtTwitterUsername)
        Me.grpTwitter.Controls.Add(Me.txtTwitterPassword)
        Me.grpTwitter.Enabled = False
        Me.grpTwitter.Location = New System.Drawing.Point(12, 86)
        Me.grpTwitter.Name = "grpTwitter"
        Me.grpTwitter.Size = New System.Drawing.Size(248, 88)
        Me.grpTwitter.TabIndex = 19
        Me.grpTwitter.TabStop = False
        Me.grpTwitter.Text = "Twitter Info"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(16, 28)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(55, 13)
        Me.Label3.TabIndex = 17
        Me.Label3.Text = "Username"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(16, 51)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 13)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "Password"
        '
        'txtTwitterUsername
        '
        Me.txtTwitterUsername.Location = New System.Drawing.Point(103, 25)
        Me.txtTwitterUsername.Name = "txtTwitterUsername"
        Me.txtTwitterUsername.Size = New System.Drawing.Size(133, 20)
        Me.txtTwitterUsername.TabIndex = 15
        '
        'txtTwitterPassword
        '
        Me.txtTwitterPassword.Location = New System.Drawing.Point(103, 51)
        Me.txtTwitterPassword.Name = "txtTwitterPassword"
        Me.txtTwitterPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtTwitterPassword.Size = New System.Drawing.Size(133, 20)
        Me.txtTwitterPassword.TabIndex = 16
        '
        'chkSyncTwitterStatusWithFacebook
        '
        Me.chkSyncTwitterStatusWithFacebook.AutoSize = True
        Me.chkSyncTwitterStatusWithFacebook.Location = New System.Drawing.Point(31, 52)
        Me.chkSyncTwitterStatusWithFacebook.Name = "chkSyncTwitterStatusWithFacebook"
        Me.chkSyncTwitterStatusWithFacebook.Size = New System.Drawing.Size(194, 17)
        Me.chkSyncTwitterStatusWithFacebook.TabIndex = 20
        Me.chkSyncTwitterStatusWithFacebook.Text = "Sync Twitter Status With Facebook"
        Me.chkSyncTwitterStatusWithFacebook.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.chkDisableSounds)
        Me.TabPage4.Controls.Add(Me.chkPlayDefaultSound)
        Me.TabPage4.Controls.Add(Me.btnOpenAudioFile)
        Me.TabPage4.Controls.Add(Me.txtSoundPath)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(272, 234)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Sounds"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'chkDisableSounds
        '
        Me.chkDisableSounds.AutoSize = True
        Me.chkDisableSounds.Location = New System.Drawing.Point(14, 63)
        Me.chkDisableSounds.Name = "chkDisableSounds"
        Me.chkDisableSounds.Size = New System.Drawing.Size(100, 17)
        Me.chkDisableSounds.TabIndex = 6
        Me.chkDisableSounds.Text = "Disable Sounds"
        Me.chkDisableSounds.UseVisualStyleBackColor = True
        '
        'chkPlayDefaultSound
        '
        Me.chkPlayDefaultSound.AutoSize = True
        Me.chkPlayDefaultSound.Checked = True
        Me.chkPlayDefaultSound.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPlayDefaultSound.Location = New System.Drawing.Point(14, 14)
        Me.chkPlayDefaultSound.Name = "chkPlayDefaultSound"
        Me.chkPlayDefaultSound.Size = New System.Drawing.Size(117, 17)
        Me.chkPlayDefaultSound.TabIndex = 5
        Me.chkPlayDefaultSound.Text = "Play Default Sound"
        Me.chkPlayDefaultSound.UseVisualStyleBackColor = True
        '
        'btnOpenAudioFile
        '
        Me.btnOpenAudioFile.Enabled = False
        Me.btnOpenAudioFile.Location = New System.Drawing.Point(231, 35)
        Me.btnOpenAudioFile.Name = "btnOpenAudioFile"
        Me.btnOpenAudioFile.Size = New System.Drawing.Size(27, 23)
        Me.btnOpenAudioFile.TabIndex = 4
        Me.btnOpenAudioFile.Text = "..."
        Me.btnOpenAudioFile.UseVisualStyleBackColor = True
        '
        'txtSoundPath
        '
        Me.txtSoundPath.Enabled = False
        Me.txtSoundPath.Location = New System.Drawing.Point(14, 37)
        Me.txtSoundPath.Name = "txtSoundPath"
        Me.txtSoundPath.ReadOnly = True
        Me.txtSoundPath.Size = New System.Drawing.Size(211, 20)
        Me.txtSoundPath.TabIndex = 3
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.chkShowSummaryOnStartup)
        Me.TabPage2.Controls.Add(Me.chkAutoStart)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(272, 234)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Other Options"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'chkAutoStart
        '
        Me.chkAutoStart.AutoSize = True
        Me.chkAutoStart.Checked = True
        Me.chkAutoStart.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAutoStart.Location = New System.Drawing.Point(16, 19)
        Me.chkAutoStart.Name = "chkAutoStart"
        Me.chkAutoStart.Size = New System.Drawing.Size(173, 17)
        Me.chkAutoStart.TabIndex = 3
        Me.chkAutoStart.Text = "Auto Start BralaRel on Startup"
        Me.chkAutoStart.UseVisualStyleBackColor = True
        '
        'lblVersion
        '
        Me.lblVersion.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblVersion.AutoSize = True
        Me.lblVersion.Location = New System.Drawing.Point(10, 278)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(48, 13)
        Me.lblVersion.TabIndex = 39
        Me.lblVersion.Text = "[Version]"
        '
        'btnOk
        '
        Me.btnOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOk.BackColor = System.Drawing.SystemColors.Control
        Me.btnOk.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnOk.Location = New System.Drawing.Point(205, 273)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(75, 23)
        Me.btnOk.TabIndex = 38
        Me.btnOk.Text = "Save"
        Me.btnOk.UseVisualStyleBackColor = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "WAV Files|*.wav;"
        Me.OpenFileDialog1.SupportMultiDottedExtensions = True
        Me.OpenFileDialog1.Title = "BralaRel Notification Sound"
        '
        'chkShowSummaryOnStartup
        '
        Me.chkShowSummaryOnStartup.AutoSize = True
        Me.chkShowSummaryOnStartup.Checked = True
        Me.chkShowSummaryOnStartup.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkShowSummaryOnStartup.Location = New System.Drawing.Point(16, 52)
        Me.chkShowSummaryOnStartup.Name = "chkShowSummaryOnStartup"
        Me.chkShowSummaryOnStartup.Size = New System.Drawing.Size(207, 17)
        Me.chkShowSummaryOnStartup.TabIndex = 4
        Me.chkShowSummaryOnStartup.Text = "Show Notification Summary on Startup"
        Me.chkShowSummaryOnStartup.UseVisualStyleBackColor = True
        '
        'ctlMainOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.Panel1)
        Me.Name = "ctlMainOptions"
        Me.Size = New System.Drawing.Size(295, 304)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpTwitter.ResumeLayout(False)
        Me.grpTwitter.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents chkWallPosts As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chkEventInvites As System.Windows.Forms.CheckBox
    Friend WithEvents chkFriendInvites As System.Windows.Forms.CheckBox
    Friend WithEvents chkUnreadMail As System.Windows.Forms.CheckBox
    Friend WithEvents chkGroupInvites As System.Windows.Forms.CheckBox
    Friend WithEvents chkUnreadPokes As System.Windows.Forms.CheckBox
    Friend WithEvents chkUnreadShares As System.Windows.Forms.CheckBox
    Friend WithEvents txtMinutes As System.Windows.Forms.TextBox
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents chkAutoStart As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents grpTwitter As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtTwitterUsername As System.Windows.Forms.TextBox
    Friend WithEvents txtTwitterPassword As System.Windows.Forms.TextBox
    Friend WithEvents chkSyncTwitterStatusWithFacebook As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents chkPlayDefaultSound As System.Windows.Forms.CheckBox
    Friend WithEvents btnOpenAudioFile As System.Windows.Forms.Button
    Friend WithEvents txtSoundPath As System.Windows.Forms.TextBox
    Friend WithEvents chkDisableSounds As System.Windows.Forms.CheckBox
    Friend WithEvents txtRssFeed As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents picIcon As System.Windows.Forms.PictureBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents chkShowSummaryOnStartup As System.Windows.Forms.CheckBox

End Class
