' A user control that picks the album for a photo upload, either an existing one from the bound
' list or a new one described in the text boxes. The radio button decides which inputs are
' enabled, and OK copies the chosen values into the album fields before passing them to the
' hosting frmHome's UploadPhotos. After the host creates an album, UpdateAlbumList rebinds the
' list and selects that album so later uploads can target it.
Option Explicit On

Public Class ctlMainUploadPhotos

    Private _AlbumArray As ArrayList

    Private _AlbumID As String
    Public Property AlbumID() As String
        Get
            Return _AlbumID
        End Get
        Set(ByVal value As String)
            _AlbumID = value
        End Set
    End Property

    Private _CancelledUpload As Boolean

    Private _AlbumName As String
    Public Property AlbumName() As String
        Get
            Return _AlbumName
        End Get
        Set(ByVal value As String)
            _AlbumName = value
        End Set
    End Property

    Private _AlbumLocation As String
    Public Property AlbumLocation() As String
        Get
            Return _AlbumLocation
        End Get
        Set(ByVal value As String)
            _AlbumLocation = value
        End Set
    End Property

    Private _AlbumDescription As String
    Public Property AlbumDescription() As String
        Get
            Return _AlbumDescription
        End Get
        Set(ByVal value As String)
            _AlbumDescription = value
        End Set
    End Property

    Public Property AlbumArray() As ArrayList
        Get
            Return _AlbumArray
        End Get
        Set(ByVal value As ArrayList)
            _AlbumArray = value
        End Set
    End Property

    Public ReadOnly Property CancelledUpload() As Boolean
        Get
            Return _CancelledUpload
        End Get
    End Property


    Public Sub New(ByVal AlbumArray As ArrayList)
        Me.InitializeComponent()
        Me._AlbumArray = AlbumArray
        Me.lstAlbums.DataSource = Me._AlbumArray

    End Sub

    Private Sub radCurrent_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radCurrent.CheckedChanged
        ' The list and the new-album text boxes are always enabled opposite each other, so only
        ' one source of album details is editable.
        If Me.radCurrent.Checked = True Then
            Me.lstAlbums.Enabled = True
            Me.txtAlbumName.Enabled = False
            Me.txtAlbumLocation.Enabled = False
            Me.txtAlbumDescription.Enabled = False
        Else
            Me.lstAlbums.Enabled = False
            Me.txtAlbumName.Enabled = True
            Me.txtAlbumLocation.Enabled = True
            Me.txtAlbumDescription.Enabled = True
        End If
    End Sub

    Private Sub btnOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOk.Click

        ' Nothing in this control re-enables OK after the first click.
        Me.btnOk.Enabled = False

        If Me.radCurrent.Checked = False Then
            ' An ID of 0 marks a new album; the Integer is implicitly converted to the String "0".
            _AlbumID = 0
            _AlbumName = Me.txtAlbumName.Text
            _AlbumLocation = Me.txtAlbumLocation.Text
            _AlbumDescription = Me.txtAlbumDescription.Text
        Else
            _AlbumID = CType(Me.lstAlbums.SelectedItem, ctlMainPhotos.AlbumStruct).AlbumID
            ' Location and description are not reset here, so they keep whatever values the fields
            ' already held.
            _AlbumName = CType(Me.lstAlbums.SelectedItem, ctlMainPhotos.AlbumStruct).AlbumName
        End If

        ' ParentForm must be an frmHome, or the cast throws InvalidCastException.
        CType(Me.ParentForm, frmHome).UploadPhotos(Me._AlbumID, _AlbumName, _AlbumLocation, _AlbumDescription)


    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        _CancelledUpload = True

    End Sub

    Public Sub UpdateAlbumList(ByVal CreatedAlbumID As String, ByVal AlbumArray As ArrayList)

        Dim tmpAlbum As ctlMainPhotos.AlbumStruct

        Me._AlbumArray = AlbumArray

        ' Clearing DataSource first forces the list to rebind even when the same ArrayList
        ' instance is passed back.
        Me.lstAlbums.DataSource = Nothing
        Me.lstAlbums.DataSource = Me._AlbumArray

        ' Checking radCurrent raises CheckedChanged, which enables the list and disables the text
        ' boxes.
        Me.radCurrent.Checked = True
        Me.txtAlbumName.Text = ""
        Me.txtAlbumLocation.Text = ""
        Me.txtAlbumDescription.Text = ""

        ' Every item is compared, so if several share CreatedAlbumID the last one stays selected;
        ' with no match the list's default selection remains.
        For Each tmpAlbum In CType(Me.lstAlbums.DataSource, IEnumerable)
            If tmpAlbum.AlbumID = CreatedAlbumID Then
                Me.lstAlbums.SelectedItem = tmpAlbum
            End If
        Next

    End Sub

    Private Sub ctlMainUploadPhotos_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.lstAlbums.Focus()
    End Sub

End Class
