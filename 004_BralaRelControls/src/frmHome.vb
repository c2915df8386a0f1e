' Builds a rounded, borderless home window that shows the signed-in user's picture, name and
' status, and fills Panel1 with whichever view the toolbar or a caller selects. DoSelection stores
' the choice in _ControlType and LoadControl acts on it. Summary, RSS, options, friends and
' profile views go straight into the panel. Photos, events and other users' profiles open in a
' separate frmExtras window, which is created once and then reused while _ExtrasShowing is set.
' Album, event, profile and upload calls run on BackgroundWorkers, and their completed handlers
' update lblLastChecked, reset the cursor and build the resulting controls on the UI thread. The
' album fields are filled by the album fetch and then read by UploadPhotos and the upload worker,
' so an album fetch has to complete before albums are created or photos are uploaded.
Imports Facebook.Components
Imports Facebook.Entity
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.IO
Imports BralaRel.WelvoLia
Imports BralaRel.WelvoLia.Twitter

Public Class frmHome
    Inherits DraggableForm

    ''' <summary>
    ''' Set once in the constructor; every remote call in this form goes through it, including calls
    ''' made from worker threads.
    ''' </summary>
    Private _FacebookService As FacebookService

    ''' <summary>
    ''' Declared WithEvents so that the profile view's StatusChanged can be re-raised as this form's
    ''' StatusChanged.
    ''' </summary>
    Private WithEvents _ProfileControl As ctlMyProfile
    ''' <summary>
    ''' This window is shared by the photos, events and profile views; each new view replaces the
    ''' content of the open window instead of opening another one.
    ''' </summary>
    Public WithEvents _ExtrasForm As frmExtras
    ''' <summary>
    ''' Set when the extras window is shown and cleared only by its ExtrasClosing event; it decides
    ''' between creating a new window and calling LoadNewControl on the existing one.
    ''' </summary>
    Public _ExtrasShowing As Boolean
    Private WithEvents _PhotoUploaderForm As frmPhotoUploader
    ''' <summary>
    ''' Inline status editor, created hidden in the constructor and laid over lblStatus while the
    ''' user is editing.
    ''' </summary>
    Private WithEvents _StatusText As TextBox
    ''' <summary>
    ''' Read by LoadControl; it stays None until DoSelection or the ControlType setter changes it.
    ''' </summary>
    Private _ControlType As ControlTypeEnum
    Private _SummaryControl As ctlMainSummary
    Private _rssControl As ctlMainRss
    Private _OptionsControl As ctlMainOptions
    Private _FriendsControl As ctlMainFriends
    ''' <summary>
    ''' AlbumStruct entries that mirror _Albums in the same order; rebuilt on each album fetch and
    ''' extended when an album is created.
    ''' </summary>
    Private _AlbumArray As ArrayList
    Private _Albums As Collection(Of Album)
    ''' <summary>
    ''' Target album for uploads; it is read on the upload worker thread, so it must be set before
    ''' the upload worker starts.
    ''' </summary>
    Private _AlbumID As String
    Private _UploadControl As ctlMainUploadPhotos
    Private _LastUserIDPhotos As String
    Private _LastUserNamePhotos As String
    ''' <summary>
    ''' Cached signed-in user; refreshed after a status change and whenever the profile view is
    ''' loaded.
    ''' </summary>
    Private _User As Facebook.Entity.User

    ''' <summary>
    ''' GDI call used in the constructor to build the rounded window shape.
    ''' </summary>
    Private Declare Function CreateRoundRectRgn Lib "Gdi32.dll" (ByVal nLeftRect As Integer, ByVal nTopRect As Integer, ByVal nRightRect As Integer, ByVal nBottomRect As Integer, ByVal nWidthEllipse As Integer, ByVal nHeightEllipse As Integer) As IntPtr
    Private Declare Function DeleteObject Lib "Gdi32.dll" (ByVal hObject As IntPtr) As Boolean

    ''' <summary>
    ''' Views that LoadControl can switch to; None makes LoadControl do nothing.
    ''' </summary>
    Public Enum ControlTypeEnum
        None
        Friends
        Summary
        RssFeed
        Photos
        UploadPhotos
        MyEvents
        Options
        Profile
    End Enum

    Property ControlType() As ControlTypeEnum
        Get
            Return _ControlType
        End Get
        Set(ByVal value As ControlTypeEnum)
            _ControlType = value
        End Set
    End Property

    ''' <summary>
    ''' Assigning through this setter also docks the control, so any summary view set from outside
    ''' fills the panel.
    ''' </summary>
    Property SummaryControl() As ctlMainSummary
        Get
            Return _SummaryControl
        End Get
        Set(ByVal value As ctlMainSummary)
            _SummaryControl = value
            _SummaryControl.Dock = DockStyle.Fill
        End Set
    End Property

    Property RssControl() As ctlMainRss
        Get
            Return _rssControl
        End Get
        Set(ByVal value As ctlMainRss)
            _rssControl = value
            _rssControl.Dock = DockStyle.Fill
        End Set
    End Property

    ''' <summary>
    ''' A new control is returned on every read, so each visit to Options starts from a fresh view
    ''' and the previous one is discarded.
    ''' </summary>
    ReadOnly Property OptionsControl() As ctlMainOptions
        Get
            Dim NewOptionsControl As New ctlMainOptions
            NewOptionsControl.Dock = DockStyle.Fill
            Return NewOptionsControl
        End Get
    End Property

    ''' <summary>
    ''' Returns the single friends view built in the constructor, so the same instance is shown each
    ''' time and its fetch can be cancelled.
    ''' </summary>
    ReadOnly Property FriendsControl() As ctlMainFriends
        Get
            Return _FriendsControl
        End Get
    End Property
#Region " Events "
    ''' <summary>
    ''' Raised when OK hides the form, letting the owner react without the form being disposed.
    ''' </summary>
    Public Event HomeClosing()
    Public Event StatusChanged(ByVal NewStatus As String, ByVal Clear As Boolean)
