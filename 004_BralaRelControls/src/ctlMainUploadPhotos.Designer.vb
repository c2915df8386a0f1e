<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlMainUploadPhotos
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
        Me.lstAlbums = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtAlbumDescription = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtAlbumLocation = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtAlbumName = New System.Windows.Forms.TextBox
        Me.btnOk = New System.Windows.Forms.Button
        Me.radNew = New System.Windows.Forms.RadioButton
        Me.radCurrent = New System.Windows.Forms.RadioButton
        Me.SuspendLayout()
        '
        'lstAlbums
        '
        Me.lstAlbums.BackColor = System.Drawing.SystemColors.Window
        Me.lstAlbums.FormattingEnabled = True
        Me.lstAlbums.Location = New System.Drawing.Point(10, 13)
        Me.lstAlbums.Name = "lstAlbums"
        Me.lstAlbums.Size = New System.Drawing.Size(274, 21)
        Me.lstAlbums.TabIndex = 57
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 154)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(60, 13)
        Me.Label4.TabIndex = 55
        Me.Label4.Text = "Description"
        '
        'txtAlbumDescription
        '
        Me.txtAlbumDescription.Enabled = False
        Me.txtAlbumDescription.Location = New System.Drawing.Point(91, 151)
        Me.txtAlbumDescription.Multiline = True
        Me.txtAlbumDescription.Name = "txtAlbumDescription"
        Me.txtAlbumDescription.Size = New System.Drawing.Size(192, 55)
        Me.txtAlbumDescription.TabIndex = 54
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 128)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 13)
        Me.Label3.TabIndex = 53
        Me.Label3.Text = "Location"
        '
        'txtAlbumLocation
        '
        Me.txtAlbumLocation.Enabled = False
        Me.txtAlbumLocation.Location = New System.Drawing.Point(91, 125)
        Me.txtAlbumLocation.Name = "txtAlbumLocation"
        Me.txtAlbumLocation.Size = New System.Drawing.Size(192, 20)
        Me.txtAlbumLocation.TabIndex = 52
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 102)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(67, 13)
        Me.Label2.TabIndex = 51
        Me.Label2.Text = "Album Name"
        '
        'txtAlbumName
        '
        Me.txtAlbumName.Enabled = False
        Me.txtAlbumName.Location = New System.Drawing.Point(91, 99)
        Me.txtAlbumName.Name = "txtAlbumName"
        Me.txtAlbumName.Size = New System.Drawing.Size(192, 20)
        Me.txtAlbumName.TabIndex = 50
        '
        'btnOk
        '
        Me.btnOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOk.BackColor = System.Drawing.SystemColors.Control
        Me.btnOk.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnOk.Location = New System.Drawing.Point(91, 212)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(189, 23)
        Me.btnOk.TabIndex = 49
        Me.btnOk.Text = "Choose Photos and Upload"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'radNew
        '
        Me.radNew.AutoSize = True
        Me.radNew.Location = New System.Drawing.Point(57, 65)
        Me.radNew.Name = "radNew"
        Me.radNew.Size = New System.Drawing.Size(81, 17)
        Me.radNew.TabIndex = 48
        Me.radNew.Text = "Create New"
        Me.radNew.UseVisualStyleBackColor = True
        '
        'radCurrent
        '
        Me.radCurrent.AutoSize = True
        Me.radCurrent.Checked = True
        Me.radCurrent.Location = New System.Drawing.Point(57, 42)
        Me.radCurrent.Name = "radCurrent"
        Me.radCurrent.Size = New System.Drawing.Size(81, 17)
        Me.radCurrent.TabIndex = 47
        Me.radCurrent.TabStop = True
        Me.radCurrent.Text = "Use Current"
        Me.radCurrent.UseVisualStyleBackColor = True
        '
        'ctlMainUploadPhotos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.lstAlbums)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtAlbumDescription)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtAlbumLocation)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtAlbumName)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.radNew)
        Me.Controls.Add(Me.radCurrent)
        Me.Name = "ctlMainUploadPhotos"
        Me.Size = New System.Drawing.Size(295, 255)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lstAlbums As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtAlbumDescription As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtAlbumLocation As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtAlbumName As System.Windows.Forms.TextBox
    Friend WithEvents radNew As System.Windows.Forms.RadioButton
    Friend WithEvents radCurrent As System.Windows.Forms.RadioButton
    Public WithEvents btnOk As System.Windows.Forms.Button

End Class
