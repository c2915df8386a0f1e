' Stand-in for the social-network client library's service object, whose web service can't be reached here.
' It works on the account file Account.xml beside the program: every call reads it, every change writes it back.
' Sign-in opens a session recorded in the file; the other calls need that session. Pictures are image files
' the file names, relative to its folder; uploaded photos are copied into AccountPictures there.
Namespace Facebook.Components
    Public Class FacebookService
        ''' <summary>
        ''' IsDesktopApplication, ApplicationKey and Secret are stored but never read in this stub,
        ''' unlike the real service, which sends the application key with each request and signs it
        ''' with the secret.
        ''' </summary>
        Public Property IsDesktopApplication As Boolean
        Public Property ApplicationKey As String
        Public Property Secret As String
        Public Property SessionKey As String
        Public Property UserId As String
        Public Property SessionExpires As Boolean

        Private Shared ReadOnly Gate As New Object

        Private Shared ReadOnly Property Folder() As String
            Get
                Return My.Application.Info.DirectoryPath
            End Get
        End Property

        ''' <summary>
        ''' Signs in with no login window and no network: the user is whoever the root's UserId
        ''' attribute names, and a fresh random key becomes the open session. Any other
        ''' FacebookService object then fails against that session in Open. The real service has a
        ''' desktop application's user log in through a browser window.
        ''' </summary>
        Public Sub ConnectToFacebook()
            Dim Doc As XmlDocument = Load()
            SessionKey = Guid.NewGuid().ToString("N")
            UserId = Doc.DocumentElement.GetAttribute("UserId")
            Doc.DocumentElement("Session").SetAttribute("Key", SessionKey)
            Doc.DocumentElement("Session").SetAttribute("UserId", UserId)
            Save(Doc)
        End Sub

        Public Function GetLoggedInUser() As String
            Open()
            Return UserId
        End Function

        Public Sub LogOff()
            Dim Doc As XmlDocument = Load()
            Doc.DocumentElement("Session").SetAttribute("Key", "")
            Save(Doc)
        End Sub

        Public Function GetUserInfo() As User
            Return ToUser(UserNode(Open(), UserId))
        End Function

        Public Function GetUserInfo(ByVal Id As String) As Collection(Of User)
            Dim Users As New Collection(Of User)
            Dim Node As XmlElement = UserNode(Open(), Id)
            If Node IsNot Nothing Then Users.Add(ToUser(Node))
            Return Users
        End Function

        Public Sub SetStatus(ByVal Message As String, ByVal Clear As Boolean)
            Dim Doc As XmlDocument = Open()
            Dim Status As XmlElement = UserNode(Doc, UserId)("Status")
            If Clear OrElse Message = "" Then Status.IsEmpty = True Else Status.InnerText = Message
            Status.SetAttribute("Time", Now.ToString("s"))
            Save(Doc)
        End Sub

        ' Pending items are elements of the account: the last one of a kind is the most recent.
        Public Function GetNotifications() As Notifications
            Dim Root As XmlElement = Open().DocumentElement
            Dim Messages = Ids(Root, "Message"), Pokes = Ids(Root, "Poke"), Shares = Ids(Root, "Share")
            Return New Notifications With {.EventInvites = Ids(Root, "EventInvite"), .GroupInvites = Ids(Root, "GroupInvite"),
                .FriendRequests = Ids(Root, "FriendRequest"),
                .UnreadMessageCount = Messages.Count, .MostRecentMessageId = Messages.LastOrDefault(),
                .UnreadPokeCount = Pokes.Count, .MostRecentPokeId = Pokes.LastOrDefault(),
                .UnreadShareCount = Shares.Count, .MostRecentShareId = Shares.LastOrDefault()}
        End Function

        Public Function GetFriends() As Collection(Of User)
            Dim Doc As XmlDocument = Open()
            Dim Friends As New Collection(Of User)
            For Each Id As String In Ids(Doc.DocumentElement, "Friend")
                Friends.Add(ToUser(UserNode(Doc, Id)))
            Next
            Return Friends
        End Function

        Public Function GetPhotoAlbums(ByVal Owner As String) As Collection(Of Album)
            Dim Albums As New Collection(Of Album)
            For Each E As XmlElement In Open().DocumentElement.SelectNodes("Album[@Owner='" & Owner & "']")
                Albums.Add(ToAlbum(E))
            Next
            Return Albums
        End Function

        Public Function GetPhotos(ByVal AlbumId As String) As Collection(Of Photo)
            Dim Photos As New Collection(Of Photo)
            For Each E As XmlElement In Open().DocumentElement.SelectNodes("Album[@Id='" & AlbumId & "']/Photo")
                Photos.Add(New Photo With {.Caption = E.GetAttribute("Caption"), .CreateDate = DateOf(E, "CreateDate"),
                    .PictureSmall = Picture(E), .PictureBig = Picture(E)})
            Next
            Return Photos
        End Function

        Public Function CreateAlbum(ByVal Name As String, ByVal Location As String, ByVal Description As String) As Album
            Dim Doc As XmlDocument = Open()
            Dim E As XmlElement = Doc.CreateElement("Album")
            E.SetAttribute("Id", NextId(Doc, "//Album"))
            E.SetAttribute("Owner", UserId)
            E.SetAttribute("Name", Name)
            E.SetAttribute("Location", Location)
            E.SetAttribute("Description", Description)
            Doc.DocumentElement.InsertAfter(E, Doc.DocumentElement.SelectSingleNode("Album[last()]"))
            Save(Doc)
            Return ToAlbum(E)
        End Function

        Public Sub UploadPhoto(ByVal AlbumId As String, ByVal PhotoFile As FileInfo)
            Dim Doc As XmlDocument = Open()
            Dim E As XmlElement = Doc.CreateElement("Photo")
            E.SetAttribute("Id", NextId(Doc, "//Photo"))
            E.SetAttribute("Caption", "")
            E.SetAttribute("CreateDate", Now.ToString("s"))
            E.SetAttribute("Picture", "AccountPictures/photo" & E.GetAttribute("Id") & PhotoFile.Extension)
            Doc.DocumentElement.SelectSingleNode("Album[@Id='" & AlbumId & "']").AppendChild(E)
            PhotoFile.CopyTo(Path.Combine(Folder, E.GetAttribute("Picture")), True)
            Save(Doc)
        End Sub

        Public Function GetEvents() As Collection(Of FacebookEvent)
            Dim Events As New Collection(Of FacebookEvent)
            For Each E As XmlElement In Open().DocumentElement.SelectNodes("Event")
                Events.Add(New FacebookEvent With {.Name = E.GetAttribute("Name"), .Host = E.GetAttribute("Host"),
                    .Description = E.GetAttribute("Description"), .Location = E.GetAttribute("Location"),
                    .StartDate = DateOf(E, "StartDate"), .Picture = Picture(E), .Venue = New Venue With {.City = E("Venue").GetAttribute("City")}})
            Next
            Return Events
        End Function

        ' The file, checked against this object's session: calls fail unless SessionKey and UserId are the open session.
        Private Function Open() As XmlDocument
            Dim Doc As XmlDocument = Load()
            Dim Session As XmlElement = Doc.DocumentElement("Session")
            If SessionKey = "" OrElse SessionKey <> Session.GetAttribute("Key") OrElse UserId <> Session.GetAttribute("UserId") Then
                Throw New Exception("Session key invalid or no longer valid")
            End If
            Return Doc
        End Function

        Private Shared Function Load() As XmlDocument
            Dim Doc As New XmlDocument
            SyncLock Gate
                Doc.Load(Path.Combine(Folder, "Account.xml"))
            End SyncLock
            Return Doc
        End Function

        Private Shared Sub Save(ByVal Doc As XmlDocument)
            SyncLock Gate
                Doc.Save(Path.Combine(Folder, "Account.xml"))
            End SyncLock
        End Sub

        Private Shared Function UserNode(ByVal Doc As XmlDocument, ByVal Id As String) As XmlElement
            Return Doc.DocumentElement.SelectSingleNode("User[@Id='" & Id & "']")
        End Function

        Private Shared Function Ids(ByVal Root As XmlElement, ByVal Kind As String) As Collection(Of String)
            Dim Result As New Collection(Of String)
            For Each E As XmlElement In Root.SelectNodes(Kind)
                Result.Add(E.GetAttribute("Id"))
            Next
            Return Result
        End Function

        Private Shared Function NextId(ByVal Doc As XmlDocument, ByVal XPath As String) As String
            Dim Id As Long
            For Each E As XmlElement In Doc.SelectNodes(XPath)
                Id = Math.Max(Id, CLng(E.GetAttribute("Id")))
            Next
            Return (Id + 1).ToString()
        End Function

        Private Shared Function ToUser(ByVal E As XmlElement) As User
            Return New User With {.UserId = E.GetAttribute("Id"), .Name = E.GetAttribute("Name"), .FirstName = E.GetAttribute("FirstName"),
                .Status = New Status With {.Message = E("Status").InnerText, .Time = DateOf(E("Status"), "Time")},
                .PictureSmall = Picture(E), .PictureBig = Picture(E), .WallCount = Val(E.GetAttribute("WallCount"))}
        End Function

        Private Shared Function ToAlbum(ByVal E As XmlElement) As Album
            Return New Album With {.AlbumId = E.GetAttribute("Id"), .Name = E.GetAttribute("Name")}
        End Function

        Private Shared Function DateOf(ByVal E As XmlElement, ByVal Name As String) As Date
            Return Date.Parse(E.GetAttribute(Name), Globalization.CultureInfo.InvariantCulture)
        End Function

        Private Shared Function Picture(ByVal E As XmlElement) As Image
            Return Image.FromStream(New MemoryStream(File.ReadAllBytes(Path.Combine(Folder, E.GetAttribute("Picture")))))
        End Function
    End Class
End Namespace
