' A summary-list entry for a wall post, implementing ISummaryControl by mapping its text
' properties straight onto its time label, message label and link label. The delete button and the
' link both reach two levels up the parent chain to a ctlMainSummary. Delete passes this entry's
' Guid for removal, and the link asks the summary to show requests, so the entry must sit in a
' container that is itself inside a ctlMainSummary. The type is fixed at WallPost, and the picture
' and link location are not stored.
Imports BralaRel
Imports BralaRel.WelvoLia.FaceBook

Public Class ctlWallPost
    Implements ISummaryControl


    ''' <summary>
    ''' Key that ctlMainSummary.RemoveControl uses to find this entry. It is a fresh Guid per
    ''' instance, but ControlID can overwrite it.
    ''' </summary>
    Private _ControlID As Guid

    Public Sub New()
        Me.InitializeComponent()
        _ControlID = Guid.NewGuid()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        ' Throws InvalidCastException if the grandparent is not a ctlMainSummary, and
        ' NullReferenceException if either parent level is missing.
        DirectCast(Me.Parent.Parent, ctlMainSummary).RemoveControl(_ControlID)
    End Sub

    Private Sub btnDelete_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.MouseHover
        ' MouseLeave restores the normal image, so the button does not stay in its hover look.
        btnDelete.Image = My.Resources.x_to_hide_hover
    End Sub

    Private Sub btnDelete_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.MouseLeave
        btnDelete.Image = My.Resources.x_to_hide
    End Sub

    Private Sub lnkMessage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lnkMessage.Click
        DirectCast(Me.Parent.Parent, ctlMainSummary).GoToRequests()
    End Sub

    Public Property ControlID() As System.Guid Implements ISummaryControl.ControlID
        Get
            Return _ControlID
        End Get
        Set(ByVal value As System.Guid)
            _ControlID = value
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

    ''' <summary>
    ''' The setter discards the image and the getter returns Nothing, so no picture is kept.
    ''' </summary>
    Public Property ControlPicture() As System.Drawing.Image Implements ISummaryControl.ControlPicture
        Get
            Return Nothing
        End Get
        Set(ByVal value As System.Drawing.Image)
        End Set
    End Property

    Public Property ControlLocation() As System.Drawing.Point Implements ISummaryControl.ControlLocation
        Get
            Return Me.Location
        End Get
        Set(ByVal value As System.Drawing.Point)
            Me.Location = value
        End Set
    End Property

    Public Property ControlType() As NotificationTypes Implements ISummaryControl.ControlType
        Get
            ' Fixed to WallPost, and the setter throws, so callers must never assign this.
            Return NotificationTypes.WallPost
        End Get
        Set(ByVal value As NotificationTypes)
            Throw New Exception("Cannot set the Type of this Control")
        End Set
    End Property

    Public Property LinkLocation() As String Implements ISummaryControl.LinkLocation
        Get
            Return Nothing
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    Public Property StringGuid() As String Implements ISummaryControl.StringGuid
        Get
            ' Derived from ControlID on each read, so it follows any reassignment of the Guid,
            ' given in its default 36-character hyphenated form.
            Return Me.ControlID.ToString()
        End Get
        Set(ByVal value As String)
            Throw New Exception("Cannot set this Property")
        End Set
    End Property
End Class
