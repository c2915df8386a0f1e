' Lets the user browse folders, select files in the list and upload them one at a time through the
' calling form, which must be a frmHome. btnUpload_Click gathers the selected paths into _Files
' and starts Timer1. Each tick, once the caller's bgwUploadPhotos is idle, shows a preview, passes
' the first path to the caller's UploadPhoto and advances the progress bar. The caption of
' btnCancel doubles as the state flag: "Cancel" while uploading and "Close" when idle. DoClose
' reads it to either stop the run or close the form.
Imports ExplorerControls
Imports ExplorerControls.ExpList

Public Class frmPhotoUploader
    Inherits DraggableForm

    ''' <summary>
    ''' Used only to reach frmHome members; DirectCast throws InvalidCastException if the caller is
    ''' any other form type.
    ''' </summary>
    Private _Caller As Form
    ''' <summary>
    ''' Paths still waiting to upload; it shrinks from the front as Timer1 ticks and is rebuilt on
    ''' each upload click.
    ''' </summary>
    Private _Files As ArrayList

#Region " Form Shape "
    Private Declare Function CreateRoundRectRgn Lib "Gdi32.dll" (ByVal nLeftRect As Integer, ByVal nTopRect As Integer, ByVal nRightRect As Integer, ByVal nBottomRect As Integer, ByVal nWidthEllipse As Integer, ByVal nHeightEllipse As Integer) As IntPtr
    Private Declare Function DeleteObject Lib "Gdi32.dll" (ByVal hObject As IntPtr) As Boolean
#End Region

    Public Sub New(ByVal Caller As Form, ByVal AlbumID As String, ByVal AlbumName As String, ByVal AlbumLocation As String, ByVal AlbumDescription As String)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' This runs after InitializeComponent so Width and Height are set. The +1 keeps the right
        ' and bottom edges inside the region, giving 0,0,631,451 at the 630x450 size. The Region
        ' is a copy, so the handle is deleted.
        Dim hRgn As IntPtr = CreateRoundRectRgn(0, 0, Me.Width + 1, Me.Height + 1, 11, 11)
        Me.Region = Region.FromHrgn(hRgn)
        DeleteObject(hRgn)

        lblAlbum.Text = "Uploading to: " & AlbumName

        _Caller = Caller

        btnCancel.Text = "Close"
        lblUploadingFile.Text = ""
    End Sub

    Private Sub DoClose()
        ' The button caption records whether an upload run is under way, so "Close" here means
        ' idle.
        If btnCancel.Text = "Close" Then
            Me.Close()
        Else
            ' Cancelling stops the caller's worker and the timer but leaves _Files as it is; the
            ' next upload click replaces the list.
            DirectCast(_Caller, frmHome).bgwUploadPhotos.CancelAsync()
            btnUpload.Enabled = True
            picImage.Image = Nothing
            lblUploadingFile.Text = "Upload Cancelled"
            ProgressBar1.Visible = False

            Timer1.Enabled = False
            Timer1.Stop()
            btnCancel.Text = "Close"
        End If
    End Sub

    Private Sub frmPhotoUploader_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        SetColumnText()
    End Sub

