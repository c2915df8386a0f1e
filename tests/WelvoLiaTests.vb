''' <summary>
''' The library's rules that the jobs rest on: settings, crypto, time text and the feed.
''' </summary>
Public Class WelvoLiaTests
    <Fact>
    Public Sub SettingsAreWrittenAndReadBackByName()
        ' Reset is not shown; the checks below assume it leaves the settings file with no RSSURL
        ' value and a NotificationTime of "5".
        Reset()
        Settings.UpdateSetting(Settings.SettingTypes.RSSURL, "http://localhost:8642/feed.xml")
        Assert.Equal("http://localhost:8642/feed.xml", Settings.FetchSetting(Settings.SettingTypes.RSSURL))
        ' NotificationTime is never written in this test, so "5" must come from the state Reset
        ' leaves or from a default inside FetchSetting.
        Assert.Equal("5", Settings.FetchSetting(Settings.SettingTypes.NotificationTime))
        Dim Doc As New XmlDocument
        ' Settings persist as XML in BralaRel.dat, one child element of the Settings root per
        ' setting name.
        Doc.Load(Path.Combine(Folder, "BralaRel.dat"))
        Assert.Equal("http://localhost:8642/feed.xml", Doc.SelectSingleNode("Settings/RSSURL").InnerText)
        Doc.DocumentElement.RemoveChild(Doc.SelectSingleNode("Settings/RSSURL"))
        Doc.Save(Path.Combine(Folder, "BralaRel.dat"))
        ' Once the element is removed from the file, FetchSetting returns an empty string, so
        ' values are read back from disk rather than kept in memory.
        Assert.Equal("", Settings.FetchSetting(Settings.SettingTypes.RSSURL))
    End Sub

    <Fact>
    Public Sub CryptoRoundTripsWithTheOptionsKeyKeepsEmptyEmptyAndRefusesAnotherKey()
        Dim Stored As String = Crypto.EncryptString128Bit("p@ssw0rd", "<ENCRYPTION_KEY>")
        Assert.NotEqual("p@ssw0rd", Stored)
        Assert.Equal("p@ssw0rd", Crypto.DecryptString128Bit(Stored, "<ENCRYPTION_KEY>"))
        ' Decrypting with the wrong key throws CryptographicException instead of returning garbled
        ' text.
        Assert.Throws(Of Security.Cryptography.CryptographicException)(Function() Crypto.DecryptString128Bit(Stored, "another key"))
        Assert.Equal("", Crypto.DecryptString128Bit(Crypto.EncryptString128Bit("", "<ENCRYPTION_KEY>"), "<ENCRYPTION_KEY>"))
        ' Empty ciphertext decrypts to an empty string without throwing.
        Assert.Equal("", Crypto.DecryptString128Bit("", "<ENCRYPTION_KEY>"))
    End Sub

    <Fact>
    Public Sub SecondsToTextNamesEachUnitWithPlurals()
        Assert.Equal("0 seconds", Utilities.SecondsToText(0))
        ' Units with a count of zero are left out, so 3600 seconds gives only "1 hour".
        Assert.Equal("1 hour", Utilities.SecondsToText(3600))
        ' 93903 = 86400 + 2×3600 + 5×60 + 3, which gives one day, two hours, five minutes and
        ' three seconds.
        Assert.Equal("1 day, 2 hours, 5 minutes, 3 seconds", Utilities.SecondsToText(93903))
        Assert.Equal("2 minutes, 1 second", Utilities.SecondsToText(121))
    End Sub

    <Fact>
    Public Sub TheFeedIsFetchedOnceAGuidAndCanBeSearchedAndTrimmed()
        Dim Item As String = "<item><guid>{0}</guid><title>{1}</title><link>http://localhost/{0}</link><pubDate>Tue, 15 Dec 2026 09:00:00 +0000</pubDate></item>"
        ' Three items, where the first and third share guid "a".
        Dim Feed As String = "<rss><channel>" & String.Format(Item, "a", "First") & String.Format(Item, "b", "Second") & String.Format(Item, "a", "Again") & "</channel></rss>"
        Dim Items As FacebookRSSCollection
        Using Server = Serve(New Dictionary(Of String, String) From {{"/feed.xml", Feed}})
            Items = FacebookRSSCollection.Fetch("http://localhost:8642/feed.xml")
        End Using
        Assert.Equal(2, Items.Count)
        Dim First As FacebookRSS = CType(Items(0), FacebookRSS)
        Assert.Equal("First", First.Title)
        Assert.Equal("http://localhost/a", First.Link)
        ' The item has no description element, so Description comes back empty.
        Assert.Equal("", First.Description)
        Assert.True(Items.Contains("b"))
        Items.Remove("b")
        Assert.False(Items.Contains("b"))
        Assert.True(Items.Contains(First))
    End Sub
End Class
