' Stand-in for the social-network client library's entities: plain holders that FacebookService fills from Account.xml.
Namespace Facebook.Entity
    Public Class User
        Public Property UserId As String
        Public Property Name As String
        Public Property FirstName As String
        Public Property Status As Status
        Public Property PictureSmall As Image
        Public Property PictureBig As Image
        Public Property WallCount As Integer
    End Class

    Public Class Status
        Public Property Message As String
        Public Property Time As Date
    End Class

    Public Class Notifications
        Public Property EventInvites As Collection(Of String)
        Public Property GroupInvites As Collection(Of String)
        Public Property FriendRequests As Collection(Of String)
        Public Property UnreadMessageCount As Integer
        Public Property MostRecentMessageId As String
        Public Property UnreadPokeCount As Integer
        Public Property MostRecentPokeId As String
        Public Property UnreadShareCount As Integer
        Public Property MostRecentShareId As String
    End Class

    Public Class Album
        Public Property AlbumId As String
        Public Property Name As String
    End Class

    Public Class Photo
        Public Property Caption As String
        Public Property PictureSmall As Image
        Public Property PictureBig As Image
        Public Property CreateDate As Date
    End Class

    ' Only named by the callers (a tag list type); they never read one.
    Public Class PhotoTag
    End Class

    Public Class FacebookEvent
        Public Property Name As String
        Public Property Host As String
        Public Property Description As String
        Public Property Location As String
        Public Property StartDate As Date
        Public Property Picture As Image
        Public Property Venue As Venue
    End Class

    Public Class Venue
        Public Property City As String
    End Class
End Namespace