#Region " Browser Extra Column "

    Private Sub Browser1_Group(ByVal sender As Object, ByVal e As ExpListGroupEventArgs) Handles Browser1.Group
        ' Only the sub-folders column gets this custom grouping; grouping by any other column is
        ' left to the control.
        If e.Column IsNot subFoldersColumn Then Exit Sub

        Dim LI As ExpListItem

        Dim grpKey As String
        For Each LI In Browser1.ExpListItems
            If LI.CShItem.HasSubFolders Then
                grpKey = "True" & " (Custom Group)"
            Else
                grpKey = "False" & " (Custom Group)"
            End If

            ' Groups are created on first use, so at most two exist; a folder with children, for
            ' example, lands in "True (Custom Group)".
            If IsNothing(Browser1.ExpListGroups.Item(grpKey)) Then
                LI.Group = Browser1.ExpListGroups.Add(grpKey, grpKey)
            Else
                LI.Group = Browser1.ExpListGroups.Item(grpKey)
            End If
        Next
    End Sub

    Private Sub Browser1_ItemsAdded(ByVal sender As Object, ByVal e As ExpListItemsAddedEventArgs) Handles Browser1.ItemsAdded
        SetColumnText()
    End Sub

    ''' <summary>
    ''' Runs on load, when items are added and when the column is added, so the text is filled
    ''' whichever of these happens last.
    ''' </summary>
    Private Sub SetColumnText()
        Dim LI As ExpListItem
        Dim ColumnIndex As Integer

        For Each LI In Browser1.ExpListItems
            ColumnIndex = Browser1.Columns.IndexOf(subFoldersColumn)
            ' IndexOf gives -1 while the column is not in the list, and then no sub-item is
            ' written.
            If ColumnIndex > -1 Then
                LI.SubItems(ColumnIndex).Text = CStr(LI.CShItem.HasSubFolders)
            End If
        Next
    End Sub

    Private Sub subFoldersColumn_ColumnAdded(ByVal sender As Object, ByVal e As System.EventArgs) Handles subFoldersColumn.ColumnAdded
        SetColumnText()
    End Sub
#End Region

    Private Sub ExpTree1_ExpTreeNodeSelected(ByVal SelPath As String, ByVal Item As ExplorerControls.CShItem) Handles ExpTree1.ExpTreeNodeSelected
        Browser1.BuildCombo(Item, True)
        Browser1.SelectedComboIndex = 0
    End Sub

    Private Sub btnUpload_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUpload.Click
        btnUpload.Enabled = False

        '' Find the files to upload
        _Files = New ArrayList()
        For Each item As ExpListItem In Browser1.SelectedListItems
            _Files.Add(item.CShItem.Path)
        Next

        ' Maximum equals the file count, so each tick's +1 ends exactly full. With 3 files, three
        ' ticks upload and a fourth finds the list empty and finishes.
        ProgressBar1.Maximum = _Files.Count
        ProgressBar1.Visible = True
        ProgressBar1.Value = 0

        btnCancel.Text = "Cancel"

        Timer1.Enabled = True
        Timer1.Start()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        DoClose()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Only one file is handled per tick, and only when the caller's worker is idle, so this
        ' form starts no new upload while one is running.
        If DirectCast(_Caller, frmHome).bgwUploadPhotos.IsBusy Then Exit Sub
        ' The last preview is let go, which also frees its file.
        If picImage.Image IsNot Nothing Then picImage.Image.Dispose()

        If _Files.Count > 0 Then
            Dim pic As String = CStr(_Files(0))
            ' A file that is no picture goes up without a preview.
            Try
                picImage.Image = System.Drawing.Image.FromFile(pic)
            Catch ex As Exception
                picImage.Image = Nothing
            End Try

            lblUploadingFile.Text = "Uploading: " & pic
            DirectCast(_Caller, frmHome).UploadPhoto(pic)

            ' pic is the item at index 0, so Remove drops the front entry.
            _Files.Remove(pic)
            ProgressBar1.Value += 1
        Else
            ' An empty list ends the run and restores the idle state that DoClose checks.
            btnUpload.Enabled = True
            picImage.Image = Nothing
            lblUploadingFile.Text = "Upload Complete"
            ProgressBar1.Visible = False
            btnCancel.Text = "Close"

            Timer1.Enabled = False
            Timer1.Stop()
        End If
    End Sub

    '' Handles the 'X' control box at the top- right of the form 
    Private Sub picClose_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picClose.MouseDown
        ' The pressed image shows while the button is held; MouseUp and MouseEnter show the hover
        ' image, and MouseLeave clears it.
        picClose.Image = My.Resources.Extra_s
    End Sub

    Private Sub picClose_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picClose.MouseUp
        picClose.Image = My.Resources.Extra_m
    End Sub

    Private Sub picClose_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles picClose.MouseEnter
        picClose.Image = My.Resources.Extra_m
    End Sub

    Private Sub picClose_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles picClose.MouseLeave
        picClose.Image = Nothing
    End Sub

    Private Sub picClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picClose.Click
        ' The X works like btnCancel: during an upload it cancels the run rather than closing the
        ' form.
        DoClose()
    End Sub
End Class
