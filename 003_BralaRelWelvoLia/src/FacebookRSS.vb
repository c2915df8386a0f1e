''' <summary>
''' Holds one feed item's fields as plain strings, filled one per item by
''' FacebookRSSCollection.Fetch. Guid is the key that collection uses to spot duplicates and to find
''' items to remove.
''' </summary>
Public Class FacebookRSS
    ''' <summary>
    ''' Guid is an empty string when the item had no guid element.
    ''' </summary>
    Private _Guid As String
    Public Property Guid() As String
        Get
            Return _Guid
        End Get
        Set(ByVal value As String)
            _Guid = value
        End Set
    End Property
    Private _Title As String
    Public Property Title() As String
        Get
            Return _Title
        End Get
        Set(ByVal value As String)
            _Title = value
        End Set
    End Property
    Private _Link As String
    Public Property Link() As String
        Get
            Return _Link
        End Get
        Set(ByVal value As String)
            _Link = value
        End Set
    End Property
    Private _Description As String
    Public Property Description() As String
        Get
            Return _Description
        End Get
        Set(ByVal value As String)
            _Description = value
        End Set
    End Property
    ''' <summary>
    ''' Kept as the raw text of the item's pubDate element, not parsed into a date.
    ''' </summary>
    Private _PubDate As String
    Public Property PubDate() As String
        Get
            Return _PubDate
        End Get
        Set(ByVal value As String)
            _PubDate = value
        End Set
    End Property

End Class
