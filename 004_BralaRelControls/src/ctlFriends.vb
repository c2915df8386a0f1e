' Shows one Facebook friend's name, small picture and status, with a button-opened context menu of
' actions on that friend. Menu items either call WelvoLia.FaceBook with the stored user ID or pass
' the request up to the hosting ctlMainFriends or frmHome. Instances compare by displayed name, so
' a list of them can be sorted.
Imports BralaRel.WelvoLia
Imports Facebook.Entity

Public Class ctlFriends
    Implements IComparable(Of ctlFriends)
    Dim _User As User

    Public ReadOnly Property FriendName() As String
        Get
            Return lblFriendsName.Text
        End Get
    End Property
    Public Sub New(ByVal iUser As User)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _User = iUser
        lblFriendsName.Text = _User.Name
        picFriend.Image = _User.PictureSmall
        lblStatus.Text = ""
        ' The "is " prefix is added only for a non-blank message, so "at work" reads "is at work"
        ' and an empty message leaves the label empty.
        If _User.Status.Message.Trim <> "" Then
            lblStatus.Text = "is "
        End If
        lblStatus.Text &= _User.Status.Message
    End Sub

    Private Sub btnMore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMore.Click
        ' The point is relative to the button, so the menu opens at its centre; an 80x24 button
        ' gives (40, 12).
        Dim iPoint As New Point(CInt(btnMore.Width / 2), CInt(btnMore.Height / 2))
        Me.ContextMenuStrip1.Show(btnMore, iPoint)
    End Sub

    Private Sub mnuPoke_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPoke.Click
        WelvoLia.FaceBook.Poke(_User.UserId)
    End Sub

    Private Sub mnuSendMessage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSendMessage.Click
        WelvoLia.FaceBook.SendMessage(_User.UserId, "", "")
    End Sub

    Private Sub mnuViewPhotos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuViewPhotos.Click
        ' Assumes the grandparent control is a ctlMainFriends; any other host throws
        ' InvalidCastException.
        DirectCast(Me.Parent.Parent, ctlMainFriends).GetPhotos(_User.Name, _User.UserId)
    End Sub


    Private Sub mnuViewProfileOnFacebook_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewProfileOnFacebook.Click
        WelvoLia.FaceBook.ViewProfile(_User.UserId)
    End Sub

    Private Sub mnuViewProfileSummary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewProfileSummary.Click
        DirectCast(Me.ParentForm, frmHome).GetProfile(_User.UserId)
    End Sub

    ''' <summary>
    ''' A Nothing argument sorts before this control; otherwise the order follows the names under VB
    ''' string comparison.
    ''' </summary>
    Public Function CompareTo(ByVal other As ctlFriends) As Integer Implements System.IComparable(Of ctlFriends).CompareTo
        If other Is Nothing Then
            Return 1
        Else
            If FriendName < other.FriendName Then
                Return -1
            ElseIf FriendName = other.FriendName Then
                Return 0
            Else
                Return 1
            End If
        End If
    End Function
End Class
