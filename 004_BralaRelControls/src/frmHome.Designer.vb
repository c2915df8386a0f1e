<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHome
    Inherits BralaRel.Controls.DraggableForm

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
        Me.lblLastChecked = New System.Windows.Forms.Label
        Me.bgwFriends = New System.ComponentModel.BackgroundWorker
        Me.bgwAlbums = New System.ComponentModel.BackgroundWorker
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.bgwUploadPhotos = New System.ComponentModel.BackgroundWorker
        Me.bgwEvents = New System.ComponentModel.BackgroundWorker
        Me.bgwPhotos = New System.ComponentModel.BackgroundWorker
        Me.bgwProfile = New System.ComponentModel.BackgroundWorker
        Me.picUser = New System.Windows.Forms.PictureBox
        Me.lblUserName = New System.Windows.Forms.Label
        Me.btnFacebook = New System.Windows.Forms.PictureBox
        Me.btnNotifications = New System.Windows.Forms.PictureBox
        Me.btnFriends = New System.Windows.Forms.PictureBox
        Me.btnPhotos = New System.Windows.Forms.PictureBox
        Me.btnEvents = New System.Windows.Forms.PictureBox
        Me.btnOptions = New System.Windows.Forms.PictureBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnFeed = New System.Windows.Forms.PictureBox
        Me.Panel1 = New BralaRel.Controls.CustomPanel
        Me.btnOk = New System.Windows.Forms.PictureBox
        Me.lblStatus = New System.Windows.Forms.LinkLabel
        Me.Label1 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        CType(Me.picUser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnFacebook, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnNotifications, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnFriends, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnPhotos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnEvents, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnOptions, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnFeed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnOk, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblLastChecked
        '
        Me.lblLastChecked.AutoSize = True
        Me.lblLastChecked.BackColor = System.Drawing.Color.Transparent
        Me.lblLastChecked.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLastChecked.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLastChecked.Location = New System.Drawing.Point(12, 433)
        Me.lblLastChecked.Name = "lblLastChecked"
        Me.lblLastChecked.Size = New System.Drawing.Size(81, 13)
        Me.lblLastChecked.TabIndex = 2
        Me.lblLastChecked.Text = "Last checked at"
        '
        'bgwFriends
        '
        '
        'bgwAlbums
        '
        Me.bgwAlbums.WorkerSupportsCancellation = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Multiselect = True
        Me.OpenFileDialog1.SupportMultiDottedExtensions = True
        Me.OpenFileDialog1.Title = "Select Photos to Upload"
        '
        'bgwUploadPhotos
        '
        Me.bgwUploadPhotos.WorkerSupportsCancellation = True
        '
        'bgwEvents
        '
        Me.bgwEvents.WorkerSupportsCancellation = True
        '
        'bgwPhotos
        '
        Me.bgwPhotos.WorkerSupportsCancellation = True
        '
        'bgwProfile
        '
        Me.bgwProfile.WorkerSupportsCancellation = True
        '
        'picUser
        '
        Me.picUser.BackColor = System.Drawing.Color.Transparent
        Me.picUser.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picUser.Location = New System.Drawing.Point(14, 20)
        Me.picUser.Name = "picUser"
        Me.picUser.Size = New System.Drawing.Size(85, 65)
        Me.picUser.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picUser.TabIndex = 41
        Me.picUser.TabStop = False
        '
        'lblUserName
        '
        Me.lblUserName.AutoSize = True
        Me.lblUserName.BackColor = System.Drawing.Color.Transparent
        Me.lblUserName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblUserName.Location = New System.Drawing.Point(105, 25)
        Me.lblUserName.Name = "lblUserName"
        Me.lblUserName.Size = New System.Drawing.Size(55, 13)
        Me.lblUserName.TabIndex = 42
        Me.lblUserName.Text = "Username"
        '
        'btnFacebook
        '
        Me.btnFacebook.Image = My.Resources.Resources.Facebook
        Me.btnFacebook.Location = New System.Drawing.Point(108, 63)
        Me.btnFacebook.Name = "btnFacebook"
        Me.btnFacebook.Size = New System.Drawing.Size(25, 22)
        Me.btnFacebook.TabIndex = 43
        Me.btnFacebook.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnFacebook, "My Profile")
        '
        'btnNotifications
        '
        Me.btnNotifications.Image = My.Resources.Resources.iNotifications
        Me.btnNotifications.Location = New System.Drawing.Point(133, 63)
        Me.btnNotifications.Name = "btnNotifications"
        Me.btnNotifications.Size = New System.Drawing.Size(24, 22)
        Me.btnNotifications.TabIndex = 44
        Me.btnNotifications.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnNotifications, "Recent Notifications")
        '
        'btnFriends
        '
        Me.btnFriends.Image = My.Resources.Resources.Friends
        Me.btnFriends.Location = New System.Drawing.Point(181, 63)
        Me.btnFriends.Name = "btnFriends"
        Me.btnFriends.Size = New System.Drawing.Size(24, 22)
        Me.btnFriends.TabIndex = 45
        Me.btnFriends.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnFriends, "Friends")
        '
        'btnPhotos
        '
        Me.btnPhotos.Image = My.Resources.Resources.Photos
        Me.btnPhotos.Location = New System.Drawing.Point(205, 63)
        Me.btnPhotos.Name = "btnPhotos"
        Me.btnPhotos.Size = New System.Drawing.Size(24, 22)
        Me.btnPhotos.TabIndex = 46
        Me.btnPhotos.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnPhotos, "Photos")
        '
        'btnEvents
        '
        Me.btnEvents.Image = My.Resources.Resources.Events
        Me.btnEvents.Location = New System.Drawing.Point(229, 63)
        Me.btnEvents.Name = "btnEvents"
        Me.btnEvents.Size = New System.Drawing.Size(24, 22)
        Me.btnEvents.TabIndex = 47
        Me.btnEvents.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnEvents, "Events")
        '
        'btnOptions
        '
        Me.btnOptions.Image = My.Resources.Resources.Options
        Me.btnOptions.Location = New System.Drawing.Point(253, 63)
        Me.btnOptions.Name = "btnOptions"
        Me.btnOptions.Size = New System.Drawing.Size(25, 22)
        Me.btnOptions.TabIndex = 48
        Me.btnOptions.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnOptions, "Options")
        '
        'btnFeed
        '
        Me.btnFeed.Image = My.Resources.Resources.Feed1
        Me.btnFeed.Location = New System.Drawing.Point(157, 63)
        Me.btnFeed.Name = "btnFeed"
        Me.btnFeed.Size = New System.Drawing.Size(24, 22)
        Me.btnFeed.TabIndex = 57
        Me.btnFeed.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnFeed, "Feed")
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Panel1.AutoScroll = True
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.BorderColor = System.Drawing.Color.DarkSlateGray
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Curvature = 3
        Me.Panel1.GradientMode = LinearGradientMode.Horizontal
        Me.Panel1.Location = New System.Drawing.Point(8, 94)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(2)
        Me.Panel1.Size = New System.Drawing.Size(295, 330)
        Me.Panel1.TabIndex = 38
        '
        'btnOk
        '
        Me.btnOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOk.BackColor = System.Drawing.Color.Transparent
        Me.btnOk.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOk.Image = My.Resources.Resources.profile_action_icon_remove
        Me.btnOk.Location = New System.Drawing.Point(287, 3)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(16, 18)
        Me.btnOk.TabIndex = 53
        Me.btnOk.TabStop = False
        '
        'lblStatus
        '
        Me.lblStatus.ActiveLinkColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblStatus.AutoEllipsis = True
        Me.lblStatus.BackColor = System.Drawing.Color.Transparent
        Me.lblStatus.DisabledLinkColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblStatus.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblStatus.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lblStatus.LinkColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblStatus.Location = New System.Drawing.Point(106, 44)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(192, 13)
        Me.lblStatus.TabIndex = 54
        Me.lblStatus.TabStop = True
        Me.lblStatus.Text = "Status"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(26, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(140, 13)
        Me.Label1.TabIndex = 55
        Me.Label1.Text = "BralaRel for Facebook"
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox1.Image = My.Resources.Resources.up
        Me.PictureBox1.Location = New System.Drawing.Point(7, 2)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 18)
        Me.PictureBox1.TabIndex = 56
        Me.PictureBox1.TabStop = False
        '
        'frmHome
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImage = My.Resources.Resources.Form3
        Me.ClientSize = New System.Drawing.Size(310, 453)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnFeed)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.btnOptions)
        Me.Controls.Add(Me.btnEvents)
        Me.Controls.Add(Me.btnPhotos)
        Me.Controls.Add(Me.btnFriends)
        Me.Controls.Add(Me.btnNotifications)
        Me.Controls.Add(Me.btnFacebook)
        Me.Controls.Add(Me.lblUserName)
        Me.Controls.Add(Me.picUser)
        Me.Controls.Add(Me.lblLastChecked)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = My.Resources.Resources.up1
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmHome"
        Me.Text = "BralaRel Home"
        CType(Me.picUser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnFacebook, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnNotifications, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnFriends, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnPhotos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnEvents, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnOptions, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnFeed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnOk, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents bgwFriends As System.ComponentModel.BackgroundWorker
    Friend WithEvents Panel1 As CustomPanel
    Public WithEvents lblLastChecked As System.Windows.Forms.Label
    Friend WithEvents bgwAlbums As System.ComponentModel.BackgroundWorker
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Public WithEvents bgwUploadPhotos As System.ComponentModel.BackgroundWorker
    Friend WithEvents bgwEvents As System.ComponentModel.BackgroundWorker
    Friend WithEvents bgwPhotos As System.ComponentModel.BackgroundWorker
    Friend WithEvents bgwProfile As System.ComponentModel.BackgroundWorker
    Friend WithEvents picUser As System.Windows.Forms.PictureBox
    Friend WithEvents lblUserName As System.Windows.Forms.Label
    Friend WithEvents btnFacebook As System.Windows.Forms.PictureBox
    Friend WithEvents btnNotifications As System.Windows.Forms.PictureBox
    Friend WithEvents btnFriends As System.Windows.Forms.PictureBox
    Friend WithEvents btnPhotos As System.Windows.Forms.PictureBox
    Friend WithEvents btnEvents As System.Windows.Forms.PictureBox
    Friend WithEvents btnOptions As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnOk As System.Windows.Forms.PictureBox
    Friend WithEvents lblStatus As System.Windows.Forms.LinkLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnFeed As System.Windows.Forms.PictureBox
End Class
