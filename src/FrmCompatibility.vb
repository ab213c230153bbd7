''' <summary>
''' A settings form that saves each option to the Bonus_point/StartUp application settings as soon
''' as it changes and restores them all on load. Some options also change live state on
''' FrmBonus_point: the chosen transactions folder retargets its FileSystemWatcher, and the
''' terminal-lock box toggles its User_Open and Terminal_Lock flags. On load the form also lists
''' every entry waiting in ElvisQueue. The shared global Folder_transactions holds the watched
''' folder path.
''' </summary>
Public Class FrmCompatibility

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub Folder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Folder.Click

        ' The current folder is preselected. The dialog result is not checked, so on Cancel the
        ' path set here is read back and kept.
        FolderBrowserDialog1.SelectedPath = Folder_transactions
        FolderBrowserDialog1.ShowDialog()
        Folder_transactions = FolderBrowserDialog1.SelectedPath.ToString

        ' The watcher is retargeted at once and the path is saved, so it is reused on the next
        ' start.
        FrmBonus_point.FileSystemWatcher1.Path = Folder_transactions
        SaveSetting("Bonus_point", "StartUp", "Folder_transactions", Folder_transactions)
        If RadioElvis.Checked = True Then
            Path_Label.Text = "Folder Path: " & FrmBonus_point.FileSystemWatcher1.Path
        End If

    End Sub

    Private Sub FrmCompatibility_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Settings come back as strings such as "True" and are converted for the comparison; a
        ' missing key defaults to False. Setting Checked here fires RadioElvis_CheckedChanged,
        ' which saves the radios again and updates the label.
        If GetSetting("Bonus_point", "StartUp", "RadioElvis", False) = True Then
            RadioElvis.Checked = True
        End If
        If GetSetting("Bonus_point", "StartUp", "RadioPircal", False) = True Then
            RadioPircal.Checked = True
        End If

        ' The stored string converts to Boolean on assignment. Restoring True on CheckTerminalLock
        ' also fires its handler, which locks the terminal.
        ChkElbisNewProtocol.Checked = GetSetting("Bonus_point", "StartUp", "ChkElbisNewProtocol", False)

        CheckTerminalLock.Checked = GetSetting("Bonus_point", "StartUp", "CheckTerminalLock", False)
        CheckCRC.Checked = GetSetting("Bonus_point", "StartUp", "CheckCRC", False)
        CheckCursor.Checked = GetSetting("Bonus_point", "StartUp", "CheckCursor", False)

        USB_CheckBox.Checked = GetSetting("Bonus_point", "StartUp", "USB_CheckBox", False)


        Dim line As String
        Dim Ef As ElvisFile
        ' The list is rebuilt on each load, one line per queued file, showing its sequence number,
        ' finish time and amount in euros.
        FileListBox1.Items.Clear()
        If ElvisQueue.Count <> 0 Then
            Ef = New ElvisFile
            For Each Ef In ElvisQueue
                line = "Number of transaction:" & Ef.TransSeqNum & _
                " / " & Ef.FinTime & "   " & _
                "/   Amount: " & Ef.MoneyEu & " Euros"
                FileListBox1.Items.Add(line)
            Next
        End If


        ' Only Elvis mode shows the watched folder path; the Pircal text is set only by
        ' RadioElvis_CheckedChanged.
        If RadioElvis.Checked = True Then
            Path_Label.Text = "Folder Path: " & FrmBonus_point.FileSystemWatcher1.Path
        End If
    End Sub

    ''' <summary>
    ''' Both radios are saved together because switching one changes the other's state as well.
    ''' </summary>
    Private Sub RadioCheck_Update()
        SaveSetting("Bonus_point", "StartUp", "RadioElvis", RadioElvis.Checked)
        SaveSetting("Bonus_point", "StartUp", "RadioPircal", RadioPircal.Checked)
    End Sub


    ''' <summary>
    ''' This also runs when RadioElvis becomes unchecked, and the Else branch then sets up the
    ''' Pircal display.
    ''' </summary>
    Private Sub RadioElvis_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioElvis.CheckedChanged

        Call RadioCheck_Update()

        If RadioElvis.Checked = True Then
            ChkElbisNewProtocol.Visible = True

            Path_Label.Text = "Folder Path: " & FrmBonus_point.FileSystemWatcher1.Path

        Else
            ChkElbisNewProtocol.Visible = False
            Path_Label.Text = "Working with Pircal Dispenser"


        End If
    End Sub

    Private Sub RadioPircal_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioPircal.CheckedChanged
        Call RadioCheck_Update()
    End Sub

    Private Sub ChkElbisNewProtocol_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkElbisNewProtocol.CheckedChanged
        SaveSetting("Bonus_point", "StartUp", "ChkElbisNewProtocol", ChkElbisNewProtocol.Checked)
    End Sub

    Private Sub CheckTerminalLock_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckTerminalLock.CheckedChanged

        SaveSetting("Bonus_point", "StartUp", "CheckTerminalLock", CheckTerminalLock.Checked)

        ' Locking clears User_Open. Unlocking reopens it and enables User_Off_Timer on the main
        ' form.
        If CheckTerminalLock.Checked = True Then
            FrmBonus_point.User_Open = False
            FrmBonus_point.Terminal_Lock = True
        Else
            FrmBonus_point.User_Open = True
            FrmBonus_point.Terminal_Lock = False
            FrmBonus_point.User_Off_Timer.Enabled = True
        End If

    End Sub

    Private Sub CheckCRC_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckCRC.CheckedChanged
        SaveSetting("Bonus_point", "StartUp", "CheckCRC", CheckCRC.Checked)
    End Sub

    Private Sub CheckCursor_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckCursor.CheckedChanged
        SaveSetting("Bonus_point", "StartUp", "CheckCursor", CheckCursor.Checked)
    End Sub

    Private Sub ButtonPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPath.Click
        ' Fills the box with the application's base directory; OpenFolder opens whatever text the
        ' box holds at that time.
        TextBoxPath.Text = AppDomain.CurrentDomain.BaseDirectory
    End Sub

    Private Sub OpenFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenFolder.Click
        System.Diagnostics.Process.Start("explorer.exe", TextBoxPath.Text)
    End Sub

    Private Sub TextBoxPath_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxPath.TextChanged

    End Sub

    Private Sub USB_CheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles USB_CheckBox.CheckedChanged
        SaveSetting("Bonus_point", "StartUp", "USB_CheckBox", USB_CheckBox.Checked)
    End Sub
End Class
