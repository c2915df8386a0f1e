' Runs a tray-resident Facebook client. A hidden main form owns a NotifyIcon with a context menu,
' logs in through FacebookService, and polls for notifications on a timer. Each poll goes from
' GetFacebookNotifications to the bgwNotifications worker, where GetNotifications_Async fetches
' the user and the notifications. It then reaches RunWorkerCompleted, which runs the enabled
' per-category checks on the UI thread, then UpdateHome and FetchNotificationsComplete. Each
' category check compares fetched data with a count or id kept in Settings. On a change it queues
' a NotifierData in _PopMessage and inserts a control at the top of the summary panel, pushing
' older ones down. Login state lives in _User, which SetMenuOptions reads to enable or disable the
' menu, and in the KeepLoggedIn, SessionKey and UserID settings written by SaveSession.
Imports System.ComponentModel
Imports Facebook.Entity.Enums
Imports Facebook.Components
Imports Facebook.Controls
Imports BralaRel.Controls
Imports BralaRel.WelvoLia

''' <summary>
''' The form itself is moved off-screen and hidden, so the user sees only the tray icon and its
''' context menu; the form holds the timer, both background workers and the single home screen.
''' </summary>
Public Class frmMain

#Region "Class Level Variables"

    ''' <summary>
    ''' Shared by login, status updates, notification fetches and every frmHome created here. Its
    ''' Secret is switched between the secret saved after a login and OriginalSecret on logout or
    ''' login failure.
    ''' </summary>
    Private _FacebookService As FacebookService
    Private _InviteeList As InviteeList
    Private _EventList As EventList
    Private _FriendMap As FriendMap
    Private _PhotoAlbum As PhotoAlbum
    Private _friendList As FriendList
    Private _Profile As Profile
    ''' <summary>
    ''' Written on the worker thread by GetNotifications_Async and read by the category checks in
    ''' the completion handler. While it is still Nothing, the completion handler skips every
    ''' category check.
    ''' </summary>
    Private _Notifications As Facebook.Entity.Notifications
    ''' <summary>
    ''' Logged-in user, or Nothing when logged out. SetMenuOptions, the tray double-click and
    ''' mnuLogOut_Click all branch on it, and each successful fetch replaces it so WallCount and
    ''' Status are current.
    ''' </summary>
    Private _User As Facebook.Entity.User
    Private _StatusFormShowing As Boolean
    ''' <summary>
    ''' Replaced on every successful login, with the previous one disposed; WithEvents wires its
    ''' HomeClosing and StatusChanged events to the handlers below.
    ''' </summary>
    Private WithEvents _HomeScreen As frmHome
    ''' <summary>
    ''' Set by ShowHome and cleared on HomeClosing or when a login disposes the old home screen;
    ''' while True, new wall posts add a summary item but no popup.
    ''' </summary>
    Private _HomeScreenShowing As Boolean
    ''' <summary>
    ''' Panel1 holds the stacked summary items. New ones go in at Y = 5 after the older ones move
    ''' down, and ControlDeleted closes the gap when one is removed. A fresh, empty one is created
    ''' on each login.
    ''' </summary>
    Private WithEvents _SummaryControl As ctlMainSummary
    Private WithEvents _PhotosControl As ctlMainPhotos

    Private _FetchNotificationRetries As Integer

    ''' <summary>
    ''' Queue of NotifierData displayed by PopOut after a poll; while IsBusy is True,
    ''' GetFacebookNotifications skips the poll entirely.
    ''' </summary>
    Private _PopMessage As frmNotifier
    ''' <summary>
    ''' Set by CheckForUpdate; when True, GetUpdate runs the updater instead of checking again.
    ''' </summary>
    Private _UpdateAvailable As Boolean
    ''' <summary>
    ''' This is True until ShowSummaryOnStartup opens the home screen once. While it is True, each
    ''' login runs an immediate check.
    ''' </summary>
    Private _FirstLogin As Boolean

#End Region

#Region "Form Events"

    ''' <summary>
    ''' The uninstall argument is handled before any other setup, so an uninstall run never logs in.
    ''' The notification timer interval is NotificationTime minutes in milliseconds, and CInt throws
    ''' if that setting is not numeric.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        _FirstLogin = True

        ''# Run uninstaller if argument passed
        Dim args() As String = System.Environment.GetCommandLineArgs()
        Dim arg As String
        For Each arg In args
            ' Matches an argument whose text before the first = is /u in any case; the text after
            ' it is passed to msiexec /x, then the form closes and End stops the process so
            ' nothing below runs.
            If arg.Split("="c)(0).ToLower = "/u" Then
                Dim linkcode As String = arg.Split("="c)(1)
                Dim systemPath As String
                systemPath = System.Environment.GetFolderPath(Environment.SpecialFolder.System)
                Dim pi As New System.Diagnostics.ProcessStartInfo(systemPath + "\msiexec.exe", "/x " + linkcode)
                Process.Start(pi)
                Me.Close()
                Application.Exit()
                End
            End If
        Next

        ''# Hide from view initially
        Me.StartPosition = FormStartPosition.Manual
        ' With a manual start position at (-500, -500), the form stays off-screen during the
        ' moment before Load hides it.
        Me.Location = New Point(-500, -500)

        ''# Create new Facebook Object
        _FacebookService = New FacebookService

        ''# Set app key and secret
        _FacebookService.IsDesktopApplication = True
        ' The secret read here may be one saved by an earlier login; logout and failed logins
        ' reset this setting to OriginalSecret, so the next start begins from that instead.
        _FacebookService.ApplicationKey = Settings.FetchSetting(WelvoLia.Settings.SettingTypes.api_key)
        _FacebookService.Secret = Settings.FetchSetting(WelvoLia.Settings.SettingTypes.secret)

        ''# Set Notifyicon
        Me.NotifyIcon1.Icon = My.Resources.down
        Me.NotifyIcon1.Text = "BralaRel Logging In..."

        ''# Reset old vars
        Settings.UpdateSetting(WelvoLia.Settings.SettingTypes.FriendRequests, "")
        ' Empty ids and zero counts make each category's first comparison of this run see a
        ' change, so whatever is pending is announced once after start. WallCount is not reset and
        ' carries over between runs.
        Settings.UpdateSetting(WelvoLia.Settings.SettingTypes.MostRecentPokeID, "")
        Settings.UpdateSetting(WelvoLia.Settings.SettingTypes.MostRecentMessageID, "")
        Settings.UpdateSetting(WelvoLia.Settings.SettingTypes.MostRecentShareID, "")
        Settings.UpdateSetting(WelvoLia.Settings.SettingTypes.EventInviteCount, "0")
        Settings.UpdateSetting(WelvoLia.Settings.SettingTypes.GroupInviteCount, "0")

        ''#set images for contextstrip
        Me.mnuEventInvites.Image = My.Resources._event
        Me.mnuFriendInvites.Image = My.Resources._friend
        Me.mnuGroupInvites.Image = My.Resources.group
        Me.mnuMyFacebook.Image = My.Resources.favicon
        Me.mnuUnreadMessages.Image = My.Resources.message
        Me.mnuUnreadPokes.Image = My.Resources.poke
        Me.mnuUnreadShares.Image = My.Resources.share_new_item
        Me.mnuQuit.Image = My.Resources.x_to_hide_hover
        Me.mnuLogout.Image = My.Resources.button_cancel
        Me.mnuCheckAll.Image = My.Resources.notifications
        Me.mnuRecentNotifications.Image = My.Resources.desktop31
        Me.mnuMyFriends.Image = My.Resources.friend_guy
        Me.mnuUpdate.Image = My.Resources.download1
        Me.mnuWallPosts.Image = My.Resources.wall_post
        Me.mnuUploadPhotos.Image = My.Resources.photo
        Me.mnuMyAlbums.Image = My.Resources.photo
        Me.mnuUpdateStatus.Image = My.Resources.hidden
        Me.mnuProfile.Image = My.Resources.favicon

        ''# initialize popup message generator
        _PopMessage = New frmNotifier
        ' Starts empty; the category checks and CheckForUpdate append to it, and PopOut in
        ' FetchNotificationsComplete displays it.
        _PopMessage.Notifications = New ArrayList

        ''# Set Notifications timer interval
        tmrNotify.Interval = CInt(Settings.FetchSetting(WelvoLia.Settings.SettingTypes.NotificationTime)) * 1000 * 60

    End Sub

    ''' <summary>
    ''' Shows only the tray icon and logs in synchronously before the timer starts, so no tick can
    ''' run before a login attempt has finished.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ''# Hide Menubar form
        Me.NotifyIcon1.Visible = True
        Me.ShowInTaskbar = False
        Me.Hide()
        Me.Visible = False
        LogInToFacebook()

        ''#Set Notifications timer interval
        tmrNotify.Interval = CInt(Settings.FetchSetting(WelvoLia.Settings.SettingTypes.NotificationTime) * 1000 * 60)

        ''#Start notifications tmr
        tmrNotify.Enabled = True
        ' The interval set just above is again NotificationTime minutes converted to milliseconds:
        ' a setting of 5 gives 5 × 1000 × 60 = 300000.
        tmrNotify.Start()

    End Sub

    ''' <summary>
    ''' Every tick starts a poll; FetchNotificationsComplete re-reads the interval from settings
    ''' after each completed poll.
    ''' </summary>
    Private Sub tmrNotify_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrNotify.Tick
        ''# Fetch Notifications
        GetFacebookNotifications()
    End Sub

