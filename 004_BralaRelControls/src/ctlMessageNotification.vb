Imports BralaRel.WelvoLia.FaceBook

Public Class ctlMessageNotification
    Implements ISummaryControl
    ''' <summary>
    ''' The summary uses this ID to find the row, and RemoveControl gets whatever value it holds
    ''' when clicked.
    ''' </summary>
    Private _ControlID As Guid

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _ControlID = Guid.NewGuid
    End Sub

    Public Property ControlType As NotificationTypes Implements ISummaryControl.ControlType
        Get
            Return NotificationTypes.UnreadMessage
        End Get
        Set(ByVal value As NotificationTypes)
            ' The type is always UnreadMessage, so any attempt to set it throws.
            Throw New System.Exception("Cannot set the Type of this Control")
        End Set
    End Property

    Public Property ControlID As System.Guid Implements ISummaryControl.ControlID
        Get
            Return _ControlID
        End Get
        Set(ByVal value As System.Guid)
            _ControlID = value
        End Set
    End Property

    Public Property MessageTime As String Implements ISummaryControl.MessageTime
        Get
            Return lblTime.Text
        End Get
        Set(ByVal value As String)
            lblTime.Text = value
        End Set
    End Property

    Public Property LinkMessage As String Implements ISummaryControl.LinkMessage
        Get
            Return lnkMessage.Text
        End Get
        Set(ByVal value As String)
            lnkMessage.Text = value
        End Set
    End Property

    Public Property Message As String Implements ISummaryControl.Message
        Get
            Return lblMessage.Text
        End Get
        Set(ByVal value As String)
            lblMessage.Text = value
        End Set
    End Property

    Public Property ControlPicture As System.Drawing.Image Implements ISummaryControl.ControlPicture
        Get

        End Get
        Set(ByVal value As System.Drawing.Image)

        End Set
    End Property

    Public Property ControlLocation As System.Drawing.Point Implements ISummaryControl.ControlLocation
        Get
            Return Me.Location
        End Get
        Set(ByVal value As System.Drawing.Point)
            Me.Location = value
        End Set
    End Property

    Public Property LinkLocation As String Implements ISummaryControl.LinkLocation
        Get

        End Get
        Set(ByVal value As String)

        End Set
    End Property

    Public Property StringGuid As String Implements ISummaryControl.StringGuid
        Get
            Return ControlID.ToString
        End Get
        Set(ByVal value As String)
            ' The text is always derived from ControlID, so it cannot be set separately.
            Throw New System.Exception("Cannot set this Property")
        End Set
    End Property

    Private Sub btnDelete_Click(sender As Object, e As System.EventArgs) Handles btnDelete.Click
        ' Assumes this row's parent sits directly inside a ctlMainSummary. Any other grandparent
        ' fails the cast, and a row with no parent fails on Parent.
        CType(Parent.Parent, ctlMainSummary).RemoveControl(_ControlID)
    End Sub

    Private Sub btnDelete_MouseHover(sender As Object, e As System.EventArgs) Handles btnDelete.MouseHover
        ' MouseHover fires only once the pointer rests on the button, and MouseLeave restores the
        ' default image.
        btnDelete.Image = My.Resources.x_to_hide_hover

    End Sub

    Private Sub btnDelete_MouseLeave(sender As Object, e As System.EventArgs) Handles btnDelete.MouseLeave
        btnDelete.Image = My.Resources.x_to_hide
    End Sub

    Private Sub lnkMessage_Click(sender As System.Object, e As System.EventArgs) Handles lnkMessage.Click
        ' This follows the same grandparent rule as the delete button and opens the mailbox view.
        CType(Parent.Parent, ctlMainSummary).GoToMailBox()
    End Sub

End Class
