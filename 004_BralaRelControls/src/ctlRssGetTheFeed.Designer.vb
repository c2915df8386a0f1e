<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlRssGetTheFeed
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
        Me.lnkMessage = New System.Windows.Forms.LinkLabel
        Me.GrowLabel2 = New GrowLabel
        Me.Panel1 = New CustomPanel
        Me.lblClose = New System.Windows.Forms.Label
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lnkMessage
        '
        Me.lnkMessage.BackColor = System.Drawing.Color.Transparent
        Me.lnkMessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.55!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkMessage.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkMessage.LinkColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lnkMessage.Location = New System.Drawing.Point(71, 15)
        Me.lnkMessage.Name = "lnkMessage"
        Me.lnkMessage.Size = New System.Drawing.Size(28, 13)
        Me.lnkMessage.TabIndex = 6
        Me.lnkMessage.TabStop = True
        Me.lnkMessage.Text = "here"
        '
        'GrowLabel2
        '
        Me.GrowLabel2.BackColor = System.Drawing.Color.Transparent
        Me.GrowLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.55!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrowLabel2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.GrowLabel2.Location = New System.Drawing.Point(0, 2)
        Me.GrowLabel2.Name = "GrowLabel2"
        Me.GrowLabel2.Size = New System.Drawing.Size(282, 26)
        Me.GrowLabel2.TabIndex = 7
        Me.GrowLabel2.Text = "Your Facebook Notification Feed has not been defined." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Click           to add your Facebook Feed."
        Me.GrowLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(226, Byte), Integer))
        Me.Panel1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(226, Byte), Integer))
        Me.Panel1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(34, Byte), Integer))
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.BorderWidth = 2
        Me.Panel1.Controls.Add(Me.lblClose)
        Me.Panel1.Controls.Add(Me.lnkMessage)
        Me.Panel1.Controls.Add(Me.GrowLabel2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(290, 30)
        Me.Panel1.TabIndex = 8
        '
        'lblClose
        '
        Me.lblClose.AutoSize = True
        Me.lblClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblClose.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(34, Byte), Integer))
        Me.lblClose.Location = New System.Drawing.Point(272, 8)
        Me.lblClose.Name = "lblClose"
        Me.lblClose.Size = New System.Drawing.Size(13, 13)
        Me.lblClose.TabIndex = 8
        Me.lblClose.Text = "x"
        '
        'ctlRssGetTheFeed
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.Panel1)
        Me.Name = "ctlRssGetTheFeed"
        Me.Size = New System.Drawing.Size(290, 30)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lnkMessage As System.Windows.Forms.LinkLabel
    Friend WithEvents GrowLabel2 As GrowLabel
    Friend WithEvents Panel1 As CustomPanel
    Friend WithEvents lblClose As System.Windows.Forms.Label

End Class
