Imports BralaRel.WelvoLia

''' <summary>
''' Same feed prompt and shortcuts as ctlMainRss, but it fetches nothing.
''' </summary>
Public Class ctlMainSummary

    Private _ShowFeedMessage As Boolean = True

    Public Event ControlDeleted(ByVal ControlID As System.Guid)

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        rssGetTheFeed.Size = New Drawing.Size(290, 0)

    End Sub


    Public Sub ShowFeedMessage()

        If _ShowFeedMessage = True Then
            rssGetTheFeed.Size = New Drawing.Size(290, 30)
        End If

    End Sub


    Public Sub HideFeedMessage()
        rssGetTheFeed.Size = New Drawing.Size(290, 0)

    End Sub


    ''' <summary>
    ''' Only raises the event. Removal is up to the listener.
    ''' </summary>
    Public Sub RemoveControl(ByVal ControlID As System.Guid)
        'Raise the event so that the listener can remove this control
        RaiseEvent ControlDeleted(ControlID)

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


    Private Sub rssGetTheFeed_Closing() Handles rssGetTheFeed.Closing
        HideFeedMessage()
        _ShowFeedMessage = False
    End Sub

End Class
