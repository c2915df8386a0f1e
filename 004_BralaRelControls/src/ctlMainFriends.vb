' Fetches a friend list from a FacebookService on a background worker when the control first
' loads, then shows one ctlFriends row per friend in Panel1, filtered by the prefix typed into
' txtFriendSearch. When the worker completes, the handler collects the sorted distinct first
' letters and runs an unfiltered pass. Each later key press, except navigation and modifier keys,
' starts a new pass that disposes the previous rows. Status text goes to the lblLastChecked label
' of the parent frmHome, and GetPhotos passes a user on to that form's photo view.
Imports Facebook.Components
Imports Facebook.Entity
Imports System.Collections.ObjectModel
Imports System.ComponentModel

Public Class ctlMainFriends

    Private _FacebookService As FacebookService
    ''' <summary>
    ''' Assigned on the worker thread by GetFriends_Async and read afterwards only on the UI thread;
    ''' it stays Nothing until the first fetch finishes.
    ''' </summary>
    Private _Friends As Collection(Of User)
    Private WithEvents bgwFriends As BackgroundWorker
    ''' <summary>
    ''' Sorted distinct first characters of friend names, rebuilt on every fetch.
    ''' </summary>
    Private _FriendLetterArray As ArrayList
    ''' <summary>
    ''' Counts filter passes, so a pass knows when a keystroke during its DoEvents started a newer one.
    ''' </summary>
    Private _FilterPass As Integer


    Public Sub New(ByVal FacebookService As FacebookService)

        Me.InitializeComponent()
        Me.bgwFriends = New BackgroundWorker
        ' CancelAsync throws InvalidOperationException unless this flag is set, and both
        ' CancelFetch and the KeyUp handler call it.
        Me.bgwFriends.WorkerSupportsCancellation = True
        Me._FacebookService = FacebookService
        Me.txtFriendSearch.Focus()

    End Sub

    Private Sub ctlMainFriends_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Only the first Load starts a fetch, so the list is not downloaded again when the control
        ' is reloaded.
        If Me._Friends Is Nothing Then
            Me.GetFriends()
        End If
    End Sub

    Public Sub GetPhotos(ByVal UserName As String, ByVal UserID As String)
        DirectCast(Me.ParentForm, frmHome).ShowPhotos(UserName, UserID, False, False)
    End Sub

    Private Sub GetFriends()

        Me.picLoader.Visible = True
        DirectCast(Me.ParentForm, frmHome).lblLastChecked.Text = "Fetching Friends..."
        ' Reset here so letters from a previous fetch don't carry over into the completion
        ' handler.
        Me._FriendLetterArray = New ArrayList
        Me.bgwFriends.RunWorkerAsync()

    End Sub

    Private Sub FilterFriends(ByVal EnteredLetters As String)

        Me.Cursor = Cursors.WaitCursor
        Dim ctlArray() As ctlFriends
        _FilterPass += 1
        Dim Pass As Integer = _FilterPass

        ' The rows of the last pass are disposed. Clearing also removes picLoader, since it is a
        ' child of Panel1.
        For i As Integer = Me.Panel1.Controls.Count - 1 To 0 Step -1
            If TypeOf Me.Panel1.Controls(i) Is ctlFriends Then Me.Panel1.Controls(i).Dispose()
        Next
        Me.Panel1.Controls.Clear()
        Dim YPosition As Integer = 10, Pos As Integer = 0

        Dim [Friend] As User
        For Each [Friend] In Me._Friends
            ' The match is a case-insensitive prefix test on the trimmed input: "  jo" becomes
            ' "JO" and matches "John". An empty string matches every name, so the unfiltered pass
            ' shows everyone.
            If [Friend].Name.ToUpper.StartsWith(EnteredLetters.Trim.ToUpper) Then
                Dim ctl As New ctlFriends([Friend])
                ' The array grows by one slot per match, so it stays Nothing when nothing matches;
                ' the check below handles that case.
                ReDim Preserve ctlArray(Pos)
                ctlArray(Pos) = ctl
                Pos += 1
                Application.DoEvents()
            End If
        Next
        ' A newer pass, started by a keystroke during DoEvents, has already filled the panel.
        If Pass <> _FilterPass Then Exit Sub

        Try
            If ctlArray IsNot Nothing AndAlso ctlArray.Length > 0 Then

                ' The display order comes from ctlFriends' own comparison, not from the order the
                ' service returned.
                Array.Sort(ctlArray)

                For Each ctl As ctlFriends In ctlArray
                    With ctl
                        .Location = New Point(10, YPosition)
                    End With
                    ' Rows sit 50 pixels apart from y = 10, so the third row is placed at y = 110.
                    YPosition += 50
                    Me.Panel1.Controls.Add(ctl)
                Next
            End If

        Catch ex As Exception

        End Try

        Me.txtFriendSearch.Enabled = True
        Me.txtFriendSearch.Focus()
        If Me.ParentForm IsNot Nothing Then
            DirectCast(Me.ParentForm, frmHome).lblLastChecked.Text = "Fetching Friends Completed"
        End If
        Me.Cursor = Cursors.Default

    End Sub


    Public Sub CancelFetch()
        If Me.bgwFriends.IsBusy Then Me.bgwFriends.CancelAsync()
    End Sub

    Private Sub GetFriends_Async(ByVal worker As BackgroundWorker, ByVal e As DoWorkEventArgs)
        ' Runs on the worker thread and must not touch any controls.
        Me._Friends = Me._FacebookService.GetFriends()
    End Sub

    Private Sub bgwFriends_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwFriends.DoWork
        Dim worker As BackgroundWorker = CType(sender, BackgroundWorker)
        GetFriends_Async(worker, e)
    End Sub

    ''' <summary>
    ''' BackgroundWorker raises this on the UI thread when started from it, so the panel and labels
    ''' can be updated here.
    ''' </summary>
    Private Sub bgwFriends_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwFriends.RunWorkerCompleted
        If e.Error IsNot Nothing Then
            If Me.ParentForm IsNot Nothing Then
                DirectCast(Me.ParentForm, frmHome).lblLastChecked.Text = "Unable to fetch Friends."
            End If
        Else
            For Each [Friend] As User In Me._Friends
                Dim sLetter As String = [Friend].Name.Substring(0, 1)
                If Not Me._FriendLetterArray.Contains(sLetter) Then
                    Me._FriendLetterArray.Add(sLetter)
                End If
            Next
            Me._FriendLetterArray.Sort()
            ' The filter pass runs before the loader is hidden, and clearing Panel1 during that
            ' pass already removes the loader from the panel.
            Me.FilterFriends("")

            Me.picLoader.Visible = False
        End If
    End Sub

    Private Sub txtFriendSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFriendSearch.Click
        If Me.txtFriendSearch.Text = "Search for Friends..." Then
            Me.txtFriendSearch.Text = ""
            Me.txtFriendSearch.ForeColor = Color.Black
        End If
    End Sub

    Private Sub txtFriendSearch_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFriendSearch.TextChanged
        Me.txtFriendSearch.ForeColor = Color.Black
    End Sub

    Private Sub txtFriendSearch_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFriendSearch.KeyUp
        ' Clears the placeholder before filtering so the prompt text is never used as a search
        ' prefix.
        If Me.txtFriendSearch.Text = "Search for Friends..." Then
            Me.txtFriendSearch.Text = ""
            Me.txtFriendSearch.ForeColor = Color.Black
        End If
        If Me.bgwFriends.IsBusy Then
            Me.bgwFriends.CancelAsync()
        End If
        Select Case e.KeyCode
            ' These keys don't change the text, so no new filter pass is started for them.
            Case Keys.Escape, Keys.Tab, Keys.CapsLock, Keys.Shift, Keys.ShiftKey, Keys.Up, Keys.Down, Keys.Alt, Keys.Control
            Case Else
                Me.FilterFriends(Me.txtFriendSearch.Text)
        End Select
    End Sub
End Class
