Public Class WelvoLiaTests
    <Fact>
    Public Sub SecondsToTextNamesEachUnitWithPlurals()
        Assert.Equal("0 seconds", Utilities.SecondsToText(0))
        Assert.Equal("1 hour", Utilities.SecondsToText(3600))
        Assert.Equal("1 day, 2 hours, 5 minutes, 3 seconds", Utilities.SecondsToText(93903))
        Assert.Equal("2 minutes, 1 second", Utilities.SecondsToText(121))
    End Sub
End Class
