' Shows the user's picture, name and Facebook status with an in-place editor, and beside it a
' Twitter panel whose status is read and written on two BackgroundWorkers. On Load the control
' reads settings and starts the fetch worker when Twitter display is on and login details are
' stored. It also sets the panel and the sync checkbox from stored settings. A Facebook edit is
' not sent from here: it is passed up through StatusChanged, and when the sync box is ticked the
' same text goes to the update worker. Both workers share the lazily created _Twitter client.
' Their completion handlers write back to the labels and to _MyTwitterStatus, the text the Twitter
' editor opens with.
Imports BralaRel.WelvoLia

Imports BralaRel.WelvoLia.Twitter

Public Class ctlMyProfile


#Region " Private Variables "

    Private _UserID As String
    Private _UserName As String
    Private _MyStatus As String
    ''' <summary>
    ''' Last known Twitter text; it seeds the Twitter editor, so until a fetch finishes the editor
    ''' opens with the placeholder set in the constructor.
    ''' </summary>
    Private _MyTwitterStatus As String

    Private WithEvents _FacebookStatus As ctlStatus
    Private WithEvents _TwitterStatus As ctlStatus
    Private WithEvents _bgwTwitter As System.ComponentModel.BackgroundWorker
    Private WithEvents _bgwUpdateTwitter As System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' Created on a worker thread by whichever worker runs first and not reset anywhere here; both
    ''' workers and the StatusUpdated handler read it.
    ''' </summary>
    Private WithEvents _Twitter As BralaRel.WelvoLia.Twitter.Twitter

    ''' <summary>
    ''' Clear is True only when the user cleared the status, with an empty NewStatus; an edit sends
    ''' the new text with Clear False.
    ''' </summary>
    Event StatusChanged(ByVal NewStatus As String, ByVal Clear As Boolean)
#End Region

#Region " Constructors "

    Public Sub New(ByVal UserID As String, ByVal MyPic As Image, ByVal UserName As String, ByVal MyStatus As String, ByVal ProfileUpdated As Date)
        Me.InitializeComponent()
        ' WithEvents wires the DoWork and RunWorkerCompleted handlers below as soon as these
        ' fields are assigned.
        _bgwTwitter = New System.ComponentModel.BackgroundWorker
        _bgwUpdateTwitter = New System.ComponentModel.BackgroundWorker
        picProfile.Image = MyPic
        lbMyName.Text = UserName & " is"
        lblStatus.Text = MyStatus

        _MyStatus = MyStatus

        Dim LastUpdated As String
        ' DateDiff returns whole seconds as a Long, so a profile updated 90 seconds ago gives
        ' LastTime = 90; CInt throws OverflowException if the gap exceeds the Integer range, about
        ' 68 years.
        Dim LastTime As Integer = CInt(DateDiff(DateInterval.Second, ProfileUpdated, Now))
        LastUpdated = Utilities.SecondsToText(LastTime)
        lblLastUpdated.Text = "Updated " & LastUpdated & " ago"

        _MyTwitterStatus = "Fetching Twitter Status..."

        _UserID = UserID
        _UserName = UserName
        ' Both editors start hidden; the edit links show them in place of the labels they cover.
        _FacebookStatus = New BralaRel.Controls.ctlStatus(_MyStatus)
        _FacebookStatus.Location = New Point(90, 25)
        _FacebookStatus.Size = New System.Drawing.Size(200, 40)
        _FacebookStatus.Visible = False
        Me.Controls.Add(_FacebookStatus)

        _TwitterStatus = New BralaRel.Controls.ctlStatus(_MyTwitterStatus)
        _TwitterStatus.Location = New Point(9, 40)
        _TwitterStatus.Size = New System.Drawing.Size(180, 40)
        _TwitterStatus.Visible = False
        pnlTwitter.Controls.Add(_TwitterStatus)


    End Sub

#End Region

