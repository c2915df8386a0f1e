Public Class ctlRssDateHeader
    ''' <summary>
    ''' The day text is shown exactly as passed in.
    ''' </summary>
    Public Sub New(ByVal strDay As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        lblDay.Text = strDay
    End Sub
End Class