#End Region

#Region "Child Form Handlers"
#Region "HomeScreen"
    ''' <summary>
    ''' Once the user closes the home screen, new wall posts produce popups again.
    ''' </summary>
    Private Sub _HomeScreen_HomeClosing() Handles _HomeScreen.HomeClosing
        _HomeScreenShowing = False
    End Sub

#End Region

#Region "SummaryControl"
    ''' <summary>
    ''' Finds the deleted item by ControlID, counting its index in Panel1.Controls, removes it, then
    ''' moves each item below it up by that item's step: 80 for a friend invite, 30 otherwise, the
    ''' same steps used when items are inserted. Example: removing a message item at Y = 35 moves an
    ''' item at Y = 65 up to 35, while one at Y = 5 stays put.
    ''' </summary>
    Private Sub _SummaryControl_ControlDeleted(ByVal ControlID As System.Guid) Handles _SummaryControl.ControlDeleted
        Dim index As Integer = 0
        Dim found As Boolean = False
        Dim oldLocation As Point
        Dim shift As Integer = 0
        For Each item As ISummaryControl In _SummaryControl.Panel1.Controls
            If item.ControlID = ControlID Then
                oldLocation = item.ControlLocation
                found = True
                Select Case item.ControlType
                    Case WelvoLia.FaceBook.NotificationTypes.FriendInvite
                        shift = 80
                    Case Else
                        shift = 30
                End Select

                Exit For
            End If

            index += 1

        Next
        ' When no item carries the id nothing is removed or moved; index stops at the match
        ' because of Exit For.
        If found Then
            _SummaryControl.Panel1.Controls.RemoveAt(index)
            ''# shiften
            For Each item As ISummaryControl In _SummaryControl.Panel1.Controls
                ' Only items lower on the panel, with a greater Y, move; each moved item also gets
                ' X = 10.
                If item.ControlLocation.Y > oldLocation.Y Then
                    item.ControlLocation() = New Point(10, item.ControlLocation.Y - shift)
                End If

            Next

        End If

    End Sub

#End Region


#End Region

#Region "Menu Item Clicks"

    ''' <summary>
    ''' Double-clicking the tray icon opens the summary only while logged in; when logged out it
    ''' does nothing.
    ''' </summary>
    Private Sub NotifyIcon1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles NotifyIcon1.DoubleClick
        If Not _User Is Nothing Then
            ShowHome(frmHome.ControlTypeEnum.Summary)
        End If

    End Sub

    Private Sub mnuUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUpdate.Click
        GetUpdate()
    End Sub

    Private Sub mnuCheckAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCheckAll.Click
        GetFacebookNotifications()
    End Sub

    Private Sub mnuMyFacebook_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMyFacebook.Click
        WelvoLia.FaceBook.GoToFacebook()
    End Sub

    ''' <summary>
    ''' The icon is hidden and cleared before Close so it leaves the tray immediately.
    ''' </summary>
    Private Sub mnuQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuQuit.Click

        ''# Hide Menubar form
        Me.NotifyIcon1.Visible = False
        Me.NotifyIcon1.Icon = Nothing
        Me.Close()

    End Sub

    ''' <summary>
    ''' Opens the requests page and shows zero in regular font. The stored EventInviteCount is left
    ''' alone, so the same invites are not announced again on the next poll.
    ''' </summary>
    Private Sub mnuEventInvites_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEventInvites.Click
        WelvoLia.FaceBook.GoToRequests()
        Me.mnuEventInvites.Text = "Event Invites (0)"
        Me.mnuEventInvites.Font = New Font("Tahoma", 8.25, FontStyle.Regular)
    End Sub

    ''' <summary>
    ''' The FriendRequests setting keeps its ids, so requestors already shown are not announced
    ''' again after the label is zeroed.
    ''' </summary>
    Private Sub mnuFriendInvites_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFriendInvites.Click
        WelvoLia.FaceBook.GoToRequests()
        Me.mnuFriendInvites.Text = "Friend Invites (0)"
        Me.mnuFriendInvites.Font = New Font("Tahoma", 8.25, FontStyle.Regular)
    End Sub

    Private Sub mnuGroupInvites_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuGroupInvites.Click
        WelvoLia.FaceBook.GoToRequests()
        Me.mnuGroupInvites.Text = "Group Invites (0)"
        Me.mnuGroupInvites.Font = New Font("Tahoma", 8.25, FontStyle.Regular)
    End Sub

    ''' <summary>
    ''' MostRecentMessageID is unchanged, so the next poll only reacts to a newer message id.
    ''' </summary>
    Private Sub mnuUnreadMessages_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUnreadMessages.Click
        WelvoLia.FaceBook.GoToMailBox()
        Me.mnuUnreadMessages.Text = "Unread Messages (0)"
        Me.mnuUnreadMessages.Font = New Font("Tahoma", 8.25, FontStyle.Regular)
    End Sub

    ''' <summary>
    ''' Pokes, wall posts and shares all open the user's own page by _User.UserId; these items are
    ''' enabled only while _User is set.
    ''' </summary>
    Private Sub mnuUnreadPokes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUnreadPokes.Click
        WelvoLia.FaceBook.GoToFacebook(_User.UserId)
        Me.mnuUnreadPokes.Text = "Unread Pokes (0)"
        Me.mnuUnreadPokes.Font = New Font("Tahoma", 8.25, FontStyle.Regular)
    End Sub

    Private Sub mnuWallPosts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWallPosts.Click
        WelvoLia.FaceBook.GoToFacebook(_User.UserId)
        Me.mnuWallPosts.Text = "Wall Posts (0)"
        Me.mnuWallPosts.Font = New Font("Tahoma", 8.25, FontStyle.Regular)
    End Sub

    Private Sub mnuUnreadShares_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUnreadShares.Click
        WelvoLia.FaceBook.GoToFacebook(_User.UserId)
        Me.mnuUnreadShares.Text = "Unread Shares (0)"
        Me.mnuUnreadShares.Font = New Font("Tahoma", 8.25, FontStyle.Regular)
    End Sub

    Private Sub mnuOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOptions.Click
        ShowHome(frmHome.ControlTypeEnum.Options)
    End Sub

    Private Sub mnuMyFriends_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMyFriends.Click
        ShowHome(frmHome.ControlTypeEnum.Friends)
    End Sub

    ''' <summary>
    ''' This one item both logs in and logs out, depending on whether a user is set. Either way, the
    ''' secret is first reset to OriginalSecret in the service and in the settings.
    ''' </summary>
    Private Sub mnuLogOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLogout.Click
        ''# Save the session
        _FacebookService.Secret = Settings.FetchSetting(WelvoLia.Settings.SettingTypes.OriginalSecret)
        ' Writing OriginalSecret to the secret setting as well means a restart after this point
        ' also begins from it.
        Settings.UpdateSetting(WelvoLia.Settings.SettingTypes.secret, Settings.FetchSetting(WelvoLia.Settings.SettingTypes.OriginalSecret))
        If _User Is Nothing Then
            LogInToFacebook()
        Else
            LogOffFacebook()
        End If
    End Sub

    Private Sub mnuProfile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuProfile.Click
        ShowHome(frmHome.ControlTypeEnum.Profile)
    End Sub

    Private Sub mnuRecentNotifications_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRecentNotifications.Click
        ShowHome(frmHome.ControlTypeEnum.Summary)
    End Sub

    Private Sub mnuMyRssFeed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMyRssFeed.Click
        ShowHome(frmHome.ControlTypeEnum.RssFeed)
    End Sub

    Private Sub mnuMyAlbums_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMyAlbums.Click
        ShowHome(frmHome.ControlTypeEnum.Photos)

    End Sub

    Private Sub mnuMyEvents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMyEvents.Click
        ShowHome(frmHome.ControlTypeEnum.MyEvents)

    End Sub

    ''' <summary>
    ''' The dialog sits 1 px inside the bottom-right corner of the primary working area. Facebook is
    ''' called only when OK was pressed, the dialog reports a change, and the text differs from the
    ''' current status.
    ''' </summary>
    Private Sub mnuUpdateStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUpdateStatus.Click

        Dim stat As New frmStatus(_User.Name, _User.Status.Message, _User.Status.Time)
        stat.StartPosition = FormStartPosition.Manual
        stat.Location = New Point(Screen.PrimaryScreen.WorkingArea.Right - stat.Size.Width - 1, Screen.PrimaryScreen.WorkingArea.Bottom - stat.Size.Height - 1)

        If stat.ShowDialog = Windows.Forms.DialogResult.OK AndAlso stat.StatusUpdated Then
            Try
                '' Check for update
                If stat.UserStatus <> _User.Status.Message Then
                    ' False is passed as the clear flag. Afterwards _User is fetched again, so its
                    ' Status holds the new message for the next comparison.
                    _FacebookService.SetStatus(stat.UserStatus, False)

                    '' Update user status
                    _User = _FacebookService.GetUserInfo

                    ''#Set Twitter Status
                    Try

                        ' The Twitter credentials are stored encrypted in settings and decrypted
                        ' here. Any failure in this inner block is swallowed, so a Twitter problem
                        ' does not reach the outer Catch or undo the Facebook update.
                        Dim tPassword As String = WelvoLia.Crypto.DecryptString128Bit(WelvoLia.Settings.FetchSetting(WelvoLia.Settings.SettingTypes.TwitterPassword), "<ENCRYPTION_KEY>")
                        Dim tUserName As String = WelvoLia.Crypto.DecryptString128Bit(WelvoLia.Settings.FetchSetting(WelvoLia.Settings.SettingTypes.TwitterUsername), "<ENCRYPTION_KEY>")
                        Dim tObj As New WelvoLia.Twitter.Twitter(tUserName, tPassword)
                        tObj.UpdateTwitterStatus(stat.UserStatus)

                    Catch ex As Exception
                    End Try

                End If
            Catch ex As Exception
                ' Any Facebook failure here, whether in SetStatus or GetUserInfo, is treated as a
                ' missing status permission and leads to a request for it.
                WelvoLia.FaceBook.GetPermissions(WelvoLia.FaceBook.PermissionTypes.Status)
            End Try
        End If

    End Sub


    Private Sub mnuUploadPhotos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUploadPhotos.Click
        ShowHome(frmHome.ControlTypeEnum.UploadPhotos)
    End Sub

