<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlMainProfile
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
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.lblLastChecked = New System.Windows.Forms.Label()
        Me.fbProfile = New Facebook.Controls.Profile()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel3
        '
        Me.Panel3.AutoScroll = True
        Me.Panel3.BackColor = System.Drawing.Color.White
        Me.Panel3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel3.Controls.Add(Me.lblLastChecked)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(0, 246)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(350, 25)
        Me.Panel3.TabIndex = 40
        '
        'lblLastChecked
        '
        Me.lblLastChecked.AutoSize = True
        Me.lblLastChecked.BackColor = System.Drawing.Color.Transparent
        Me.lblLastChecked.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLastChecked.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLastChecked.Location = New System.Drawing.Point(17, 5)
        Me.lblLastChecked.Name = "lblLastChecked"
        Me.lblLastChecked.Size = New System.Drawing.Size(81, 13)
        Me.lblLastChecked.TabIndex = 2
        Me.lblLastChecked.Text = "Last checked at"
        '
        'fbProfile
        '
        Me.fbProfile.AutoScroll = True
        Me.fbProfile.BackColor = System.Drawing.Color.White
        Me.fbProfile.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fbProfile.Location = New System.Drawing.Point(0, 0)
        Me.fbProfile.Name = "fbProfile"
        Me.fbProfile.Size = New System.Drawing.Size(350, 246)
        Me.fbProfile.TabIndex = 41
        '
        'ctlMainProfile
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.fbProfile)
        Me.Controls.Add(Me.Panel3)
        Me.Name = "ctlMainProfile"
        Me.Size = New System.Drawing.Size(350, 271)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Public WithEvents lblLastChecked As System.Windows.Forms.Label
    Friend WithEvents fbProfile As Facebook.Controls.Profile
End Class
