Imports Facebook.Entity
Imports Facebook.Components
Imports System.IO
Imports System.Collections.ObjectModel

''' <summary>
''' Lists one person's albums and loads the selected album's photos on background workers, with
''' uploads to that album.
''' </summary>
Public Class ctlMainPhotos

    Private _Friends As Collection(Of User)
    Private _FacebookService As FacebookService
    Private _Albums As Collection(Of Album)
    Private _AlbumID As String
    Private _UserID As String
    Private _Photos As Collection(Of Photo)
    Private _FriendAlbums As ArrayList
    Private _AllowUpload As Boolean
    Private _TriggerUpload As Boolean
    ''' <summary>
    ''' The completed handlers check this on every item and stop filling the panel once it is set.
    ''' </summary>
    Public Property FormClosed() As Boolean
        get
            return _FormClosed
        End get
        set(ByVal value As Boolean)
            _FormClosed = value
        End Set
    End Property
    Public Event ClosingPhotos()
    

    'structure to appear as fields in combobox drop down
    Structure AlbumStruct

        Private _AlbumID As String
        Private _AlbumName As String

        ''' <summary>
        ''' The combo box shows each album through this, as no DisplayMember is set.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return AlbumName
        End Function

        Property AlbumName() As String
            Get
                Return _AlbumName
            End Get
            Set(ByVal Value As String)
                _AlbumName = Value
            End Set
        End Property

        Property AlbumID() As String
            Get
                Return _AlbumID
            End Get
            Set(ByVal Value As String)
                _AlbumID = Value
            End Set
        End Property


    End Structure
    Private _FormClosed As Boolean
    Public Sub New(ByVal FacebookService As FacebookService, ByVal UserName As String, ByVal UserID As String, ByVal AllowUpload As Boolean, Optional ByVal TriggerUpload As Boolean = False)
        InitializeComponent()
        _FacebookService = FacebookService
        _UserID = UserID
        lblFriend.Text = userName & "'s Photos"
        ' Must follow the _UserID assignment, because the album worker reads _UserID.
        GetAlbums(UserID)
        _AllowUpload = allowUpload
        _TriggerUpload = TriggerUpload
        OpenFileDialog1.Filter = "Photos|*.png;*.bmp;*.gif;*.jpg|All Files|*.*"
    End Sub
    Private Sub lstAlbums_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstAlbums.SelectedIndexChanged
        ' Stays disabled until bgwPhotos completes, so a second selection cannot start the worker
        ' while it is busy.
        lstAlbums.Enabled = False
        ' The photos of the last album are disposed; picLoader stays in the panel.
        For i As Integer = Panel1.Controls.Count - 1 To 0 Step -1
            If TypeOf Panel1.Controls(i) Is ctlPhotos Then Panel1.Controls(i).Dispose()
        Next
        ' Every item is an AlbumStruct, because the list is bound to _FriendAlbums.
        _AlbumID = DirectCast(lstAlbums.SelectedItem, AlbumStruct).AlbumID
        GetPhotos()
    End Sub
    Private Sub picClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        RaiseEvent ClosingPhotos()
    End Sub

    Private Sub lnkUpload_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
    End Sub

    Private Sub ctlMainPhotos_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lstAlbums.Focus()
        ParentForm.Activate()

    End Sub
    Private Sub GetPhotos()
       
        picLoader.Visible = True
        ' The host form must be a frmExtras.
        DirectCast(Me.ParentForm, frmExtras).StatusMessage = "Fetching Photos..."
        bgwPhotos.RunWorkerAsync()

    End Sub

    Private Sub GetAlbums(ByVal UserID As String)
        picLoader.Visible = True

        ' During construction the control has no parent form yet, so this cast yields Nothing and
        ' the assignment throws; the catch keeps the load going.
        Try
            DirectCast(Me.ParentForm, frmExtras).StatusMessage = "Fetching Albums..."
        Catch ex As Exception

        End Try

        bgwAlbums.RunWorkerAsync()

    End Sub

    Private Sub UploadPhotos(ByVal Files As String())
        DirectCast(Me.ParentForm, frmExtras).StatusMessage = "Uploading Photos..."
        
        ' RunWorkerAsync throws InvalidOperationException if a previous upload is still running.
        bgwUploadPhotos.RunWorkerAsync(Files)
    End Sub

#Region " Background Worker Functions "

#Region "Get Friends Album"

    ' this function will be executed in another thread
    Private Sub GetAlbums_Async(ByVal worker As System.ComponentModel.BackgroundWorker, ByVal e As System.ComponentModel.DoWorkEventArgs)
        ' Cancellation is checked only once, before the call; a running service call is not
        ' interrupted.
        If worker.CancellationPending Then
            ' the user has clicked the cancel button
            e.Cancel = True
        Else
            ' the user has not clicked the cancel button.
            ' proceed with processing...
            _Albums = _FacebookService.GetPhotoAlbums(_UserID)
        End If

    End Sub
    Private Sub bgwAlbums_DoWork(sender As System.Object, e As System.ComponentModel.DoWorkEventArgs) Handles bgwAlbums.DoWork
        ' the first parameter of DoWork is the BackgroundWorker that executes the asynchronous operation. 
        ' the DoWorkEventArgs is used to pass the arguments to the async method.
        Dim worker As System.ComponentModel.BackgroundWorker = DirectCast(sender, System.ComponentModel.BackgroundWorker)

        GetAlbums_Async(worker, e)

    End Sub
    ''' <summary>
    ''' Completed handlers run on the thread that started the worker, so they update controls
    ''' directly.
    ''' </summary>
    Private Sub bgwAlbums_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwAlbums.RunWorkerCompleted
        ' An exception thrown in DoWork arrives here, and _Albums is then not read.
        If e.Error IsNot Nothing Then
            ' there was an exception calling DoWork
            DirectCast(Me.ParentForm, frmExtras).StatusMessage = "Unable to Fetch Albums."
        Else

            DirectCast(Me.ParentForm, frmExtras).StatusMessage = "Fetching Albums Completed"


            _FriendAlbums = New ArrayList
            For Each fbAlbum As Album In _Albums
                If _FormClosed Then
                    Exit Sub
                End If
                Dim AlbumItem As New AlbumStruct
                AlbumItem.AlbumID = fbAlbum.AlbumId
                AlbumItem.AlbumName = fbAlbum.Name


                _FriendAlbums.Add(AlbumItem)
            Next

            Try
                ' Binding a non-empty list selects the first album, which raises
                ' SelectedIndexChanged and starts the photo load.
                lstAlbums.DataSource = _FriendAlbums

            Catch ex As Exception

            End Try
        End If

        picLoader.Visible = False

    End Sub
#End Region

#Region "Get Friend Photos"

    ' this function will be executed in another thread
    Private Sub GetPhotos_Async(ByVal worker As System.ComponentModel.BackgroundWorker, ByVal e As System.ComponentModel.DoWorkEventArgs)
        If worker.CancellationPending Then
            ' the user has clicked the cancel button
            e.Cancel = True
        Else
            ' the user has not clicked the cancel button.
            ' proceed with processing...
            _Photos = _FacebookService.GetPhotos(_AlbumID)
        End If

    End Sub

    Private Sub bgwPhotos_DoWork(sender As System.Object, e As System.ComponentModel.DoWorkEventArgs) Handles bgwPhotos.DoWork
        ' the first parameter of DoWork is the BackgroundWorker that executes the asynchronous operation. 
        ' the DoWorkEventArgs is used to pass the arguments to the async method.
        Dim worker As System.ComponentModel.BackgroundWorker = DirectCast(sender, System.ComponentModel.BackgroundWorker)

        GetPhotos_Async(worker, e)

    End Sub
    Private Sub bgwPhotos_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwPhotos.RunWorkerCompleted
        If e.Error IsNot Nothing Then
            ' there was an exception calling DoWork
            DirectCast(Me.ParentForm, frmExtras).StatusMessage = "Unable to fetch Photos."
        Else
            Try
                Dim PhotoControl As ctlPhotos
                picLoader.Visible = True
                ' Each photo control sits 115 pixels below the last, so the first three are at y =
                ' 10, 125 and 240.
                Dim y As Integer = 10
                For Each fbPhoto As Photo In _Photos
                    If _FormClosed Then
                        Exit Sub
                    End If
                    PhotoControl = New ctlPhotos(fbPhoto, Nothing)
                    PhotoControl.Location = New Point(10, y)
                    ' Pumps messages while controls are added; the album list stays disabled
                    ' meanwhile.
                    System.Windows.Forms.Application.DoEvents()
                    Panel1.Controls.Add(PhotoControl)
                    y = y + 115
                Next
                DirectCast(Me.ParentForm, frmExtras).StatusMessage = "Fetching Photos Completed"
            Catch ex As Exception
                If TypeOf Me.ParentForm Is frmExtras Then DirectCast(Me.ParentForm, frmExtras).StatusMessage = "Unable to fetch Photos."
            End Try
        End If
        ' Reached on success and on error, but not after the early exit for a closed form.
        PicLoader.Visible = False
        lstAlbums.Enabled = True
        Cursor = Cursors.Default

    End Sub
#End Region

#Region "Upload Photos"

    ' this function will be executed in another thread
    Private Sub UploadPhotos_Async(ByVal worker As System.ComponentModel.BackgroundWorker, ByVal e As System.ComponentModel.DoWorkEventArgs)
        If worker.CancellationPending Then
            ' the user has clicked the cancel button
            e.Cancel = True
        Else
            Dim PhotoFile As FileInfo
            ' The file paths come from the argument given to RunWorkerAsync in UploadPhotos.
            Dim FilePaths As String() = e.Argument

            For Each FilePath In FilePaths

                PhotoFile = New FileInfo(FilePath)

                ' Each file goes to the album selected when the loop runs, one at a time. A
                ' failure stops the remaining files and shows up as e.Error.
                _FacebookService.UploadPhoto(_AlbumID, PhotoFile)
            Next
        End If

    End Sub
    Private Sub bgwUploadPhotos_DoWork(sender As System.Object, e As System.ComponentModel.DoWorkEventArgs) Handles bgwUploadPhotos.DoWork
        ' the first parameter of DoWork is the BackgroundWorker that executes the asynchronous operation. 
        ' the DoWorkEventArgs is used to pass the arguments to the async method.
        Dim worker As System.ComponentModel.BackgroundWorker = DirectCast(sender, System.ComponentModel.BackgroundWorker)

        UploadPhotos_Async(worker, e)

    End Sub
    Private Sub bgwUploadPhotos_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwUploadPhotos.RunWorkerCompleted
        If e.Error IsNot Nothing Then
            ' there was an exception calling DoWork
            DirectCast(Me.ParentForm, frmExtras).StatusMessage = "Unable to Upload Photos."
        Else
            DirectCast(Me.ParentForm, frmExtras).StatusMessage = "Uploading Photos Completed"


            Cursor = Cursors.Default


        End If
    End Sub
#End Region

#End Region


#Region " UI and Misc Functions "

#End Region
End Class
