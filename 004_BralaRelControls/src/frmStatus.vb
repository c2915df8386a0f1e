' A dialog that shows a user's status with how long ago it was last updated, and lets it be edited
' inline, cleared or left unchanged. The constructor fills both the label and the textbox from the
' given status and keeps a copy. The Enter key, Escape and the links switch between viewing and
' editing and set two flags. The caller reads UserStatus, Clear and StatusUpdated after the form
' closes. The Facebook sync checkbox is loaded from settings and saved back only when a changed
' status is committed.
Imports BralaRel.WelvoLia

Public Class frmStatus

    Private _Clear As Boolean
    Private _StatusUpdated As Boolean
    ''' <summary>
    ''' The status passed to the constructor, used for change detection on Enter and restored by
    ''' CancelEdit.
    ''' </summary>
    Private _OriginalStatus As String

    'Instead of reading the text from the textbox itself, just access this from the form. (e.g. frmstatus.UserStatus)
    Public ReadOnly Property UserStatus() As String
        Get
            Return Me.txtStatus.Text
        End Get
    End Property

    Public ReadOnly Property Clear() As Boolean
        Get
            Return _Clear
        End Get
    End Property

    Public ReadOnly Property StatusUpdated() As Boolean
        Get
            Return _StatusUpdated
        End Get
    End Property

    ''' <summary>
    ''' The age is the whole seconds between LastUpdated and Now; a time 90 seconds earlier passes
    ''' 90 to SecondsToText.
    ''' </summary>
    Public Sub New(ByVal UserName As String, ByVal CurrentStatus As String, ByVal LastUpdated As Date)
        ' This call is required by the Windows Form Designer. 
        InitializeComponent()
        Me.lblUserName.Text = UserName & " is"

        'Calculate the lastupdated
        Dim diffseconds As Integer = DateDiff(DateInterval.Second, LastUpdated, Now)
        Dim secondstotext As String = Utilities.SecondsToText(diffseconds)


        lblLastUpdated.Text = "Updated " & secondstotext & " ago"

        Me.txtStatus.Text = CurrentStatus
        Me.lblStatus.Text = CurrentStatus
        _OriginalStatus = CurrentStatus
    End Sub

    Private Sub lnkEdit_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkEdit.LinkClicked
        ' Edit mode hides the label and the last-updated row, and shows the panel and textbox with
        ' all text selected so typing replaces it.
        Me.Panel1.Location = New System.Drawing.Point(9, 31)
        Me.lblStatus.Visible = False
        Me.flpLastUpdated.Visible = False
        Me.Panel1.Visible = True
        Me.txtStatus.Visible = True
        Me.txtStatus.Enabled = True
        Me.txtStatus.Focus()
        Me.txtStatus.SelectAll()
    End Sub

    Private Sub lnkCancel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked
        CancelEdit()
    End Sub

    Private Sub lnkClearStatus_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkClearStatus.LinkClicked
        ClearStatus()
    End Sub

    Private Sub txtStatus_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtStatus.KeyPress
        Select Case e.KeyChar
            Case Chr(Keys.Enter)
                Me.lblStatus.Visible = True
                Me.lblStatus.Text = Me.txtStatus.Text
                Me.flpLastUpdated.Visible = True
                Me.Panel1.Visible = False
                Me.txtStatus.Enabled = False
                ' Lets the switched controls repaint before the settings write below runs.
                Application.DoEvents()

                'Make sure that there's something in status. If blank, then call clear status to hide the status bar
                If Me.txtStatus.Text.Trim <> "" Then
                    _Clear = False
                    'This plays around with the settings so we can remember what other settings were checked when we updated FB
                    If Me.txtStatus.Text <> _OriginalStatus Then
                        _StatusUpdated = True
                        Settings.UpdateSetting(Settings.SettingTypes.SyncTwitterWithFacebook, chkSyncWithFacebook.Checked.ToString)
                        'Lets only update if there was anything changed.
                    Else
                        _StatusUpdated = False
                    End If
                Else
                    'Clear the status
                    ClearStatus()
                End If

            Case Chr(Keys.Escape)
                CancelEdit()
        End Select
    End Sub

    ''' <summary>
    ''' Both flags are set, so the caller sees an update even if the original status was already
    ''' empty.
    ''' </summary>
    Private Sub ClearStatus()
        Me.Panel1.Visible = False
        Me.lblStatus.Visible = True
        Me.lblStatus.Text = ""
        Me.txtStatus.Text = ""
        Me.flpLastUpdated.Visible = True
        _Clear = True
        _StatusUpdated = True
    End Sub

    ''' <summary>
    ''' Restores the original text in both controls and resets both flags, undoing any earlier Enter
    ''' or clear.
    ''' </summary>
    Private Sub CancelEdit()
        Me.lblStatus.Visible = True
        Me.flpLastUpdated.Visible = True
        Me.Panel1.Visible = False
        Me.lblStatus.Text = _OriginalStatus
        Me.txtStatus.Text = _OriginalStatus
        _Clear = False
        _StatusUpdated = False
    End Sub

    Private Sub frmStatus_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Every close reports OK, including Escape and the window's close button, so callers must
        ' rely on StatusUpdated and Clear.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub frmStatus_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The fetched setting is converted implicitly to the checkbox's Boolean.
        Me.chkSyncWithFacebook.Checked = Settings.FetchSetting(Settings.SettingTypes.SyncTwitterWithFacebook)
    End Sub
End Class
