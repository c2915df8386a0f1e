Public Class ctlRssGetTheFeed
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Only raised; the host must remove or hide the banner.
    ''' </summary>
    Public Event Closing()

    Private Sub lnkMessage_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkMessage.LinkClicked
        ' Throws unless the hosting form is a frmHome.
        DirectCast(Me.ParentForm, frmHome).DoSelection(frmHome.ControlTypeEnum.Options)
    End Sub

    Private Sub lblClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblClose.Click
        RaiseEvent Closing()
    End Sub
End Class