#End Region

#Region "Facebook Commands"

    ''' <summary>
    ''' Follows the same update path as the status dialog, but Clear comes from the home screen and
    ''' no Twitter update is made.
    ''' </summary>
    Private Sub _HomeScreen_StatusChanged(ByVal NewStatus As String, ByVal Clear As Boolean) Handles _HomeScreen.StatusChanged
        Try
            '' Check for update
            If NewStatus <> _User.Status.Message Then
                _FacebookService.SetStatus(NewStatus, Clear)
                '' Update user status
                _User = _FacebookService.GetUserInfo
            End If
        Catch ex As Exception
            WelvoLia.FaceBook.GetPermissions(WelvoLia.FaceBook.PermissionTypes.Status)
        End Try

    End Sub

    ''' <summary>
    ''' Starts one poll. It returns at once while a popup is busy. When logged out, it first tries
    ''' to fetch the user; if that fails it logs in again and skips this poll. The fetch itself runs
    ''' on bgwNotifications, and a call made while the worker is still running only updates the
    ''' loader and label.
    ''' </summary>
    Private Sub GetFacebookNotifications()

        ''# Check if busy
        If _PopMessage.IsBusy Then
            Exit Sub
        End If


        ''# Check if logged in
        If _User Is Nothing Then

            ''# Try Logging in again
            Try
                ''# User Info
                _User = _FacebookService.GetUserInfo()
            Catch ex As Exception
                LogInToFacebook()
                Exit Sub
            End Try

        End If
        ''# set up form

        _SummaryControl.picLoader.Visible = True
        ' The loader shown just above stays visible until RunWorkerCompleted hides it.
        _HomeScreen.lblLastChecked.Text = "Checking for New Notifications"
        _HomeScreen.lblLastChecked.Refresh()

        ''# Start work
        If Not bgwNotifications.IsBusy Then
            bgwNotifications.RunWorkerAsync()
        End If

    End Sub

    ''' <summary>
    ''' Final step of each poll, called from the completion handler on the UI thread. Re-reading the
    ''' interval lets a changed NotificationTime take effect for the next cycle.
    ''' </summary>
    Private Sub FetchNotificationsComplete()
        ''# Reset the notification timer
        tmrNotify.Interval = CInt(Settings.FetchSetting(WelvoLia.Settings.SettingTypes.NotificationTime) * 1000 * 60)

        ''# Set the last checked time
        _HomeScreen.lblLastChecked.Text = "Last checked at: " + Now.ToShortTimeString
        _HomeScreen.lblLastChecked.Refresh()

        ''# Try to pop up notifications
        If _PopMessage.Notifications.Count > 0 Then
            ' Pops up only when the queue is non-empty, then plays a sound chosen by the settings
            ' below.
            _PopMessage.PopOut()

            ' The setting must be exactly "True" to mute; any other text leaves sound on. When
            ' sound is on, PlayDefaultSound "True" picks the built-in sound, and otherwise the
            ' NotificationSound path is played.
            If Settings.FetchSetting(WelvoLia.Settings.SettingTypes.DisableSounds) <> "True" Then
                If Settings.FetchSetting(WelvoLia.Settings.SettingTypes.PlayDefaultSound) = "True" Then
                    '' Play default sound
                    BralaRel.Controls.Sound.PlayDefaultWaveResource()
                Else
                    '' Play custom sound
                    BralaRel.Controls.Sound.PlayWaveFile(Settings.FetchSetting(WelvoLia.Settings.SettingTypes.NotificationSound))
                End If
            End If

        End If


        ''# Set menu options
        SetMenuOptions()


    End Sub

    ''' <summary>
    ''' Works in two steps. With no update known yet it only checks; CheckForUpdate calls back here
    ''' when the user answers Yes, and because _UpdateAvailable is True by then, the installer
    ''' branch runs. The call therefore nests only one level deep.
    ''' </summary>
    Public Sub GetUpdate()
        ''# Download and install update

        If _UpdateAvailable Then

            MessageBox.Show("BralaRel will now shut down to install updates. " + vbCrLf + _
                            "BralaRel will start again automatically once updated", _
                            "BralaRel Updating", _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Information, _
                            MessageBoxDefaultButton.Button1)

            ''# Hide Menubar form
            Me.NotifyIcon1.Visible = False
            Me.NotifyIcon1.Icon = Nothing
            Try

                ' Starts the updater from the application folder and exits with code 1 right
                ' after; Environment.Exit ends the process without the normal form-closing path.
                Dim pi As New ProcessStartInfo(Application.StartupPath + "\BralaRel.Updater.exe")
                Process.Start(pi)

                Environment.Exit(1)

            Catch ex As Exception
                ' If starting the updater throws, the stack trace is shown and the app keeps
                ' running, with the tray icon already hidden above.
                MessageBox.Show("Error Updating: " + ex.StackTrace)
            End Try

        Else

            CheckForUpdate()

        End If

    End Sub

    ''' <summary>
    ''' UpdateChecker.Check decides. On True, the menu item turns bold, an update entry is queued
    ''' for the popup, and the user is asked, with No as the default button. On False, a message box
    ''' reports it and the menu item returns to its normal text and font.
    ''' </summary>
    Public Sub CheckForUpdate()
        If UpdateChecker.Check Then

            _UpdateAvailable = True
            Me.mnuUpdate.Text = "New Update is Available!"
            Me.mnuUpdate.Font = New Font("Tahoma", 8.25, FontStyle.Bold)

            ''# Add to collection
            Dim newdata As New WelvoLia.Notifier.NotifierData
            newdata.NotifyContent = "There is an Update Available for BralaRel!"
            newdata.NotifyImage = My.Resources.download_48x48
            newdata.NotifyLinkText = "Click to Update"
            newdata.NotificationType = WelvoLia.FaceBook.NotificationTypes.ApplicationUpdate
            ' This entry is only queued here; it appears when a later FetchNotificationsComplete
            ' finds the queue non-empty.
            _PopMessage.Notifications.Add(newdata)

            If MessageBox.Show("A New Update is Available" + vbCrLf + _
                      "Would you like to download the Update?", _
                      "BralaRel Update", _
                      MessageBoxButtons.YesNo, _
                      MessageBoxIcon.Information, _
                      MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then

                GetUpdate()

            End If

        Else

            MessageBox.Show("No Updates Available")
            _UpdateAvailable = False
            Me.mnuUpdate.Font = New Font("Tahoma", 8.25, FontStyle.Regular)
            Me.mnuUpdate.Text = "Check for Updates"

        End If

    End Sub

    ''' <summary>
    ''' _FirstLogin is cleared only when ShowSummaryOnStartup is "True". With that setting off it
    ''' stays True, and each login runs an immediate check.
    ''' </summary>
    Private Sub UpdateHome()
        ' Hands the current _SummaryControl, which a login may have replaced, to the home screen
        ' before the first-login check.
        _HomeScreen.SummaryControl = _SummaryControl

        ''# if first run show notifications
        If _FirstLogin Then

            ''# Added for converting general settings to specific options
            If Settings.FetchSetting(WelvoLia.Settings.SettingTypes.ShowSummaryOnStartup) = "True" Then
                _FirstLogin = False
                ShowHome(frmHome.ControlTypeEnum.Summary)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Reuses the single home screen, creating it if needed, and selects the requested view. It
    ''' then places the screen 1 px inside the bottom-right corner of the primary working area and
    ''' brings it forward. Example: a 300 × 400 form on a working area with Right 1920 and Bottom
    ''' 1040 goes to (1619, 639).
    ''' </summary>
    Private Sub ShowHome(ByVal ControlType As BralaRel.Controls.frmHome.ControlTypeEnum)

        ' A newly created home screen gets no ControlType assignment here; only the DoSelection
        ' call below picks its view.
        If _HomeScreen Is Nothing Then
            _HomeScreen = New frmHome(_FacebookService)
        Else
            _HomeScreen.ControlType = ControlType
        End If

        Select Case ControlType
            Case frmHome.ControlTypeEnum.Summary
                _HomeScreen.SummaryControl = _SummaryControl
                _HomeScreen.DoSelection(frmHome.ControlTypeEnum.Summary)

            Case frmHome.ControlTypeEnum.Profile
                _HomeScreen.DoSelection(frmHome.ControlTypeEnum.Profile)

            Case frmHome.ControlTypeEnum.Friends
                _HomeScreen.DoSelection(frmHome.ControlTypeEnum.Friends)

            Case frmHome.ControlTypeEnum.Photos
                _HomeScreen.DoSelection(frmHome.ControlTypeEnum.Photos)
                Try
                    ' Photos and MyEvents also bring the extras form forward, and any exception
                    ' from that is ignored.
                    _HomeScreen._ExtrasForm.Activate()
                Catch ex As Exception
                End Try


            Case frmHome.ControlTypeEnum.UploadPhotos
                _HomeScreen.DoSelection(frmHome.ControlTypeEnum.UploadPhotos)

            Case frmHome.ControlTypeEnum.MyEvents
                _HomeScreen.DoSelection(frmHome.ControlTypeEnum.MyEvents)
                Try
                    _HomeScreen._ExtrasForm.Activate()
                Catch ex As Exception

                End Try


            Case frmHome.ControlTypeEnum.Options
                _HomeScreen.DoSelection(frmHome.ControlTypeEnum.Options)

            Case frmHome.ControlTypeEnum.RssFeed
                _HomeScreen.DoSelection(frmHome.ControlTypeEnum.RssFeed)

        End Select
        Me._HomeScreen.StartPosition = FormStartPosition.Manual
        Me._HomeScreen.Location = New Point(Screen.PrimaryScreen.WorkingArea.Right - Me._HomeScreen.Size.Width - 1, Screen.PrimaryScreen.WorkingArea.Bottom - Me._HomeScreen.Size.Height - 1)
        Me._HomeScreen.Show()

        _HomeScreenShowing = True
        Me._HomeScreen.Activate()

    End Sub

    ''' <summary>
    ''' Runs the login path synchronously on the UI thread and tries once more if the first attempt
    ''' throws. SetMenuOptions runs before the attempt and again in Finally, so the menu matches
    ''' _User either way. After two failures the method returns before it touches the home screen
    ''' label.
    ''' </summary>
    Public Sub LogInToFacebook()

        SetMenuOptions()
        ''# Disable Options
        Me.mnuLogout.Enabled = False
        Me.mnuLogout.Image = My.Resources.button_cancel
        Me.mnuLogout.Text = "Logging into Facebook"
        Me.NotifyIcon1.Text = "Logging into Facebook"

        ''# Do Work
        Try
            LogInToFacebook_Async(Nothing, Nothing)

            ''# Try again
        Catch ex As Exception
            Try
                LogInToFacebook_Async(Nothing, Nothing)
            Catch exx As Exception
                Exit Sub
            End Try
        Finally
            ''# Set Options Normal
            SetMenuOptions()
        End Try

        ' This is reached only after an attempt succeeded, and a successful attempt has just
        ' created _HomeScreen.
        _HomeScreen.lblLastChecked.Text = "Checking for New Notifications"
        _HomeScreen.lblLastChecked.Refresh()

    End Sub

    ''' <summary>
    ''' When KeepLoggedIn is "True", the saved session key and UserID are restored and checked with
    ''' GetLoggedInUser. Otherwise a fresh connection is made. If either path fails, the secret goes
    ''' back to OriginalSecret and KeepLoggedIn is set to "False", so the next attempt takes the
    ''' fresh-connect route. The error is then rethrown with only its message.
    ''' </summary>
    Private Sub LogInToFacebook_Async(ByVal worker As BackgroundWorker, ByVal e As DoWorkEventArgs)

        ' Any KeepLoggedIn value other than exactly "True" takes the fresh-connect branch.
        If Settings.FetchSetting(WelvoLia.Settings.SettingTypes.KeepLoggedIn) <> "True" Then
            ''# Connect to Facebook
            Try
                ' After connecting, the service's secret is written to the secret setting, which
                ' the constructor loads on the next start together with the session SaveSession
                ' stores.
                _FacebookService.ConnectToFacebook()
                ''# Save the session
                Settings.UpdateSetting(WelvoLia.Settings.SettingTypes.secret, _FacebookService.Secret)
                SaveSession()

                ''# User Info
                _User = _FacebookService.GetUserInfo()

                ''# Create New HomeScreen, closing the one of the last session
                If _HomeScreen IsNot Nothing Then _HomeScreen.Dispose() : _HomeScreenShowing = False
                ' The old home screen is disposed and its flag cleared before a new home screen
                ' and an empty summary control replace them, so summary items from an earlier
                ' session do not carry over.
                _HomeScreen = New frmHome(_FacebookService)
                _SummaryControl = New ctlMainSummary
                _SummaryControl.Dock = DockStyle.Fill


                ''# Set Facebook Icon
                Me.NotifyIcon1.Icon = My.Resources.up
                Me.NotifyIcon1.Text = "BralaRel Logged In"

            Catch ex As Exception
                _FacebookService.Secret = Settings.FetchSetting(WelvoLia.Settings.SettingTypes.OriginalSecret)
                Settings.UpdateSetting(WelvoLia.Settings.SettingTypes.secret, Settings.FetchSetting(WelvoLia.Settings.SettingTypes.OriginalSecret))
                Settings.UpdateSetting(WelvoLia.Settings.SettingTypes.KeepLoggedIn, "False")

                Throw New Exception("Error Logging onto Facebook: " + ex.Message)
            End Try

        Else
            ''# Restore the saved session
            _FacebookService.SessionKey = Settings.FetchSetting(WelvoLia.Settings.SettingTypes.SessionKey)
            ' Reuses the stored session key and user id. GetLoggedInUser checks them, and an
            ' exception from it or any later step lands in the Catch below.
            _FacebookService.UserId = Settings.FetchSetting(WelvoLia.Settings.SettingTypes.UserID)

            Try
                _FacebookService.GetLoggedInUser()
                SaveSession()

                ''# User Info
                _User = _FacebookService.GetUserInfo()

                ''# Create New HomeScreen, closing the one of the last session
                If _HomeScreen IsNot Nothing Then _HomeScreen.Dispose() : _HomeScreenShowing = False
                _HomeScreen = New frmHome(_FacebookService)
                _SummaryControl = New ctlMainSummary
                _SummaryControl.Dock = DockStyle.Fill

                ''# Set Facebook Icon
                Me.NotifyIcon1.Icon = My.Resources.up
                Me.NotifyIcon1.Text = "BralaRel Logged In"

            Catch ex As Exception
                _FacebookService.Secret = Settings.FetchSetting(WelvoLia.Settings.SettingTypes.OriginalSecret)
                Settings.UpdateSetting(WelvoLia.Settings.SettingTypes.secret, Settings.FetchSetting(WelvoLia.Settings.SettingTypes.OriginalSecret))
                Settings.UpdateSetting(WelvoLia.Settings.SettingTypes.KeepLoggedIn, "False")

                Throw New Exception("Error Logging onto Facebook: " + ex.Message)
            End Try

        End If
        ''# Set Notification update
        If _FirstLogin Then
            ' A login triggers an immediate poll only while _FirstLogin is True; otherwise the
            ' next timer tick does the first check.
            GetFacebookNotifications()
        End If



    End Sub

    ''' <summary>
    ''' Logs off the service, turns KeepLoggedIn off, zeroes the menu counts, restores
    ''' OriginalSecret and clears _User, so SetMenuOptions shows the logged-out menu. The home
    ''' screen and its summary items stay until the next login replaces them.
    ''' </summary>
    Private Sub LogOffFacebook()

        _FacebookService.LogOff()


        ''#set logged in to false
        Settings.UpdateSetting(WelvoLia.Settings.SettingTypes.KeepLoggedIn, "False")

        ''# reset notifications
        ResetNotifications()

        ''# Set secret back to server defaults
        _FacebookService.Secret = Settings.FetchSetting(WelvoLia.Settings.SettingTypes.OriginalSecret)

        ''# Set user to nothing
        _User = Nothing


        ''# change menu options
        SetMenuOptions()

    End Sub

    ''' <summary>
    ''' Ties the menu to _User. When logged out, every Facebook item is disabled and the login item
    ''' reads "Log In to Facebook"; when logged in, all are enabled and it reads "Log Out". Quit and
    ''' the login item are enabled in both states, and the tray icon and tooltip follow the same
    ''' state.
    ''' </summary>
    Private Sub SetMenuOptions()
        If _User Is Nothing Then

            Me.mnuEventInvites.Enabled = False
            Me.mnuFriendInvites.Enabled = False
            Me.mnuGroupInvites.Enabled = False
            Me.mnuMyFacebook.Enabled = False
            Me.mnuUnreadMessages.Enabled = False
            Me.mnuUnreadPokes.Enabled = False
            Me.mnuUnreadShares.Enabled = False
            Me.mnuCheckAll.Enabled = False
            Me.mnuWallPosts.Enabled = False
            Me.mnuOptions.Enabled = False
            Me.mnuMyAlbums.Enabled = False
            Me.mnuUploadPhotos.Enabled = False
            Me.mnuMyEvents.Enabled = False
            Me.mnuUpdateStatus.Enabled = False
            Me.mnuProfile.Enabled = False
            Me.mnuRecentNotifications.Enabled = False
            Me.mnuMyFriends.Enabled = False
            Me.mnuQuit.Enabled = True
            Me.mnuLogout.Enabled = True
            Me.mnuLogout.Text = "Log In to Facebook"
            Me.mnuLogout.Image = My.Resources.button_ok1

            ''#Set FB icon
            Me.NotifyIcon1.Icon = My.Resources.down
            Me.NotifyIcon1.Text = "BralaRel Logged Out"
        Else

            Me.mnuEventInvites.Enabled = True
            Me.mnuFriendInvites.Enabled = True
            Me.mnuGroupInvites.Enabled = True
            Me.mnuMyFacebook.Enabled = True
            Me.mnuUnreadMessages.Enabled = True
            Me.mnuUnreadPokes.Enabled = True
            Me.mnuUnreadShares.Enabled = True
            Me.mnuCheckAll.Enabled = True
            Me.mnuWallPosts.Enabled = True
            Me.mnuOptions.Enabled = True
            Me.mnuMyAlbums.Enabled = True
            Me.mnuUploadPhotos.Enabled = True
            Me.mnuMyEvents.Enabled = True
            Me.mnuUpdateStatus.Enabled = True
            Me.mnuProfile.Enabled = True
            Me.mnuRecentNotifications.Enabled = True
            Me.mnuMyFriends.Enabled = True
            Me.mnuQuit.Enabled = True
            Me.mnuLogout.Enabled = True
            Me.mnuLogout.Text = "Log Out"
            Me.mnuLogout.Image = My.Resources.button_cancel

            ''#Set FB icon
            Me.NotifyIcon1.Icon = My.Resources.up
            Me.NotifyIcon1.Text = "BralaRel Logged In"

        End If


    End Sub

    ''' <summary>
    ''' Stores the session only when it does not expire, setting KeepLoggedIn so the next start
    ''' restores it. An expiring session clears the key and id and turns KeepLoggedIn off, so the
    ''' next start connects afresh.
    ''' </summary>
    Private Sub SaveSession()
        If Not _FacebookService.SessionExpires Then
            Settings.UpdateSetting(WelvoLia.Settings.SettingTypes.KeepLoggedIn, "True")
            Settings.UpdateSetting(WelvoLia.Settings.SettingTypes.SessionKey, _FacebookService.SessionKey)
            Settings.UpdateSetting(WelvoLia.Settings.SettingTypes.UserID, _FacebookService.UserId)
        Else
            Settings.UpdateSetting(WelvoLia.Settings.SettingTypes.KeepLoggedIn, "False")
            Settings.UpdateSetting(WelvoLia.Settings.SettingTypes.SessionKey, "")
            Settings.UpdateSetting(WelvoLia.Settings.SettingTypes.UserID, "")
        End If
    End Sub

    ''' <summary>
    ''' Only the menu labels and fonts change; the stored counts and ids used for comparison are
    ''' left as they are.
    ''' </summary>
    Private Sub ResetNotifications()
        '' reset ctx strip items
        Me.mnuEventInvites.Text = "Event Invites (0)"
        Me.mnuEventInvites.Font = New Font("Tahoma", 8.25, FontStyle.Regular)
        Me.mnuGroupInvites.Text = "Group Invites (0)"
        Me.mnuGroupInvites.Font = New Font("Tahoma", 8.25, FontStyle.Regular)
        Me.mnuUnreadMessages.Text = "Unread Messages (0)"
        Me.mnuUnreadMessages.Font = New Font("Tahoma", 8.25, FontStyle.Regular)
        Me.mnuUnreadPokes.Text = "Unread Pokes (0)"
        Me.mnuUnreadPokes.Font = New Font("Tahoma", 8.25, FontStyle.Regular)
        Me.mnuUnreadShares.Text = "Unread Shares (0)"
        Me.mnuUnreadShares.Font = New Font("Tahoma", 8.25, FontStyle.Regular)
        Me.mnuWallPosts.Text = "New Wall Posts (0)"
        Me.mnuWallPosts.Font = New Font("Tahoma", 8.25, FontStyle.Regular)
    End Sub

    ''' <summary>
    ''' Wall posts have no id, so _User.WallCount is compared with the WallCount setting. Example:
    ''' stored 10 and current 13 give NewCount 3. That produces a bold "Wall Posts (3)", a summary
    ''' item and, unless the home screen is open, a popup, and the stored value becomes 13. A jump
    ''' of more than 20, such as 10 to 40, only stores 40 and announces nothing.
    ''' </summary>
    Private Sub GetWallPostNotifications()
        If _User.WallCount > 0 Then

            Dim NewCount = _User.WallCount - CInt(Settings.FetchSetting(WelvoLia.Settings.SettingTypes.WallCount))

            If CInt(Settings.FetchSetting(WelvoLia.Settings.SettingTypes.WallCount)) < _User.WallCount Then

                If NewCount > 20 Then
                    ''# test for lie
                    Settings.UpdateSetting(WelvoLia.Settings.SettingTypes.WallCount, _User.WallCount)
                Else

                    ''# Update menu
                    Me.mnuWallPosts.Text = "Wall Posts (" + NewCount.ToString + ")"
                    Me.mnuWallPosts.Font = New Font("Tahoma", 8.25, FontStyle.Bold)

                    If CInt(Settings.FetchSetting(WelvoLia.Settings.SettingTypes.WallCount)) <> _User.WallCount Then

                        ''# Send Balloon Notification
                        If Not _HomeScreenShowing Then

                            ''# PopUp Notification

                            ''# Add to collection
                            Dim newdata As New WelvoLia.Notifier.NotifierData
                            newdata.NotifyContent = "You have " + NewCount.ToString + " new Wall Post(s)"
                            newdata.NotifyImage = My.Resources.document2
                            newdata.NotifyLinkText = "View Wall Post"
                            newdata.NotificationType = WelvoLia.FaceBook.NotificationTypes.WallPost
                            _PopMessage.Notifications.Add(newdata)

                        End If

                        ''# Summary Control
                        Dim newControl As New ctlWallPost
                        With newControl
                            .Location = New Point(10, 5)
                            .Message = "You have " & NewCount & " new "
                            .MessageTime = Format(Now, "hh:mm")

                            If NewCount > 1 Then
                                .LinkMessage = "wall posts"
                            Else
                                .LinkMessage = "wall post"
                            End If

                        End With

                        '' Shift down all the current contents
                        For Each item As ISummaryControl In _SummaryControl.Panel1.Controls
                            ' Existing items move down 30 before the new one is added at Y = 5, so
                            ' the newest item is always at the top.
                            item.ControlLocation() = New Point(10, item.ControlLocation.Y + 30)
                        Next
                        ' Storing the current count means the same posts are not announced on the
                        ' next poll.
                        Settings.UpdateSetting(WelvoLia.Settings.SettingTypes.WallCount, _User.WallCount)

                        ''# add control to panel
                        _SummaryControl.Panel1.Controls.Add(newControl)
                        ''# update notifications screen
                        UpdateHome()

                    End If
                End If

            Else

                ''# Update menu
                Me.mnuWallPosts.Text = "Wall Posts (0)"
                ' A current count equal to or below the stored one clears the menu and stores the
                ' current value, so later increases are measured from it.
                Me.mnuWallPosts.Font = New Font("Tahoma", 8.25, FontStyle.Regular)

                Settings.UpdateSetting(WelvoLia.Settings.SettingTypes.WallCount, _User.WallCount)

            End If
        Else
            ''# Update menu
            Me.mnuWallPosts.Text = "Wall Posts (0)"
            ' A zero count also overwrites the stored value, so a later first post counts from
            ' zero.
            Me.mnuWallPosts.Font = New Font("Tahoma", 8.25, FontStyle.Regular)

            Settings.UpdateSetting(WelvoLia.Settings.SettingTypes.WallCount, _User.WallCount)

        End If
    End Sub

    ''' <summary>
    ''' Compares the current invite count with EventInviteCount, which starts at 0 each run. Any
    ''' difference, up or down, queues a popup and adds a summary item that shows the full count
    ''' rather than the difference: stored 1 and current 3 announce "3 new" event invites. The menu
    ''' shows the count whenever it is above zero, whether it changed or not.
    ''' </summary>
    Private Sub GetEventInvitesNotifications()
        If _Notifications.EventInvites.Count > 0 Then

            ''# Update menu
            Me.mnuEventInvites.Text = "Event Invites (" + Me._Notifications.EventInvites.Count.ToString + ")"
            Me.mnuEventInvites.Font = New Font("Tahoma", 8.25, FontStyle.Bold)

            If CInt(Settings.FetchSetting(WelvoLia.Settings.SettingTypes.EventInviteCount)) <> _Notifications.EventInvites.Count Then
                ''# Send Balloon Notification
                ''# Add to collection
                Dim newdata As New WelvoLia.Notifier.NotifierData
                ' Unlike wall posts, this popup is queued even while the home screen is open.
                newdata.NotifyContent = "You have " + Me._Notifications.EventInvites.Count.ToString + " new Event Invite(s)"
                newdata.NotifyImage = My.Resources._date
                newdata.NotifyLinkText = "View Invite"
                newdata.NotificationType = WelvoLia.FaceBook.NotificationTypes.EventInvite
                _PopMessage.Notifications.Add(newdata)


                ''# Summary Control
                Dim newControl As New ctlEventNotification
                With newControl
                    .Location = New Point(10, 5)
                    .Message = "You have " & _Notifications.EventInvites.Count & " new "
                    .MessageTime = Format(Now, "hh:mm")

                    ' The singular link text is used only for exactly one invite.
                    If _Notifications.EventInvites.Count > 1 Then
                        .LinkMessage = "event invites"
                    Else
                        .LinkMessage = "event invite"
                    End If

                End With

                '' Shift down all the current contents
                For Each item As ISummaryControl In _SummaryControl.Panel1.Controls
                    item.ControlLocation() = New Point(10, item.ControlLocation.Y + 30)
                Next

                ''# add control to panel
                Settings.UpdateSetting(WelvoLia.Settings.SettingTypes.EventInviteCount, _Notifications.EventInvites.Count.ToString)
                _SummaryControl.Panel1.Controls.Add(newControl)

                ''# update notifications screen
                UpdateHome()

            End If
        Else
            ''# Update menu
            Me.mnuEventInvites.Text = "Event Invites (0)"
            Me.mnuEventInvites.Font = New Font("Tahoma", 8.25, FontStyle.Regular)
        End If
    End Sub

    ''' <summary>
    ''' Each requestor not yet in the FriendRequests setting costs one GetUserInfo call for the name
    ''' and small picture. It then gets its own popup and a summary item 80 high. The setting is
    ''' empty at each start, so pending requests are announced again after a restart.
    ''' </summary>
    Private Sub GetFriendRequestsNotifications()
        If _Notifications.FriendRequests.Count > 0 Then

            ''# Update menu
            Me.mnuFriendInvites.Text = "Friend Invites (" + Me._Notifications.FriendRequests.Count.ToString + ")"
            Me.mnuFriendInvites.Font = New Font("Tahoma", 8.25, FontStyle.Bold)

            ''# Get Displayed Users
            Dim displayedUsers As New ArrayList

            ''# Populate displayed users
            For Each usr As String In Settings.FetchSetting(WelvoLia.Settings.SettingTypes.FriendRequests).Split(","c)
                ' Skips the empty pieces that a split produces from an empty setting or a leading
                ' comma.
                If usr <> "" Then
                    displayedUsers.Add(usr)
                End If
            Next

            ' Friend requests are tracked per requestor id rather than by count. Each id is
            ' announced once and then remembered in the FriendRequests setting.
            For Each requestor As String In _Notifications.FriendRequests
                ''# check for each new user 
                If Not displayedUsers.Contains(requestor) Then
                    Dim requestorInfo As System.Collections.ObjectModel.Collection(Of Facebook.Entity.User)
                    Dim requestorName As String
                    Dim requestorPic As Drawing.Image
                    ' Only the first user in the returned collection is used for the name and
                    ' picture.
                    requestorInfo = _FacebookService.GetUserInfo(requestor)
                    requestorName = requestorInfo(0).Name
                    requestorPic = requestorInfo(0).PictureSmall

                    ''# Send Balloon Notification
                    ''# Add to collection
                    Dim newdata As New WelvoLia.Notifier.NotifierData
                    newdata.NotifyContent = requestorName + " wants to be your Friend!"
                    newdata.NotifyImage = requestorPic
                    newdata.NotifyLinkText = "View Invite"
                    newdata.NotificationType = WelvoLia.FaceBook.NotificationTypes.FriendInvite
                    _PopMessage.Notifications.Add(newdata)

                    ''# Summary Control
                    Dim newControl As New ctlFriendNotification
                    With newControl
                        .Location = New Point(10, 5)
                        .Message = requestorName + " wants to be your Friend!"
                        .MessageTime = Format(Now, "hh:mm")
                        .ControlPicture = requestorPic
                    End With

                    '' Shift down all the current contents
                    For Each item As ISummaryControl In _SummaryControl.Panel1.Controls
                        ' Friend items are taller, so existing items move down 80; ControlDeleted
                        ' moves them back up by the same 80.
                        item.ControlLocation() = New Point(10, item.ControlLocation.Y + 80)
                    Next

                    ''# add control to panel
                    _SummaryControl.Panel1.Controls.Add(newControl)

                    ''# Add to displayeduser collection
                    displayedUsers.Add(requestor)

                    ''# update notifications screen
                    UpdateHome()
                End If
            Next

            '' update friend requestor count
            Dim requestorIDs As String = ""
            ' Rebuilds the setting from the whole list. With two or more ids, a comma is written
            ' before every id, so a and b become ",a,b"; a single id is written alone. When the
            ' setting is read back, the empty first piece is dropped by the check above.
            For Each usr As String In displayedUsers
                If displayedUsers.Count > 1 Then
                    requestorIDs = requestorIDs + ","
                End If
                requestorIDs = requestorIDs + usr
            Next
            Settings.UpdateSetting(WelvoLia.Settings.SettingTypes.FriendRequests, requestorIDs)

        Else
            ''# Update menu
            Me.mnuFriendInvites.Text = "Friend Invites (0)"
            Me.mnuFriendInvites.Font = New Font("Tahoma", 8.25, FontStyle.Regular)
        End If
    End Sub

    ''' <summary>
    ''' Uses the same count comparison as event invites, but here the menu changes only when the
    ''' count differs from GroupInviteCount; an unchanged non-zero count leaves the menu as it was.
    ''' </summary>
    Private Sub GetGroupInvitesNotifications()
        If _Notifications.GroupInvites.Count > 0 Then
            ''# Update menu
            If CInt(Settings.FetchSetting(WelvoLia.Settings.SettingTypes.GroupInviteCount)) <> _Notifications.GroupInvites.Count Then

                Me.mnuGroupInvites.Text = "Group Invites (" + Me._Notifications.GroupInvites.Count.ToString + ")"
                Me.mnuGroupInvites.Font = New Font("Tahoma", 8.25, FontStyle.Bold)

                ''# Send Balloon Notification
                ''# Add to collection
                Dim newdata As New WelvoLia.Notifier.NotifierData
                newdata.NotifyContent = "You have " + Me._Notifications.GroupInvites.Count.ToString + " new Group Invite(s)"
                newdata.NotifyImage = My.Resources.agt_family
                newdata.NotifyLinkText = "View Invite"
                newdata.NotificationType = WelvoLia.FaceBook.NotificationTypes.GroupInvite
                _PopMessage.Notifications.Add(newdata)


                ''# Summary Control
                Dim newControl As New ctlGroupNotification
                With newControl
                    .Location = New Point(10, 5)
                    .Message = "You have " & _Notifications.GroupInvites.Count & " new "
                    .MessageTime = Format(Now, "hh:mm")

                    If _Notifications.GroupInvites.Count > 1 Then
                        .LinkMessage = "group invites"
                    Else
                        .LinkMessage = "group invite"
                    End If

                End With

                '' Shift down all the current contents
                For Each item As ISummaryControl In _SummaryControl.Panel1.Controls
                    item.ControlLocation() = New Point(10, item.ControlLocation.Y + 30)
                Next


                ''# save group invitecount 
                Settings.UpdateSetting(WelvoLia.Settings.SettingTypes.GroupInviteCount, _Notifications.GroupInvites.Count.ToString)

                ''# add control to panel
                _SummaryControl.Panel1.Controls.Add(newControl)
                ''# update notifications screen
                UpdateHome()

            End If
        Else
            ''# Update menu
            Me.mnuGroupInvites.Text = "Group Invites (0)"
            Me.mnuGroupInvites.Font = New Font("Tahoma", 8.25, FontStyle.Regular)
        End If
    End Sub

    ''' <summary>
    ''' Keyed on the most recent message id rather than on the count. A new id, or the first check
    ''' after start when the stored id is empty, announces the full unread count. The same id with a
    ''' different count changes nothing, not even the menu.
    ''' </summary>
    Private Sub GetUnreadMessagesNotifications()
        If _Notifications.UnreadMessageCount > 0 Then

            ''# Only change to menu and        
            ''# try to pop up if there is a NEW message
            If _Notifications.MostRecentMessageId <> Settings.FetchSetting(WelvoLia.Settings.SettingTypes.MostRecentMessageID) Then

                ''# Update menu
                Me.mnuUnreadMessages.Text = "Unread Messages (" + Me._Notifications.UnreadMessageCount.ToString + ")"
                Me.mnuUnreadMessages.Font = New Font("Tahoma", 8.25, FontStyle.Bold)

                ''# Send Balloon Notification
                ''# Add to collection
                Dim newdata As New WelvoLia.Notifier.NotifierData
                newdata.NotifyContent = "You have " + Me._Notifications.UnreadMessageCount.ToString + " new Unread Message(s)"
                newdata.NotifyImage = My.Resources.inbox
                newdata.NotifyLinkText = "View Messages"
                newdata.NotificationType = WelvoLia.FaceBook.NotificationTypes.UnreadMessage
                _PopMessage.Notifications.Add(newdata)

                ''# Summary Control
                Dim newControl As New ctlMessageNotification
                With newControl
                    .Location = New Point(10, 5)
                    .Message = "You have " & _Notifications.UnreadMessageCount & " new "
                    .MessageTime = Format(Now, "hh:mm")

                    If _Notifications.UnreadMessageCount > 1 Then
                        .LinkMessage = "messages"
                    Else
                        .LinkMessage = "message"
                    End If

                End With

                '' Shift down all the current contents
                For Each item As ISummaryControl In _SummaryControl.Panel1.Controls
                    item.ControlLocation() = New Point(10, item.ControlLocation.Y + 30)
                Next

                ''# Add Control
                _SummaryControl.Panel1.Controls.Add(newControl)

                ''# update notifications screen
                UpdateHome()

                ''# save most recent message id
                Settings.UpdateSetting(WelvoLia.Settings.SettingTypes.MostRecentMessageID, _Notifications.MostRecentMessageId)

            End If

        Else
            ''# Update menu
            Me.mnuUnreadMessages.Text = "Unread Messages (0)"
            Me.mnuUnreadMessages.Font = New Font("Tahoma", 8.25, FontStyle.Regular)

        End If

    End Sub

    ''' <summary>
    ''' Uses the same id comparison as messages, with MostRecentPokeId, and the same top-of-panel
    ''' insertion with a 30 step.
    ''' </summary>
    Private Sub GetUnreadPokesNotifications()

        If _Notifications.UnreadPokeCount > 0 Then
            ''# Only change to menu and        
            ''# try to pop up if there is a NEW poke
            If Settings.FetchSetting(WelvoLia.Settings.SettingTypes.MostRecentPokeID) <> _Notifications.MostRecentPokeId Then

                ''# Update menu
                Me.mnuUnreadPokes.Text = "Unread Pokes (" + Me._Notifications.UnreadPokeCount.ToString + ")"
                Me.mnuUnreadPokes.Font = New Font("Tahoma", 8.25, FontStyle.Bold)

                ''# Send Balloon Notification

                ''# Add to collection
                Dim newdata As New WelvoLia.Notifier.NotifierData
                newdata.NotifyContent = "You have " + Me._Notifications.UnreadPokeCount.ToString + " new Unread Poke(s)"
                newdata.NotifyImage = My.Resources.Poke1
                newdata.NotifyLinkText = "View Pokes"
                newdata.NotificationType = WelvoLia.FaceBook.NotificationTypes.Poke
                _PopMessage.Notifications.Add(newdata)


                ''# Summary Control
                Dim newControl As New ctlPokeNotification
                With newControl
                    .Location = New Point(10, 5)
                    .Message = "You have " & _Notifications.UnreadPokeCount & " new "
                    .MessageTime = Format(Now, "hh:mm")

                    If _Notifications.UnreadPokeCount > 1 Then
                        .LinkMessage = "pokes"
                    Else
                        .LinkMessage = "poke"
                    End If

                End With

                '' Shift down all the current contents
                For Each item As ISummaryControl In _SummaryControl.Panel1.Controls
                    item.ControlLocation() = New Point(10, item.ControlLocation.Y + 30)
                Next

                ''# Add control
                _SummaryControl.Panel1.Controls.Add(newControl)

                ''# save most recent poke id
                Settings.UpdateSetting(WelvoLia.Settings.SettingTypes.MostRecentPokeID, _Notifications.MostRecentPokeId)

                ''# update notifications screen
                UpdateHome()
            End If

        Else
            ''# Update menu
            Me.mnuUnreadPokes.Text = "Unread Pokes (0)"
            Me.mnuUnreadPokes.Font = New Font("Tahoma", 8.25, FontStyle.Regular)

        End If

    End Sub

    ''' <summary>
    ''' Uses the same id comparison as messages, with MostRecentShareId; the id is stored so an
    ''' unchanged share is not announced twice.
    ''' </summary>
    Private Sub GetUnreadSharesNotifications()
        If _Notifications.UnreadShareCount > 0 Then

            ''# Only change to menu and        
            ''# try to pop up if there is a NEW share
            If _Notifications.MostRecentShareId <> Settings.FetchSetting(WelvoLia.Settings.SettingTypes.MostRecentShareID) Then

                ''# Update menu
                Me.mnuUnreadShares.Text = "Unread Shares (" + Me._Notifications.UnreadShareCount.ToString + ")"
                Me.mnuUnreadShares.Font = New Font("Tahoma", 8.25, FontStyle.Bold)

                ''# Send Balloon Notification

                ''# Add to collection
                Dim newdata As New WelvoLia.Notifier.NotifierData
                newdata.NotifyContent = "You have " + Me._Notifications.UnreadShareCount.ToString + " new Unread Share(s)"
                newdata.NotifyImage = My.Resources.fileshare
                newdata.NotifyLinkText = "View Shares"
                newdata.NotificationType = WelvoLia.FaceBook.NotificationTypes.UnreadShare
                _PopMessage.Notifications.Add(newdata)

                ''# Summary Control
                Dim newControl As New ctlShareNotification
                With newControl
                    .Location = New Point(10, 5)
                    .Message = "You have " & _Notifications.UnreadShareCount & " new "
                    .MessageTime = Format(Now, "hh:mm")

                    If _Notifications.UnreadShareCount > 1 Then
                        .LinkMessage = "shares"
                    Else
                        .LinkMessage = "share"
                    End If

                End With

                '' Shift down all the current contents
                For Each item As ISummaryControl In _SummaryControl.Panel1.Controls
                    item.ControlLocation() = New Point(10, item.ControlLocation.Y + 30)
                Next


                ''# Add control
                _SummaryControl.Panel1.Controls.Add(newControl)

                ''# save most recent share id
                Settings.UpdateSetting(WelvoLia.Settings.SettingTypes.MostRecentShareID, _Notifications.MostRecentShareId)

                ''# update notifications screen
                UpdateHome()

            End If
        Else
            ''# Update menu
            Me.mnuUnreadShares.Text = "Unread Shares (0)"
            Me.mnuUnreadShares.Font = New Font("Tahoma", 8.25, FontStyle.Regular)
        End If
    End Sub

    ''' <summary>
    ''' Runs on the worker thread. A failed GetUserInfo ends the fetch and leaves _Notifications as
    ''' it was, and a failed GetNotifications is ignored as well. In either case the completion
    ''' handler works from the previous _Notifications, and the stored counts and ids compare it
    ''' with what was already announced.
    ''' </summary>
    Private Sub GetNotifications_Async(ByVal worker As System.ComponentModel.BackgroundWorker, ByVal e As System.ComponentModel.DoWorkEventArgs)

        ''# get updated usercounts
        Try
            _User = _FacebookService.GetUserInfo()
        Catch ex As Exception
            Exit Sub
        End Try

        ''# Get most recent notifications
        Try

            _Notifications = _FacebookService.GetNotifications
            _FetchNotificationRetries = 0

        Catch ex As Exception
        End Try

    End Sub

#Region "backgroundworker- notification"
    ''' <summary>
    ''' Runs GetNotifications_Async off the UI thread; RunWorkerCompleted picks up the fields it
    ''' sets.
    ''' </summary>
    Private Sub bgwNotifications_DoWork(ByVal sender As System.Object, _
     ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwNotifications.DoWork
        Dim worker As System.ComponentModel.BackgroundWorker = _
            CType(sender, System.ComponentModel.BackgroundWorker)
        GetNotifications_Async(worker, e)


    End Sub

    ''' <summary>
    ''' BackgroundWorker raises this on the thread that started it, here the UI thread, so the
    ''' checks can touch menus and controls. Each check runs only when its Notify setting is exactly
    ''' "True". They run in fixed order: messages, events, friends, groups, shares, pokes, then wall
    ''' posts, with the label showing each step.
    ''' </summary>
    Private Sub bgwNotifications_RunWorkerCompleted(ByVal sender As System.Object, _
    ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) _
    Handles bgwNotifications.RunWorkerCompleted
        ''#Disbale loader
        _SummaryControl.picLoader.Visible = False

        ' Errors, cancellation and a first check that fetched no notifications skip the category
        ' checks, but the home screen update and the timer reset below still run.
        If (e.Error IsNot Nothing) OrElse _Notifications Is Nothing Then
        ElseIf e.Cancelled Then
        Else

            ''# Proceed as normal

            ''#Set we are starting messages
            _HomeScreen.lblLastChecked.Text = "Checking for Unread Message Notifications..."
            _HomeScreen.lblLastChecked.Refresh()

            ''#Get Messages
            If Settings.FetchSetting(WelvoLia.Settings.SettingTypes.NotifyMessage) = "True" Then
                GetUnreadMessagesNotifications()
            End If


            ''#Set we are starting Eventinvites
            _HomeScreen.lblLastChecked.Text = "Checking for Event Invite Notifications..."
            _HomeScreen.lblLastChecked.Refresh()

            ''#Get Eventinvites
            If Settings.FetchSetting(WelvoLia.Settings.SettingTypes.NotifyEvent) = "True" Then
                GetEventInvitesNotifications()
            End If


            ''#Set we are starting Friendinvites
            _HomeScreen.lblLastChecked.Text = "Checking for Friend Request Notifications..."
            _HomeScreen.lblLastChecked.Refresh()

            ''#Get Friendinvites
            If Settings.FetchSetting(WelvoLia.Settings.SettingTypes.NotifyFriend) = "True" Then
                GetFriendRequestsNotifications()
            End If

            ''#Set we are starting Groupinvites
            _HomeScreen.lblLastChecked.Text = "Checking for Group Invite Notifications..."
            _HomeScreen.lblLastChecked.Refresh()

            ''#Get Groupinvites
            If Settings.FetchSetting(WelvoLia.Settings.SettingTypes.NotifyGroup) = "True" Then
                GetGroupInvitesNotifications()
            End If

            ''#Set we are starting Shares
            _HomeScreen.lblLastChecked.Text = "Checking for Unread Share Notifications..."
            _HomeScreen.lblLastChecked.Refresh()

            ''#Get Shares
            If Settings.FetchSetting(WelvoLia.Settings.SettingTypes.NotifyShare) = "True" Then
                GetUnreadSharesNotifications()
            End If


            ''#Set we are starting Pokes
            _HomeScreen.lblLastChecked.Text = "Checking for Unread Poke Notifications..."
            _HomeScreen.lblLastChecked.Refresh()

            ''#Get Pokes
            If Settings.FetchSetting(WelvoLia.Settings.SettingTypes.NotifyPoke) = "True" Then
                GetUnreadPokesNotifications()
            End If

            ''#Start Fetching New Wall Posts
            _HomeScreen.lblLastChecked.Text = "Checking for New Wall Posts..."
            _HomeScreen.lblLastChecked.Refresh()

            ''#Get Wall Posts
            If Settings.FetchSetting(WelvoLia.Settings.SettingTypes.NotifyWallPosts) = "True" Then
                GetWallPostNotifications()
            End If

        End If

        ' Runs for every outcome, followed by FetchNotificationsComplete, which stamps the check
        ' time, pops queued items and refreshes the menu.
        UpdateHome()

        FetchNotificationsComplete()

    End Sub
#End Region


#Region "background worker- login"

    ''' <summary>
    ''' Runs the same login path as LogInToFacebook but on a worker thread; an exception from it
    ''' reaches RunWorkerCompleted as e.Error.
    ''' </summary>
    Private Sub bgwLogin_DoWork(ByVal sender As System.Object, _
ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwLogin.DoWork
        Dim worker As System.ComponentModel.BackgroundWorker = _
            CType(sender, System.ComponentModel.BackgroundWorker)
        LogInToFacebook_Async(worker, e)

    End Sub

    ''' <summary>
    ''' On success with a user set, the label announces an upcoming check. An error or cancellation
    ''' skips the label, and in both cases the menu is refreshed. Success without a user returns
    ''' before SetMenuOptions.
    ''' </summary>
    Private Sub bgwLogin_RunWorkerCompleted(ByVal sender As System.Object, _
    ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) _
    Handles bgwLogin.RunWorkerCompleted
        If (e.Error IsNot Nothing) Then

        ElseIf e.Cancelled Then

        Else

            ''# Proceed as normal
            ''# User Info
            If _User Is Nothing Then Exit Sub

            ''#Set we are starting messages
            _HomeScreen.lblLastChecked.Text = "Checking for New Notifications"
            _HomeScreen.lblLastChecked.Refresh()

        End If

        SetMenuOptions()

    End Sub

#End Region

#End Region

End Class
