' Stand-in for the Twitter client library and its service, which can't be had here.
' It keeps each user's latest status and its time in TwitterStatus.xml beside the program and
' answers Update and Show with the status as XML (text, created_at), as the service did.
Public Class TwitterAPI
    Public Enum OutputFormatType
        XML
    End Enum

    Private Shared ReadOnly Property StoreFile() As String
        Get
            Return Path.Combine(My.Application.Info.DirectoryPath, "TwitterStatus.xml")
        End Get
    End Property

    Public Function Update(ByVal UserName As String, ByVal Password As String, ByVal Status As String, ByVal Format As OutputFormatType) As String
        Dim Store As XmlDocument = Open(UserName, Password)
        Dim User As XmlElement = Store.DocumentElement.SelectSingleNode("user[@name=" & Quote(UserName) & "]")
        If User Is Nothing Then
            User = Store.CreateElement("user")
            User.SetAttribute("name", UserName)
            Store.DocumentElement.AppendChild(User)
        End If
        User.SetAttribute("text", Status)
        User.SetAttribute("created_at", Date.UtcNow.ToString("ddd MMM dd HH:mm:ss +0000 yyyy", Globalization.CultureInfo.InvariantCulture))
        Store.Save(StoreFile)
        Return Answer(User)
    End Function

    Public Function Show(ByVal UserName As String, ByVal Password As String, ByVal Id As String, ByVal Format As OutputFormatType) As String
        Dim User As XmlElement = Open(UserName, Password).DocumentElement.SelectSingleNode("user[@name=" & Quote(Id) & "]")
        If User Is Nothing Then Throw New Net.WebException("The remote server returned an error: (404) Not Found.")
        Return Answer(User)
    End Function

    Private Shared Function Open(ByVal UserName As String, ByVal Password As String) As XmlDocument
        ' Any user name and password that are not empty pass here, and only an empty one fails;
        ' the real service refused wrong credentials with (401) Unauthorized.
        If String.IsNullOrEmpty(UserName) OrElse String.IsNullOrEmpty(Password) Then
            Throw New Net.WebException("The remote server returned an error: (401) Unauthorized.")
        End If
        Dim Store As New XmlDocument
        If File.Exists(StoreFile) Then Store.Load(StoreFile) Else Store.LoadXml("<statuses/>")
        Return Store
    End Function

    Private Shared Function Answer(ByVal User As XmlElement) As String
        Dim Doc As New XmlDocument
        Dim Status As XmlElement = Doc.AppendChild(Doc.CreateElement("status"))
        Status.AppendChild(Doc.CreateElement("created_at")).InnerText = User.GetAttribute("created_at")
        Status.AppendChild(Doc.CreateElement("text")).InnerText = User.GetAttribute("text")
        Return Doc.OuterXml
    End Function

    Private Shared Function Quote(ByVal Value As String) As String
        Return "concat('" & Replace(Value, "'", "',""'"",'") & "','')"
    End Function
End Class
