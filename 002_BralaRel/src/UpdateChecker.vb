Imports System.Net
Imports System.IO
Imports System.Xml

Public Class UpdateChecker
    Dim Shared _ExeFile As String
    Dim Shared _UpdateURI As String
    Dim Shared _ManifestFile As String
    Dim Shared _WebClient As System.Net.WebClient = New Net.WebClient

    Public Shared Function Check() As Boolean
        _ExeFile = My.Settings.RunFile
        _UpdateURI = My.Settings.UpdateURI
        _ManifestFile = "ServerManifest.xml"

        Dim ManifestURI As String = _UpdateURI & _ManifestFile

        Dim req As WebRequest = WebRequest.Create(ManifestURI)
        Dim resp As WebResponse = req.GetResponse()
        Dim strm As Stream = resp.GetResponseStream

        Dim doc As New XmlDocument
        Try
            doc.Load(strm)
        Finally
            resp.Close()
        End Try

        Dim selected_nodes As XmlNodeList = doc.SelectNodes("update/name")


        Dim name As String = ""
        Dim ver As String = ""
        Dim ModifiedDate As String = ""


        Dim replace As Boolean = False
        For i As Integer = 0 To selected_nodes.Count - 1
            Dim elname As XmlNode

            elname = selected_nodes.Item(i).SelectSingleNode("filename")
            If elname IsNot Nothing Then
                name = elname.InnerText
            Else
                name = ""
            End If

            elname = selected_nodes.Item(i).SelectSingleNode("fileversion")
            If elname IsNot Nothing Then
                ver = elname.InnerText
            Else
                ver = ""
            End If

            elname = selected_nodes.Item(i).SelectSingleNode("FileModifiedDate")
            If elname IsNot Nothing Then
                ModifiedDate = elname.InnerText
            Else
                ModifiedDate = ""
            End If

            Dim temp_filename As String = Application.StartupPath & "\" & Now.TimeOfDay.TotalMilliseconds
            Dim download As Boolean = False
            Dim exe_filename As String = Application.StartupPath & "\" & name
            Dim server_file_modified As DateTime = CDate(ModifiedDate)


            Dim ExeFileExists As Boolean = File.Exists(exe_filename)

            If Not ExeFileExists Then
                download = True

            ElseIf ver <> "" Then
                Dim versionInfo As FileVersionInfo = FileVersionInfo.GetVersionInfo(exe_filename)

                download = (GetVersion(ver) > GetVersion(versionInfo.FileMajorPart & "." & versionInfo.FileMinorPart & "." & versionInfo.FileBuildPart & "." & versionInfo.FilePrivatePart))

                If Not download Then
                    download = server_file_modified > File.GetLastWriteTimeUtc(exe_filename)
                End If
            Else
                download = server_file_modified > File.GetLastWriteTimeUtc(exe_filename)
            End If

            If (download) Then

                If name = "BralaRel.Updater.exe" Then
                    _WebClient.CachePolicy = New System.Net.Cache.RequestCachePolicy(System.Net.Cache.RequestCacheLevel.NoCacheNoStore)
                    _WebClient.DownloadFile(_UpdateURI & name, exe_filename)
                Else
                    replace = True
                End If

            End If


        Next


        If replace Then
            Return True
        End If
        Return False
    End Function
    Public Shared Function Check1() As Boolean

        Try
            _ExeFile = My.Settings.RunFile
            _UpdateURI = My.Settings.UpdateURI
            _ManifestFile = "ServerManifest.xml"
            _WebClient.CachePolicy = New System.Net.Cache.RequestCachePolicy(System.Net.Cache.RequestCacheLevel.NoCacheNoStore)
            _WebClient.DownloadFile(New Uri(_UpdateURI + _ManifestFile), Application.StartupPath + "\" + _ManifestFile)
        Catch ex As Exception
            Exit Function
        End Try


        Dim replace As Boolean = False
        Try
            Dim updateURLs As XmlDocument = New XmlDocument
            updateURLs.Load(Application.StartupPath + "\" + _ManifestFile)

            Dim selected_nodes As XmlNodeList = updateURLs.SelectNodes("/update/name")

            For Each p As XmlNode In selected_nodes

                Dim file_attr As String = p.Attributes.GetNamedItem("file").Value
                Dim filename As String = p.ChildNodes.Item(0).InnerText
                Dim new_version As String = p.ChildNodes.Item(1).InnerText
                Dim date_string1 As String = p.ChildNodes.Item(2).InnerText
                Dim date_string2 As String = p.ChildNodes.Item(3).InnerText
                Dim server_date As DateTime = CDate(date_string1 + " " + date_string2)
                Dim temp_filename As String = Application.StartupPath & "\" & Now.TimeOfDay.TotalMilliseconds
                Dim download As Boolean = False
                Dim exe_filename As String = Application.StartupPath + "\" + filename
                Dim server_file_modified As DateTime = server_date
                Dim ExeFileExists As Boolean = File.Exists(exe_filename)

                If Not ExeFileExists Then
                    download = True
                ElseIf new_version <> "" Then
                    Dim versionInfo As FileVersionInfo = FileVersionInfo.GetVersionInfo(exe_filename)
                    download = (GetVersion(new_version) > GetVersion(versionInfo.FileMajorPart & "." & versionInfo.FileMinorPart & "." & versionInfo.FileBuildPart & "." & versionInfo.FilePrivatePart))
                    If Not download Then
                        download = server_file_modified > File.GetLastWriteTimeUtc(exe_filename)
                    End If
                Else
                    download = server_file_modified > File.GetLastWriteTimeUtc(exe_filename)
                End If

                If download Then

                    If filename = "BralaRel.Updater.exe" Then
                        _WebClient.CachePolicy = New System.Net.Cache.RequestCachePolicy(System.Net.Cache.RequestCacheLevel.NoCacheNoStore)
                        _WebClient.DownloadFile(_UpdateURI + filename, exe_filename)
                    Else
                        replace = True
                    End If

                End If

            Next p

            If replace Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
        End Try
    End Function
    Public Shared Function GetVersion(ByVal Version As String) As String

        Dim data() As String = Split(Version, ".")
        Return String.Format("{0:00000}{1:00000}{2:00000}{3:00000}", Int(data(0)), Int(data(1)), Int(data(2)), Int(data(3)))

    End Function
    Public Shared Sub KillAppExe()

        Dim run_file As String = My.Settings.RunFile
        Dim exename As String = run_file.Replace(".exe", "")

        For Each p As Process In Process.GetProcesses
            If UCase(p.ProcessName) = UCase(exename) Then
                p.CloseMainWindow()
            End If
        Next
    End Sub
End Class
