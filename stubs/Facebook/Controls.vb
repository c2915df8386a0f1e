' Stand-in for the social-network client library's Windows Forms controls (Facebook.Controls).
Namespace Facebook.Controls
    ' Shows one user's picture, name and status.
    Public Class Profile
        Inherits UserControl
        Private _User As User
        Private ReadOnly picUser As New PictureBox With {.Location = New Point(10, 10), .Size = New Size(100, 100), .SizeMode = PictureBoxSizeMode.Zoom}
        Private ReadOnly lblName As New Label With {.Location = New Point(120, 10), .AutoSize = True, .Font = New Font("Tahoma", 9.75!, FontStyle.Bold)}
        Private ReadOnly lblStatus As New Label With {.Location = New Point(120, 35), .Size = New Size(200, 75)}

        Public Sub New()
            Controls.AddRange(New Control() {picUser, lblName, lblStatus})
        End Sub

        Public Property User() As User
            Get
                Return _User
            End Get
            Set(ByVal value As User)
                _User = value
                picUser.Image = value.PictureBig
                lblName.Text = value.Name
                lblStatus.Text = value.Status.Message
            End Set
        End Property
    End Class

    ' Lists events by name, start and place; clicking one raises EventSelected with it.
    Public Class EventList
        Inherits UserControl
        Private _FacebookEvents As Collection(Of FacebookEvent)
        Private WithEvents lstEvents As New ListBox With {.Dock = DockStyle.Fill, .IntegralHeight = False}
        Public Event EventSelected As EventHandler(Of EventSelectedEventArgs)

        Public Sub New()
            Controls.Add(lstEvents)
        End Sub

        Public Property FacebookEvents() As Collection(Of FacebookEvent)
            Get
                Return _FacebookEvents
            End Get
            Set(ByVal value As Collection(Of FacebookEvent))
                _FacebookEvents = value
                lstEvents.Items.Clear()
                If value Is Nothing Then Return
                For Each E As FacebookEvent In value
                    lstEvents.Items.Add(E.Name & " - " & E.StartDate & " - " & E.Location)
                Next
            End Set
        End Property

        Private Sub lstEvents_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles lstEvents.MouseClick
            Dim Index As Integer = lstEvents.IndexFromPoint(e.Location)
            If Index >= 0 Then RaiseEvent EventSelected(Me, New EventSelectedEventArgs With {.FacebookEvent = _FacebookEvents(Index)})
        End Sub
    End Class

    Public Class EventSelectedEventArgs
        Inherits EventArgs
        Public Property FacebookEvent As FacebookEvent
    End Class

    ' Only declared as field types by the tray form; nothing creates or uses them.
    Public Class InviteeList
    End Class

    Public Class FriendMap
    End Class

    Public Class PhotoAlbum
    End Class

    Public Class FriendList
    End Class
End Namespace
