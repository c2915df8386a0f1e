' Fetches a feed from the URL stored in settings on a background worker, then fills Panel1 with
' one notification control per item, placed 60 pixels apart, skipping any item whose Guid the user
' has already deleted. GetFacebookFeed clears the panel and starts the worker, and the
' RunWorkerCompleted handler builds the controls back on the UI thread. DeleteControl removes one
' item, saves its Guid to the comma-separated deleted-items setting and moves the items below it
' up to close the gap. The _PopulatingFeeds flag is set before the fetch starts and cleared when
' the completed handler ends, so any refresh requested in between is ignored.
Imports Facebook.Controls
Imports BralaRel.WelvoLia

Public Class ctlMainRss

#Region "Declarations"
    ''' <summary>
    ''' Turned off once the user closes the feed message, so ShowFeedMessage cannot show it again on
    ''' this instance.
    ''' </summary>
    Private _ShowFeedMessage As Boolean = True
    ''' <summary>
    ''' Holds the Guid strings of deleted items. It is loaded from settings in the constructor, and
    ''' each new deletion is added here and written back to settings.
    ''' </summary>
    Private _DeletedFeedItems As New ArrayList
    ''' <summary>
    ''' True from just before RunWorkerAsync until the completed handler ends, so overlapping
    ''' refreshes are blocked.
    ''' </summary>
    Private _PopulatingFeeds As Boolean

#End Region

#Region "Events"

    Public Event ControlDeleted(ByVal StringGuid As String)

#End Region

