''' <summary>
''' What the tests share: fresh copies of the settings and account files beside the test
''' assemblies, a message pump for the background workers, answers to the dialogs the code opens,
''' a small web server on this machine, and reach into the forms' private members.
''' </summary>
Module TestData
    Public ReadOnly Folder As String = Path.GetDirectoryName(GetType(TestData).Assembly.Location)
    Private ReadOnly Source As String = Path.GetFullPath(Path.Combine(Folder, "..", ".."))

    Public Sub Reset()
        For Each OpenForm As Form In Application.OpenForms.Cast(Of Form).ToList()
            OpenForm.Dispose()
        Next
        File.Copy(Path.Combine(Source, "002_BralaRel", "src", "BralaRel.dat"), Path.Combine(Folder, "BralaRel.dat"), True)
        File.Copy(Path.Combine(Source, "stubs", "Facebook", "Account.xml"), Path.Combine(Folder, "Account.xml"), True)
        File.Delete(Path.Combine(Folder, "TwitterStatus.xml"))
    End Sub

    Public Sub PumpUntil(ByVal Condition As Func(Of Boolean), Optional ByVal Seconds As Integer = 20)
        Dim Deadline As Date = Now.AddSeconds(Seconds)
        Do Until Condition() OrElse Now > Deadline
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        Assert.True(Condition(), "timed out")
    End Sub

    Public Function Field(ByVal Target As Object, ByVal Name As String) As Object
        ' A WithEvents field is a property of that name.
        Return Target.GetType().InvokeMember(Name, BindingFlags.GetField Or BindingFlags.GetProperty Or BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance, Nothing, Target, Nothing)
    End Function

    Public Function Invoke(ByVal Target As Object, ByVal Name As String, ByVal ParamArray Args() As Object) As Object
        Return Target.GetType().InvokeMember(Name, BindingFlags.InvokeMethod Or BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance, Nothing, Target, Args)
    End Function

    ''' <summary>
    ''' Runs Answer on the first visible form that Match picks, once the code shows it (modal
    ''' dialogs and message boxes included).
    ''' </summary>
    Public Sub OnForm(ByVal Match As Func(Of Form, Boolean), ByVal Answer As Action(Of Form))
        Dim Watch As New Timer With {.Interval = 50}
        AddHandler Watch.Tick, Sub()
                                   For Each Shown As Form In Application.OpenForms.Cast(Of Form).ToList()
                                       If Shown.Visible AndAlso Match(Shown) Then
                                           Watch.Stop()
                                           Answer(Shown)
                                           Exit For
                                       End If
                                   Next
                               End Sub
        Watch.Start()
    End Sub

    ''' <summary>
    ''' Clicks Button on the next message box and hands its text to Seen.
    ''' </summary>
    Public Sub OnMessageBox(ByVal Button As String, Optional ByVal Seen As Action(Of String) = Nothing)
        OnForm(Function(Shown) Shown.GetType().Name = "MessageBoxForm",
               Sub(Box)
                   If Seen IsNot Nothing Then Seen(CStr(Field(Box, "msgbox_text")))
                   Box.Controls.OfType(Of Button)().First(Function(B) B.Text = Button).PerformClick()
               End Sub)
    End Sub

    Public ReadOnly Requested As New List(Of String)
    Private Served As New Dictionary(Of String, String)
    Private Listener As Net.HttpListener

    ''' <summary>
    ''' Serves Files (path to content) at http://localhost:8642/ until disposed; Requested lists the
    ''' paths asked for. One listener serves the whole run, so the port is never bound twice.
    ''' </summary>
    Public Function Serve(ByVal Files As Dictionary(Of String, String)) As IDisposable
        If Listener Is Nothing Then
            Listener = New Net.HttpListener
            Listener.Prefixes.Add("http://localhost:8642/")
            Listener.Start()
            Dim Worker As New Threading.Thread(Sub()
                                                   Do
                                                       Dim Context As Net.HttpListenerContext = Listener.GetContext()
                                                       Dim Body As String = Nothing
                                                       Context.Response.KeepAlive = False
                                                       SyncLock Requested
                                                           Requested.Add(Context.Request.Url.AbsolutePath)
                                                       End SyncLock
                                                       If Served.TryGetValue(Context.Request.Url.AbsolutePath, Body) Then
                                                           Dim Bytes() As Byte = Text.Encoding.UTF8.GetBytes(Body)
                                                           Context.Response.ContentLength64 = Bytes.Length
                                                           Context.Response.OutputStream.Write(Bytes, 0, Bytes.Length)
                                                       Else
                                                           Context.Response.StatusCode = 404
                                                       End If
                                                       Context.Response.Close()
                                                   Loop
                                               End Sub) With {.IsBackground = True}
            Worker.Start()
        End If
        Served = Files
        Return New Serving
    End Function

    Private Class Serving
        Implements IDisposable

        Public Sub Dispose() Implements IDisposable.Dispose
            Served = New Dictionary(Of String, String)
        End Sub
    End Class

    Public Function Account() As XmlDocument
        Dim Doc As New XmlDocument
        Doc.Load(Path.Combine(Folder, "Account.xml"))
        Return Doc
    End Function

    Public Function Setting(ByVal Name As Settings.SettingTypes) As String
        Return Settings.FetchSetting(Name)
    End Function
End Module