#End Region

#Region " Constructors "
    ''' <summary>
    ''' User details are fetched synchronously here, so construction waits on the service and fails
    ''' if that call throws.
    ''' </summary>
    Sub New(ByVal FacebookService As FacebookService)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call. The Region is a copy, so
        ' the handle is deleted.
        Dim hRgn As IntPtr = CreateRoundRectRgn(0, 0, Me.Width + 1, Me.Height + 1, 9, 9)
        ' The region uses the form's size at this point with 9-pixel corner ellipses; later
        ' resizing keeps this shape.
        Me.Region = Region.FromHrgn(hRgn)
        DeleteObject(hRgn)
        ' Nothing is loaded into Panel1 until a view is selected.
        _ControlType = ControlTypeEnum.None
        Me._FacebookService = FacebookService
        _User = FacebookService.GetUserInfo
        ' Built once and reused, so its state and any running fetch survive switching views.
        _FriendsControl = New ctlMainFriends(_FacebookService)
        picUser.Image = _User.PictureBig
        lblUserName.Text = _User.Name
        ' The status is shown as a sentence fragment; a message of "busy" displays as "is busy".
        lblStatus.Text = "is " & _User.Status.Message

        ' Added to the form's Controls while hidden, so clicking the status label only has to
        ' position and show it.
        _StatusText = New TextBox
        _StatusText.Visible = False
        Me.Controls.Add(_StatusText)
    End Sub
#End Region