#Region "Methods"

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        rssGetTheFeed.Size = New Drawing.Size(290, 0)

        'Try get the deleted items list from the Settings Table
        Dim strDeletedFeeds As String
        Dim strArr() As String

        ' The setting is a comma-joined list of Guids. Splitting ",a,b" gives "", "a" and "b", and
        ' the blank check below drops the empty piece.
        strDeletedFeeds = Settings.FetchSetting(Settings.SettingTypes.DeletedFeedItems)

        strArr = strDeletedFeeds.Split(",")

        For Each str As String In strArr

            If Not str.Trim = "" Then
                _DeletedFeedItems.Add(str)
            End If

        Next

    End Sub


    Public Sub ShowFeedMessage()
        ' A height of 30 reveals the message and a height of 0 hides it; the width stays at 290.
        If _ShowFeedMessage = True Then
            rssGetTheFeed.Size = New Drawing.Size(290, 30)
        End If
    End Sub


    Public Sub HideFeedMessage()
        rssGetTheFeed.Size = New Drawing.Size(290, 0)
    End Sub


    Public Sub GoToFacebook()
        WelvoLia.FaceBook.GoToFacebook()
    End Sub


    Public Sub GoToMailBox()
        WelvoLia.FaceBook.GoToMailBox()
    End Sub


    Public Sub GoToRequests()
        WelvoLia.FaceBook.GoToRequests()
    End Sub


    ''' <summary>
    ''' Closing the message hides it and blocks ShowFeedMessage from showing it again.
    ''' </summary>
    Private Sub rssGetTheFeed_Closing() Handles rssGetTheFeed.Closing
        HideFeedMessage()
        _ShowFeedMessage = False
    End Sub


    Public Sub GetFacebookFeed()


        If _PopulatingFeeds = False Then

            'Clear the panel
            picLoader.Visible = True
            'Each control leaves the panel as it is disposed
            For i As Integer = Panel1.Controls.Count - 1 To 0 Step -1
                ' The loop counts down because each disposed control leaves the collection, which
                ' would shift the index of every control after it.
                Panel1.Controls(i).Dispose()
            Next

            'Update the last checked textbox
            DirectCast(Me.ParentForm, frmHome).lblLastChecked.Text = "Checking for New Feeds"
            ' DirectCast throws InvalidCastException if the control is not hosted on a frmHome.
            ' Refresh repaints the label right away, before the slower work that follows.
            DirectCast(Me.ParentForm, frmHome).lblLastChecked.Refresh()

            ' With no URL set, the control shows the message and stops the loader without starting
            ' the worker.
            If Settings.FetchSetting(Settings.SettingTypes.RSSURL).Trim = "" Then
                ShowFeedMessage()
                picLoader.Visible = False
            Else
                HideFeedMessage()

                'Try get the feeds from facebook
                If bgwFeedNotifications.IsBusy = False And Not _PopulatingFeeds Then

                    ' The flag is set before RunWorkerAsync so a second call that arrives before
                    ' the worker finishes is ignored by the check above.
                    _PopulatingFeeds = True
                    bgwFeedNotifications.RunWorkerAsync()

                End If


            End If

        End If

    End Sub


    Public Sub DeleteControl(ByVal StringGuid As String)

        'Try remove from the Panel
        Dim ctl As ctlRssNotification
        Dim i As Integer = 0
        Dim blnFound As Boolean = False
        Dim RemovedLocation As Drawing.Point
        Dim RemovedControlHeight As Integer = 0

        For Each ctl In Panel1.Controls

            ' Each control in Panel1 is cast to ctlRssNotification. i counts the controls passed
            ' over, so it equals the index of the match; for example, a match on the third control
            ' leaves i at 2.
            If ctl.StringGuid = StringGuid Then
                RemovedLocation = ctl.ControlLocation
                blnFound = True
                RemovedControlHeight = 60
                'Add this control to a list of deleted notifications so it cannot come back
                _DeletedFeedItems.Add(StringGuid)

                'Join the list into a string and save to the settings table
                Dim strDeletedFeeds As String = ""

                For Each str As String In _DeletedFeedItems
                    ' A comma is added before each entry once the list holds more than one, so the
                    ' saved string can start with a comma. The blank-entry check in the
                    ' constructor drops that empty piece when it is read back.
                    If _DeletedFeedItems.Count > 1 Then
                        strDeletedFeeds &= ","
                    End If
                    strDeletedFeeds &= str
                Next

                Settings.UpdateSetting(Settings.SettingTypes.DeletedFeedItems, strDeletedFeeds)

                Exit For
            End If
            i += 1
        Next

        If blnFound = True Then

            ' RemoveAt uses the index from the loop. The loop exits without incrementing i, so i
            ' still points at the matched control.
            Panel1.Controls.RemoveAt(i)

            'Now add move all the items up in the Panel to fill the gap    
            For Each itm As ctlRssNotification In Panel1.Controls

                ' Every item below the removed one moves up by 60, the same spacing used when
                ' items are laid out, so no gap is left. For example, items at Y=130 and Y=190
                ' move to 70 and 130 after the item at Y=70 is removed.
                If itm.ControlLocation.Y > RemovedLocation.Y Then
                    itm.ControlLocation = New Point(10, itm.ControlLocation.Y - RemovedControlHeight)
                End If

            Next

        End If

    End Sub


    Private Function GetNewsFeeds() As FacebookRSSCollection
        Try
            ' Any failure during the fetch is caught and turned into Nothing, so the worker
            ' completes with no error and the completed handler shows the not-defined control
            ' instead.
            Return FacebookRSSCollection.Fetch(Settings.FetchSetting(Settings.SettingTypes.RSSURL).Trim)
        Catch ex As Exception
            Return Nothing

        End Try

    End Function


    Private Sub GetFeedNotifications_Async(ByVal worker As System.ComponentModel.BackgroundWorker, ByVal e As System.ComponentModel.DoWorkEventArgs)
        'Fetch the latest updates from facebook
        e.Result = GetNewsFeeds()

    End Sub


    Private Sub bgwFeedNotifications_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwFeedNotifications.DoWork
        Dim worker As System.ComponentModel.BackgroundWorker = CType(sender, System.ComponentModel.BackgroundWorker)

        GetFeedNotifications_Async(worker, e)

    End Sub


    Private Sub bgwFeedNotifications_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwFeedNotifications.RunWorkerCompleted

        ' This handler runs on the UI thread, so it can change the panel's controls directly.
        picLoader.Visible = False

        If Not e.Error Is Nothing Then

        ElseIf e.Cancelled Then

        Else

            '************************************************************************************************'
            '* So now we have a list of notifications, lets add them to the Panel and populate with data    *'
            '************************************************************************************************'

            'Counts of number of each type of new nofications
            Dim NewMessages As Integer = 0
            Dim NewPokes As Integer = 0
            Dim NewPhotos As Integer = 0
            Dim NewFriend As Integer = 0
            Dim NewWallPosts As Integer = 0
            Dim NewSharedItems As Integer = 0
            Dim NewEvents As Integer = 0
            Dim NewGroups As Integer = 0
            Dim NewVideoItems As Integer = 0

            Dim YPosition As Integer = 10

            'Get the result
            Dim objResult As FacebookRSSCollection = DirectCast(e.Result, FacebookRSSCollection)

            ' A Nothing result means the fetch failed. The panel is replaced with the not-defined
            ' control, and the flag is cleared here because Exit Sub skips the reset at the end of
            ' the method.
            If objResult Is Nothing Then
                _PopulatingFeeds = False
                Dim ctlNotDefined As New ctlRssNotDefined()
                Panel1.Controls.Clear()
                Panel1.Controls.Add(ctlNotDefined)
                picLoader.Visible = False
                Exit Sub
            End If

            'Remove the "no RSS found control"
            Dim RemoveNotDefinedControl As Boolean = False

            For Each ctl As Control In Panel1.Controls

                ' The type is matched by its full name, so renaming the class or its namespace
                ' would stop this placeholder from being removed.
                If ctl.GetType().ToString = "BralaRel.Controls.ctlRssNotDefined" Then
                    RemoveNotDefinedControl = True
                End If

            Next

            If RemoveNotDefinedControl = True Then
                Panel1.Controls.Clear()
            End If

            For Each rssItem As FacebookRSS In objResult

                'First check if the deleted items list already contains this item
                If Not _DeletedFeedItems.Contains(rssItem.Guid) Then

                    'So we know this item was not previously deleted by the user
                    Dim ctlNotification As New ctlRssNotification
                    With ctlNotification

                        .Location = New Drawing.Point(10, YPosition)
                        .Message = rssItem.Title

                        'Remove line breaks and tabs
                        Do While InStr(.Message, vbLf) > 0 Or InStr(.Message, vbTab) > 0

                            ' Replace removes every occurrence, so the loop condition is false
                            ' after one pass.
                            .Message = .Message.Replace(vbLf, "")
                            .Message = .Message.Replace(vbTab, "")

                        Loop

                        ' Left keeps the first 25 characters, or the whole date string if it is
                        ' shorter.
                        .MessageTime = Strings.Left(rssItem.PubDate, 25) 'Because of the +- at the end of the time stamp
                        .LinkMessage = "View"
                        .LinkLocation = rssItem.Link
                        .StringGuid = rssItem.Guid
                        .ControlID = Guid.NewGuid

                        'Get the picture correct
                        If InStr(rssItem.Title.ToLower, "wall") Then

                            .ControlPicture = My.Resources.wall_post
                            NewWallPosts += 1

                        ElseIf InStr(rssItem.Title.ToLower, "video") Then

                            .ControlPicture = My.Resources.motion
                            NewVideoItems += 1

                        ElseIf InStr(rssItem.Title.ToLower, "discussion") Then

                            .ControlPicture = My.Resources.discussion
                            NewVideoItems += 1

                        ElseIf InStr(rssItem.Title.ToLower, "message") Then

                            .ControlPicture = My.Resources.message
                            NewMessages += 1

                        ElseIf InStr(rssItem.Title.ToLower, "friend") Then

                            .ControlPicture = My.Resources._friend
                            NewFriend += 1

                        ElseIf InStr(rssItem.Title.ToLower, "photo") Then

                            .ControlPicture = My.Resources.photo
                            NewPhotos += 1

                        ElseIf InStr(rssItem.Title.ToLower, "event") Then

                            .ControlPicture = My.Resources._event
                            NewEvents += 1

                        ElseIf InStr(rssItem.Title.ToLower, "share") Then

                            .ControlPicture = My.Resources.share_new_item
                            NewSharedItems += 1

                        ElseIf InStr(rssItem.Title.ToLower, "group") Then

                            .ControlPicture = My.Resources.group
                            NewGroups += 1

                        ElseIf InStr(rssItem.Title.ToLower, "poke") Then

                            .ControlPicture = My.Resources.poke
                            NewPokes += 1

                        Else 'Nothing found so default

                            .ControlPicture = My.Resources.new_message
                            NewVideoItems += 1

                        End If

                    End With

                    'Add the notification object to the Panel
                    Panel1.Controls.Add(ctlNotification)
                    ' DoEvents lets the panel repaint as each item is added. Refresh calls made
                    ' meanwhile are ignored because _PopulatingFeeds is still True.
                    Application.DoEvents()

                    YPosition += 60

                End If

            Next

        End If

        ' This line is reached on the error, cancelled and success paths alike, so the refresh
        ' guard is always released on those paths.
        _PopulatingFeeds = False
        picLoader.Visible = False

    End Sub


#End Region

End Class