#Region " Event Handlers "

    Private Sub lnkPhotos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lnkPhotos.Click

        ' DirectCast needs the parent form to be frmHome; any other host throws
        ' InvalidCastException.
        DirectCast(Me.ParentForm, frmHome).ShowPhotos(_UserName, _UserID, False, False)

    End Sub

    Private Sub lnkEvents_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkEvents.LinkClicked

        DirectCast(Me.ParentForm, frmHome).GetEvents()

    End Sub

    Private Sub lnkViewProfile_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkViewProfile.LinkClicked

        DirectCast(Me.ParentForm, frmHome).GetProfile(_UserID)

    End Sub

#End Region

#Region " Methods "

    ''' <summary>
    ''' Called only from Load; RunWorkerAsync would throw if the fetch worker were already running.
    ''' </summary>
    Private Sub GetTwitterStatus()

        'If Twitter status is turned on then fetch my 
        'Twitter status
        If Settings.FetchSetting(Settings.SettingTypes.DisplayTwitterStatus) = "True" Then

            ' Only emptiness of the stored strings is checked here; they are decrypted later on
            ' the worker thread.
            If Settings.FetchSetting(Settings.SettingTypes.TwitterPassword) = "" Or Settings.FetchSetting(Settings.SettingTypes.TwitterUsername) = "" Then
                lblTwitterStatus.Text = "Username or Password not defined. Go to options and enter your Twitter Login details"
                ' The cursor is reset in each branch that does not start the worker; when the
                ' fetch runs, the completed handler resets it on success.
                Me.Cursor = Cursors.Default
            Else

                lblTwitterStatus.Text = "Fetching Twitter Status..."

                _bgwTwitter.RunWorkerAsync()

            End If
        Else
            Me.Cursor = Cursors.Default
        End If

    End Sub

    ''' <summary>
    ''' Requests arriving while an update is still running are dropped, not queued. Callers evaluate
    ''' the argument before the editor's Status is overwritten with the placeholder below, so the
    ''' user's text is what gets sent.
    ''' </summary>
    Private Sub UpdateTwitterStatus(ByVal TwitterStatus As String)

        'Check if Background worker is busy
        If Not _bgwUpdateTwitter.IsBusy Then

            'Set the Status text
            _TwitterStatus.Status = "Updating Status..."
            'Disable status updating
            _TwitterStatus.StatusEnabled = False

            _bgwUpdateTwitter.RunWorkerAsync(TwitterStatus)

        End If

    End Sub

#Region " Encapsulated Events "

    Private Sub lnkEdit_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkEdit.LinkClicked

        'Show the status control
        _FacebookStatus.Visible = True

        'Set the focus on the text box
        _FacebookStatus.SetFocus()

        'Hide the Status Updated Controls
        lblStatus.Visible = False
        flpLastUpdated.Visible = False

    End Sub

    Private Sub _FacebookStatus_CancelClicked() Handles _FacebookStatus.CancelClicked

        'Hide the Status Controls
        _FacebookStatus.Visible = False

        'Show back the status updated controls
        lblStatus.Visible = True
        flpLastUpdated.Visible = True

    End Sub

    Private Sub _FacebookStatus_ClearStatusClicked() Handles _FacebookStatus.ClearStatusClicked

        'Hide the Status Controls
        _FacebookStatus.Visible = False

        'Show back the status updated controls
        lblStatus.Visible = True
        lblStatus.Text = ""
        flpLastUpdated.Visible = True

        ' The parent is told with Clear True and an empty text; lblLastUpdated is left unchanged
        ' here.
        RaiseEvent StatusChanged("", True)


    End Sub

    ''' <summary>
    ''' The parent receives the new text before the labels change; this control itself only records
    ''' that a request was sent.
    ''' </summary>
    Private Sub _FacebookStatus_StatusUpdated(ByVal NewStatus As String) Handles _FacebookStatus.StatusUpdated

        'Update the current status
        RaiseEvent StatusChanged(NewStatus, False)

        'Update status text to say the status was updated
        lblLastUpdated.Text = "Status Request sent to Facebook"

        'Hide the Status Controls
        _FacebookStatus.Visible = False

        'Show back the status updated controls
        lblStatus.Visible = True
        flpLastUpdated.Visible = True

        'Update the current status
        lblStatus.Text = NewStatus

        ' Mirroring happens only while the checkbox is ticked. Its state is loaded from
        ' SyncTwitterWithFacebook on Load.
        If chkSyncWithFacebook.Checked Then
            UpdateTwitterStatus(NewStatus)
        End If

    End Sub

    Private Sub lnkTwitterEdit_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkTwitterEdit.LinkClicked

        'Set the current status
        _TwitterStatus.Visible = True
        ' StatusEnabled is switched back on here because every update turns it off and only this
        ' link turns it on again.
        _TwitterStatus.Status = _MyTwitterStatus
        _TwitterStatus.StatusEnabled = True

        'Set the focus on the text box
        _TwitterStatus.SetFocus()

        'Hide the Status Updated Controls
        lblTwitterStatus.Visible = False
        flpTwitterLastUpdated.Visible = False

    End Sub

    Private Sub _TwitterStatus_CancelClicked() Handles _TwitterStatus.CancelClicked

        _TwitterStatus.Visible = False

        'Show back the status updated controls
        lblTwitterStatus.Visible = True
        flpTwitterLastUpdated.Visible = True

    End Sub

    Private Sub _TwitterStatus_ClearStatusClicked() Handles _TwitterStatus.ClearStatusClicked

        'Hide the Status Control
        _TwitterStatus.Visible = False

        'Show back the status updated controls
        lblTwitterStatus.Visible = True
        lblTwitterStatus.Text = ""
        flpTwitterLastUpdated.Visible = True


        ' The text sent is whatever the editor's Status holds after its clear action, not a
        ' literal empty string.
        UpdateTwitterStatus(_TwitterStatus.Status)

    End Sub

    Private Sub _TwitterStatus_StatusUpdated(ByVal NewStatus As String) Handles _TwitterStatus.StatusUpdated

        'Disable status updating
        _TwitterStatus.StatusEnabled = False

        ' NewStatus is not used; the editor's Status property is sent instead.
        UpdateTwitterStatus(_TwitterStatus.Status)

    End Sub

