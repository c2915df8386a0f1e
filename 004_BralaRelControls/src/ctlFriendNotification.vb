' Shows one friend-invite notification row, including a picture, inside a summary view. It exposes
' its labels, image and position through ISummaryControl so the container can fill and place it
' generically. It behaves like the event-invite row: a Guid made in the constructor identifies it,
' the delete button hands that Guid to the grandparent ctlMainSummary's RemoveControl, and a link
' click calls GoToRequests on the same grandparent. It differs by reporting FriendInvite as its
' type and by backing ControlPicture with an image box.
Imports BralaRel.WelvoLia

Public Class ctlFriendNotification
    Implements ISummaryControl

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _ControlID = Guid.NewGuid
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        ' Needs the grandparent to be a ctlMainSummary; any other type makes CType throw, and a
        ' control that has not been added to a parent has no Parent to walk.
        CType(Me.Parent.Parent, ctlMainSummary).RemoveControl(_ControlID)
    End Sub

    Private Sub btnDelete_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.MouseHover
        btnDelete.Image = My.Resources.x_to_hide_hover
    End Sub

    Private Sub btnDelete_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.MouseLeave
        btnDelete.Image = My.Resources.x_to_hide
    End Sub

    Private Sub lnkMessage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lnkMessage.Click
        ' Routes to the requests view through the container instead of acting on the link's text.
        CType(Me.Parent.Parent, ctlMainSummary).GoToRequests()
    End Sub

    Private _ControlID As Guid

    ''' <summary>
    ''' The type is always FriendInvite, and setting it throws.
    ''' </summary>
    Public Property ControlType() As BralaRel.WelvoLia.FaceBook.NotificationTypes Implements ISummaryControl.ControlType
        Get
            Return WelvoLia.FaceBook.NotificationTypes.FriendInvite
        End Get
        Set(ByVal value As BralaRel.WelvoLia.FaceBook.NotificationTypes)
            ' Because the type is fixed, callers can rely on ControlType to tell this row apart
            ' from event-invite rows.
            Throw New Exception("Cannot set the Type of this Control")
        End Set
    End Property

    Public Property ControlID() As System.Guid Implements ISummaryControl.ControlID
        Get
            Return _ControlID
        End Get
        Set(ByVal value As System.Guid)
            _ControlID = value
        End Set
    End Property

    Public Property ControlPicture() As System.Drawing.Image Implements ISummaryControl.ControlPicture
        Get
            ' Reads and writes the picture box directly, so the container can set the friend's
            ' image through the interface.
            Return picFriend.Image
        End Get
        Set(ByVal value As System.Drawing.Image)
            picFriend.Image = value
        End Set
    End Property

    Public Property MessageTime() As String Implements ISummaryControl.MessageTime
        Get
            Return lblTime.Text
        End Get
        Set(ByVal value As String)
            lblTime.Text = value
        End Set
    End Property

    Public Property LinkMessage() As String Implements ISummaryControl.LinkMessage
        Get
            Return lnkMessage.Text
        End Get
        Set(ByVal value As String)
            lnkMessage.Text = value
        End Set
    End Property

    Public Property Message() As String Implements ISummaryControl.Message
        Get
            Return lblMessage.Text
        End Get
        Set(ByVal value As String)
            lblMessage.Text = value
        End Set
    End Property

    Public Property ControlLocation() As System.Drawing.Point Implements ISummaryControl.ControlLocation
        Get
            Return Me.Location
        End Get
        Set(ByVal value As System.Drawing.Point)
            ' Location is relative to the parent container, so the container decides where this
            ' row appears.
            Me.Location = value
        End Set
    End Property

    Public Property LinkLocation() As String Implements ISummaryControl.LinkLocation
        Get

        End Get
        Set(ByVal value As String)

        End Set
    End Property

    Public Property StringGuid() As String Implements ISummaryControl.StringGuid
        Get
            Return _ControlID.ToString
        End Get
        Set(ByVal value As String)
            ' Writing throws because the value is derived from _ControlID; change ControlID to
            ' alter it.
            Throw New Exception("Cannot set this Property")
        End Set
    End Property

End Class
