' An options panel that copies stored settings into its checkboxes and text boxes on Load and
' writes them all back through Settings.UpdateSetting when OK is clicked. Flags go out as
' Boolean.ToString text and come back through CBool, and the Twitter credentials go through Crypto
' with the same key in both directions. On OK, CheckAutoStart first brings the registry Run entry
' into line with the auto-start box and may reset that box. The CheckedChanged handlers keep the
' sound and Twitter controls enabled only when their owning checkbox allows it.
Imports BralaRel.WelvoLia
Imports Microsoft.Win32

Public Class ctlMainOptions
    Public Event OptionsClosing()

    ''' <summary>
    ''' A stored NotificationTime of zero or less is saved as "5" before any control is filled, so a
    ''' stored "0" shows as 5 in txtMinutes.
    ''' </summary>
    Private Sub ctlMainOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        If CInt(Settings.FetchSetting(Settings.SettingTypes.NotificationTime)) <= 0 Then
            Call Settings.UpdateSetting(Settings.SettingTypes.NotificationTime, "5")
        End If

        lblVersion.Text = "Current Version: " & My.Application.Info.Version.ToString

        ' OK writes each flag as "True" or "False", which CBool turns back into a Boolean here.
        Me.chkEventInvites.Checked = CBool((Settings.FetchSetting(Settings.SettingTypes.NotifyEvent)))
        Me.chkFriendInvites.Checked = CBool((Settings.FetchSetting(Settings.SettingTypes.NotifyFriend)))
        Me.chkGroupInvites.Checked = CBool((Settings.FetchSetting(Settings.SettingTypes.NotifyGroup)))
        Me.chkUnreadMail.Checked = CBool((Settings.FetchSetting(Settings.SettingTypes.NotifyMessage)))
        Me.chkUnreadPokes.Checked = CBool((Settings.FetchSetting(Settings.SettingTypes.NotifyPoke)))
        Me.chkUnreadShares.Checked = CBool((Settings.FetchSetting(Settings.SettingTypes.NotifyShare)))
        Me.chkWallPosts.Checked = CBool((Settings.FetchSetting(Settings.SettingTypes.NotifyWallPosts)))

        ' When a loaded value differs from the box's current state, its CheckedChanged handler
        ' below runs, so the sound path and browse button follow the saved values.
        Me.chkPlayDefaultSound.Checked = CBool((Settings.FetchSetting(Settings.SettingTypes.PlayDefaultSound)))
        Me.chkDisableSounds.Checked = CBool((Settings.FetchSetting(Settings.SettingTypes.DisableSounds)))
        Me.txtSoundPath.Text = Settings.FetchSetting(Settings.SettingTypes.NotificationSound)

        ' CInt rounds any fractional text, so a stored "7.6" would show as 8.
        Me.txtMinutes.Text = CInt(Settings.FetchSetting(Settings.SettingTypes.NotificationTime))

        Me.chkSyncTwitterStatusWithFacebook.Checked = CBool((Settings.FetchSetting(Settings.SettingTypes.SyncTwitterWithFacebook)))
        ' The credentials are stored encrypted and are decrypted with the same key that
        ' btnOk_Click passes to EncryptString128Bit.
        Me.txtTwitterPassword.Text = Crypto.DecryptString128Bit(Settings.FetchSetting(Settings.SettingTypes.TwitterPassword), "<ENCRYPTION_KEY>")
        Me.txtTwitterUsername.Text = Crypto.DecryptString128Bit(Settings.FetchSetting(Settings.SettingTypes.TwitterUsername), "<ENCRYPTION_KEY>")

        Me.chkAutoStart.Checked = CBool((Settings.FetchSetting(Settings.SettingTypes.AutoStartup)))
        Me.chkShowSummaryOnStartup.Checked = CBool((Settings.FetchSetting(Settings.SettingTypes.ShowSummaryOnStartup)))

        Me.txtRssFeed.Text = Settings.FetchSetting(Settings.SettingTypes.RSSURL)
    End Sub

    ''' <summary>
    ''' Checks the minutes value, syncs the registry through CheckAutoStart, then saves every
    ''' control. The OK button stays disabled until the last setting is written.
    ''' </summary>
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click

        Me.btnOk.Enabled = False

        ' Non-numeric text is replaced with 5, the same default Load uses. IsNumeric accepts
        ' values like "2.5" or "-3", so they are saved as typed, and a saved "-3" is reset to 5 on
        ' the next Load.
        If Not IsNumeric(Me.txtMinutes.Text) Then
            Me.txtMinutes.Text = 5
        End If

        Call Settings.UpdateSetting(Settings.SettingTypes.NotificationTime, Me.txtMinutes.Text)
        ' The registry entry is updated from the checkbox before AutoStartup is saved further
        ' down.
        Call Me.CheckAutoStart()

        ' Saved as "True" or "False" so that Load's CBool can read them back.
        Call Settings.UpdateSetting(Settings.SettingTypes.NotifyEvent, Me.chkEventInvites.Checked.ToString)
        Call Settings.UpdateSetting(Settings.SettingTypes.NotifyFriend, Me.chkFriendInvites.Checked.ToString)
        Call Settings.UpdateSetting(Settings.SettingTypes.NotifyGroup, Me.chkGroupInvites.Checked.ToString)
        Call Settings.UpdateSetting(Settings.SettingTypes.NotifyMessage, Me.chkUnreadMail.Checked.ToString)
        Call Settings.UpdateSetting(Settings.SettingTypes.NotifyPoke, Me.chkUnreadPokes.Checked.ToString)
        Call Settings.UpdateSetting(Settings.SettingTypes.NotifyShare, Me.chkUnreadShares.Checked.ToString)
        Call Settings.UpdateSetting(Settings.SettingTypes.NotifyWallPosts, Me.chkWallPosts.Checked.ToString)

        Call Settings.UpdateSetting(Settings.SettingTypes.PlayDefaultSound, Me.chkPlayDefaultSound.Checked.ToString)
        Call Settings.UpdateSetting(Settings.SettingTypes.DisableSounds, Me.chkDisableSounds.Checked.ToString)
        Call Settings.UpdateSetting(Settings.SettingTypes.NotificationSound, Me.txtSoundPath.Text)
        Call Settings.UpdateSetting(Settings.SettingTypes.NotificationTime, Me.txtMinutes.Text)


        Call Settings.UpdateSetting(Settings.SettingTypes.SyncTwitterWithFacebook, Me.chkSyncTwitterStatusWithFacebook.Checked.ToString)
        ' Encrypted with the same key that Load uses to decrypt.
        Call Settings.UpdateSetting(Settings.SettingTypes.TwitterPassword, Crypto.EncryptString128Bit(Me.txtTwitterPassword.Text, "<ENCRYPTION_KEY>"))
        Call Settings.UpdateSetting(Settings.SettingTypes.TwitterUsername, Crypto.EncryptString128Bit(Me.txtTwitterUsername.Text, "<ENCRYPTION_KEY>"))

        Call Settings.UpdateSetting(Settings.SettingTypes.AutoStartup, Me.chkAutoStart.Checked.ToString)
        Call Settings.UpdateSetting(Settings.SettingTypes.ShowSummaryOnStartup, Me.chkShowSummaryOnStartup.Checked.ToString)

        Call Settings.UpdateSetting(Settings.SettingTypes.RSSURL, Me.txtRssFeed.Text)

        Me.btnOk.Enabled = True

    End Sub

    Private Sub btnOpenAudioFile_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOpenAudioFile.Click

        ' The path changes only when a file is chosen. If the dialog is cancelled, the current
        ' text stays.
        If Me.OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            Me.txtSoundPath.Text = OpenFileDialog1.FileName
        End If

    End Sub

    Private Sub chkPlayDefaultSound_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkPlayDefaultSound.CheckedChanged
        ' A custom sound file can be picked only while the default sound is off.
        Me.txtSoundPath.Enabled = Not Me.chkPlayDefaultSound.Checked
        Me.btnOpenAudioFile.Enabled = Not Me.chkPlayDefaultSound.Checked
    End Sub

    Private Sub chkDisableSounds_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkDisableSounds.CheckedChanged
        ' Turning sounds off disables the default-sound choice along with the custom path. When
        ' sounds are turned back on, the path controls follow chkPlayDefaultSound by the same rule
        ' as the handler above. For example, unchecking DisableSounds while PlayDefaultSound is
        ' checked keeps the path and button disabled.
        Me.chkPlayDefaultSound.Enabled = Not Me.chkDisableSounds.Checked

        If Me.chkPlayDefaultSound.Enabled Then
            If Me.chkPlayDefaultSound.Checked Then
                Me.txtSoundPath.Enabled = False
                Me.btnOpenAudioFile.Enabled = False
            Else
                Me.txtSoundPath.Enabled = True
                Me.btnOpenAudioFile.Enabled = True
            End If
        Else
            Me.txtSoundPath.Enabled = False
            Me.btnOpenAudioFile.Enabled = False
        End If
    End Sub

    Private Sub CheckAutoStart()
        ' Only the final Run key is opened writable. The parent keys are opened read-only just to
        ' walk the path. Where the Run key can't be opened for writing (a user who is not an
        ' administrator), the box goes back to the saved setting, so nothing changes.
        Dim rkApp As RegistryKey
        Dim appVal As String = ""
        Try
            ' If any key along this path is missing, OpenSubKey returns Nothing and the next call
            ' throws, so that case also ends in the Catch.
            rkApp = Registry.LocalMachine.OpenSubKey("SOFTWARE", False).OpenSubKey("Microsoft", False).OpenSubKey("Windows", False).OpenSubKey("CurrentVersion", False).OpenSubKey("Run", True)

            ' GetValue returns Nothing when there is no BralaRel value. VB string comparison
            ' treats that as equal to "", so appVal <> "" is False whenever the entry is missing.
            appVal = CStr(rkApp.GetValue("BralaRel"))
        Catch ex As Exception
            Me.chkAutoStart.Checked = CBool(Settings.FetchSetting(Settings.SettingTypes.AutoStartup))
            Exit Sub
        End Try

        ' The value is deleted only if present and written only if absent. An existing entry is
        ' left unchanged even if it holds a different path. If the change fails, the box shows
        ' the entry as it stands, which AutoStartup then saves.
        If Me.chkAutoStart.Checked.ToString = "False" Then
            Try
                If appVal <> "" Then
                    rkApp.DeleteValue("BralaRel")
                    rkApp.Close()
                End If
            Catch ex As Exception
                Me.chkAutoStart.Checked = (appVal <> "")
            End Try
        Else
            Try
                If appVal = "" Then
                    ' The entry points to BralaRel.exe in the folder the application runs from.
                    rkApp.SetValue("BralaRel", My.Application.Info.DirectoryPath & "\BralaRel.exe")
                    rkApp.Close()
                End If
            Catch ex As Exception
                Me.chkAutoStart.Checked = (appVal <> "")
            End Try
        End If
        rkApp.Close()
    End Sub

    Private Sub chkSyncTwitterStatusWithFacebook_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkSyncTwitterStatusWithFacebook.CheckedChanged
        ' The Twitter username and password can be edited only while syncing is turned on.
        Me.grpTwitter.Enabled = Me.chkSyncTwitterStatusWithFacebook.Checked
    End Sub

    Private Sub picIcon_Click(ByVal sender As Object, ByVal e As EventArgs) Handles picIcon.Click
        ' Clicking the icon opens a Facebook help page through WelvoLia.FaceBook.GoToLink.
        WelvoLia.FaceBook.GoToLink("http://www.facebook.com/help.php?page=23")
    End Sub
End Class
