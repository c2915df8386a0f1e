Imports System.Xml

''' <summary>
''' Reads and writes single values in the XML file BralaRel.dat beside the application, one element
''' under the Settings root per SettingTypes name.
''' </summary>
Public Class Settings
    Enum SettingTypes
        api_key
        secret
        SessionKey
        KeepLoggedIn
        UserID 'current user's ID
        OriginalSecret
        MostRecentMessageID
        MostRecentPokeID
        MostRecentShareID
        EventInviteCount
        GroupInviteCount
        FriendRequests
        UpdateURI
        RunFile
        NotifyFriend
        NotifyGroup
        NotifyEvent
        NotifyPoke
        NotifyMessage
        NotifyShare
        NotificationTime
        NotifyWallPosts
        NotificationSound
        PlayDefaultSound
        AutoStartup
        ShowSummaryOnStartup
        TwitterUsername
        TwitterPassword
        DisplayTwitterStatus
        SyncTwitterWithFacebook
        DisableSounds
        RSSURL
        WallCount
        DeletedFeedItems
    End Enum

    ''' <summary>
    ''' The file is loaded fresh on each call, and the element name is the enum name, so
    ''' SettingTypes.UserID reads Settings/UserID. A missing element returns an empty string, while
    ''' a missing file throws.
    ''' </summary>
    Public Shared Function FetchSetting(ByVal SettingType As SettingTypes) As String
        Dim Result As String
        Dim File As New XmlDocument
        File.Load(My.Application.Info.DirectoryPath & "\BralaRel.dat")
        Dim Setting As XmlNode = File.SelectSingleNode("Settings/" & SettingType.ToString())
        If Setting IsNot Nothing Then
            Result = Setting.InnerText
        Else
            Result = ""
        End If
        Return Result
    End Function
    ''' <summary>
    ''' Rewrites the whole file after changing one element. The element must already exist, since a
    ''' missing one leaves Setting as Nothing and the InnerText assignment throws.
    ''' </summary>
    Public Shared Sub UpdateSetting(ByVal SettingType As SettingTypes, ByVal Value As String)
        Dim File As New XmlDocument
        File.Load(My.Application.Info.DirectoryPath & "\BralaRel.dat")
        Dim Setting As XmlNode = File.SelectSingleNode("Settings/" & SettingType.ToString())
        Setting.InnerText = Value
        File.Save(My.Application.Info.DirectoryPath & "\BralaRel.dat")
    End Sub
End Class
