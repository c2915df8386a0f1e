' Shows a batch of notifications in a small topmost window that slides in from the right edge of
' the primary screen's working area, steps through the items and slides back out. A caller fills
' Notifications with NotifierData items and calls PopOut, which adds up the time on screen and
' starts tmrAnimate. Each tick moves the window, advances the shared index and pushes the current
' item through NotificationDisplay, which also binds the link to one navigation handler. Next and
' Back move the same index and adjust the time budget, and hovering pauses the timer. Closing, or
' the end of the slide-out, clears the list and sets every counter back to zero.
Imports BralaRel.WelvoLia.FaceBook
Imports BralaRel.WelvoLia
Imports Facebook.Controls
Imports System.Diagnostics.Process
Imports System.Diagnostics

Public Class frmNotifier

    ''' <summary>
    ''' Elapsed counter, raised by 10 on each tick that moves the window in and on every tick after
    ''' the slide-in; item changes and the start of the slide-out are keyed to it.
    ''' </summary>
    Private _WaitTime As Integer
    ''' <summary>
    ''' Total on-screen budget for the batch; once _WaitTime reaches it the window starts sliding
    ''' out.
    ''' </summary>
    Private _TimeToWait As Integer
    ''' <summary>
    ''' Holds the very list object the caller assigned, so clearing it at close or at the end of the
    ''' slide-out empties the caller's list too.
    ''' </summary>
    Private _Notifications As ArrayList
    ''' <summary>
    ''' Index of the item on screen, shared by the timer, Next and Back; it also drives the count
    ''' label.
    ''' </summary>
    Private _NotificationIndex As Integer
    Private _NotificationType As NotificationTypes
    ''' <summary>
    ''' True from PopOut until the form turns invisible, when VisibleChanged clears it.
    ''' </summary>
    Private _IsBusy As Boolean
#Region "Properties"

    Public ReadOnly Property IsBusy() As Boolean
        Get
            Return _IsBusy
        End Get
    End Property
    Public Property Notifications() As ArrayList
        Get
            Return _Notifications
        End Get
        Set(ByVal value As ArrayList)
            _Notifications = value
        End Set
    End Property
    Public WriteOnly Property NotificationDisplay() As BralaRel.WelvoLia.Notifier.NotifierData
        Set(ByVal value As BralaRel.WelvoLia.Notifier.NotifierData)
            Me.lblMessage.Text = value.NotifyContent
            Me.picPicture.Image = value.NotifyImage
            Me.lnkLink.Text = value.NotifyLinkText
            ' Tag keeps the target link so GoToFeedItem can read it on click.
            Me.lnkLink.Tag = value.NotifyLink
            ' Removing all five handlers first leaves at most one attached, so a click never also
            ' runs the action for an earlier item; removing a handler that is not attached does
            ' nothing.
            RemoveHandler Me.lnkLink.LinkClicked, AddressOf GoToRequests
            RemoveHandler Me.lnkLink.LinkClicked, AddressOf GoToMailbox
            RemoveHandler Me.lnkLink.LinkClicked, AddressOf GoToFacebook
            RemoveHandler Me.lnkLink.LinkClicked, AddressOf UpdateBralarel
            RemoveHandler Me.lnkLink.LinkClicked, AddressOf GoToFeedItem
            ' A type outside these cases leaves the link with no click handler.
            Select Case value.NotificationType
                Case NotificationTypes.FriendInvite
                    AddHandler Me.lnkLink.LinkClicked, AddressOf GoToRequests
                Case NotificationTypes.SpaceRequests
                    AddHandler Me.lnkLink.LinkClicked, AddressOf GoToRequests
                Case NotificationTypes.GameRequests
                    AddHandler Me.lnkLink.LinkClicked, AddressOf GoToRequests
                Case NotificationTypes.Poke
                    AddHandler Me.lnkLink.LinkClicked, AddressOf GoToFacebook
                Case NotificationTypes.UnreadMessage
                    AddHandler Me.lnkLink.LinkClicked, AddressOf GoToMailbox
                Case NotificationTypes.OtherStuff
                    AddHandler Me.lnkLink.LinkClicked, AddressOf GoToRequests
                Case NotificationTypes.ApplicationUpdate
                    AddHandler Me.lnkLink.LinkClicked, AddressOf UpdateBralarel
                Case NotificationTypes.FeedItem
                    AddHandler Me.lnkLink.LinkClicked, AddressOf GoToFeedItem
            End Select
            ' Needs Notifications to be assigned first; with index 1 and four items the label
            ' reads 2/4.
            Me.lblNotificationCount.Text = CStr(_NotificationIndex + 1) & "/" & _Notifications.Count
        End Set
    End Property
    Public Property NotificationType() As BralaRel.WelvoLia.FaceBook.NotificationTypes
        Get
            Return _NotificationType
        End Get
        Set(ByVal value As BralaRel.WelvoLia.FaceBook.NotificationTypes)
            _NotificationType = value
        End Set
    End Property
#End Region

#Region "Methods"
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Me.ShowInTaskbar = False
        Me.TopMost = True
        ' Manual placement makes the form use the Location set by PopOut and by closing.
        Me.StartPosition = FormStartPosition.Manual
        Me.lblMessage.Text = ""
        Me.lblNotificationCount.Text = ""
        Me.lnkLink.Text = ""
    End Sub

    Private Sub GoToRequests(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        WelvoLia.FaceBook.GoToRequests()
    End Sub
    Private Sub GoToFacebook(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        WelvoLia.FaceBook.GoToFacebook()
    End Sub
    Private Sub GoToMailbox(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        WelvoLia.FaceBook.GoToMailBox()
    End Sub
    Private Sub GoToFeedItem(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        WelvoLia.FaceBook.GoToLink(CStr(Me.lnkLink.Tag))
    End Sub
    Private Sub UpdateBralarel(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)

        ' The updater is looked up in the folder the application started from.
        Dim ps As New ProcessStartInfo(Application.StartupPath & "\BralaRel.Updater.exe")
        System.Diagnostics.Process.Start(ps)
        ' Ends this process with exit code 1 right after launching the updater.
        Environment.Exit(1)
    End Sub

#End Region

#Region "EventHandlers"

    Private Sub picNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picNext.Click
        If _NotificationIndex < _Notifications.Count - 1 Then
            _NotificationIndex = _NotificationIndex + 1
            ' Skipping ahead by hand takes one 1500 slot off the total time on screen, and Back
            ' gives it back. The index is shared with the timer, which shows the item after this
            ' one on its next 1500 mark.
            _TimeToWait = _TimeToWait - 1500
            Me.NotificationDisplay = CType(_Notifications.Item(_NotificationIndex), BralaRel.WelvoLia.Notifier.NotifierData)

        Else
            ' A disabled PictureBox raises no Click, so only Back or the next batch enables stepping
            ' forward again.
            Me.picNext.Enabled = False
        End If


    End Sub

    Private Sub picBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picBack.Click
        ' Next is enabled again even when Back cannot move because the index is already 0.
        Me.picNext.Enabled = True
        If _NotificationIndex > 0 Then
            _NotificationIndex = _NotificationIndex - 1
            ' Gives back the 1500 slot that Next took off.
            _TimeToWait = _TimeToWait + 1500
            Me.NotificationDisplay = CType(_Notifications.Item(_NotificationIndex), BralaRel.WelvoLia.Notifier.NotifierData)
        End If
    End Sub

    Private Sub picClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picClose.Click
        ' Same reset as at the end of the slide-out; the timer is not stopped here, but the
        ' emptied list makes its next tick stop it.
        _NotificationIndex = 0
        _TimeToWait = 0
        _WaitTime = 0
        _Notifications.Clear()
        Me.Location = New Point(Screen.PrimaryScreen.WorkingArea.Right - 1, Screen.PrimaryScreen.WorkingArea.Bottom - 116 - 10)
        ' Hiding raises VisibleChanged, which clears _IsBusy.
        Me.Hide()
    End Sub
#End Region

Private Sub frmNotifier_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        If Me.Visible = False Then
            _IsBusy = False
        End If
    End Sub

#Region "Animation"
    ''' <summary>
    ''' Notifications must hold NotifierData items before this is called, because the loop and the
    ''' timer read them.
    ''' </summary>
    Public Sub PopOut()
        Dim x As Integer = Screen.PrimaryScreen.WorkingArea.Right - 1

        Me.Location = New Point(x, Screen.PrimaryScreen.WorkingArea.Bottom - 116 - 10)
        Me.Show()
        Me.picNext.Enabled = True
        ' Items with TimeToWait 0, 0 and 4000 add 1500 + 1500 + 4000 = 7000. The sum is added to
        ' the current value, which only closing or the end of the slide-out resets to 0.
        For Each nd As BralaRel.WelvoLia.Notifier.NotifierData In Me.Notifications
            If nd.TimeToWait = 0 Then
                _TimeToWait = _TimeToWait + 1500
            Else : _TimeToWait = _TimeToWait + nd.TimeToWait
            End If
        Next
        _IsBusy = True
        tmrAnimate.Start()

    End Sub

    Private Sub tmrAnimate_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrAnimate.Tick
        ' An empty list stops the timer; this is how it halts after a close, or after a mouse
        ' leave restarts it on an empty form.
        If _Notifications.Count = 0 Then
            tmrAnimate.Stop()
        Else
            ' _WaitTime moves in steps of 10, so this fires at 220, 1720, 3220 and so on. The
            ' first item appears just after the slide-in ends and each later one 1500 later. The
            ' index stops at the last item, which is then shown again. The index is the item on
            ' screen, so Next and Back step from it.
            If (_WaitTime - 220) Mod 1500 = 0 Then

                If _WaitTime > 220 AndAlso _NotificationIndex < _Notifications.Count - 1 Then

                    _NotificationIndex = _NotificationIndex + 1
                End If
                Me.NotificationDisplay = CType(_Notifications.Item(_NotificationIndex), BralaRel.WelvoLia.Notifier.NotifierData)
            End If

            ' Slide-in: from Right - 1 the form moves 10 pixels left per tick while X stays at or
            ' right of Right - 201. That makes 21 moves, ending at Right - 211 with _WaitTime at
            ' 210.
            If _WaitTime < 210 Then
                If Me.Location.X >= Screen.PrimaryScreen.WorkingArea.Right - 201 Then
                    Me.Location = New Point(Me.Location.X - 10, Me.Location.Y)
                    _WaitTime = _WaitTime + 10
                End If
            Else
                _WaitTime = _WaitTime + 10
                ' With one item at the default 1500, the item appears at 220 and the slide-out
                ' starts at 1500. _WaitTime keeps rising during the slide-out, so a 1500 mark can
                ' still change the item.
                If _WaitTime >= _TimeToWait Then
                    If Me.Location.X <= (Screen.PrimaryScreen.WorkingArea.Right) Then
                        Me.Location = New Point(Me.Location.X + 10, Me.Location.Y)
                    Else
                        ' From Right - 211 it takes 22 steps of 10 for X to pass Right, and only
                        ' then does the window stop and reset.
                        tmrAnimate.Stop()
                        _NotificationIndex = 0
                        _TimeToWait = 0
                        _WaitTime = 0
                        _Notifications.Clear()
                        ' Turning the form invisible raises VisibleChanged, which clears _IsBusy.
                        Me.Visible = False
                    End If
                End If
            End If

        End If
    End Sub
#End Region

    ''' <summary>
    ''' Hovering over the form or any child control pauses the animation. Leaving the form or one
    ''' of those children resumes it; entering the next one pauses it again.
    ''' </summary>
    Private Sub frmNotifier_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter
        tmrAnimate.Stop()
    End Sub

    Private Sub frmNotifier_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseLeave, Label1.MouseLeave, lblMessage.MouseLeave, lnkLink.MouseLeave, picClose.MouseLeave, picPicture.MouseLeave, picNext.MouseLeave, picBack.MouseLeave
        ' Restarting on a form whose list was cleared lasts one tick, because the tick stops the
        ' timer when the list is empty.
        tmrAnimate.Start()
    End Sub

    Private Sub Label1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label1.MouseEnter
        tmrAnimate.Stop()
    End Sub

    Private Sub lblMessage_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblMessage.MouseEnter
        tmrAnimate.Stop()
    End Sub

    Private Sub lnkLink_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lnkLink.MouseEnter
        tmrAnimate.Stop()
    End Sub

    Private Sub picClose_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles picClose.MouseEnter
        tmrAnimate.Stop()
    End Sub

    ''' <summary>
    ''' The hover handlers repeat the pause; stopping a timer that is already stopped has no effect.
    ''' </summary>
    Private Sub Label1_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label1.MouseHover
        tmrAnimate.Stop()
    End Sub

    Private Sub lblMessage_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblMessage.MouseHover
        tmrAnimate.Stop()
    End Sub

    Private Sub picClose_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles picClose.MouseHover
        tmrAnimate.Stop()
    End Sub

    Private Sub lnkLink_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lnkLink.MouseHover
        tmrAnimate.Stop()
    End Sub

    Private Sub picPicture_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles picPicture.MouseEnter
        tmrAnimate.Stop()
    End Sub

    Private Sub picPicture_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles picPicture.MouseHover
        tmrAnimate.Stop()
    End Sub

    Private Sub picNext_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles picNext.MouseEnter
        tmrAnimate.Stop()
    End Sub

    Private Sub picNext_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles picNext.MouseHover
        tmrAnimate.Stop()
    End Sub

    Private Sub picBack_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles picBack.MouseEnter
        tmrAnimate.Stop()
    End Sub

    Private Sub picBack_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles picBack.MouseHover
        tmrAnimate.Stop()
    End Sub
End Class
