' Edits a status string in a text box with Cancel and Clear links and reports what the user did
' through events instead of acting on it. Enter raises StatusUpdated with the current text. Escape
' or the Cancel link raises CancelClicked, and the Clear link raises ClearStatusClicked. The host
' reacts to these events and uses Status and StatusEnabled to read, reset or lock the editor.
Imports Facebook
Imports Facebook.Entity

Public Class ctlStatus

#Region " Declarations "

#End Region

#Region " Properties "

    Public Property Status() As String
        Get
            Return txtStatus.Text
        End Get
        Set(ByVal value As String)
            txtStatus.Text = value
        End Set
    End Property

    ''' <summary>
    ''' The getter reports only the text box, but the setter also enables or disables both links, so
    ''' the whole editor is locked together.
    ''' </summary>
    Public Property StatusEnabled() As Boolean
        Get
            Return txtStatus.Enabled
        End Get
        Set(ByVal value As Boolean)
            txtStatus.Enabled = value
            lnkCancel.Enabled = value
            lnkClearStatus.Enabled = value
        End Set
    End Property

#End Region

#Region " Constructors/Destructors/Overrides "

    Sub New(ByVal CurrentStatus As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        txtStatus.Text = CurrentStatus
        ' Focus can do nothing before the control is shown, so SetFocus repeats these steps for
        ' use once the control is visible.
        txtStatus.Focus()
        txtStatus.SelectAll()

    End Sub

#End Region

#Region " Events "

    Event CancelClicked()
    Event ClearStatusClicked()
    Event StatusUpdated(ByVal NewStatus As String)

#End Region

#Region " Methods "

    Sub SetFocus()
        txtStatus.Focus()
        txtStatus.SelectAll()
    End Sub

#End Region

#Region " Functions "

#End Region

#Region " Event Handlers "

    Private Sub lnkCancel_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked
        RaiseEvent CancelClicked()
    End Sub

    Private Sub lnkClearStatus_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkClearStatus.LinkClicked
        RaiseEvent ClearStatusClicked()
    End Sub

    Private Sub txtStatus_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtStatus.KeyPress

        Select Case e.KeyChar
            ' KeyPress gives Enter as character 13 and Escape as 27, and these match Chr of the
            ' Keys values. Any other character is typed normally.
            Case Chr(Keys.Enter)
                RaiseEvent StatusUpdated(txtStatus.Text)
            Case Chr(Keys.Escape)
                RaiseEvent CancelClicked()
        End Select

    End Sub


#End Region

End Class
