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
        Me.components = New System.ComponentModel.Container
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.cmnuMain = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuUnreadPokes = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuUnreadMessages = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuUnreadShares = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuGroupInvites = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFriendInvites = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEventInvites = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuWallPosts = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuCheckAll = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuRecentNotifications = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuMyFacebook = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuProfile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuMyRssFeed = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuMyFriends = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuMyEvents = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuMyAlbums = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuUploadPhotos = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuUpdateStatus = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuUpdate = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuOptions = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLogout = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuQuit = New System.Windows.Forms.ToolStripMenuItem
        Me.tmrNotify = New System.Windows.Forms.Timer(Me.components)
        Me.bgwNotifications = New System.ComponentModel.BackgroundWorker
        Me.bgwLogin = New System.ComponentModel.BackgroundWorker
        Me.cmnuMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.ContextMenuStrip = Me.cmnuMain
        Me.NotifyIcon1.Text = "BralaRel"
        Me.NotifyIcon1.Visible = True
        '
        'cmnuMain
        '
        Me.cmnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuUnreadPokes, Me.mnuUnreadMessages, Me.mnuUnreadShares, Me.mnuGroupInvites, Me.mnuFriendInvites, Me.mnuEventInvites, Me.mnuWallPosts, Me.ToolStripSeparator1, Me.mnuCheckAll, Me.mnuRecentNotifications, Me.ToolStripSeparator2, Me.mnuMyFacebook, Me.mnuProfile, Me.mnuMyRssFeed, Me.mnuMyFriends, Me.mnuMyEvents, Me.mnuMyAlbums, Me.mnuUploadPhotos, Me.mnuUpdateStatus, Me.ToolStripSeparator3, Me.mnuUpdate, Me.mnuOptions, Me.mnuLogout, Me.mnuQuit})
        Me.cmnuMain.Name = "ContextMenuStrip1"
        Me.cmnuMain.Size = New System.Drawing.Size(194, 484)
        '
        'mnuUnreadPokes
        '
        Me.mnuUnreadPokes.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuUnreadPokes.Image = My.Resources.Resources.poke
        Me.mnuUnreadPokes.Name = "mnuUnreadPokes"
        Me.mnuUnreadPokes.Size = New System.Drawing.Size(193, 22)
        Me.mnuUnreadPokes.Text = "Unread Pokes (0)"
        '
        'mnuUnreadMessages
        '
        Me.mnuUnreadMessages.Image = My.Resources.Resources.message
        Me.mnuUnreadMessages.Name = "mnuUnreadMessages"
        Me.mnuUnreadMessages.Size = New System.Drawing.Size(193, 22)
        Me.mnuUnreadMessages.Text = "Unread Messages (0)"
        '
        'mnuUnreadShares
        '
        Me.mnuUnreadShares.Image = My.Resources.Resources.share_new_item
        Me.mnuUnreadShares.Name = "mnuUnreadShares"
        Me.mnuUnreadShares.Size = New System.Drawing.Size(193, 22)
        Me.mnuUnreadShares.Text = "Unread Shares (0)"
        '
        'mnuGroupInvites
        '
        Me.mnuGroupInvites.Image = My.Resources.Resources.group
        Me.mnuGroupInvites.Name = "mnuGroupInvites"
        Me.mnuGroupInvites.Size = New System.Drawing.Size(193, 22)
        Me.mnuGroupInvites.Text = "Group Invites (0)"
        '
        'mnuFriendInvites
        '
        Me.mnuFriendInvites.Image = My.Resources.Resources._friend
        Me.mnuFriendInvites.Name = "mnuFriendInvites"
        Me.mnuFriendInvites.Size = New System.Drawing.Size(193, 22)
        Me.mnuFriendInvites.Text = "Friend Invites (0)"
        '
        'mnuEventInvites
        '
        Me.mnuEventInvites.Image = My.Resources.Resources._event
        Me.mnuEventInvites.Name = "mnuEventInvites"
        Me.mnuEventInvites.Size = New System.Drawing.Size(193, 22)
        Me.mnuEventInvites.Text = "Event Invites (0)"
        '
        'mnuWallPosts
        '
        Me.mnuWallPosts.Image = My.Resources.Resources.wall_post
        Me.mnuWallPosts.Name = "mnuWallPosts"
        Me.mnuWallPosts.Size = New System.Drawing.Size(193, 22)
        Me.mnuWallPosts.Text = "Wall Posts (0)"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(190, 6)
        '
        'mnuCheckAll
        '
        Me.mnuCheckAll.Image = My.Resources.Resources.notifications
        Me.mnuCheckAll.Name = "mnuCheckAll"
        Me.mnuCheckAll.Size = New System.Drawing.Size(193, 22)
        Me.mnuCheckAll.Text = "Check for Notifications"
        '
        'mnuRecentNotifications
        '
        Me.mnuRecentNotifications.Image = My.Resources.Resources.desktop31
        Me.mnuRecentNotifications.Name = "mnuRecentNotifications"
        Me.mnuRecentNotifications.Size = New System.Drawing.Size(193, 22)
        Me.mnuRecentNotifications.Text = "Recent Notifications"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(190, 6)
        '
        'mnuMyFacebook
        '
        Me.mnuMyFacebook.Image = My.Resources.Resources.favicon
        Me.mnuMyFacebook.Name = "mnuMyFacebook"
        Me.mnuMyFacebook.Size = New System.Drawing.Size(193, 22)
        Me.mnuMyFacebook.Text = "My Facebook"
        '
        'mnuProfile
        '
        Me.mnuProfile.Name = "mnuProfile"
        Me.mnuProfile.Size = New System.Drawing.Size(193, 22)
        Me.mnuProfile.Text = "My Profile"
        Me.mnuProfile.Visible = False
        '
        'mnuMyRssFeed
        '
        Me.mnuMyRssFeed.Image = My.Resources.Resources.feed
        Me.mnuMyRssFeed.Name = "mnuMyRssFeed"
        Me.mnuMyRssFeed.Size = New System.Drawing.Size(193, 22)
        Me.mnuMyRssFeed.Text = "My Facebook Feed"
        '
        'mnuMyFriends
        '
        Me.mnuMyFriends.Image = My.Resources.Resources.friend_guy
        Me.mnuMyFriends.Name = "mnuMyFriends"
        Me.mnuMyFriends.Size = New System.Drawing.Size(193, 22)
        Me.mnuMyFriends.Text = "My Friends"
        '
        'mnuMyEvents
        '
        Me.mnuMyEvents.Image = My.Resources.Resources._event
        Me.mnuMyEvents.Name = "mnuMyEvents"
        Me.mnuMyEvents.Size = New System.Drawing.Size(193, 22)
        Me.mnuMyEvents.Text = "My Events"
        '
        'mnuMyAlbums
        '
        Me.mnuMyAlbums.Name = "mnuMyAlbums"
        Me.mnuMyAlbums.Size = New System.Drawing.Size(193, 22)
        Me.mnuMyAlbums.Text = "My Photos"
        '
        'mnuUploadPhotos
        '
        Me.mnuUploadPhotos.Name = "mnuUploadPhotos"
        Me.mnuUploadPhotos.Size = New System.Drawing.Size(193, 22)
        Me.mnuUploadPhotos.Text = "Upload Photos"
        '
        'mnuUpdateStatus
        '
        Me.mnuUpdateStatus.Name = "mnuUpdateStatus"
        Me.mnuUpdateStatus.Size = New System.Drawing.Size(193, 22)
        Me.mnuUpdateStatus.Text = "Update Status"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(190, 6)
        '
        'mnuUpdate
        '
        Me.mnuUpdate.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.mnuUpdate.Image = My.Resources.Resources.download1
        Me.mnuUpdate.Name = "mnuUpdate"
        Me.mnuUpdate.Size = New System.Drawing.Size(193, 22)
        Me.mnuUpdate.Text = "Check for Updates"
        '
        'mnuOptions
        '
        Me.mnuOptions.Image = My.Resources.Resources.exec
        Me.mnuOptions.Name = "mnuOptions"
        Me.mnuOptions.Size = New System.Drawing.Size(193, 22)
        Me.mnuOptions.Text = "Options"
        '
        'mnuLogout
        '
        Me.mnuLogout.Image = My.Resources.Resources.button_cancel
        Me.mnuLogout.Name = "mnuLogout"
        Me.mnuLogout.Size = New System.Drawing.Size(193, 22)
        Me.mnuLogout.Text = "Log Out"
        '
        'mnuQuit
        '
        Me.mnuQuit.Image = My.Resources.Resources.x_to_hide_hover
        Me.mnuQuit.Name = "mnuQuit"
        Me.mnuQuit.Size = New System.Drawing.Size(193, 22)
        Me.mnuQuit.Text = "Quit"
        '
        'tmrNotify
        '
        '
        'bgwNotifications
        '
        Me.bgwNotifications.WorkerReportsProgress = True
        Me.bgwNotifications.WorkerSupportsCancellation = True
        '
        'bgwLogin
        '
        Me.bgwLogin.WorkerReportsProgress = True
        Me.bgwLogin.WorkerSupportsCancellation = True
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(19, 16)
        Me.ControlBox = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmMain"
        Me.ShowInTaskbar = False
        Me.cmnuMain.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents bgwNotifications As System.ComponentModel.BackgroundWorker
    Friend WithEvents bgwLogin As System.ComponentModel.BackgroundWorker
    Friend WithEvents cmnuMain As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuUnreadPokes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUnreadMessages As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUnreadShares As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGroupInvites As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFriendInvites As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEventInvites As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuCheckAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRecentNotifications As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuMyFriends As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMyFacebook As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLogout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuQuit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUpdate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWallPosts As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMyAlbums As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUploadPhotos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMyEvents As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tmrNotify As System.Windows.Forms.Timer
    Friend WithEvents mnuUpdateStatus As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProfile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMyRssFeed As System.Windows.Forms.ToolStripMenuItem

End Class
