Imports System.Net.Mail

''' <summary>
''' Shared helpers that open Facebook pages in the system's default handler by passing a built URL
''' to Process.Start; nothing is returned and no response is read.
''' </summary>
Public Class FaceBook
    ''' <summary>
    ''' Categories carried by Notifier.NotifierData.NotificationType to tag a notification.
    ''' </summary>
    Public Enum NotificationTypes
        Poke
        EventInvite
        FriendInvite
        GroupInvite
        UnreadShare
        UnreadMessage
        ApplicationUpdate
        WallPost
        FeedItem
        OtherStuff
        SpaceRequests
        GameRequests
    End Enum
    Public Enum PermissionTypes
        Status
        PhotoUploads
    End Enum

    ''' <summary>
    ''' Opens the authorize page asking for one extended permission. The enum's two members map to
    ''' the ext_perm values photo_upload and status_update. Any other value falls through the Select
    ''' and opens nothing.
    ''' </summary>
    Public Shared Sub GetPermissions(ByVal iPermission As PermissionTypes)
        Select Case iPermission
            Case PermissionTypes.PhotoUploads
                Dim Perm As String = "http://www.facebook.com/authorize.php?api_key=YOUR_API_KEY&v=1.0&ext_perm=photo_upload"

                System.Diagnostics.Process.Start(Perm)
            Case PermissionTypes.Status
                Dim Perm As String = "http://www.facebook.com/authorize.php?api_key=YOUR_API_KEY&v=1.0&ext_perm=status_update"
                System.Diagnostics.Process.Start(Perm)
        End Select
    End Sub

    ''' <summary>
    ''' The string goes to Process.Start unchanged, so whatever handler the shell has for it is
    ''' launched.
    ''' </summary>
    Public Shared Sub GoToLink(ByVal Link As String)
        System.Diagnostics.Process.Start(Link)
    End Sub

    ''' <summary>
    ''' UserID is appended without escaping, and this opens the same page as ViewProfile.
    ''' </summary>
    Public Shared Sub GoToFacebook(ByVal UserID As String)
        System.Diagnostics.Process.Start("http://www.facebook.com/profile.php?id=" & UserID)
    End Sub

    Public Shared Sub GoToFacebook()
        System.Diagnostics.Process.Start("http://www.facebook.com/home.php?")
    End Sub
    Public Shared Sub GoToMailBox()
        System.Diagnostics.Process.Start("http://www.facebook.com/inbox/")
    End Sub

    Public Shared Sub GoToRequests()
        System.Diagnostics.Process.Start("http://www.facebook.com/reqs.php")

    End Sub
    Public Shared Sub Poke(ByVal UserID As String)
        System.Diagnostics.Process.Start("http://www.facebook.com/poke.php?id=" & UserID)
    End Sub

    Public Shared Sub ViewProfile(ByVal UserID As String)
        System.Diagnostics.Process.Start("http://www.facebook.com/profile.php?id=" & UserID)
    End Sub

    Public Shared Sub SendMessage(ByVal UserID As String, ByVal Subject As String, ByVal Message As String)
        ' Subject and Message are escaped with Uri.EscapeDataString, so a subject of "Hi there"
        ' becomes "Hi%20there". UserID is not escaped.
        System.Diagnostics.Process.Start("http://www.facebook.com/message.php?id=" & UserID & "&subject=" & Uri.EscapeDataString(Subject) & "&msg=" & Uri.EscapeDataString(Message))
    End Sub

    Public Shared Sub ViewPhotos(ByVal UserID As String)
        System.Diagnostics.Process.Start("http://www.facebook.com/photos.php?id=" & UserID)
    End Sub

End Class
