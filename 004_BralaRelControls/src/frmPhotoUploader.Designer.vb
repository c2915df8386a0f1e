<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPhotoUploader
    Inherits DraggableForm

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
        Dim ExpComboItem7 As ExplorerControls.ExpComboItem = New ExplorerControls.ExpComboItem
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.ExpTree1 = New ExplorerControls.ExpTree
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.lblUploadingFile = New System.Windows.Forms.Label
        Me.picImage = New System.Windows.Forms.PictureBox
        Me.lblAlbum = New System.Windows.Forms.Label
        Me.btnUpload = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.Browser1 = New ExplorerControls.Browser
        Me.ExpListColumn7 = New ExplorerControls.ExpListColumn
        Me.ExpListColumn8 = New ExplorerControls.ExpListColumn
        Me.ExpListColumn9 = New ExplorerControls.ExpListColumn
        Me.ExpListColumn10 = New ExplorerControls.ExpListColumn
        Me.ExpListColumn11 = New ExplorerControls.ExpListColumn
        Me.ExpListColumn12 = New ExplorerControls.ExpListColumn
        Me.subFoldersColumn = New ExplorerControls.ExpListColumn
        Me.subFolders = New System.Windows.Forms.CheckBox
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.picClose = New System.Windows.Forms.PictureBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.picImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picClose, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.BackColor = System.Drawing.Color.White
        Me.SplitContainer1.Location = New System.Drawing.Point(4, 30)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.ExpTree1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.BackColor = System.Drawing.Color.White
        Me.SplitContainer1.Panel2.Controls.Add(Me.ProgressBar1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.lblUploadingFile)
        Me.SplitContainer1.Panel2.Controls.Add(Me.picImage)
        Me.SplitContainer1.Panel2.Controls.Add(Me.lblAlbum)
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnUpload)
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnCancel)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Browser1)
        Me.SplitContainer1.Size = New System.Drawing.Size(620, 393)
        Me.SplitContainer1.SplitterDistance = 187
        Me.SplitContainer1.TabIndex = 0
        '
        'ExpTree1
        '
        Me.ExpTree1.AllowDrop = True
        Me.ExpTree1.AllowFolderRename = True
        Me.ExpTree1.Cursor = System.Windows.Forms.Cursors.Default
        Me.ExpTree1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ExpTree1.Location = New System.Drawing.Point(0, 0)
        Me.ExpTree1.Name = "ExpTree1"
        Me.ExpTree1.ShowRootLines = False
        Me.ExpTree1.Size = New System.Drawing.Size(187, 393)
        Me.ExpTree1.StartUpDirectory = ExplorerControls.ExpTree.StartDir.Desktop
        Me.ExpTree1.TabIndex = 11
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBar1.Location = New System.Drawing.Point(14, 358)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(221, 23)
        Me.ProgressBar1.TabIndex = 7
        Me.ProgressBar1.Visible = False
        '
        'lblUploadingFile
        '
        Me.lblUploadingFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblUploadingFile.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.lblUploadingFile.Location = New System.Drawing.Point(11, 310)
        Me.lblUploadingFile.Name = "lblUploadingFile"
        Me.lblUploadingFile.Size = New System.Drawing.Size(300, 45)
        Me.lblUploadingFile.TabIndex = 6
        Me.lblUploadingFile.Text = "[Uploading File]"
        '
        'picImage
        '
        Me.picImage.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picImage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picImage.Location = New System.Drawing.Point(317, 284)
        Me.picImage.Name = "picImage"
        Me.picImage.Size = New System.Drawing.Size(100, 71)
        Me.picImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picImage.TabIndex = 5
        Me.picImage.TabStop = False
        '
        'lblAlbum
        '
        Me.lblAlbum.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAlbum.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAlbum.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.lblAlbum.Location = New System.Drawing.Point(11, 291)
        Me.lblAlbum.Name = "lblAlbum"
        Me.lblAlbum.Size = New System.Drawing.Size(300, 13)
        Me.lblAlbum.TabIndex = 4
        Me.lblAlbum.Text = "[Album]"
        '
        'btnUpload
        '
        Me.btnUpload.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnUpload.Image = My.Resources.Resources.photo
        Me.btnUpload.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnUpload.Location = New System.Drawing.Point(241, 358)
        Me.btnUpload.Name = "btnUpload"
        Me.btnUpload.Size = New System.Drawing.Size(105, 23)
        Me.btnUpload.TabIndex = 3
        Me.btnUpload.Text = "Upload Photos"
        Me.btnUpload.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnUpload.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Image = My.Resources.Resources.x_to_hide_hover
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.Location = New System.Drawing.Point(352, 358)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(65, 23)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'Browser1
        '
        Me.Browser1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Browser1.Columns.AddRange(New ExplorerControls.ExpListColumn() {Me.ExpListColumn7, Me.ExpListColumn8, Me.ExpListColumn9, Me.ExpListColumn10, Me.ExpListColumn11, Me.ExpListColumn12, Me.subFoldersColumn})
        Me.Browser1.DisplayPath = True
        Me.Browser1.Filter = New String() {"jpg", "bmp", "gif"}
        Me.Browser1.Location = New System.Drawing.Point(2, 2)
        Me.Browser1.Name = "Browser1"
        Me.Browser1.RootDirectory = ExplorerControls.ExpTree.StartDir.Desktop
        Me.Browser1.SelectedComboIndex = 1
        Me.Browser1.SelectedComboItem = ExpComboItem7
        Me.Browser1.Size = New System.Drawing.Size(424, 277)
        Me.Browser1.StartUpDirectory = ExplorerControls.ExpTree.StartDir.MyDocuments
        Me.Browser1.TabIndex = 1
        Me.Browser1.TileSize = New System.Drawing.Size(200, 80)
        Me.Browser1.View = ExplorerControls.ExpListView.Tile
        '
        'ExpListColumn7
        '
        Me.ExpListColumn7.ColumnType = ExplorerControls.ExpListColumnType.Name
        Me.ExpListColumn7.Name = "ExpListColumn7"
        Me.ExpListColumn7.Text = "Name"
        Me.ExpListColumn7.Width = 130
        '
        'ExpListColumn8
        '
        Me.ExpListColumn8.ColumnType = ExplorerControls.ExpListColumnType.Type
        Me.ExpListColumn8.Name = "ExpListColumn8"
        Me.ExpListColumn8.Text = "Type"
        Me.ExpListColumn8.Visible = False
        Me.ExpListColumn8.Width = 90
        '
        'ExpListColumn9
        '
        Me.ExpListColumn9.ColumnType = ExplorerControls.ExpListColumnType.Size
        Me.ExpListColumn9.Name = "ExpListColumn9"
        Me.ExpListColumn9.Text = "Size"
        Me.ExpListColumn9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ExpListColumn9.Visible = False
        Me.ExpListColumn9.Width = 50
        '
        'ExpListColumn10
        '
        Me.ExpListColumn10.ColumnType = ExplorerControls.ExpListColumnType.DateModified
        Me.ExpListColumn10.Name = "ExpListColumn10"
        Me.ExpListColumn10.Text = "Date Modified"
        Me.ExpListColumn10.Visible = False
        Me.ExpListColumn10.Width = 85
        '
        'ExpListColumn11
        '
        Me.ExpListColumn11.ColumnType = ExplorerControls.ExpListColumnType.DateCreated
        Me.ExpListColumn11.Name = "ExpListColumn11"
        Me.ExpListColumn11.Text = "Date Created"
        Me.ExpListColumn11.Visible = False
        Me.ExpListColumn11.Width = 85
        '
        'ExpListColumn12
        '
        Me.ExpListColumn12.ColumnType = ExplorerControls.ExpListColumnType.Path
        Me.ExpListColumn12.Name = "ExpListColumn12"
        Me.ExpListColumn12.Text = "Path"
        Me.ExpListColumn12.Visible = False
        Me.ExpListColumn12.Width = 185
        '
        'subFolders
        '
        Me.subFolders.AutoSize = True
        Me.subFolders.Location = New System.Drawing.Point(530, 12)
        Me.subFolders.Name = "subFolders"
        Me.subFolders.Size = New System.Drawing.Size(143, 17)
        Me.subFolders.TabIndex = 13
        Me.subFolders.Text = "Add files from sub folders"
        Me.subFolders.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'picClose
        '
        Me.picClose.BackColor = System.Drawing.Color.Transparent
        Me.picClose.Location = New System.Drawing.Point(594, 0)
        Me.picClose.Name = "picClose"
        Me.picClose.Size = New System.Drawing.Size(36, 30)
        Me.picClose.TabIndex = 40
        Me.picClose.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(135, 13)
        Me.Label1.TabIndex = 41
        Me.Label1.Text = "BralaRel - Photo Uploader"
        '
        'frmPhotoUploader
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.Screen
        Me.ClientSize = New System.Drawing.Size(630, 450)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.picClose)
        Me.Controls.Add(Me.SplitContainer1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = My.Resources.Resources.up1
        Me.MinimumSize = New System.Drawing.Size(630, 450)
        Me.Name = "frmPhotoUploader"
        Me.Text = "BralaRel Photo Uploader"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.picImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picClose, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Browser1 As ExplorerControls.Browser
    Friend WithEvents ExpTree1 As ExplorerControls.ExpTree
    Friend WithEvents btnUpload As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents subFoldersColumn As ExplorerControls.ExpListColumn
    Friend WithEvents ExpListColumn7 As ExplorerControls.ExpListColumn
    Friend WithEvents ExpListColumn8 As ExplorerControls.ExpListColumn
    Friend WithEvents ExpListColumn9 As ExplorerControls.ExpListColumn
    Friend WithEvents ExpListColumn10 As ExplorerControls.ExpListColumn
    Friend WithEvents ExpListColumn11 As ExplorerControls.ExpListColumn
    Friend WithEvents ExpListColumn12 As ExplorerControls.ExpListColumn
    Friend WithEvents subFolders As System.Windows.Forms.CheckBox
    Friend WithEvents lblAlbum As System.Windows.Forms.Label
    Friend WithEvents lblUploadingFile As System.Windows.Forms.Label
    Friend WithEvents picImage As System.Windows.Forms.PictureBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents picClose As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