#End Region

#Region " Background worker to Query the Twitter Status "

    Private Sub GetTwitterStatus_Async(ByVal worker As System.ComponentModel.BackgroundWorker, ByVal e As System.ComponentModel.DoWorkEventArgs)

        ' The client is created once, on the worker thread, from the decrypted stored login. The
        ' update worker reuses it, or creates it when no fetch has.
        If _Twitter Is Nothing Then

            ' Decryption and creation of the client happen in DoWork, so this work does not block
            ' the UI thread.
            Dim TwitterPassword As String = Crypto.DecryptString128Bit(Settings.FetchSetting(Settings.SettingTypes.TwitterPassword), "<ENCRYPTION_KEY>")
            Dim TwitterUsername As String = Crypto.DecryptString128Bit(Settings.FetchSetting(Settings.SettingTypes.TwitterUsername), "<ENCRYPTION_KEY>")
            _Twitter = New BralaRel.WelvoLia.Twitter.Twitter(TwitterUsername, TwitterPassword)

        End If


        ' The returned struct becomes e.Result; an exception here is caught by BackgroundWorker
        ' and reported as e.Error in the completed handler.
        e.Result = _Twitter.GetTwitterStatus


    End Sub

    Private Sub _bgwTwitter_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles _bgwTwitter.DoWork

        Dim worker As System.ComponentModel.BackgroundWorker = CType(sender, System.ComponentModel.BackgroundWorker)
        GetTwitterStatus_Async(worker, e)


    End Sub

    Private Sub _bgwTwitter_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles _bgwTwitter.RunWorkerCompleted

        ' e.Error is checked first because reading e.Result when the work threw rethrows the
        ' exception.
        If e.Error IsNot Nothing Then
            lblTwitterStatus.Text = "Unable to Fetch Status"
            lblTwitterLastUpdated.Text = ""
        Else

            Dim result As BralaRel.WelvoLia.Twitter.Twitter.TwitterInfoStruct = CType(e.Result, BralaRel.WelvoLia.Twitter.Twitter.TwitterInfoStruct)

            lblTwitterStatus.Text = result.Status
            lblTwitterLastUpdated.Text = "Updated: " & result.Created
            _MyTwitterStatus = result.Status

            Me.Cursor = Cursors.Default

            'Show the last updated stamp
            flpTwitterLastUpdated.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Raised by the client; it refreshes the labels from the client's stored TwitterInfo, and the
    ''' Success argument is not read.
    ''' </summary>
    Private Sub _Twitter_StatusUpdated(ByVal Success As Boolean) Handles _Twitter.StatusUpdated

        Dim result As BralaRel.WelvoLia.Twitter.Twitter.TwitterInfoStruct
        result = _Twitter.TwitterInfo

        lblTwitterStatus.Text = result.Status
        _MyTwitterStatus = result.Status
        lblTwitterLastUpdated.Text = "Updated: " & result.Created
        flpTwitterLastUpdated.Visible = True
        Me.Cursor = Cursors.Default


    End Sub

