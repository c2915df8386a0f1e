''' <summary>
''' Shows one photo at full size; the window fits itself to the picture.
''' </summary>
Public Class frmLargePhoto

    Public Sub New(ByVal LargePhoto As Image)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        picPhoto.Image = LargePhoto
    End Sub

End Class