#Region " Form Handlers "
    ''' <summary>
    ''' Clearing the flag makes the next photos, events or profile request build a new extras
    ''' window.
    ''' </summary>
    Private Sub _ExtrasForm_ExtrasClosing() Handles _ExtrasForm.ExtrasClosing
        _ExtrasShowing = False
    End Sub

    ''' <summary>
    ''' The form is hidden rather than closed, so its views, cached user and album state stay
    ''' available when it is shown again.
    ''' </summary>
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Me.Visible = False
        RaiseEvent HomeClosing()
    End Sub

    ''' <summary>
    ''' The upload control is the one the album fetch made, whichever view the panel shows now (the
    ''' tray menu can switch it while the uploader is open).
    ''' </summary>
    Private Sub _PhotoUploaderForm_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles _PhotoUploaderForm.FormClosed
        _UploadControl.btnOk.Enabled = True
    End Sub

    Private Sub _PhotoUploaderForm_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles _PhotoUploaderForm.FormClosing
        ' Re-enables the button that UploadPhoto disabled, whether or not the upload has finished.
        _UploadControl.btnOk.Enabled = True
    End Sub

    Private Sub lblStatus_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblStatus.LinkClicked
        ' The editor takes the label's exact bounds so it appears in place; the text is selected
        ' so that typing replaces it.
        _StatusText.Size = lblStatus.Size
        _StatusText.Location = lblStatus.Location
        _StatusText.Text = _User.Status.Message
        _StatusText.Visible = True
        _StatusText.Focus()
        _StatusText.SelectAll()
        lblStatus.Visible = False
    End Sub

    Private Sub _StatusText_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _StatusText.KeyPress
        ' Only Enter and Escape are handled here; every other key goes through to the text box as
        ' normal typing.
        Select Case e.KeyChar
            Case Chr(Keys.Enter)
                Try
                    ' The editor is swapped back to the label only after SetStatus succeeds; on a
                    ' failure it stays open so the user can retry.
                    _FacebookService.SetStatus(_StatusText.Text, False)
                    ' The user is fetched again so the label shows the message as the service
                    ' stored it, not just the typed text.
                    _User = _FacebookService.GetUserInfo
                    lblStatus.Text = "is " & _User.Status.Message
                    _StatusText.Visible = False
                    lblStatus.Visible = True
                    ' The setting is stored as text, so only the exact string "True" turns Twitter
                    ' syncing on.
                    If WelvoLia.Settings.FetchSetting(Settings.SettingTypes.SyncTwitterWithFacebook) = "True" Then
                        Try
                            Dim TwitterPassword As String
                            Dim TwitterUsername As String
                            ' The Twitter credentials are kept encrypted in the settings and are
                            ' decrypted on every status change.
                            TwitterPassword = WelvoLia.Crypto.DecryptString128Bit(Settings.FetchSetting(Settings.SettingTypes.TwitterPassword), "<ENCRYPTION_KEY>")
                            TwitterUsername = WelvoLia.Crypto.DecryptString128Bit(Settings.FetchSetting(Settings.SettingTypes.TwitterUsername), "<ENCRYPTION_KEY>")
                            Dim Twr As New WelvoLia.Twitter.Twitter(TwitterUsername, TwitterPassword)
                            Twr.UpdateTwitterStatus(_StatusText.Text)
                        Catch ex As Exception
                            MessageBox.Show("There was a problem updating Twitter. Please check your Username and Password")
                        End Try

                    End If
                Catch ex As Exception
                    ' Any failure in the Facebook part, including SetStatus and the refetch, leads
                    ' to a request for the status permission.
                    WelvoLia.FaceBook.GetPermissions(WelvoLia.FaceBook.PermissionTypes.Status)
                End Try
            ' Escape discards the edit without contacting the service; the label keeps its earlier
            ' text.
            Case Chr(Keys.Escape)
                _StatusText.Visible = False
                lblStatus.Visible = True
        End Select
    End Sub
#End Region

#Region " Methods "
    ''' <summary>
    ''' Safe to call before the friends view exists; views other than Friends call it so that a
    ''' friends fetch stops once the view is left.
    ''' </summary>
    Private Sub CancelFriendFetch()
        If Not _FriendsControl Is Nothing Then
            _FriendsControl.CancelFetch()
        End If
    End Sub

    ''' <summary>
    ''' The Photos, UploadPhotos and MyEvents cases leave Panel1 alone. Photos opens the extras
    ''' window, and the other two fill the panel or window later from their worker's completed
    ''' handler.
    ''' </summary>
    Public Sub LoadControl()
        Select Case _ControlType
            Case ControlTypeEnum.Friends
                Panel1.Controls.Clear()
                ' The Friends case does not cancel the fetch, because the reused friends view
                ' keeps loading.
                FriendsControl.Dock = DockStyle.Fill
                Panel1.Controls.Add(FriendsControl)
                lblLastChecked.Text = "Fetching Friends..."
            Case ControlTypeEnum.Options
                Panel1.Controls.Clear()
                CancelFriendFetch()
                Panel1.Controls.Add(OptionsControl)
                lblLastChecked.Text = "Viewing Options"
            Case ControlTypeEnum.Profile
                LoadProfile()
            Case ControlTypeEnum.Photos
                ShowPhotos(_FacebookService.GetUserInfo.FirstName, _FacebookService.UserId, True, False)
            Case ControlTypeEnum.UploadPhotos
                GetAlbums(_FacebookService.GetUserInfo.UserId)
            Case ControlTypeEnum.MyEvents
                GetEvents()
            Case ControlTypeEnum.Summary
                ' The summary view is created on the first visit and kept, so later visits show
                ' the same instance.
                If SummaryControl Is Nothing Then
                    SummaryControl = New ctlMainSummary
                    _SummaryControl.Dock = DockStyle.Fill
                End If

                Panel1.Controls.Clear()
                CancelFriendFetch()
                Panel1.Controls.Add(SummaryControl)
                lblLastChecked.Text = "Viewing Summary"

            Case ControlTypeEnum.RssFeed
                If RssControl Is Nothing Then
                    RssControl = New ctlMainRss
                    RssControl.Dock = DockStyle.Fill
                End If

                Panel1.Controls.Clear()
                CancelFriendFetch()
                Panel1.Controls.Add(RssControl)
                ' The feed is fetched again every time this view is shown, even when the control
                ' is reused.
                RssControl.GetFacebookFeed()
                lblLastChecked.Text = "Viewing Rss Feed"

        End Select
    End Sub

    ''' <summary>
    ''' The user is refreshed first so that the profile view shows the current status and its time.
    ''' </summary>
    Private Sub LoadProfile()
        _User = _FacebookService.GetUserInfo
        Me.Cursor = Cursors.WaitCursor
        CancelFriendFetch()
        Panel1.Controls.Clear()
        _ProfileControl = New ctlMyProfile(_User.UserId, _User.PictureBig, _User.Name, _User.Status.Message, _User.Status.Time)
        _ProfileControl.Dock = DockStyle.Fill
        Panel1.Controls.Add(_ProfileControl)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Passes the profile view's status change up unchanged to listeners of this form.
    ''' </summary>
    Private Sub _ProfileControl_StatusChanged(ByVal NewStatus As String, ByVal Cleared As Boolean) Handles _ProfileControl.StatusChanged
        RaiseEvent StatusChanged(NewStatus, Cleared)
    End Sub

    ''' <summary>
    ''' TriggerUpload is only passed through when a new extras window is created; reusing the open
    ''' window always passes False.
    ''' </summary>
    Sub ShowPhotos(ByVal UserName As String, ByVal UserID As String, Optional ByVal AllowUpload As Boolean = False, Optional ByVal TriggerUpload As Boolean = False)
        If Not _ExtrasShowing Then
            Dim photoControl As New ctlMainPhotos(_FacebookService, UserName, UserID, AllowUpload, TriggerUpload)
            photoControl.Dock = DockStyle.Fill
            _ExtrasForm = New frmExtras(photoControl)
            ' The window is placed at the bottom right of the primary working area, offset left by
            ' this form's width. Example: right 1920, bottom 1040, extras 400x500 and this form
            ' 300 wide give x = 1920 - 700 - 2 = 1218 and y = 1040 - 500 - 1 = 539.
            _ExtrasForm.Location = New Point((Screen.PrimaryScreen.WorkingArea.Right - (_ExtrasForm.Size.Width + Me.Width)) - 2, Screen.PrimaryScreen.WorkingArea.Bottom - _ExtrasForm.Size.Height - 1)
            _ExtrasForm.StartPosition = FormStartPosition.Manual
            _ExtrasForm.Show()
            _ExtrasShowing = True
        Else
            Dim photoControl As New ctlMainPhotos(_FacebookService, UserName, UserID, AllowUpload, False)
            _ExtrasForm.LoadNewControl(photoControl)
        End If

        Try
            ' Errors from Activate are caught and ignored, so bringing the window forward never
            ' interrupts the caller.
            _ExtrasForm.Activate()
        Catch ex As Exception

        End Try
        _LastUserIDPhotos = UserID
    End Sub

    ''' <summary>
    ''' AlbumID is compared as a number, so it must be numeric text, and "0" asks for a new album.
    ''' Creating one needs _Albums, _AlbumArray and _UploadControl from an earlier album fetch. If
    ''' creation fails, the method returns without opening the uploader.
    ''' </summary>
    Public Sub UploadPhotos(ByVal AlbumID As String, ByVal AlbumName As String, ByVal AlbumLocation As String, ByVal AlbumDescription As String)
        If AlbumID = 0 Then
            Me.Cursor = Cursors.WaitCursor
            Try
                ' The new album is added to both _Albums and _AlbumArray so that both stay in step
                ' with the upload control's list.
                Dim Album As Album = _FacebookService.CreateAlbum(AlbumName, AlbumLocation, AlbumDescription)
                _Albums.Add(Album)
                Dim NewAlbum As ctlMainPhotos.AlbumStruct
                NewAlbum = New ctlMainPhotos.AlbumStruct
                NewAlbum.AlbumID = Album.AlbumId
                NewAlbum.AlbumName = Album.Name
                _AlbumArray.Add(NewAlbum)
                _UploadControl.UpdateAlbumList(Album.AlbumId, _AlbumArray)
                ' Uploads go to the new album's id through _AlbumID, while the uploader form below
                ' still receives the AlbumID argument as it was passed.
                _AlbumID = Album.AlbumId
                lblLastChecked.Text = "Album Created Successfully"
            Catch ex As Exception
                MsgBox("Album was not Created Successfully for some unknown reason. Please try again.")
                Me.Cursor = Cursors.Default
                Exit Sub
            End Try
        Else
            _AlbumID = AlbumID
            Me.Cursor = Cursors.Default
        End If
        ' ShowDialog blocks here until the uploader closes; the uploader receives this form as its
        ' first argument.
        _PhotoUploaderForm = New frmPhotoUploader(Me, AlbumID, AlbumName, AlbumLocation, AlbumDescription)
        _PhotoUploaderForm.ShowDialog()
    End Sub

    Public Sub UploadPhoto(ByVal File As String)
        ' A single file is wrapped in a one-element array so that the same worker handles both
        ' overloads.
        Dim Files(0) As String
        Files(0) = File
        lblLastChecked.Text = "Uploading Photos..."
        ' bgwUploadPhotos is not checked for IsBusy, so this must not be called while an upload is
        ' running or RunWorkerAsync throws.
        bgwUploadPhotos.RunWorkerAsync(Files)
        ' The upload button stays disabled until the worker completes or the uploader form closes.
        _UploadControl.btnOk.Enabled = False
    End Sub

    ''' <summary>
    ''' Unlike the single-file overload, this one does not disable the upload button.
    ''' </summary>
    Public Sub UploadPhotos(ByVal Files() As String)
        lblLastChecked.Text = "Uploading Photos..."
        bgwUploadPhotos.RunWorkerAsync(Files)
    End Sub

    ''' <summary>
    ''' Runs on the worker thread. Cancellation is checked only once before the loop, and files are
    ''' uploaded one at a time in array order to _AlbumID.
    ''' </summary>
    Private Sub UploadPhotos_Async(ByVal worker As BackgroundWorker, ByVal e As System.ComponentModel.DoWorkEventArgs)
        If worker.CancellationPending Then
            e.Cancel = True
        Else
            Dim file As FileInfo
            Dim FileString As String
            Dim Files() As String
            Files = CType(e.Argument, String())
            Dim i As Integer
            For i = 0 To Files.Length - 1
                FileString = Files(i)
                file = New FileInfo(FileString)
                ' An exception here ends the loop, skips the remaining files and reaches the
                ' completed handler as e.Error.
                _FacebookService.UploadPhoto(_AlbumID, file)
            Next

        End If
    End Sub

    ''' <summary>
    ''' Adapts the worker's DoWork event to the shared worker-and-args method signature used by
    ''' every fetch in this form.
    ''' </summary>
    Private Sub bgwUploadPhotos_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwUploadPhotos.DoWork
        Dim worker As BackgroundWorker
        worker = CType(sender, BackgroundWorker)
        UploadPhotos_Async(worker, e)
    End Sub

    ''' <summary>
    ''' Both outcomes re-enable the upload button and reset the cursor, whichever view the panel
    ''' shows by then.
    ''' </summary>
    Private Sub bgwUploadPhotos_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwUploadPhotos.RunWorkerCompleted
        ' Both branches touch _UploadControl, so it has to exist from an album fetch before any
        ' upload finishes.
        If Not e.Error Is Nothing Then
            lblLastChecked.Text = "Unable to Upload Photos. Please try again."
            _UploadControl.btnOk.Enabled = True
            Me.Cursor = Cursors.Default
        Else
            lblLastChecked.Text = "Uploading Photos Completed"
            _UploadControl.btnOk.Enabled = True
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub GetAlbums(ByVal UserID As String)
        lblLastChecked.Text = "Fetching Albums..."
        ' A second request while albums are still loading only updates the label; it is not
        ' queued.
        If Not bgwAlbums.IsBusy Then bgwAlbums.RunWorkerAsync(UserID)
    End Sub

    Private Sub GetAlbums_Async(ByVal worker As BackgroundWorker, ByVal e As System.ComponentModel.DoWorkEventArgs)
        If worker.CancellationPending Then
            e.Cancel = True
        Else
            ' The albums are kept in a field rather than in e.Result; the completed handler reads
            ' _Albums after the worker is done.
            _Albums = _FacebookService.GetPhotoAlbums(e.Argument)
        End If
    End Sub

    Private Sub bgwAlbums_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwAlbums.DoWork

        Dim worker As BackgroundWorker
        worker = CType(sender, BackgroundWorker)
        GetAlbums_Async(worker, e)

    End Sub

    ''' <summary>
    ''' On success the album list and upload view are rebuilt from scratch. For example, three
    ''' fetched albums give three AlbumStruct entries in the same order.
    ''' </summary>
    Private Sub bgwAlbums_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwAlbums.RunWorkerCompleted
        If Not e.Error Is Nothing Then
            lblLastChecked.Text = "Unable to Fetch Albums."
            Me.Cursor = Cursors.Default
        Else
            lblLastChecked.Text = "Fetching Albums Completed"
            Me.Cursor = Cursors.Default
            _AlbumArray = New ArrayList
            Dim NewAlbum As ctlMainPhotos.AlbumStruct
            For Each Album As Album In _Albums
                NewAlbum = New ctlMainPhotos.AlbumStruct
                NewAlbum.AlbumID = Album.AlbumId
                NewAlbum.AlbumName = Album.Name
                _AlbumArray.Add(NewAlbum)
            Next

            ' A new upload view replaces whatever Panel1 shows, even if the user has switched
            ' views since the fetch began.
            _UploadControl = New ctlMainUploadPhotos(_AlbumArray)
            _UploadControl.Dock = DockStyle.Fill
            Panel1.Controls.Clear()
            CancelFriendFetch()
            Panel1.Controls.Add(_UploadControl)
        End If
    End Sub

    Sub GetEvents()
        lblLastChecked.Text = "Fetching Events..."
        ' There is no IsBusy check here, so starting it again before the previous fetch finishes
        ' makes RunWorkerAsync throw.
        bgwEvents.RunWorkerAsync()
    End Sub

    Private Sub GetEvents_Async(ByVal worker As BackgroundWorker, ByVal e As System.ComponentModel.DoWorkEventArgs)
        If worker.CancellationPending Then
            e.Cancel = True
        Else
            e.Result = _FacebookService.GetEvents()   'Returns a collection(Of FaceBookEvent)
        End If
    End Sub

    Private Sub bgwEvents_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwEvents.DoWork

        Dim worker As BackgroundWorker
        worker = CType(sender, BackgroundWorker)
        GetEvents_Async(worker, e)

    End Sub

    Private Sub bgwEvents_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwEvents.RunWorkerCompleted
        If Not e.Error Is Nothing Then
            lblLastChecked.Text = "Unable to Fetch Events. Please try again."
            Me.Cursor = Cursors.Default
        Else
            lblLastChecked.Text = "Fetching Events Completed"
            ' The cast assumes the service returned this collection type; any other type throws
            ' here on the UI thread.
            Dim Events As Collection(Of FacebookEvent) = CType(e.Result, Collection(Of FacebookEvent))
            ' The name and id come from the cached _User, not from a fresh fetch.
            Dim EventsControl As New ctlMainEvents(Events, _User.Name, _User.UserId)
            EventsControl.Dock = DockStyle.Fill

            If Not _ExtrasShowing Then
                _ExtrasForm = New frmExtras(EventsControl)
                _ExtrasForm.Location = New Point((Screen.PrimaryScreen.WorkingArea.Right - (_ExtrasForm.Size.Width + Me.Width)) - 2, Screen.PrimaryScreen.WorkingArea.Bottom - _ExtrasForm.Size.Height - 1)
                _ExtrasForm.StartPosition = FormStartPosition.Manual
                _ExtrasForm.Show()
                _ExtrasShowing = True
            Else
                _ExtrasForm.LoadNewControl(EventsControl)
            End If

            Try
                _ExtrasForm.Activate()
            Catch ex As Exception

            End Try
            Me.Cursor = Cursors.Default
        End If

    End Sub

    Public Sub GetProfile(ByVal UserID As String)
        lblLastChecked.Text = "Fetching Profile..."
        ' Like GetEvents, this has no IsBusy guard, so overlapping profile requests throw.
        bgwProfile.RunWorkerAsync(UserID)
    End Sub

    Private Sub GetProfile_Async(ByVal worker As BackgroundWorker, ByVal e As System.ComponentModel.DoWorkEventArgs)
        If worker.CancellationPending Then
            e.Cancel = True
        Else
            Dim userID As String
            ' The argument arrives as Object and is converted implicitly to the user id string.
            userID = e.Argument
            e.Result = _FacebookService.GetUserInfo(userID)  'Returns a collection(Of Facebook.Entity.User)
        End If
    End Sub

    Private Sub bgwProfile_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwProfile.DoWork
        Dim worker As BackgroundWorker
        worker = CType(sender, BackgroundWorker)
        GetProfile_Async(worker, e)
    End Sub

    Private Sub bgwProfile_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwProfile.RunWorkerCompleted
        If Not e.Error Is Nothing Then
            lblLastChecked.Text = "Unable to Fetch Profile. Please try again."
            Me.Cursor = Cursors.Default
        Else
            lblLastChecked.Text = "Fetching Profile Completed"
            Dim ProfileCollection As Collection(Of Facebook.Entity.User) = CType(e.Result, Collection(Of Facebook.Entity.User))
            ' Only the first user in the collection is shown; an empty collection makes the (0)
            ' index throw in this handler.
            Dim ProfileControl As New ctlMainProfile(ProfileCollection(0))
            ProfileControl.Dock = DockStyle.Fill
            If _ExtrasShowing = False Then
                _ExtrasForm = New frmExtras(ProfileControl)
                _ExtrasForm.Location = New Point((Screen.PrimaryScreen.WorkingArea.Right - (_ExtrasForm.Size.Width + Me.Width)) - 2, Screen.PrimaryScreen.WorkingArea.Bottom - _ExtrasForm.Size.Height - 1)
                _ExtrasForm.StartPosition = FormStartPosition.Manual
                _ExtrasForm.Show()
                _ExtrasShowing = True
            Else
                _ExtrasForm.LoadNewControl(ProfileControl)
            End If

            Try
                _ExtrasForm.Activate()
            Catch ex As Exception

            End Try
            Me.Cursor = Cursors.Default
        End If
    End Sub


#End Region

#Region " Toolbar "
    ''' <summary>
    ''' Each toolbar button follows the same pattern: the _s image while pressed, the _m image while
    ''' hovered or released, and the base image when the pointer leaves.
    ''' </summary>
    Private Sub btnFacebook_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnFacebook.MouseDown
        btnFacebook.Image = My.Resources.Facebook_s
    End Sub

    Private Sub btnFacebook_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnFacebook.MouseUp
        btnFacebook.Image = My.Resources.Facebook_m
    End Sub

    Private Sub btnFacebook_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFacebook.MouseEnter
        btnFacebook.Image = My.Resources.Facebook_m
    End Sub

    Private Sub btnFacebook_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFacebook.MouseLeave
        btnFacebook.Image = My.Resources.Facebook
    End Sub

    Private Sub btnNotifications_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnNotifications.MouseDown
        btnNotifications.Image = My.Resources.Notifications_s
    End Sub

    Private Sub btnNotifications_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnNotifications.MouseUp
        btnNotifications.Image = My.Resources.Notifications_m
    End Sub

    Private Sub btnNotifications_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNotifications.MouseEnter
        btnNotifications.Image = My.Resources.Notifications_m
    End Sub

    Private Sub btnNotifications_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNotifications.MouseLeave
        btnNotifications.Image = My.Resources.iNotifications
    End Sub

    Private Sub btnFeed_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnFeed.MouseDown
        btnFeed.Image = My.Resources.Feed_s
    End Sub

    Private Sub btnFeed_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnFeed.MouseUp
        btnFeed.Image = My.Resources.Feed_m
    End Sub

    Private Sub btnFeed_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFeed.MouseEnter
        btnFeed.Image = My.Resources.Feed_m
    End Sub

    Private Sub btnFeed_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFeed.MouseLeave
        btnFeed.Image = My.Resources.Feed1
    End Sub

    Private Sub btnFriends_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnFriends.MouseDown
        btnFriends.Image = My.Resources.Friends_s
    End Sub

    Private Sub btnFriends_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnFriends.MouseUp
        btnFriends.Image = My.Resources.Friends_m
    End Sub

    Private Sub btnFriends_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFriends.MouseEnter
        btnFriends.Image = My.Resources.Friends_m
    End Sub

    Private Sub btnFriends_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFriends.MouseLeave
        btnFriends.Image = My.Resources.Friends
    End Sub

    Private Sub btnPhotos_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnPhotos.MouseDown
        btnPhotos.Image = My.Resources.Photos_s
    End Sub

    Private Sub btnPhotos_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnPhotos.MouseUp
        btnPhotos.Image = My.Resources.Photos_m
    End Sub

    Private Sub btnPhotos_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPhotos.MouseEnter
        btnPhotos.Image = My.Resources.Photos_m
    End Sub

    Private Sub btnPhotos_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPhotos.MouseLeave
        btnPhotos.Image = My.Resources.Photos
    End Sub

    Private Sub btnEvents_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnEvents.MouseDown
        btnEvents.Image = My.Resources.Events_s
    End Sub

    Private Sub btnEvents_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnEvents.MouseUp
        btnEvents.Image = My.Resources.Events_m
    End Sub

    Private Sub btnEvents_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEvents.MouseEnter
        btnEvents.Image = My.Resources.Events_m
    End Sub

    Private Sub btnEvents_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEvents.MouseLeave
        btnEvents.Image = My.Resources.Events
    End Sub

    Private Sub btnOptions_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnOptions.MouseDown
        btnOptions.Image = My.Resources.Options_s
    End Sub

    Private Sub btnOptions_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnOptions.MouseUp
        btnOptions.Image = My.Resources.Options_m
    End Sub

    Private Sub btnOptions_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOptions.MouseEnter
        btnOptions.Image = My.Resources.Options_m
    End Sub

    Private Sub btnOptions_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOptions.MouseLeave
        btnOptions.Image = My.Resources.Options
    End Sub

    ''' <summary>
    ''' Public entry point used by the toolbar and by outside callers; the type is stored before
    ''' LoadControl reads it.
    ''' </summary>
    Public Sub DoSelection(ByVal ControlType As ControlTypeEnum)
        _ControlType = ControlType
        LoadControl()
    End Sub

    Private Sub btnFacebook_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFacebook.Click
        WelvoLia.FaceBook.GoToFacebook()
    End Sub

    Private Sub btnFeed_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFeed.Click
        DoSelection(ControlTypeEnum.RssFeed)
    End Sub

    Private Sub btnNotifications_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNotifications.Click
        ' The notifications button opens the Summary view.
        DoSelection(ControlTypeEnum.Summary)
    End Sub

    Private Sub btnFriends_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFriends.Click
        DoSelection(ControlTypeEnum.Friends)
    End Sub

    Private Sub btnPhotos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPhotos.Click
        ' Photos bypasses LoadControl and leaves _ControlType unchanged; it opens the photos
        ' window and starts an album fetch whose result later fills Panel1 with the upload view.
        ShowPhotos(_FacebookService.GetUserInfo.FirstName, _FacebookService.UserId, True, False)
        GetAlbums(_FacebookService.GetUserInfo.UserId)
    End Sub

    Private Sub btnEvents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEvents.Click
        ' Events also bypasses LoadControl, so _ControlType keeps its previous value.
        GetEvents()
    End Sub

    Private Sub btnOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOptions.Click
        DoSelection(ControlTypeEnum.Options)
    End Sub

#End Region

End Class
