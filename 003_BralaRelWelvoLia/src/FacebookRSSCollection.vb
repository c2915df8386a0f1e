Imports System.Collections.CollectionBase
Imports System.Net
Imports System.Xml

Public Class FacebookRSSCollection
    Inherits System.Collections.CollectionBase

    ''' <summary>
    ''' Downloads the feed at FeedLocation synchronously, parses it as RSS and builds a collection
    ''' from the rss/channel/item nodes. Network or XML errors propagate to the caller.
    ''' </summary>
    Public Shared Function Fetch(ByVal FeedLocation As String) As FacebookRSSCollection

        Dim CollectionToReturn As New FacebookRSSCollection
        Dim FeedText As String = ""
        Dim PageREQ As HttpWebRequest = HttpWebRequest.Create(FeedLocation)
        PageREQ.UserAgent = "Mozilla/5.0 (Windows; U; Windows NT 5.1; en-US; rv:1.8.1.2) Gecko/20070219 Firefox/2.0.0.2"
        Dim PageRESP As System.Net.HttpWebResponse = PageREQ.GetResponse()
        Dim SR As System.IO.StreamReader = New System.IO.StreamReader(PageRESP.GetResponseStream)
        Try
            FeedText = SR.ReadToEnd
        Finally
            ' The response is closed even if reading the body fails.
            PageRESP.Close()
        End Try
        Dim xmldoc As New XmlDocument
        ' With no resolver, the document does not fetch external DTDs or entities while loading.
        xmldoc.XmlResolver = Nothing
        xmldoc.LoadXml(FeedText)
        Dim Items As XmlNodeList = xmldoc.SelectNodes("rss/channel/item")
        Dim Guid As String = ""
        Dim Title As String = ""
        Dim Link As String = ""
        Dim Description As String = ""
        Dim PubDate As String = ""
        ' Each field is reset to an empty string when its child element is missing, so a value
        ' from the previous item never carries over to the next one.
        For i As Integer = 0 To Items.Count - 1
            Dim node As XmlNode = Items.Item(i).SelectSingleNode("guid")
            If node IsNot Nothing Then
                Guid = node.InnerText
            Else
                Guid = ""
            End If
            node = Items.Item(i).SelectSingleNode("title")
            If node IsNot Nothing Then
                Title = node.InnerText
            Else
                Title = ""
            End If
            node = Items.Item(i).SelectSingleNode("link")
            If node IsNot Nothing Then
                Link = node.InnerText
            Else
                Link = ""
            End If
            node = Items.Item(i).SelectSingleNode("description")
            If node IsNot Nothing Then
                Description = node.InnerText
            Else
                Description = ""
            End If
            node = Items.Item(i).SelectSingleNode("pubDate")
            If node IsNot Nothing Then
                PubDate = node.InnerText
            Else
                PubDate = ""
            End If
            Dim rssItem As New FacebookRSS
            rssItem.Guid = Guid
            rssItem.Title = Title
            rssItem.Link = Link
            rssItem.Description = Description
            rssItem.PubDate = PubDate
            ' Goes through Add, so an item whose Guid matches an earlier one is dropped and the
            ' first is kept. Two items with empty Guids count as a match.
            CollectionToReturn.Add(rssItem)
        Next
        Return CollectionToReturn
    End Function


    ''' <summary>
    ''' The linear scan in Contains makes each Add O(n), so loading n items costs O(n²) comparisons.
    ''' </summary>
    Public Sub Add(ByVal oFacebookRSS As FacebookRSS)

        If Not Contains(oFacebookRSS) Then
            List.Add(oFacebookRSS)
        End If

    End Sub

    ''' <summary>
    ''' Removes only the first item with that Guid, and nothing when there is no match. Leaving the
    ''' loop at once stops enumeration of a list that was just changed.
    ''' </summary>
    Public Sub Remove(ByVal strguid As String)
        For Each o As FacebookRSS In Me
            If o.Guid = strguid Then
                List.Remove(o)
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' When no Guid matches, the function falls off the end and returns False, VB's default for
    ''' Boolean.
    ''' </summary>
    Public Function Contains(ByVal strguid As String) As Boolean
        For Each o As FacebookRSS In Me
            If o.Guid = strguid Then
                Return True
            End If
        Next
    End Function

    ''' <summary>
    ''' Compares by Guid only, so a different object with the same Guid counts as contained.
    ''' </summary>
    Public Function Contains(ByVal oFacebookRSSToCompare As FacebookRSS) As Boolean
        For Each o As FacebookRSS In Me
            If o.Guid = oFacebookRSSToCompare.Guid Then
                Return True
            End If
        Next
    End Function

End Class
