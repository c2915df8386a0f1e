Imports System.IO
Imports System.Xml
Imports System.ComponentModel

Namespace Twitter
''' <summary>
''' Wraps TwitterAPI calls for one account, turning their XML replies into TwitterInfoStruct values.
''' </summary>
Public Class Twitter
    Private _Username As String
    Private _Password As String
    Private _NewStatus As String
    ''' <summary>
    ''' Holds the last result of UpdateTwitterStatus or of the background update, and is exposed
    ''' through TwitterInfo.
    ''' </summary>
    Private _TwitterInfo As TwitterInfoStruct
    Public ReadOnly Property TwitterInfo() As TwitterInfoStruct
        Get
            Return _TwitterInfo
        End Get
    End Property

    Private WithEvents _bgwUpdate As BackgroundWorker
    Public Structure TwitterInfoStruct
        Dim Status As String
        Dim Created As String
        Dim Success As Boolean
    End Structure
    Public Event StatusUpdated(ByVal Success As Boolean)
    Sub New(ByVal UserName As String, ByVal Password As String)
        _Username = UserName
        _Password = Password
    End Sub
    ''' <summary>
    ''' Posts NewStatus synchronously and records the reply's first text and created_at elements in
    ''' _TwitterInfo. Any exception, including a reply without those elements, replaces it with an
    ''' empty struct whose Success is False.
    ''' </summary>
    Public Sub UpdateTwitterStatus(ByVal NewStatus As String)
        _NewStatus = NewStatus
        Dim Result As String
        Dim twitterObj As New TwitterAPI

        Try
            Result = twitterObj.Update(_Username, _Password, _NewStatus, TwitterAPI.OutputFormatType.XML)
            Dim nodes As XmlNodeList
            Dim objXmlReader As XmlReader = XmlReader.Create(New StringReader(Result))
            Dim xmlDoc As New XmlDocument
            xmlDoc.Load(objXmlReader)

            nodes = xmlDoc.GetElementsByTagName("text")
            _TwitterInfo.Status = nodes.Item(0).InnerText
            nodes = xmlDoc.GetElementsByTagName("created_at")
            ' Strips the offset text, so "Tue Mar 13 00:12:41 +0000 2007" becomes "Tue Mar 13
            ' 00:12:41 2007".
            _TwitterInfo.Created = Replace(nodes.Item(0).InnerText, "+0000 ", "")
            _TwitterInfo.Success = True
        Catch ex As Exception
            _TwitterInfo = New TwitterInfoStruct
            _TwitterInfo.Success = False
        End Try
    End Sub

    ''' <summary>
    ''' Fetches the account's own latest status: the username is passed both as the login and as the
    ''' user to show.
    ''' </summary>
    Public Function GetTwitterStatus() As TwitterInfoStruct
        Dim ToReturn As New TwitterInfoStruct
        Try
            Dim nodes As XmlNodeList
            Dim Result As String
            Dim twitterObj As New TwitterAPI
            Result = twitterObj.Show(_Username, _Password, _Username, TwitterAPI.OutputFormatType.XML)
            Dim objXmlReader As XmlReader = XmlReader.Create(New StringReader(Result))
            Dim xmlDoc As New XmlDocument
            xmlDoc.Load(objXmlReader)
            nodes = xmlDoc.GetElementsByTagName("text")
            Dim LatestStatus As String = nodes.Item(0).InnerText
            nodes = xmlDoc.GetElementsByTagName("created_at")
            Dim StatusRawDate As String = nodes.Item(0).InnerText
            ToReturn.Created = Replace(StatusRawDate, "+0000 ", "")
            ToReturn.Status = LatestStatus
            ToReturn.Success = True
        Catch ex As Exception
            ToReturn.Status = "Could not retrieve Status"
            ToReturn.Created = CStr(Now)
        End Try
        Return ToReturn
    End Function

    ''' <summary>
    ''' Work for the background worker: it posts _NewStatus, then re-reads the status, so Success in
    ''' _TwitterInfo comes from GetTwitterStatus. The worker and e arguments are not used.
    ''' </summary>
    Private Sub UpdateStatus_Async(ByVal worker As System.ComponentModel.BackgroundWorker, _
            ByVal e As System.ComponentModel.DoWorkEventArgs)
        Dim twitterObj As New TwitterAPI
        
        Try
            twitterObj.Update(_Username, _Password, _NewStatus, TwitterAPI.OutputFormatType.XML)
            _TwitterInfo = GetTwitterStatus()
        Catch ex As Exception
            _TwitterInfo = New TwitterInfoStruct
            _TwitterInfo.Success = False
        End Try
    End Sub
    ''' <summary>
    ''' Runs on the worker thread and passes the sender on as a BackgroundWorker.
    ''' </summary>
    Private Sub _bgwUpdate_DoWork(ByVal sender As Object, _
            ByVal e As System.ComponentModel.DoWorkEventArgs) _
            Handles _bgwUpdate.DoWork
        Dim worker As System.ComponentModel.BackgroundWorker = _
        CType(sender, System.ComponentModel.BackgroundWorker)
        UpdateStatus_Async(worker, e)
    End Sub
    ''' <summary>
    ''' Turns an error reported by the worker into an exception with a fixed message, thrown from
    ''' this handler.
    ''' </summary>
    Private Sub _bgwUpdate_RunWorkerCompleted(ByVal sender As Object, _
            ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) _
            Handles _bgwUpdate.RunWorkerCompleted
        If e.Error IsNot Nothing Then
            Throw New Exception("Twitter Status not Updated")
        End If
    End Sub

End Class
End Namespace
