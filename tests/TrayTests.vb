Imports BralaRel

''' <summary>
''' The tray program: sign-in, the menu, the timed check and what it announces, the pop-up
''' notifier, the summary list, the status dialog, updates and quitting.
''' </summary>
Public Class TrayTests
    ''' <summary>
    ''' Loads the copy of Account.xml that Reset put beside the tests, lets the caller change its
    ''' root element, then saves it back to the same path. The program under test and the assertions
    ''' both read this file, so they see the change. Call it after Reset, because Reset overwrites
    ''' the file.
    ''' </summary>
    Private Shared Sub EditAccount(ByVal Edit As Action(Of XmlElement))
        Dim Doc As XmlDocument = Account()
        Edit(Doc.DocumentElement)
        Doc.Save(Path.Combine(Folder, "Account.xml"))
    End Sub

    ''' <summary>
    ''' Starts the tray form as the program does and waits for the first check to finish.
    ''' </summary>
    Friend Shared Function Start() As frmMain
        ' The form is shown, not only constructed. WaitForCheck then pumps messages until Checked
        ' holds, so the caller gets a form whose first check has ended, or the test fails with
        ' "timed out" after 20 seconds.
        Dim Main As New frmMain
        Main.Show()
        WaitForCheck(Main)
        Return Main
    End Function

    ''' <summary>
    ''' Uses PumpUntil's default 20-second deadline. The failing assertion comes from PumpUntil
    ''' itself.
    ''' </summary>
    Private Shared Sub WaitForCheck(ByVal Main As frmMain)
        PumpUntil(Function() Checked(Main))
    End Sub

    Private Shared Function Checked(ByVal Main As frmMain) As Boolean
        ' All three must hold: the notifications worker is idle, the home screen exists, and its
        ' label has been set to "Last checked…". The Nothing test comes before the label is read,
        ' so AndAlso skips the read while the home screen is not yet created.
        Return Not Main.bgwNotifications.IsBusy AndAlso Home(Main) IsNot Nothing AndAlso Home(Main).lblLastChecked.Text.StartsWith("Last checked")
    End Function

    Friend Shared Function Home(ByVal Main As frmMain) As frmHome
        ' Reads the private _HomeScreen member through TestData.Field. Field asks for a field or a
        ' property of that name, so this works whether the member is declared plainly or
        ' WithEvents.
        Return CType(Field(Main, "_HomeScreen"), frmHome)
    End Function

    Private Shared Function Summary(ByVal Main As frmMain) As ctlMainSummary
        Return CType(Field(Main, "_SummaryControl"), ctlMainSummary)
    End Function

    Private Shared Function PopUps(ByVal Main As frmMain) As frmNotifier
        Return CType(Field(Main, "_PopMessage"), frmNotifier)
    End Function

    Private Shared Function Rows(ByVal Main As frmMain) As List(Of ISummaryControl)
        ' Casts every control in the summary's Panel1 to ISummaryControl, so a control there that
        ' does not implement it makes Cast throw. The list is a snapshot, so call again after rows
        ' are added or deleted.
        Return Summary(Main).Panel1.Controls.Cast(Of ISummaryControl)().ToList()
    End Function

    Friend Shared Sub CheckAgain(ByVal Main As frmMain)
        ' Closing the pop-up first empties its queue (the pop-up test sees a count of 0 after
        ' picClose_Click). Counts read after the next check then show only what that check queued.
        Invoke(PopUps(Main), "picClose_Click", Nothing, EventArgs.Empty)
        Main.mnuCheckAll.PerformClick()
        WaitForCheck(Main)
    End Sub

    ''' <summary>
    ''' Types Text into the tray's status dialog and saves it with Enter.
    ''' </summary>
    Friend Shared Sub SetStatusFromTray(ByVal Main As frmMain, ByVal Text As String)
        ' The watcher is registered before the menu click because the status dialog may be modal,
        ' in which case PerformClick does not return until it closes. OnForm's timer ticks inside
        ' that modal loop and answers the dialog.
        OnForm(Function(Shown) TypeOf Shown Is frmStatus,
               Sub(Dialog)
                   Dim Status As frmStatus = CType(Dialog, frmStatus)
                   ' Order matters: enter edit mode, put the text in, send Chr(13) (Enter) to the
                   ' key handler, which saves, then close so the menu click returns.
                   Invoke(Status, "lnkEdit_LinkClicked", Nothing, Nothing)
                   Status.txtStatus.Text = Text
                   Invoke(Status, "txtStatus_KeyPress", Status.txtStatus, New KeyPressEventArgs(Chr(13)))
                   Status.Close()
               End Sub)
        Main.mnuUpdateStatus.PerformClick()
    End Sub

    <Fact>
    Public Sub StartSignsInWithANewSessionAndEnablesTheMenu()
        Reset()
        Dim Main As frmMain = Start()
        Assert.Equal("Log Out", Main.mnuLogout.Text)
        Assert.True(Main.mnuCheckAll.Enabled)
        Assert.True(Main.mnuMyFriends.Enabled)
        Assert.Equal("True", Setting(Settings.SettingTypes.KeepLoggedIn))
        ' The session key saved in the settings must equal the key that the account file records
        ' after sign-in.
        Assert.Equal(Account().DocumentElement("Session").GetAttribute("Key"), Setting(Settings.SettingTypes.SessionKey))
        Assert.Equal("100001", Setting(Settings.SettingTypes.UserID))
    End Sub

    <Fact>
    Public Sub StartRestoresAnOpenSessionAndReconnectsWhenItIsStale()
        Reset()
        ' The account file and the settings are given the same key and user id, so the program
        ' should reuse this session; the unchanged "kept" key afterwards shows no new session
        ' replaced it.
        EditAccount(Sub(Root) Root("Session").SetAttribute("Key", "kept"))
        EditAccount(Sub(Root) Root("Session").SetAttribute("UserId", "100001"))
        Settings.UpdateSetting(Settings.SettingTypes.KeepLoggedIn, "True")
        Settings.UpdateSetting(Settings.SettingTypes.SessionKey, "kept")
        Settings.UpdateSetting(Settings.SettingTypes.UserID, "100001")
        Dim Main As frmMain = Start()
        Assert.Equal("kept", Account().DocumentElement("Session").GetAttribute("Key"))
        Assert.True(Main.mnuCheckAll.Enabled)

        Reset()
        ' This time the settings hold a key the account file does not know.
        Settings.UpdateSetting(Settings.SettingTypes.KeepLoggedIn, "True")
        Settings.UpdateSetting(Settings.SettingTypes.SessionKey, "stale")
        Settings.UpdateSetting(Settings.SettingTypes.UserID, "100001")
        ' Start is not used here, so the sign-in results can be checked straight after Show,
        ' before the check is waited for.
        Main = New frmMain
        Main.Show()
        ' The first try fails and turns KeepLoggedIn off; the second connects anew.
        Assert.Equal("Log Out", Main.mnuLogout.Text)
        Assert.NotEqual("stale", Setting(Settings.SettingTypes.SessionKey))
        Assert.Equal(Account().DocumentElement("Session").GetAttribute("Key"), Setting(Settings.SettingTypes.SessionKey))
        ' Ends the test only after the first check has finished.
        WaitForCheck(Main)
    End Sub

    <Fact>
    Public Sub LogOutThenLogInFromTheSameItem()
        Reset()
        Dim Main As frmMain = Start()
        ' The same menu item logs out or logs in; its text shows which it will do next.
        Main.mnuLogout.PerformClick()
        Assert.Equal("Log In to Facebook", Main.mnuLogout.Text)
        Assert.False(Main.mnuCheckAll.Enabled)
        ' Logging out empties the Key attribute in the account file and turns KeepLoggedIn off.
        Assert.Equal("", Account().DocumentElement("Session").GetAttribute("Key"))
        Assert.Equal("False", Setting(Settings.SettingTypes.KeepLoggedIn))

        Main.mnuLogout.PerformClick()
        Assert.Equal("Log Out", Main.mnuLogout.Text)
        Assert.True(Main.mnuCheckAll.Enabled)
        Assert.NotEqual("", Account().DocumentElement("Session").GetAttribute("Key"))
    End Sub

    <Fact>
    Public Sub ACheckAnnouncesEachPendingCategoryOnce()
        Reset()
        Dim Main As frmMain = Start()
        ' These counts come from the account file that Reset copies.
        Assert.Equal("Unread Messages (2)", Main.mnuUnreadMessages.Text)
        Assert.True(Main.mnuUnreadMessages.Font.Bold)
        Assert.Equal("Unread Pokes (1)", Main.mnuUnreadPokes.Text)
        Assert.Equal("Unread Shares (2)", Main.mnuUnreadShares.Text)
        Assert.Equal("Event Invites (1)", Main.mnuEventInvites.Text)
        Assert.Equal("Group Invites (1)", Main.mnuGroupInvites.Text)
        Assert.Equal("Friend Invites (2)", Main.mnuFriendInvites.Text)
        Assert.Equal("Wall Posts (4)", Main.mnuWallPosts.Text)
        ' One row each, one per friend request; the summary opens on the first announcement.
        Dim Types = Rows(Main).Select(Function(Row) Row.ControlType).ToList()
        ' Eight rows: the six other categories give one row each, and the two friend requests give
        ' one row apiece, so 6 + 2 = 8.
        Assert.Equal(8, Types.Count)
        Assert.Equal(2, Types.Where(Function(T) T = WelvoLia.FaceBook.NotificationTypes.FriendInvite).Count())
        Assert.Contains(WelvoLia.FaceBook.NotificationTypes.Poke, Types)
        Assert.Contains(WelvoLia.FaceBook.NotificationTypes.UnreadShare, Types)
        Assert.Contains(WelvoLia.FaceBook.NotificationTypes.WallPost, Types)
        Assert.True(Home(Main).Visible)
        Assert.Same(Summary(Main), Home(Main).Panel1.Controls(0))
        ' Wall posts are not popped up while the home screen shows.
        Assert.Equal(7, PopUps(Main).Notifications.Count)

        ' The second check finds nothing new, so there are still 8 rows. Because CheckAgain
        ' emptied the pop-up queue, the 0 shows that nothing was announced again.
        CheckAgain(Main)
        Assert.Equal(8, Rows(Main).Count)
        Assert.Equal(0, PopUps(Main).Notifications.Count)
    End Sub

    <Fact>
    Public Sub AFirstCheckThatFetchesNothingStillEndsAsChecked()
        Reset()
        Dim Main As frmMain = Start()
        ' Back to nothing fetched yet, and the next fetch fails: the session is no longer open.
        GetType(frmMain).GetField("_Notifications", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(Main, Nothing)
        ' The account file's key no longer matches the session the program holds, which makes the
        ' next fetch fail.
        EditAccount(Sub(Root) Root("Session").SetAttribute("Key", "closed"))
        ' The check ends as checked instead of stopping at the first category.
        CheckAgain(Main)
    End Sub

    <Fact>
    Public Sub AnnouncementRules()
        Reset()
        ' Turns off announcements for pokes.
        Settings.UpdateSetting(Settings.SettingTypes.NotifyPoke, "False")
        ' Sets the account's wall count to 30 before the first check. The test expects a jump that
        ' large to move only the stored baseline.
        EditAccount(Sub(Root) Root.SelectSingleNode("User[@Id='100001']").Attributes("WallCount").Value = "30")
        Dim Main As frmMain = Start()
        ' A category switched off is skipped; a jump of more than 20 wall posts only moves the baseline.
        Assert.Equal("Unread Pokes (0)", Main.mnuUnreadPokes.Text)
        Assert.DoesNotContain(Rows(Main), Function(Row) Row.ControlType = WelvoLia.FaceBook.NotificationTypes.Poke)
        Assert.DoesNotContain(Rows(Main), Function(Row) Row.ControlType = WelvoLia.FaceBook.NotificationTypes.WallPost)
        ' The baseline is now 30, which the next check compares against.
        Assert.Equal("30", Setting(Settings.SettingTypes.WallCount))

        ' Friend requests are announced per requester, new messages by their id, wall posts by count.
        EditAccount(Sub(Root)
                        ' Three new items: one friend request, one message, and a wall count
                        ' rising from 30 to 33.
                        Dim Request As XmlElement = Root.OwnerDocument.CreateElement("FriendRequest")
                        Request.SetAttribute("Id", "100002")
                        Root.AppendChild(Request)
                        Dim Message As XmlElement = Root.OwnerDocument.CreateElement("Message")
                        Message.SetAttribute("Id", "90003")
                        Root.AppendChild(Message)
                        Root.SelectSingleNode("User[@Id='100001']").Attributes("WallCount").Value = "33"
                    End Sub)
        Dim Before As Integer = Rows(Main).Count
        CheckAgain(Main)
        ' One row for the new requester, one for the new message and one for the wall posts; the
        ' rise of 3 is within the 20 limit, so it is announced.
        Assert.Equal(Before + 3, Rows(Main).Count)
        ' Two requests from the file plus the new one make 3.
        Assert.Equal("Friend Invites (3)", Main.mnuFriendInvites.Text)
        Assert.Equal("Unread Messages (3)", Main.mnuUnreadMessages.Text)
        ' 33 - 30 = 3 new wall posts.
        Assert.Equal("Wall Posts (3)", Main.mnuWallPosts.Text)
        ' Index 1 is read because CheckAgain emptied the queue before this check, so only this
        ' check's announcements are in it.
        Assert.Equal("Alice Brown wants to be your Friend!", CType(PopUps(Main).Notifications(1), WelvoLia.Notifier.NotifierData).NotifyContent)
        ' Requester ids are stored in one setting, each with a leading comma, and the new id is
        ' added at the end.
        Assert.Equal(",100005,100006,100002", Setting(Settings.SettingTypes.FriendRequests))
    End Sub

    <Fact>
    Public Sub ThePopUpShowsItsQueueAndStepsNextBackAndClose()
        Reset()
        Dim Main As frmMain = Start()
        Dim Pop As frmNotifier = PopUps(Main)
        Assert.True(Pop.Visible)
        Assert.True(Pop.IsBusy)
        ' Seven items, not eight, because wall posts are not queued while the home screen shows;
        ' pumping lets the pop-up reach its first item.
        PumpUntil(Function() Pop.lblNotificationCount.Text = "1/7")
        Assert.Equal("You have 2 new Unread Message(s)", Pop.lblMessage.Text)
        ' Next and Back step from the item on screen.
        Invoke(Pop, "picNext_Click", Nothing, EventArgs.Empty)
        Assert.Equal("2/7", Pop.lblNotificationCount.Text)
        Invoke(Pop, "picBack_Click", Nothing, EventArgs.Empty)
        Assert.Equal("1/7", Pop.lblNotificationCount.Text)
        ' Hovering a child pauses the pop-up; leaving the form straight from it lets it go on.
        Invoke(Pop, "picClose_MouseEnter", Nothing, EventArgs.Empty)
        Assert.False(Pop.tmrAnimate.Enabled)
        ' OnMouseLeave is protected, so reflection raises the leave event on picClose directly, as
        ' if the pointer left the form from that child.
        GetType(Control).GetMethod("OnMouseLeave", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Pop.picClose, {EventArgs.Empty})
        Assert.True(Pop.tmrAnimate.Enabled)
        ' Closing hides the pop-up, stops it and empties its queue.
        Invoke(Pop, "picClose_Click", Nothing, EventArgs.Empty)
        Assert.False(Pop.Visible)
        Assert.False(Pop.IsBusy)
        Assert.Equal(0, Pop.Notifications.Count)
    End Sub

    <Fact>
    Public Sub TheSoundAfterACheckIsTheDefaultTheCustomFileOrNone()
        ' The custom sound is fetched from the local server, so its request shows that it played.
        Using Server = Serve(New Dictionary(Of String, String))
            ' Each tuple gives PlayDefaultSound and DisableSounds, then the expected number of
            ' requests: the default sound makes 0, the custom file 1, and disabled sounds 0.
            For Each Choice In {({"True", "False"}, 0), ({"False", "False"}, 1), ({"False", "True"}, 0)}
                Reset()
                ' Requested collects paths for the whole run, so it is cleared for each case.
                Requested.Clear()
                Settings.UpdateSetting(Settings.SettingTypes.PlayDefaultSound, Choice.Item1(0))
                Settings.UpdateSetting(Settings.SettingTypes.DisableSounds, Choice.Item1(1))
                ' The server has no files, so it answers 404, but the request is still recorded,
                ' and that is all the assertion counts.
                Settings.UpdateSetting(Settings.SettingTypes.NotificationSound, "http://localhost:8642/sound.wav")
                Start()
                Assert.Equal(Choice.Item2, Requested.Count)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub DeletingASummaryRowMovesTheRowsBelowUpByItsSlot()
        Reset()
        Dim Main As frmMain = Start()
        ' Friend invites and two one-slot kinds are covered, since their rows are of different
        ' heights.
        For Each Kind In {WelvoLia.FaceBook.NotificationTypes.FriendInvite, WelvoLia.FaceBook.NotificationTypes.UnreadMessage, WelvoLia.FaceBook.NotificationTypes.UnreadShare}
            Dim Removed As ISummaryControl = Rows(Main).First(Function(Row) Row.ControlType = Kind)
            ' Positions are recorded before the delete, keyed by row, and split into the rows
            ' below and the rows above the removed one.
            Dim Below = Rows(Main).Where(Function(Row) Row.ControlLocation.Y > Removed.ControlLocation.Y).ToDictionary(Function(Row) Row, Function(Row) Row.ControlLocation.Y)
            Dim Above = Rows(Main).Where(Function(Row) Row.ControlLocation.Y < Removed.ControlLocation.Y).ToDictionary(Function(Row) Row, Function(Row) Row.ControlLocation.Y)
            Invoke(Removed, "btnDelete_Click", Nothing, EventArgs.Empty)
            Assert.DoesNotContain(Removed, Rows(Main))
            ' The test expects a friend-invite row to take 80 pixels and the other kinds 30. Each
            ' row below moves up by that amount; rows above stay put.
            Dim Slot As Integer = If(Kind = WelvoLia.FaceBook.NotificationTypes.FriendInvite, 80, 30)
            For Each Row In Below
                Assert.Equal(Row.Value - Slot, Row.Key.ControlLocation.Y)
            Next
            For Each Row In Above
                Assert.Equal(Row.Value, Row.Key.ControlLocation.Y)
            Next
        Next
    End Sub

    <Fact>
    Public Sub TheStatusDialogSetsTheStatusAndTwitterWhenSyncIsOn()
        Reset()
        Settings.UpdateSetting(Settings.SettingTypes.SyncTwitterWithFacebook, "True")
        ' The Twitter name and password are saved encrypted with Crypto.EncryptString128Bit, in
        ' the form the program reads them from the settings.
        Settings.UpdateSetting(Settings.SettingTypes.TwitterUsername, Crypto.EncryptString128Bit("sam", "<ENCRYPTION_KEY>"))
        Settings.UpdateSetting(Settings.SettingTypes.TwitterPassword, Crypto.EncryptString128Bit("secret", "<ENCRYPTION_KEY>"))
        SetStatusFromTray(Start(), "off to the coast")
        Assert.Equal("off to the coast", Account().SelectSingleNode("//User[@Id='100001']/Status").InnerText)
        ' A separate Twitter client with the same name and password reads the status back.
        Dim Twitter As New WelvoLia.Twitter.Twitter("sam", "secret")
        Assert.Equal("off to the coast", Twitter.GetTwitterStatus().Status)
    End Sub

    <Fact>
    Public Sub CheckForUpdatesAgainstALocalManifest()
        Reset()
        Dim Main As frmMain = Start()
        ' {0} is filled with a file name. The version is empty and the modified date is fixed and
        ' old.
        Dim Manifest As String = "<update><name><filename>{0}</filename><fileversion></fileversion><FileModifiedDate>2001-01-01 00:00:00</FileModifiedDate></name></update>"
        Dim Said As String = ""
        Using Server = Serve(New Dictionary(Of String, String) From {{"/update/ServerManifest.xml", String.Format(Manifest, "ReleaseNotes.txt")}})
            ' Set before the click because the message box is modal. Answering No declines the
            ' update after its text has been captured.
            OnMessageBox("No", Sub(Text) Said = Text)
            Main.mnuUpdate.PerformClick()
        End Using
        Assert.StartsWith("A New Update is Available", Said)
        Assert.Equal("New Update is Available!", Main.mnuUpdate.Text)
        ' The check also appends an ApplicationUpdate item as the last entry in the pop-up queue.
        Assert.Equal(WelvoLia.FaceBook.NotificationTypes.ApplicationUpdate, CType(PopUps(Main).Notifications(PopUps(Main).Notifications.Count - 1), WelvoLia.Notifier.NotifierData).NotificationType)

        Main = Start()
        ' A manifest naming Tests.dll is expected to report no update.
        Using Server = Serve(New Dictionary(Of String, String) From {{"/update/ServerManifest.xml", String.Format(Manifest, "Tests.dll")}})
            OnMessageBox("OK", Sub(Text) Said = Text)
            Main.mnuUpdate.PerformClick()
        End Using
        Assert.Equal("No Updates Available", Said)
        Assert.Equal("Check for Updates", Main.mnuUpdate.Text)
    End Sub

    <Fact>
    Public Sub QuitClosesTheProgram()
        Reset()
        ' Started as the program starts; a timer quits once signed in, and fails the test at the deadline.
        Dim App = CType(Activator.CreateInstance(GetType(frmMain).Assembly.GetType("BralaRel.My.MyApplication"), True), ApplicationServices.WindowsFormsApplicationBase)
        Dim Deadline As Date = Now.AddSeconds(20), Quit As New Timer With {.Interval = 100, .Enabled = True}, Main As frmMain = Nothing
        AddHandler Quit.Tick, Sub()
                                  If Now > Deadline Then Quit.Stop() : Throw New TimeoutException("Run did not return after Quit")
                                  Dim Shown = CType(Field(App, "MainForm"), frmMain)
                                  ' Acts only once, and only after MainForm exists and its first
                                  ' check has ended; setting Main first keeps a later tick from
                                  ' clicking Quit again.
                                  If Main IsNot Nothing OrElse Shown Is Nothing OrElse Not Checked(Shown) Then Return
                                  Main = Shown
                                  Main.mnuQuit.PerformClick()
                              End Sub
        ' Run blocks until the program ends. The Quit timer ticks inside Run's message loop.
        App.Run(New String() {})
        Quit.Dispose()
        ' After quitting, the tray icon must be hidden.
        Assert.False(Main.NotifyIcon1.Visible)
    End Sub
End Class
