''' <summary>
''' One feed item in ctlMainRss. StringGuid is the item's own guid from the feed, which
''' DeleteControl uses to find and remember the item.
''' </summary>
Public Class ctlRssNotification
    Implements ISummaryControl

    Private _ControlID As Guid
    Private _StringGuid As String
    Private _LinkLocation As String

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _ControlID = Guid.NewGuid
    End Sub

    ''' <summary>
    ''' The row must sit in the Panel1 of a ctlMainRss. Anywhere else, the cast or the Parent lookup
    ''' throws.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        CType(Me.Parent.Parent, ctlMainRss).DeleteControl(_StringGuid)
    End Sub

    Private Sub btnDelete_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.MouseHover
        btnDelete.Image = My.Resources.x_to_hide_hover
    End Sub

    Private Sub btnDelete_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.MouseLeave
        btnDelete.Image = My.Resources.x_to_hide
    End Sub

    Private Sub lnkMessage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lnkMessage.Click
        WelvoLia.FaceBook.GoToLink(_LinkLocation)
    End Sub

    ''' <summary>
    ''' The type is always FeedItem, and setting it throws.
    ''' </summary>
    Public Property ControlType() As WelvoLia.FaceBook.NotificationTypes Implements ISummaryControl.ControlType
        Get
            Return WelvoLia.FaceBook.NotificationTypes.FeedItem
        End Get
        Set(ByVal value As WelvoLia.FaceBook.NotificationTypes)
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
            Return picIcon.Image
        End Get
        Set(ByVal value As System.Drawing.Image)
            picIcon.Image = value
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
            Me.Location = value
        End Set
    End Property

    ''' <summary>
    ''' The address the link opens.
    ''' </summary>
    Public Property LinkLocation() As String Implements ISummaryControl.LinkLocation
        Get
            Return _LinkLocation
        End Get
        Set(ByVal value As String)
            _LinkLocation = value
        End Set
    End Property

    ''' <summary>
    ''' Unlike the summary rows, this is not derived from ControlID: the feed sets it to the item's
    ''' guid.
    ''' </summary>
    Public Property StringGuid() As String Implements ISummaryControl.StringGuid
        Get
            Return _StringGuid
        End Get
        Set(ByVal value As String)
            _StringGuid = value
        End Set
    End Property

End Class
