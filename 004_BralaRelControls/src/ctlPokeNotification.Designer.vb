<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlPokeNotification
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
        Me.lblMessage = New System.Windows.Forms.Label()
        Me.lnkMessage = New System.Windows.Forms.LinkLabel()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.UiGroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lblTime = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblMessage
        '
        Me.lblMessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.55!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMessage.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblMessage.Location = New System.Drawing.Point(35, 6)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(99, 13)
        Me.lblMessage.TabIndex = 0
        Me.lblMessage.Text = "You have 99 new"
        '
        'lnkMessage
        '
        Me.lnkMessage.AutoSize = True
        Me.lnkMessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.55!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkMessage.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkMessage.LinkColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lnkMessage.Location = New System.Drawing.Point(123, 6)
        Me.lnkMessage.Name = "lnkMessage"
        Me.lnkMessage.Size = New System.Drawing.Size(40, 13)
        Me.lnkMessage.TabIndex = 1
        Me.lnkMessage.TabStop = True
        Me.lnkMessage.Text = "poke"
        '
        'picIcon
        '
        Me.picIcon.Image = My.Resources.Resources.poke
        Me.picIcon.Location = New System.Drawing.Point(4, 5)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(17, 14)
        Me.picIcon.TabIndex = 2
        Me.picIcon.TabStop = False
        '
        'btnDelete
        '
        Me.btnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDelete.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelete.Image = My.Resources.Resources.x_to_hide
        Me.btnDelete.Location = New System.Drawing.Point(249, 4)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(16, 17)
        Me.btnDelete.TabIndex = 3
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'UiGroupBox2
        '
        Me.UiGroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UiGroupBox2.Location = New System.Drawing.Point(29, 20)
        Me.UiGroupBox2.Name = "UiGroupBox2"
        Me.UiGroupBox2.Size = New System.Drawing.Size(233, 12)
        Me.UiGroupBox2.TabIndex = 4
        '
        'lblTime
        '
        Me.lblTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTime.ForeColor = System.Drawing.Color.DarkGray
        Me.lblTime.Location = New System.Drawing.Point(220, 6)
        Me.lblTime.Name = "lblTime"
        Me.lblTime.Size = New System.Drawing.Size(30, 13)
        Me.lblTime.TabIndex = 6
        Me.lblTime.Text = "20:49"
        '
        'ctlPokeNotification
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.lblTime)
        Me.Controls.Add(Me.UiGroupBox2)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.picIcon)
        Me.Controls.Add(Me.lnkMessage)
        Me.Controls.Add(Me.lblMessage)
        Me.Name = "ctlPokeNotification"
        Me.Size = New System.Drawing.Size(265, 27)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents lnkMessage As System.Windows.Forms.LinkLabel
    Friend WithEvents picIcon As System.Windows.Forms.PictureBox
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents UiGroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lblTime As System.Windows.Forms.Label

End Class
