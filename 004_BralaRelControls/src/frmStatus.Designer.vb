<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStatus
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
        Me.lblUserName = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.chkSyncWithFacebook = New System.Windows.Forms.CheckBox()
        Me.txtStatus = New System.Windows.Forms.TextBox()
        Me.lnkCancel = New System.Windows.Forms.LinkLabel()
        Me.lnkClearStatus = New System.Windows.Forms.LinkLabel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.flpLastUpdated = New System.Windows.Forms.FlowLayoutPanel()
        Me.lblLastUpdated = New System.Windows.Forms.Label()
        Me.lnkEdit = New System.Windows.Forms.LinkLabel()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.flpLastUpdated.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblUserName
        '
        Me.lblUserName.AutoSize = True
        Me.lblUserName.Location = New System.Drawing.Point(9, 9)
        Me.lblUserName.Name = "lblUserName"
        Me.lblUserName.Size = New System.Drawing.Size(66, 13)
        Me.lblUserName.TabIndex = 0
        Me.lblUserName.Text = "[User Name]"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.chkSyncWithFacebook)
        Me.Panel1.Controls.Add(Me.txtStatus)
        Me.Panel1.Controls.Add(Me.lnkCancel)
        Me.Panel1.Controls.Add(Me.lnkClearStatus)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(12, 31)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(269, 40)
        Me.Panel1.TabIndex = 54
        Me.Panel1.Visible = False
        '
        'chkSyncWithFacebook
        '
        Me.chkSyncWithFacebook.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSyncWithFacebook.Location = New System.Drawing.Point(188, 24)
        Me.chkSyncWithFacebook.Name = "chkSyncWithFacebook"
        Me.chkSyncWithFacebook.Size = New System.Drawing.Size(85, 21)
        Me.chkSyncWithFacebook.TabIndex = 57
        Me.chkSyncWithFacebook.Text = "Sync Twitter"
        Me.chkSyncWithFacebook.UseVisualStyleBackColor = True
        Me.chkSyncWithFacebook.Visible = False
        '
        'txtStatus
        '
        Me.txtStatus.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtStatus.Location = New System.Drawing.Point(3, 3)
        Me.txtStatus.Name = "txtStatus"
        Me.txtStatus.Size = New System.Drawing.Size(263, 20)
        Me.txtStatus.TabIndex = 18
        Me.txtStatus.Visible = False
        '
        'lnkCancel
        '
        Me.lnkCancel.AutoSize = True
        Me.lnkCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkCancel.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkCancel.LinkColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lnkCancel.Location = New System.Drawing.Point(78, 26)
        Me.lnkCancel.Name = "lnkCancel"
        Me.lnkCancel.Size = New System.Drawing.Size(34, 12)
        Me.lnkCancel.TabIndex = 24
        Me.lnkCancel.TabStop = True
        Me.lnkCancel.Text = "Cancel"
        '
        'lnkClearStatus
        '
        Me.lnkClearStatus.AutoSize = True
        Me.lnkClearStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkClearStatus.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkClearStatus.LinkColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lnkClearStatus.Location = New System.Drawing.Point(7, 26)
        Me.lnkClearStatus.Name = "lnkClearStatus"
        Me.lnkClearStatus.Size = New System.Drawing.Size(56, 12)
        Me.lnkClearStatus.TabIndex = 22
        Me.lnkClearStatus.TabStop = True
        Me.lnkClearStatus.Text = "Clear Status"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.55!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(66, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(9, 13)
        Me.Label1.TabIndex = 23
        Me.Label1.Text = "|"
        '
        'flpLastUpdated
        '
        Me.flpLastUpdated.Controls.Add(Me.lblLastUpdated)
        Me.flpLastUpdated.Controls.Add(Me.lnkEdit)
        Me.flpLastUpdated.Location = New System.Drawing.Point(12, 78)
        Me.flpLastUpdated.Name = "flpLastUpdated"
        Me.flpLastUpdated.Size = New System.Drawing.Size(266, 36)
        Me.flpLastUpdated.TabIndex = 56
        '
        'lblLastUpdated
        '
        Me.lblLastUpdated.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLastUpdated.ForeColor = System.Drawing.Color.DimGray
        Me.lblLastUpdated.Location = New System.Drawing.Point(3, 0)
        Me.lblLastUpdated.Name = "lblLastUpdated"
        Me.lblLastUpdated.Size = New System.Drawing.Size(218, 35)
        Me.lblLastUpdated.TabIndex = 19
        Me.lblLastUpdated.Text = "[Last Updated]"
        '
        'lnkEdit
        '
        Me.lnkEdit.AutoSize = True
        Me.lnkEdit.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkEdit.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkEdit.LinkColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lnkEdit.Location = New System.Drawing.Point(227, 0)
        Me.lnkEdit.Name = "lnkEdit"
        Me.lnkEdit.Size = New System.Drawing.Size(26, 12)
        Me.lnkEdit.TabIndex = 20
        Me.lnkEdit.TabStop = True
        Me.lnkEdit.Text = "(edit)"
        '
        'lblStatus
        '
        Me.lblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.55!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblStatus.Location = New System.Drawing.Point(9, 31)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(267, 44)
        Me.lblStatus.TabIndex = 55
        Me.lblStatus.Text = "[Status]"
        '
        'frmStatus
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(290, 122)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.flpLastUpdated)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.lblUserName)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = My.Resources.Resources.up1
        Me.Name = "frmStatus"
        Me.Text = "BralaRel Status"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.flpLastUpdated.ResumeLayout(False)
        Me.flpLastUpdated.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblUserName As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtStatus As System.Windows.Forms.TextBox
    Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkClearStatus As System.Windows.Forms.LinkLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents flpLastUpdated As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents lblLastUpdated As System.Windows.Forms.Label
    Friend WithEvents lnkEdit As System.Windows.Forms.LinkLabel
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents chkSyncWithFacebook As System.Windows.Forms.CheckBox
End Class
