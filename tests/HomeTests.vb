Imports BralaRel

''' <summary>
''' The home screen's views, each opened from the tray menu as the program joins them.
''' </summary>
Public Class HomeTests
    ''' <summary>
    ''' Reads the stored text of user 100001's Status element from the account document, so
    ''' assertions check what was saved rather than what a label shows.
    ''' </summary>
    Private Shared Function MyStatus() As String
        Return Account().SelectSingleNode("//User[@Id='100001']/Status").InnerText
    End Function

    Private Shared Function Home(ByVal Main As frmMain) As frmHome
        Return TrayTests.Home(Main)
    End Function

    ''' <summary>
    ''' Clicks the tray's Options item and casts the first control in the home form's Panel1; the
    ''' cast throws if another view sits there, so a failed swap stops the test at once.
    ''' </summary>
    Private Shared Function OpenOptions(ByVal Main As frmMain) As ctlMainOptions
        Main.mnuOptions.PerformClick()
        Return CType(Home(Main).Panel1.Controls(0), ctlMainOptions)
    End Function

    ''' <summary>
    ''' Nothing until a view that lives in the extras window is opened, which is why the events test
    ''' pumps until it exists.
    ''' </summary>
    Private Shared Function Extras(ByVal Main As frmMain) As frmExtras
        Return Home(Main)._ExtrasForm
    End Function

    <Fact>
    Public Sub FriendsAreListedAndFoundByTheStartOfTheirName()
        Reset()
        Dim Main As frmMain = TrayTests.Start()
        Main.mnuMyFriends.PerformClick()
        Dim Friends As ctlMainFriends = Home(Main).FriendsControl
        ' Re-evaluated on each call: the friend rows sorted by Top give the on-screen order, which
        ' need not match their order in Controls.
        Dim Names = Function() Friends.Panel1.Controls.OfType(Of ctlFriends)().OrderBy(Function(Row) Row.Top).Select(Function(Row) Row.FriendName).ToArray()
        ' Rows are built while messages are pumped, so the test waits for all three friends before
        ' comparing.
        PumpUntil(Function() Names().Length = 3)
        Assert.Equal({"Alice Brown", "Ben Hall", "Chloe Diaz"}, Names())
        Friends.txtFriendSearch.Text = "b"
        ' Setting Text raises no key event, so the key-up handler is driven directly. Typing b
        ' keeps Ben Hall but drops Alice Brown, whose surname starts with B, so only the start of
        ' the whole name counts, and a lower-case b still finds the capital B.
        Invoke(Friends, "txtFriendSearch_KeyUp", Friends.txtFriendSearch, New KeyEventArgs(Keys.B))
        Assert.Equal({"Ben Hall"}, Names())

        ' A key typed while a pass builds its rows starts a newer pass, whose rows alone stay; the
        ' rows of earlier passes are let go.
        Dim Earlier = Friends.Panel1.Controls.OfType(Of ctlFriends)().ToList()
        ' Emptying the box makes the Back pass below a pass over every friend.
        Friends.txtFriendSearch.Text = ""
        ' BeginInvoke queues the c keystroke for the next message pump, so it can run in the
        ' middle of the Back pass; either way the final list must hold only Chloe Diaz, the one
        ' name starting with c.
        Friends.BeginInvoke(New MethodInvoker(Sub()
                                                  Friends.txtFriendSearch.Text = "c"
                                                  Invoke(Friends, "txtFriendSearch_KeyUp", Friends.txtFriendSearch, New KeyEventArgs(Keys.C))
                                              End Sub))
        Invoke(Friends, "txtFriendSearch_KeyUp", Friends.txtFriendSearch, New KeyEventArgs(Keys.Back))
        Assert.Equal({"Chloe Diaz"}, Names())
        Assert.All(Earlier, Sub(Row) Assert.True(Row.IsDisposed))
    End Sub

    <Fact>
    Public Sub PhotosShowTheAlbumsThenThePhotosOfTheChosenOne()
        Reset()
        Dim Main As frmMain = TrayTests.Start()
        Main.mnuMyAlbums.PerformClick()
        ' The photos view opens in the extras window, not in the home form's Panel1.
        Dim Photos As ctlMainPhotos = CType(Extras(Main).Panel1.Controls(0), ctlMainPhotos)
        Dim Captions = Function() Photos.Panel1.Controls.OfType(Of ctlPhotos)().Select(Function(Row) Row.lblDescription.Text).ToArray()
        ' Waits both for the album list to be enabled and for the first album's two photos, so no
        ' load is still running when the lists are compared.
        PumpUntil(Function() Photos.lstAlbums.Enabled AndAlso Captions().Length = 2)
        ' Albums are listed in file order, and the first one, Summer in Lisbon, is the one whose
        ' photos show at start.
        Assert.Equal({"Summer in Lisbon", "Birthday"}, Photos.lstAlbums.Items.Cast(Of Object)().Select(Function(Item) Item.ToString()).ToArray())
        Dim Before = Photos.Panel1.Controls.OfType(Of ctlPhotos)().ToList()
        ' Choosing the second album, Birthday, starts a new photo load; its captions come in file
        ' order.
        Photos.lstAlbums.SelectedIndex = 1
        PumpUntil(Function() Photos.lstAlbums.Enabled AndAlso Captions().Contains("The cake"))
        Assert.Equal({"The cake", "Everyone"}, Captions())
        ' The last album's photos are let go, and the loader stays for the next album.
        Assert.All(Before, Sub(Row) Assert.True(Row.IsDisposed))
        Assert.Contains(Photos.picLoader, Photos.Panel1.Controls.Cast(Of Control)())

        ' A photo opens large; the extras window swaps to events and to a profile, then closes.
        Dim Large As Form = Nothing
        ' The hook is set before the click because the large photo form is shown during it; the
        ' hook keeps the form for the assertion and closes it.
        OnForm(Function(Shown) TypeOf Shown Is frmLargePhoto, Sub(Shown)
                                                                   Large = Shown
                                                                   Shown.Close()
                                                               End Sub)
        Invoke(Photos.Panel1.Controls.OfType(Of ctlPhotos)().First(), "picPhoto_Click", Nothing, EventArgs.Empty)
        Assert.NotNull(Large)
        ' Events and then a profile replace the photos view inside the same extras window, each
        ' only after a pump.
        Main.mnuMyEvents.PerformClick()
        PumpUntil(Function() TypeOf Extras(Main).Panel1.Controls(0) Is ctlMainEvents)
        ' Id 100003 is Ben Hall in the account file, which the profile's user name confirms.
        Home(Main).GetProfile("100003")
        PumpUntil(Function() TypeOf Extras(Main).Panel1.Controls(0) Is ctlMainProfile)
        Assert.Equal("Ben Hall", CType(Extras(Main).Panel1.Controls(0), ctlMainProfile).fbProfile.User.Name)
        Extras(Main).Close()
        ' Closing the extras window clears the home form's _ExtrasShowing flag.
        Assert.False(Home(Main)._ExtrasShowing)
    End Sub

    <Fact>
    Public Sub UploadIntoAnExistingAlbumAndIntoANewOne()
        Reset()
        Dim Pictures As String = Path.Combine(Path.GetTempPath(), "BralaRelUpload")
        ' A temporary folder of files to upload: one.jpg, two.jpg and notes.txt are all copies of
        ' the account's sam.png.
        Directory.CreateDirectory(Pictures)
        For Each Name In {"one.jpg", "two.jpg", "notes.txt"}
            File.Copy(Path.Combine(Folder, "AccountPictures", "sam.png"), Path.Combine(Pictures, Name), True)
        Next
        ' A damaged picture has no preview, and the upload goes on.
        File.WriteAllText(Path.Combine(Pictures, "damaged.jpg"), "not a picture")
        Dim Main As frmMain = TrayTests.Start()
        Main.mnuUploadPhotos.PerformClick()
        PumpUntil(Function() Home(Main).Panel1.Controls.Count > 0 AndAlso TypeOf Home(Main).Panel1.Controls(0) Is ctlMainUploadPhotos)
        Dim Upload As ctlMainUploadPhotos = CType(Home(Main).Panel1.Controls(0), ctlMainUploadPhotos)
        Dim Status As String = ""
        ' Send sets a hook for the uploader window, then clicks OK, which opens it. Inside the
        ' hook it selects the folder in the tree, selects every listed file, uploads, pumps until
        ' the label reads Upload Complete, keeps that text in Status for the assertion after the
        ' window is cancelled.
        Dim Send = Sub()
                       OnForm(Function(Shown) TypeOf Shown Is frmPhotoUploader,
                              Sub(Shown)
                                  Dim Uploader As frmPhotoUploader = CType(Shown, frmPhotoUploader)
                                  Invoke(Uploader, "ExpTree1_ExpTreeNodeSelected", Pictures, New ExplorerControls.CShItem(Pictures))
                                  For Each Item As ListViewItem In Uploader.Browser1.ExpListItems
                                      Item.Selected = True
                                  Next
                                  Uploader.btnUpload.PerformClick()
                                  PumpUntil(Function() Uploader.lblUploadingFile.Text = "Upload Complete")
                                  Status = Uploader.lblUploadingFile.Text
                                  Uploader.btnCancel.PerformClick()
                              End Sub)
                       Upload.btnOk.PerformClick()
                   End Sub
        Upload.radCurrent.Checked = True
        ' Index 1 is the album with Id 2 in the account file, whose photo count is checked below.
        Upload.lstAlbums.SelectedIndex = 1
        Send()
        Assert.Equal("Upload Complete", Status)
        ' Each upload adds three photos, as the new album below shows, so album 2 held two before
        ' reaching five.
        Assert.Equal(5, Account().SelectNodes("//Album[@Id='2']/Photo").Count)

        Upload.radNew.Checked = True
        Upload.txtAlbumName.Text = "Winter"
        Send()
        Dim Created As XmlElement = CType(Account().SelectSingleNode("//Album[@Name='Winter']"), XmlElement)
        ' The highest existing Album Id is 2, so the service's NextId gives Winter 2 + 1 = 3.
        Assert.Equal("3", Created.GetAttribute("Id"))
        ' Four files are offered but three photos arrive, so one of the four is left out of each
        ' upload.
        Assert.Equal(3, Created.SelectNodes("Photo").Count)
        ' The first photo's Picture path names a copy under AccountPictures beside the account
        ' file, and that copy must exist.
        Assert.True(File.Exists(Path.Combine(Folder, CType(Created.FirstChild, XmlElement).GetAttribute("Picture"))))
    End Sub

    <Fact>
    Public Sub AnUploadEndingUnderAnotherViewAndASecondPhotosClickBeforeTheAlbumsCome()
        Reset()
        Dim Main As frmMain = TrayTests.Start()
        Main.mnuUploadPhotos.PerformClick()
        Dim Shown = Function() Home(Main).Panel1.Controls.Count > 0 AndAlso TypeOf Home(Main).Panel1.Controls(0) Is ctlMainUploadPhotos
        PumpUntil(Shown)
        Dim Upload As ctlMainUploadPhotos = CType(Home(Main).Panel1.Controls(0), ctlMainUploadPhotos)
        ' Starts an upload of sam.png and at once switches the home form to the summary view, so
        ' the upload ends while the upload view is not shown.
        Home(Main).UploadPhoto(Path.Combine(Folder, "AccountPictures", "sam.png"))
        Home(Main).DoSelection(frmHome.ControlTypeEnum.Summary)
        ' The end is seen through the worker going idle and the header's last-checked label
        ' mentioning the upload; the hidden upload view's OK button must then be enabled again.
        PumpUntil(Function() Not Home(Main).bgwUploadPhotos.IsBusy AndAlso Home(Main).lblLastChecked.Text.Contains("Upload"))
        Assert.True(Upload.btnOk.Enabled)

        ' Two Photos clicks back to back, the second before the first click's album load is over;
        ' with no assertion, the test passes when neither throws and the upload view ends up shown
        ' with the album worker idle.
        Invoke(Home(Main), "btnPhotos_Click", Nothing, EventArgs.Empty)
        Invoke(Home(Main), "btnPhotos_Click", Nothing, EventArgs.Empty)
        PumpUntil(Function() Shown() AndAlso Not Home(Main).bgwAlbums.IsBusy)
    End Sub

    <Fact>
    Public Sub EventsAreListedAndThePickedOneShowsItsDetail()
        Reset()
        Dim Main As frmMain = TrayTests.Start()
        Main.mnuMyEvents.PerformClick()
        PumpUntil(Function() Extras(Main) IsNot Nothing)
        Dim Events As ctlMainEvents = CType(Extras(Main).Panel1.Controls(0), ctlMainEvents)
        Assert.Equal({"Winter Market", "New Year Party"}, Events.fbEventList.FacebookEvents.Select(Function(E) E.Name).ToArray())
        Dim Detail As frmPopup = Nothing
        OnForm(Function(Shown) TypeOf Shown Is frmPopup, Sub(Shown)
                                                             Detail = CType(Shown, frmPopup)
                                                             Shown.Close()
                                                         End Sub)
        ' The list raises EventSelected only for a mouse click on an item, so the view's handler
        ' is called directly with the second event, New Year Party.
        Invoke(Events, "fbEventList_EventSelected", Events.fbEventList, New Facebook.Controls.EventSelectedEventArgs With {.FacebookEvent = Events.fbEventList.FacebookEvents(1)})
        Assert.Equal("New Year Party", Detail.lblEventName.Text)
        Assert.Equal("Bath", Detail.lblVenue.Text)
        Assert.Equal("Ben Hall", Detail.lblHost.Text)
    End Sub

    <Fact>
    Public Sub TheProfileEditsTheStatusAndShowsTheStoredTwitterStatus()
        Reset()
        ' The Twitter login goes into settings encrypted; the same credentials first post a status
        ' through the Twitter wrapper, so the profile has one to fetch.
        Settings.UpdateSetting(Settings.SettingTypes.TwitterUsername, Crypto.EncryptString128Bit("sam", "<ENCRYPTION_KEY>"))
        Settings.UpdateSetting(Settings.SettingTypes.TwitterPassword, Crypto.EncryptString128Bit("secret", "<ENCRYPTION_KEY>"))
        Dim Twitter As New WelvoLia.Twitter.Twitter("sam", "secret")
        Twitter.UpdateTwitterStatus("tweeting from the tray")
        Assert.True(Twitter.TwitterInfo.Success)
        Assert.True(Twitter.GetTwitterStatus().Success)
        Dim Main As frmMain = TrayTests.Start()
        Main.mnuProfile.PerformClick()
        Dim Profile As ctlMyProfile = CType(Home(Main).Panel1.Controls(0), ctlMyProfile)
        ' The Twitter status comes from a fetch, so the test pumps until the label holds the
        ' posted text; the Updated: line comes with it.
        PumpUntil(Function() Profile.lblTwitterStatus.Text = "tweeting from the tray")
        Assert.StartsWith("Updated: ", Profile.lblTwitterLastUpdated.Text)

        Dim Editor As ctlStatus = CType(Field(Profile, "_FacebookStatus"), ctlStatus)
        Editor.Status = "gone fishing"
        ' Chr(13) is Enter, which saves the edited status to the account.
        Invoke(Editor, "txtStatus_KeyPress", Nothing, New KeyPressEventArgs(Chr(13)))
        Assert.Equal("gone fishing", MyStatus())
    End Sub

    <Fact>
    Public Sub TheProfileSyncsToTwitterWithoutAFetchAndSaysWhenTwitterRefuses()
        Reset()
        ' Showing the Twitter status is off and syncing is on, so any text the profile's Twitter
        ' label shows comes from the sync, not from a fetch.
        Settings.UpdateSetting(Settings.SettingTypes.DisplayTwitterStatus, "False")
        Settings.UpdateSetting(Settings.SettingTypes.SyncTwitterWithFacebook, "True")
        Settings.UpdateSetting(Settings.SettingTypes.TwitterUsername, Crypto.EncryptString128Bit("sam", "<ENCRYPTION_KEY>"))
        Settings.UpdateSetting(Settings.SettingTypes.TwitterPassword, Crypto.EncryptString128Bit("secret", "<ENCRYPTION_KEY>"))
        Dim Main As frmMain = TrayTests.Start()
        ' Round one has the right password and the label shows the synced status; round two blanks
        ' the password, which the Twitter service refuses, and the label reports Unable to Update
        ' Status.
        For Each Round In {("secret", "gone fishing"), ("", "Unable to Update Status")}
            ' The password changes before the profile is reopened, so each round's new view works
            ' with it.
            Settings.UpdateSetting(Settings.SettingTypes.TwitterPassword, Crypto.EncryptString128Bit(Round.Item1, "<ENCRYPTION_KEY>"))
            Main.mnuProfile.PerformClick()
            Dim Profile As ctlMyProfile = CType(Home(Main).Panel1.Controls(0), ctlMyProfile)
            Dim Editor As ctlStatus = CType(Field(Profile, "_FacebookStatus"), ctlStatus)
            Editor.Status = "gone fishing"
            Invoke(Editor, "txtStatus_KeyPress", Nothing, New KeyPressEventArgs(Chr(13)))
            PumpUntil(Function() Profile.lblTwitterStatus.Text = Round.Item2)
        Next
        ' Twitter still holds the status from round one: the refused round changed nothing.
        Assert.Equal("gone fishing", New WelvoLia.Twitter.Twitter("sam", "secret").GetTwitterStatus().Status)
    End Sub

    <Fact>
    Public Sub TheHeaderStatusSavesOnEnterAndCancelsOnEscape()
        Reset()
        Dim Main As frmMain = TrayTests.Start()
        Dim Header As frmHome = Home(Main)
        Dim Editor As TextBox = CType(Field(Header, "_StatusText"), TextBox)
        ' Clicking the status link shows the _StatusText editor in place of the label.
        Invoke(Header, "lblStatus_LinkClicked", Nothing, Nothing)
        Editor.Text = "at the beach"
        ' Enter saves: the account gets the bare text, the label adds the is prefix, and the
        ' editor hides.
        Invoke(Header, "_StatusText_KeyPress", Editor, New KeyPressEventArgs(Chr(13)))
        Assert.Equal("at the beach", MyStatus())
        Assert.Equal("is at the beach", Header.lblStatus.Text)
        Assert.False(Editor.Visible)

        Invoke(Header, "lblStatus_LinkClicked", Nothing, Nothing)
        Editor.Text = "never mind"
        ' Chr(27) is Escape: nothing is saved, the stored status stays at the beach, and the label
        ' comes back in place of the editor.
        Invoke(Header, "_StatusText_KeyPress", Editor, New KeyPressEventArgs(Chr(27)))
        Assert.Equal("at the beach", MyStatus())
        Assert.True(Header.lblStatus.Visible)
        Assert.False(Editor.Visible)
    End Sub

    <Fact>
    Public Sub OptionsSaveWhatLoadAndTheTrayReadBack()
        Reset()
        Dim Main As frmMain = TrayTests.Start()
        Dim Options As ctlMainOptions = OpenOptions(Main)
        Options.txtMinutes.Text = "7"
        Options.chkUnreadPokes.Checked = False
        Options.chkPlayDefaultSound.Checked = False
        Options.txtSoundPath.Text = "/tmp/bell.wav"
        Options.chkSyncTwitterStatusWithFacebook.Checked = True
        Options.txtTwitterUsername.Text = "sam"
        Options.txtTwitterPassword.Text = "secret"
        Options.txtRssFeed.Text = "http://localhost:8642/feed.xml"
        Options.btnOk.PerformClick()

        Dim Again As ctlMainOptions = OpenOptions(Main)
        ' Reopening builds a new view, so the values below are read back from settings rather than
        ' left in the old controls; chkUnreadMail was never touched and stays checked.
        Assert.NotSame(Options, Again)
        Assert.Equal("7", Again.txtMinutes.Text)
        Assert.False(Again.chkUnreadPokes.Checked)
        Assert.True(Again.chkUnreadMail.Checked)
        Assert.False(Again.chkPlayDefaultSound.Checked)
        Assert.Equal("/tmp/bell.wav", Again.txtSoundPath.Text)
        Assert.True(Again.chkSyncTwitterStatusWithFacebook.Checked)
        Assert.Equal("sam", Again.txtTwitterUsername.Text)
        Assert.Equal("secret", Again.txtTwitterPassword.Text)
        Assert.Equal("http://localhost:8642/feed.xml", Again.txtRssFeed.Text)

        ' The tray reads the interval after its next check, and the Twitter login with its key.
        TrayTests.CheckAgain(Main)
        ' Seven minutes become a timer interval in milliseconds: 7 × 60000 = 420000.
        Assert.Equal(7 * 60000, Main.tmrNotify.Interval)
        ' With sync saved as on, a status set from the tray reaches Twitter under the saved login,
        ' which a fresh Twitter wrapper reads back.
        TrayTests.SetStatusFromTray(Main, "synced")
        Assert.Equal("synced", New WelvoLia.Twitter.Twitter("sam", "secret").GetTwitterStatus().Status)
    End Sub

    <Fact>
    Public Sub OptionsSaveWhenTheRunKeyCannotBeOpened()
        Reset()
        Dim Main As frmMain = TrayTests.Start()
        Dim Options As ctlMainOptions = OpenOptions(Main)
        Options.txtMinutes.Text = "9"
        Options.chkAutoStart.Checked = True
        ' The machine Run key as a folder of Mono's file-backed registry; moving it aside makes
        ' opening the key fail during the save.
        Dim Run As String = "/etc/mono/registry/LocalMachine/software/microsoft/windows/currentversion/run"
        Directory.Move(Run, Run & "-aside")
        Try
            Options.btnOk.PerformClick()
        Finally
            Directory.Move(Run & "-aside", Run)
        End Try
        ' The save still goes through: OK is enabled again, the interval is stored, and auto start
        ' is both unchecked and saved as False.
        Assert.True(Options.btnOk.Enabled)
        Assert.Equal("9", Setting(Settings.SettingTypes.NotificationTime))
        Assert.False(Options.chkAutoStart.Checked)
        Assert.Equal("False", Setting(Settings.SettingTypes.AutoStartup))
    End Sub

    <Fact>
    Public Sub OptionsIntervalFallsBackToFive()
        Reset()
        Dim Main As frmMain = TrayTests.Start()
        Settings.UpdateSetting(Settings.SettingTypes.NotificationTime, "0")
        Dim Options As ctlMainOptions = OpenOptions(Main)
        ' Opening the view replaces the stored zero with 5, in the box and in settings alike.
        Assert.Equal("5", Options.txtMinutes.Text)
        Assert.Equal("5", Setting(Settings.SettingTypes.NotificationTime))
        Options.txtMinutes.Text = "soon"
        Options.btnOk.PerformClick()
        ' A non-numeric interval leaves the stored 5 as it was.
        Assert.Equal("5", Setting(Settings.SettingTypes.NotificationTime))
    End Sub

    <Fact>
    Public Sub TheFeedListsItemsKeepsDeletedOnesAwayAndShowsThePromptOrTheFailureRow()
        Reset()
        Dim Main As frmMain = TrayTests.Start()
        Dim Feed As ctlMainRss = Nothing
        ' Re-evaluated each time against whatever view Feed holds now, since each Open may bring a
        ' new one.
        Dim Rows = Function() Feed.Panel1.Controls.OfType(Of ctlRssNotification)().ToList()
        ' Open clicks the feed item, takes the view the home form now holds, and pumps until its
        ' feed worker is idle and its loader hidden.
        Dim Open = Sub()
                       Main.mnuMyRssFeed.PerformClick()
                       Feed = Home(Main).RssControl
                       PumpUntil(Function() Not Feed.bgwFeedNotifications.IsBusy AndAlso Not Feed.picLoader.Visible)
                   End Sub
        Open()
        ' No feed address is set yet, so the view shows its prompt, rssGetTheFeed at 30 pixels
        ' high, and no item rows.
        Assert.Equal(30, Feed.rssGetTheFeed.Height)
        Assert.Empty(Rows())

        Settings.UpdateSetting(Settings.SettingTypes.RSSURL, "http://localhost:8642/feed.xml")
        ' A local server hands out the sample feed from the feed folder, which holds five items.
        Using Server = Serve(New Dictionary(Of String, String) From {{"/feed.xml", File.ReadAllText(Path.Combine(Folder, "..", "..", "stubs", "feed", "feed.xml"))}})
            Open()
            Assert.Equal(5, Rows().Count)
            Dim Deleted As ctlRssNotification = Rows()(1)
            ' Deleting the second row removes it at once and stores its guid in DeletedFeedItems.
            Invoke(Deleted, "btnDelete_Click", Nothing, EventArgs.Empty)
            Assert.Equal(4, Rows().Count)
            Assert.Contains(Deleted.StringGuid, Setting(Settings.SettingTypes.DeletedFeedItems))
            Dim Shown = Rows()
            ' Reloading keeps the deleted guid away, and the rows of the previous load are
            ' disposed.
            Open()
            Assert.Equal(4, Rows().Count)
            Assert.DoesNotContain(Rows(), Function(Row) Row.StringGuid = Deleted.StringGuid)
            Assert.All(Shown, Sub(Row) Assert.True(Row.IsDisposed))
        End Using
        ' The server is gone now, so the fetch fails and a failure row comes first in the panel.
        Open()
        Assert.IsType(Of ctlRssNotDefined)(Feed.Panel1.Controls(0))

        ' A short date is shown as it is.
        Using Server = Serve(New Dictionary(Of String, String) From {{"/feed.xml", "<rss><channel><item><guid>s</guid><title>A photo</title><pubDate>Today</pubDate></item></channel></rss>"}})
            Open()
        End Using
        Assert.Equal("Today", Rows().Single().MessageTime)
    End Sub
End Class
