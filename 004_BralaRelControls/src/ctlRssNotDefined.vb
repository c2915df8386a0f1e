''' <summary>
''' The row ctlMainRss shows in place of the feed when the feed can't be fetched. ctlMainRss finds
''' it by its full type name, so the name and namespace must stay as they are.
''' </summary>
Public Class ctlRssNotDefined

End Class
