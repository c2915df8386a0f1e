Imports System.Net
Imports System.IO
Imports System.Xml

Public Class UpdateChecker
    ''' <summary>
    ''' Filled by Check and Check1 from My.Settings on each call; _UpdateURI is joined directly with
    ''' file names, so it must end with a separator.
    ''' </summary>
    Dim Shared _ExeFile As String
    Dim Shared _UpdateURI As String
    Dim Shared _ManifestFile As String
    ''' <summary>
    ''' One WebClient is shared by all calls, so a CachePolicy set in one method stays in effect for
    ''' later downloads.
    ''' </summary>
    Dim Shared _WebClient As System.Net.WebClient = New Net.WebClient

    Public Shared Function Check() As Boolean
        _ExeFile = My.Settings.RunFile
        _UpdateURI = My.Settings.UpdateURI
        _ManifestFile = "ServerManifest.xml"

        Dim ManifestURI As String = _UpdateURI & _ManifestFile

        Dim req As WebRequest = WebRequest.Create(ManifestURI)
        ' The response is closed in the Finally below even when the manifest XML fails to parse.
        Dim resp As WebResponse = req.GetResponse()
        Dim strm As Stream = resp.GetResponseStream

        Dim doc As New XmlDocument
        Try
            doc.Load(strm)
        Finally
            resp.Close()
        End Try

        ' The path is relative to the document, so the manifest root must be an update element
        ' whose name children each describe one file.
        Dim selected_nodes As XmlNodeList = doc.SelectNodes("update/name")


        ' A missing child element leaves the matching value as an empty string rather than keeping
        ' the previous entry's value.
        Dim name As String = ""
        Dim ver As String = ""
        Dim ModifiedDate As String = ""


        Dim replace As Boolean = False
        For i As Integer = 0 To selected_nodes.Count - 1
            Dim node As XmlNode

            node = selected_nodes.Item(i).SelectSingleNode("filename")
            If node IsNot Nothing Then
                name = node.InnerText
            Else
                name = ""
            End If

            node = selected_nodes.Item(i).SelectSingleNode("fileversion")
            If node IsNot Nothing Then
                ver = node.InnerText
            Else
                ver = ""
            End If

            node = selected_nodes.Item(i).SelectSingleNode("FileModifiedDate")
            If node IsNot Nothing Then
                ModifiedDate = node.InnerText
            Else
                ModifiedDate = ""
            End If

            Dim download As Boolean = False
            Dim local_filename As String = Application.StartupPath & "\" & name
            ' The date text must be parseable here, so an entry without FileModifiedDate makes
            ' CDate throw and ends the loop.
            Dim server_file_modified As DateTime = CDate(ModifiedDate)


            ' A missing local file is always fetched. A newer server version also triggers it.
            ' Without a version, only a server date later than the local UTC write time does.
            If Not File.Exists(local_filename) Then
                download = True

            ElseIf ver <> "" Then
                Dim versionInfo As FileVersionInfo = FileVersionInfo.GetVersionInfo(local_filename)

                ' Both sides go through GetVersion, so the four-part local version is compared as
                ' an equal-width digit string.
                download = (GetVersion(ver) > GetVersion(versionInfo.FileMajorPart & "." & versionInfo.FileMinorPart & "." & versionInfo.FileBuildPart & "." & versionInfo.FilePrivatePart))

                If Not download Then
                    download = server_file_modified > File.GetLastWriteTimeUtc(local_filename)
                End If
            Else
                download = server_file_modified > File.GetLastWriteTimeUtc(local_filename)
            End If

            If (download) Then

                ' Only the updater executable is downloaded here, bypassing the cache; any other
                ' out-of-date file just sets replace so the caller can act on it.
                If name = "BralaRel.Updater.exe" Then
                    _WebClient.CachePolicy = New System.Net.Cache.RequestCachePolicy(System.Net.Cache.RequestCacheLevel.NoCacheNoStore)
                    _WebClient.DownloadFile(_UpdateURI & name, local_filename)
                Else
                    replace = True
                End If

            End If


        Next


        Return replace
    End Function
    Public Shared Function Check1() As Boolean

        Try
            _ExeFile = My.Settings.RunFile
            _UpdateURI = My.Settings.UpdateURI
            _ManifestFile = "ServerManifest.xml"
            _WebClient.CachePolicy = New System.Net.Cache.RequestCachePolicy(System.Net.Cache.RequestCacheLevel.NoCacheNoStore)
            ' Any failure to fetch the manifest exits with the default False, the same result as
            ' nothing needing an update.
            _WebClient.DownloadFile(New Uri(_UpdateURI + _ManifestFile), Application.StartupPath + "\" + _ManifestFile)
        Catch ex As Exception
            Exit Function
        End Try


        Dim replace As Boolean = False
        Try
            Dim manifest As XmlDocument = New XmlDocument
            manifest.Load(Application.StartupPath + "\" + _ManifestFile)

            Dim selected_nodes As XmlNodeList = manifest.SelectNodes("/update/name")

            For Each p As XmlNode In selected_nodes

                Dim file_attr As String = p.Attributes.GetNamedItem("file").Value
                ' Children are read by position: 0 file name, 1 version, 2 date, 3 time. Date and
                ' time are joined with a space before CDate parses them.
                Dim filename As String = p.ChildNodes.Item(0).InnerText
                Dim new_version As String = p.ChildNodes.Item(1).InnerText
                Dim file_date As String = p.ChildNodes.Item(2).InnerText
                Dim file_time As String = p.ChildNodes.Item(3).InnerText
                Dim server_file_modified As DateTime = CDate(file_date + " " + file_time)
                Dim download As Boolean = False
                Dim local_filename As String = Application.StartupPath + "\" + filename
                If Not File.Exists(local_filename) Then
                    download = True
                ElseIf new_version <> "" Then
                    Dim versionInfo As FileVersionInfo = FileVersionInfo.GetVersionInfo(local_filename)
                    download = (GetVersion(new_version) > GetVersion(versionInfo.FileMajorPart & "." & versionInfo.FileMinorPart & "." & versionInfo.FileBuildPart & "." & versionInfo.FilePrivatePart))
                    If Not download Then
                        download = server_file_modified > File.GetLastWriteTimeUtc(local_filename)
                    End If
                Else
                    download = server_file_modified > File.GetLastWriteTimeUtc(local_filename)
                End If

                If download Then

                    If filename = "BralaRel.Updater.exe" Then
                        _WebClient.CachePolicy = New System.Net.Cache.RequestCachePolicy(System.Net.Cache.RequestCacheLevel.NoCacheNoStore)
                        _WebClient.DownloadFile(_UpdateURI + filename, local_filename)
                    Else
                        replace = True
                    End If

                End If

            Next p

            Return replace

        Catch ex As Exception
        End Try
    End Function
    Public Shared Function GetVersion(ByVal Version As String) As String

        Dim data() As String = Split(Version, ".")
        Return String.Format("{0:00000}{1:00000}{2:00000}{3:00000}", Int(data(0)), Int(data(1)), Int(data(2)), Int(data(3)))

    End Function
    Public Shared Sub KillAppExe()

        Dim run_file As String = My.Settings.RunFile
        ' Every ".exe" in the setting is removed, so "App.exe" becomes "App", matching
        ' ProcessName, which has no extension.
        Dim exename As String = run_file.Replace(".exe", "")

        For Each p As Process In Process.GetProcesses
            If UCase(p.ProcessName) = UCase(exename) Then
                ' CloseMainWindow only asks each matching process to close; it does not wait or
                ' force termination.
                p.CloseMainWindow()
            End If
        Next
    End Sub
End Class
