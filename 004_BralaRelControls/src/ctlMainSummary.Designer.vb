<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlMainSummary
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
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.picLoader = New System.Windows.Forms.PictureBox
        Me.rssGetTheFeed = New BralaRel.Controls.ctlRssGetTheFeed
        CType(Me.picLoader, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 30)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(295, 225)
        Me.Panel1.TabIndex = 40
        '
        'picLoader
        '
        Me.picLoader.Image = My.Resources.Resources.loader
        Me.picLoader.Location = New System.Drawing.Point(135, 116)
        Me.picLoader.Name = "picLoader"
        Me.picLoader.Size = New System.Drawing.Size(25, 22)
        Me.picLoader.TabIndex = 2
        Me.picLoader.TabStop = False
        Me.picLoader.Visible = False
        '
        'rssGetTheFeed
        '
        Me.rssGetTheFeed.BackColor = System.Drawing.Color.White
        Me.rssGetTheFeed.Dock = System.Windows.Forms.DockStyle.Top
        Me.rssGetTheFeed.Location = New System.Drawing.Point(0, 0)
        Me.rssGetTheFeed.Name = "rssGetTheFeed"
        Me.rssGetTheFeed.Size = New System.Drawing.Size(295, 30)
        Me.rssGetTheFeed.TabIndex = 41
        '
        'ctlMainSummary
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.picLoader)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.rssGetTheFeed)
        Me.Name = "ctlMainSummary"
        Me.Size = New System.Drawing.Size(295, 255)
        CType(Me.picLoader, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents Panel1 As System.Windows.Forms.Panel
    Public WithEvents picLoader As System.Windows.Forms.PictureBox
    Public WithEvents rssGetTheFeed As BralaRel.Controls.ctlRssGetTheFeed

End Class
