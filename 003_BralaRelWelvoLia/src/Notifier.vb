''' <summary>
''' Defines NotifierData, which bundles one notification's text, image, link,
''' Facebook.NotificationTypes category and wait time.
''' </summary>
Public Class Notifier

    Public Structure NotifierData
        Dim NotifyContent As String
        Dim NotifyImage As Drawing.Image
        Dim NotifyLinkText As String
        Dim NotifyLink As String
        Dim NotificationType As Facebook.NotificationTypes
        Dim TimeToWait As Integer
    End Structure
End Class
