<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlFriends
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
        Me.components = New System.ComponentModel.Container
        Me.lblFriendsName = New System.Windows.Forms.Label
        Me.UiGroupBox2 = New System.Windows.Forms.GroupBox
        Me.lblStatus = New System.Windows.Forms.Label
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuViewProfileSummary = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuViewProfileOnFacebook = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPoke = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSendMessage = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuViewPhotos = New System.Windows.Forms.ToolStripMenuItem
        Me.btnMore = New System.Windows.Forms.Button
        Me.picFriend = New System.Windows.Forms.PictureBox
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.picFriend, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblFriendsName
        '
        Me.lblFriendsName.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.55!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFriendsName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblFriendsName.Location = New System.Drawing.Point(72, 3)
        Me.lblFriendsName.Name = "lblFriendsName"
        Me.lblFriendsName.Size = New System.Drawing.Size(190, 15)
        Me.lblFriendsName.TabIndex = 0
        Me.lblFriendsName.Text = "[Name]"
        '
        'UiGroupBox2
        '
        Me.UiGroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UiGroupBox2.Location = New System.Drawing.Point(-11, 43)
        Me.UiGroupBox2.Name = "UiGroupBox2"
        Me.UiGroupBox2.Size = New System.Drawing.Size(275, 12)
        Me.UiGroupBox2.TabIndex = 4
        Me.UiGroupBox2.TabStop = False
        Me.UiGroupBox2.Visible = False
        '
        'lblStatus
        '
        Me.lblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.ForeColor = System.Drawing.Color.FromArgb(CType(CType(184, Byte), Integer), CType(CType(184, Byte), Integer), CType(CType(184, Byte), Integer))
        Me.lblStatus.Location = New System.Drawing.Point(72, 18)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(190, 30)
        Me.lblStatus.TabIndex = 11
        Me.lblStatus.Text = "[Status]"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuViewProfileSummary, Me.mnuViewProfileOnFacebook, Me.mnuPoke, Me.mnuSendMessage, Me.mnuViewPhotos})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(205, 114)
        '
        'mnuViewProfileSummary
        '
        Me.mnuViewProfileSummary.Image = My.Resources.Resources.favicon
        Me.mnuViewProfileSummary.Name = "mnuViewProfileSummary"
        Me.mnuViewProfileSummary.Size = New System.Drawing.Size(204, 22)
        Me.mnuViewProfileSummary.Text = "View Profile Summary"
        '
        'mnuViewProfileOnFacebook
        '
        Me.mnuViewProfileOnFacebook.Image = My.Resources.Resources.favicon
        Me.mnuViewProfileOnFacebook.Name = "mnuViewProfileOnFacebook"
        Me.mnuViewProfileOnFacebook.Size = New System.Drawing.Size(204, 22)
        Me.mnuViewProfileOnFacebook.Text = "View Profile on Facebook"
        '
        'mnuPoke
        '
        Me.mnuPoke.Image = My.Resources.Resources.poke
        Me.mnuPoke.Name = "mnuPoke"
        Me.mnuPoke.Size = New System.Drawing.Size(204, 22)
        Me.mnuPoke.Text = "Poke"
        '
        'mnuSendMessage
        '
        Me.mnuSendMessage.Image = My.Resources.Resources.message
        Me.mnuSendMessage.Name = "mnuSendMessage"
        Me.mnuSendMessage.Size = New System.Drawing.Size(204, 22)
        Me.mnuSendMessage.Text = "Send Message"
        '
        'mnuViewPhotos
        '
        Me.mnuViewPhotos.Image = My.Resources.Resources.photo
        Me.mnuViewPhotos.Name = "mnuViewPhotos"
        Me.mnuViewPhotos.Size = New System.Drawing.Size(204, 22)
        Me.mnuViewPhotos.Text = "View Photos"
        '
        'btnMore
        '
        Me.btnMore.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMore.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnMore.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnMore.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMore.Image = My.Resources.Resources.DownArrow
        Me.btnMore.Location = New System.Drawing.Point(51, 0)
        Me.btnMore.Name = "btnMore"
        Me.btnMore.Size = New System.Drawing.Size(16, 17)
        Me.btnMore.TabIndex = 12
        Me.btnMore.UseVisualStyleBackColor = True
        '
        'picFriend
        '
        Me.picFriend.Location = New System.Drawing.Point(2, 1)
        Me.picFriend.Name = "picFriend"
        Me.picFriend.Size = New System.Drawing.Size(47, 45)
        Me.picFriend.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picFriend.TabIndex = 7
        Me.picFriend.TabStop = False
        '
        'ctlFriends
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.btnMore)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.picFriend)
        Me.Controls.Add(Me.UiGroupBox2)
        Me.Controls.Add(Me.lblFriendsName)
        Me.Name = "ctlFriends"
        Me.Size = New System.Drawing.Size(265, 50)
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.picFriend, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblFriendsName As System.Windows.Forms.Label
    Friend WithEvents UiGroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents picFriend As System.Windows.Forms.PictureBox
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuViewProfileSummary As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewProfileOnFacebook As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPoke As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSendMessage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewPhotos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnMore As System.Windows.Forms.Button
End Class
