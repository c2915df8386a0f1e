<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlMainPhotos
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
        Me.lblFriend = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.UiGroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lstAlbums = New System.Windows.Forms.ComboBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.picLoader = New System.Windows.Forms.PictureBox()
        Me.bgwAlbums = New System.ComponentModel.BackgroundWorker()
        Me.bgwPhotos = New System.ComponentModel.BackgroundWorker()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.bgwUploadPhotos = New System.ComponentModel.BackgroundWorker()
        Me.bgwDisplayPhotos = New System.ComponentModel.BackgroundWorker()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.picLoader, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblFriend
        '
        Me.lblFriend.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblFriend.AutoSize = True
        Me.lblFriend.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFriend.ForeColor = System.Drawing.Color.Black
        Me.lblFriend.Location = New System.Drawing.Point(12, 8)
        Me.lblFriend.Name = "lblFriend"
        Me.lblFriend.Size = New System.Drawing.Size(83, 13)
        Me.lblFriend.TabIndex = 3
        Me.lblFriend.Text = "[Friends] Photos"
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.Controls.Add(Me.UiGroupBox2)
        Me.Panel2.Controls.Add(Me.lblFriend)
        Me.Panel2.Controls.Add(Me.lstAlbums)
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(350, 58)
        Me.Panel2.TabIndex = 41
        '
        'UiGroupBox2
        '
        Me.UiGroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UiGroupBox2.Location = New System.Drawing.Point(10, 51)
        Me.UiGroupBox2.Name = "UiGroupBox2"
        Me.UiGroupBox2.Size = New System.Drawing.Size(330, 12)
        Me.UiGroupBox2.TabIndex = 5
        Me.UiGroupBox2.TabStop = False
        '
        'lstAlbums
        '
        Me.lstAlbums.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstAlbums.BackColor = System.Drawing.Color.White
        Me.lstAlbums.FormattingEnabled = True
        Me.lstAlbums.Location = New System.Drawing.Point(10, 30)
        Me.lstAlbums.Name = "lstAlbums"
        Me.lstAlbums.Size = New System.Drawing.Size(329, 21)
        Me.lstAlbums.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.AutoScroll = True
        Me.Panel1.Controls.Add(Me.picLoader)
        Me.Panel1.Location = New System.Drawing.Point(0, 58)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(350, 210)
        Me.Panel1.TabIndex = 40
        '
        'picLoader
        '
        Me.picLoader.Image = My.Resources.Resources.loader
        Me.picLoader.Location = New System.Drawing.Point(163, 81)
        Me.picLoader.Name = "picLoader"
        Me.picLoader.Size = New System.Drawing.Size(25, 22)
        Me.picLoader.TabIndex = 1
        Me.picLoader.TabStop = False
        Me.picLoader.Visible = False
        '
        'bgwAlbums
        '
        Me.bgwAlbums.WorkerSupportsCancellation = True
        '
        'bgwPhotos
        '
        Me.bgwPhotos.WorkerSupportsCancellation = True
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
        'bgwDisplayPhotos
        '
        Me.bgwDisplayPhotos.WorkerSupportsCancellation = True
        '
        'ctlMainPhotos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "ctlMainPhotos"
        Me.Size = New System.Drawing.Size(350, 271)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        CType(Me.picLoader, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblFriend As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lstAlbums As System.Windows.Forms.ComboBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents bgwAlbums As System.ComponentModel.BackgroundWorker
    Friend WithEvents bgwPhotos As System.ComponentModel.BackgroundWorker
    Friend WithEvents UiGroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents bgwUploadPhotos As System.ComponentModel.BackgroundWorker
    Friend WithEvents picLoader As System.Windows.Forms.PictureBox
    Friend WithEvents bgwDisplayPhotos As System.ComponentModel.BackgroundWorker
End Class
