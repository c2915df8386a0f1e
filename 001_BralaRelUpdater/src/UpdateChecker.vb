Imports System.Net
Imports System.Xml
Imports System.IO
Imports System.Net.Cache
Imports System.Diagnostics.FileVersionInfo
Imports System.Diagnostics.Process
Imports System.Windows.Forms.Application
Imports System.Diagnostics

Public Class UpdateChecker

  ''' <summary>
  ''' Set from My.Settings at the start of both Check and Check1. The manifest and file URLs are
  ''' built by plain concatenation, so UpdateURI must end with its own separator.
  ''' </summary>
  Private Shared _ExeFile, _UpdateURI, _ManifestFile As String
  ''' <summary>
  ''' One client is shared by every call. The no-cache policy that Check1 assigns stays on it for
  ''' later downloads made by Check.
  ''' </summary>
  Private Shared _WebClient As New WebClient

  Public Shared Function Check() As Boolean

    _ExeFile = My.Settings.RunFile
    _UpdateURI = My.Settings.UpdateURI
    _ManifestFile = "ServerManifest.xml"

    Dim manifestURI As String = _UpdateURI & _ManifestFile
    Dim request As WebRequest = WebRequest.Create(manifestURI)
    Dim response As WebResponse = request.GetResponse()
    Dim stream As Stream = response.GetResponseStream()
    Dim doc As XmlDocument = New XmlDocument()

    ' The Finally block closes the response even when the stream is not well-formed XML, but the
    ' load exception still leaves Check.
    Try
      doc.Load(stream)
    Finally
      response.Close()
    End Try

    ' The path is relative to the document, so it picks the name elements directly under a root
    ' element named update.
    Dim nodes As XmlNodeList = doc.SelectNodes("update/name")
    Dim fileName As String = ""
    Dim versionRaw As String = ""
    Dim filemoddate As String = ""
    Dim result As Boolean = False

    ' Each child element is looked up by name, so their order does not matter. A missing child
    ' gives an empty string.
    For i As Integer = 0 To nodes.Count - 1
      Dim node As XmlNode = nodes.Item(i).SelectSingleNode("filename")
      If node IsNot Nothing Then
        fileName = node.InnerText
      Else
        fileName = ""
      End If

      node = nodes.Item(i).SelectSingleNode("fileversion")
      If node IsNot Nothing Then
        versionRaw = node.InnerText
      Else
        versionRaw = ""
      End If

      node = nodes.Item(i).SelectSingleNode("FileModifiedDate")
      If node IsNot Nothing Then
        filemoddate = node.InnerText
      Else
        filemoddate = ""
      End If

      Dim Match As Boolean = False
      Dim FilePath As String = StartupPath & "\" & fileName
      ' CDate needs a parseable date. An entry without FileModifiedDate makes this throw, and
      ' Check has no handler for it.
      Dim ServerFileDate As Date = CDate(filemoddate)
      ' A file that is absent locally is always fetched.
      If Not System.IO.File.Exists(FilePath) Then
        Match = True
      Else
        If versionRaw <> "" Then
          Dim ver As Diagnostics.FileVersionInfo = GetVersionInfo(FilePath)
          Dim serverfileversion As String = GetVersion(versionRaw)
          Dim clientfileversion As String = GetVersion(CStr(ver.FileMajorPart) & "." & CStr(ver.FileMinorPart) & "." & CStr(ver.FileBuildPart) & "." & CStr(ver.FilePrivatePart))

          Match = serverfileversion > clientfileversion
          If Match = False Then
            ' An equal or older version still updates if the manifest date is later than the local
            ' file's UTC write time.
            Match = ServerFileDate > System.IO.File.GetLastWriteTimeUtc(FilePath)
          End If
        Else
          Match = ServerFileDate > System.IO.File.GetLastWriteTimeUtc(FilePath)
        End If
      End If
      ' An entry with this one file name is never downloaded, even when it is newer.
      If Match = True AndAlso fileName <> "BralaRel.Updater.exe" Then
        result = True
        ' The download overwrites the local file in place. The loop continues, so every newer
        ' entry is fetched, not just the first.
        _WebClient.DownloadFile(_UpdateURI & fileName, FilePath)
      End If
    Next
    Return result
  End Function

  ''' <summary>
  ''' Check1 only reports whether any entry is newer. It fetches nothing but the manifest, which it
  ''' saves beside the application.
  ''' </summary>
  Public Shared Function Check1() As Boolean

    Try
      _ExeFile = My.Settings.RunFile
      _UpdateURI = My.Settings.UpdateURI
      _ManifestFile = "ServerManifest.xml"

      'Don't use the local cache to check for updates.
      _WebClient.CachePolicy = New RequestCachePolicy(RequestCacheLevel.NoCacheNoStore)
      _WebClient.DownloadFile(_UpdateURI & _ManifestFile, StartupPath & "\" & _ManifestFile)

    Catch ex As Exception
      System.Windows.Forms.MessageBox.Show(ex.ToString)
      ' Exit Function here returns the default False.
      Exit Function

    End Try

    Dim result As Boolean = False


    Try

      'Load the XML Manifest for comparison.
      Dim doc As New XmlDocument
      doc.Load(StartupPath & "\" & _ManifestFile)

      'Get the list of files to check for new versions.
      Dim Node As XmlNode
      Dim Nodes As XmlNodeList = doc.SelectNodes("/update/name")
      For Each Node In Nodes
        Dim fileName As String = Node.Attributes.GetNamedItem("file").Value
        ' Child elements are read by position: local name, version, date, then time. Reordering
        ' them in the manifest changes which value is read.
        Dim LocalFileName As String = Node.ChildNodes.Item(0).InnerText
        Dim FileVersionNumber As String = Node.ChildNodes.Item(1).InnerText
        Dim FileDate As String = Node.ChildNodes.Item(2).InnerText
        Dim FileTime As String = Node.ChildNodes.Item(3).InnerText
        ' The date and time texts are joined with a space before parsing.
        Dim ServerFileDate As DateTime = CDate(FileDate & " " & FileTime)

        Dim matchfound As Boolean = False

        Dim FilePath As String = System.Windows.Forms.Application.StartupPath & "\" & LocalFileName
        'Compare versions
        If Not System.IO.File.Exists(FilePath) Then
          matchfound = True
        Else
          'check file version
          If FileVersionNumber <> "" Then
            Dim ver As Diagnostics.FileVersionInfo = GetVersionInfo(FilePath)
            Dim serverfileversion As String = GetVersion(FileVersionNumber)
            Dim clientfileversion As String = GetVersion(CStr(ver.FileMajorPart) & "." & CStr(ver.FileMinorPart) & "." & CStr(ver.FileBuildPart) & "." & CStr(ver.FilePrivatePart))

            matchfound = serverfileversion > clientfileversion
            If matchfound = False Then
              matchfound = ServerFileDate > System.IO.File.GetLastWriteTimeUtc(FilePath)
            End If
          Else
            matchfound = ServerFileDate > System.IO.File.GetLastWriteTimeUtc(FilePath)
          End If
        End If


        If matchfound = True Then
          result = True
          ' Scanning stops at the first newer file.
          Exit For
        End If

      Next

      Return result

    Catch ex As Exception
      ' After the message is shown, execution falls through and the function returns False.
      System.Windows.Forms.MessageBox.Show(ex.ToString)

    End Try
  End Function


  ''' <summary>
  ''' GetVersion expects at least four dot-separated numeric parts and pads each one to five digits.
  ''' Int drops any fraction. A part above 99999 widens the string and breaks the ordering used by
  ''' the comparisons.
  ''' </summary>
  Public Shared Function GetVersion(ByVal Version As String) As String
    Dim p = Split(Version, ".")
    Return String.Format("{0:00000}{1:00000}{2:00000}{3:00000}", Int(p(0)), Int(p(1)), Int(p(2)), Int(p(3)))
  End Function

  Public Shared Sub KillAppExe()
    Dim ExeFileName As String = My.Settings.RunFile
    ' Replace removes every case-sensitive ".exe" occurrence, giving the bare process name.
    Dim AppName As String = ExeFileName.Replace(".exe", "")
    Dim prcs As Process() = GetProcesses()
    Dim i As Integer
    For i = 0 To prcs.Length - 1
      If UCase(prcs(i).ProcessName) = UCase(AppName) Then
        ' Process names are matched ignoring case. CloseMainWindow only asks the window to close;
        ' it neither waits for the process nor forces it to end.
        prcs(i).CloseMainWindow()
      End If
    Next
  End Sub

End Class