#End Region

#Region " Background worker to Update the Twitter Status "

    Private Sub UpdateTwitterStatus_Async(ByVal worker As System.ComponentModel.BackgroundWorker, ByVal e As System.ComponentModel.DoWorkEventArgs)

        ' Without a fetch before (the Twitter display is off, or it has not finished), the client
        ' is made here, as the fetch makes it.
        If _Twitter Is Nothing Then
            _Twitter = New BralaRel.WelvoLia.Twitter.Twitter(Crypto.DecryptString128Bit(Settings.FetchSetting(Settings.SettingTypes.TwitterUsername), "<ENCRYPTION_KEY>"), Crypto.DecryptString128Bit(Settings.FetchSetting(Settings.SettingTypes.TwitterPassword), "<ENCRYPTION_KEY>"))
        End If
        ' e.Argument is the text that UpdateTwitterStatus passed to RunWorkerAsync.
        _Twitter.UpdateTwitterStatus(CStr(e.Argument))

    End Sub

    Private Sub _bgwUpdateTwitter_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles _bgwUpdateTwitter.DoWork

        Dim worker As System.ComponentModel.BackgroundWorker = CType(sender, System.ComponentModel.BackgroundWorker)
        UpdateTwitterStatus_Async(worker, e)

    End Sub

    ''' <summary>
    ''' OrElse stops before TwitterInfo is read when the worker threw; otherwise the client's own
    ''' Success flag decides between the branches. The cursor is reset either way.
    ''' </summary>
    Private Sub _bgwUpdateTwitter_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles _bgwUpdateTwitter.RunWorkerCompleted

        ' A failed update closes the editor and says so; the edit link opens it again.
        If e.Error IsNot Nothing OrElse Not _Twitter.TwitterInfo.Success Then
            _TwitterStatus.Visible = False
            lblTwitterStatus.Visible = True
            lblTwitterStatus.Text = "Unable to Update Status"
        Else
            'callback on success finished successfully
            lblTwitterLastUpdated.Text = _Twitter.TwitterInfo.Created
            _TwitterStatus.Visible = False
            lblTwitterStatus.Visible = True
            flpTwitterLastUpdated.Visible = True
            _MyTwitterStatus = _Twitter.TwitterInfo.Status
            lblTwitterStatus.Text = _Twitter.TwitterInfo.Status
        End If

        Me.Cursor = Cursors.Default
    End Sub

#End Region

#End Region

    ''' <summary>
    ''' The setting is stored as the text True or False, the form that CBool reads back on Load.
    ''' </summary>
    Private Sub chkSyncWithFacebook_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSyncWithFacebook.CheckedChanged

        If chkSyncWithFacebook.Checked Then
            Settings.UpdateSetting(Settings.SettingTypes.SyncTwitterWithFacebook, "True")
        Else
            Settings.UpdateSetting(Settings.SettingTypes.SyncTwitterWithFacebook, "False")
        End If

    End Sub

    Private Sub ctlMyProfile_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' The fetch starts before the panel's visibility is set; the worker runs on its own and
        ' reports back when done.
        GetTwitterStatus()
        pnlTwitter.Visible = CBool(Settings.FetchSetting(Settings.SettingTypes.DisplayTwitterStatus))
        ' Setting Checked raises CheckedChanged when the value differs, which writes the same
        ' value back to the settings.
        chkSyncWithFacebook.Checked = CBool(Settings.FetchSetting(Settings.SettingTypes.SyncTwitterWithFacebook))

    End Sub
End Class
