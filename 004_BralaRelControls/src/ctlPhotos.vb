' Shows one Photo's caption, small picture and creation date, and opens a modal window with the
' big picture when the small one is clicked. The photo passed to the constructor is the only
' source for both the labels and the enlarged view.
Imports Facebook
Imports Facebook.Entity
Imports System.Collections.ObjectModel

Public Class ctlPhotos

#Region " Declarations "

    Private _Photo As Photo
    Private _TagCollection As Collection(Of PhotoTag)

#End Region

#Region " Properties "


#End Region

#Region " Constructors/Destructors/Overrides "

    ''' <summary>
    ''' The labels and picture box exist only after InitializeComponent runs, so they are filled
    ''' after that call.
    ''' </summary>
    Sub New(ByVal Photo As Photo, Optional ByVal TagCollection As Collection(Of PhotoTag) = Nothing)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _Photo = Photo
        _TagCollection = TagCollection

        lblDescription.Text = _Photo.Caption
        picPhoto.Image = _Photo.PictureSmall
        lblDate.Text = _Photo.CreateDate

    End Sub


#End Region

#Region " Methods "


#End Region

#Region " Functions "


#End Region

#Region " Event Handlers "

    Private Sub picPhoto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picPhoto.Click
        ' ShowDialog blocks until the large form closes, so the wait cursor stays until then.
        Me.Cursor = Cursors.WaitCursor

        Dim oLargePhotoForm As New frmLargePhoto(_Photo.PictureBig)
        oLargePhotoForm.StartPosition = FormStartPosition.CenterScreen
        oLargePhotoForm.ShowDialog()
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
        oLargePhotoForm.Dispose()

        Me.Cursor = Cursors.Default

    End Sub

#End Region

End Class
