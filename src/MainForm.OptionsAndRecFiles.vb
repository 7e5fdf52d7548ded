' Saves user options and the recording-window geometry under the current user's registry, and
' handles the main form's recorded-file list and its timers. Options are written as strings under
' the Options subkey and read back through implicit conversion, with InitOptions supplying
' defaults when that subkey is absent. The RecScreen subkey holds four DWORD values, and
' LoadRecScreenSet picks ReadRecScreenSet or iniRecScreenSet depending on whether the subkey
' exists. Timers restart a dropped stream, restore the form's saved bounds and refresh the size of
' the file being recorded. File-list handlers build full paths by joining
' MainFormSet.RecFilePath_String, a backslash and the selected file name, and IsFileUsing blocks
' renaming or deleting the file that is playing.
Imports LivePlayRecorder32.ModuleFirst
Imports System.IO
Imports Microsoft.Win32

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    Private Sub SaveOptions()
        On Error Resume Next
        ' The menu check state is copied into OptionsSet before saving, so a value that
        ' TimerReconnect cleared while the player was hidden is restored from the menu.
        OptionsSet.AutoReconnect_Boolean = m_M_AutoReconnect.Checked
        Dim appKey As RegistryKey

        ' If the key cannot be created, appKey stays Nothing and On Error Resume Next skips every
        ' SetValue call, so the save silently does nothing.
        appKey = Registry.CurrentUser.CreateSubKey("Software\LivePlayRecorder\Options")
        ' Booleans are stored as the strings produced by CStr, and ReadOptions depends on
        ' converting those same strings back to Boolean.
        appKey.SetValue("TopMost_Boolean", CStr(OptionsSet.TopMost_Boolean), RegistryValueKind.String)
        appKey.SetValue("HideChannels_Boolean", CStr(OptionsSet.HideChannels_Boolean), RegistryValueKind.String)
        appKey.SetValue("HideRecFiles_Boolean", CStr(OptionsSet.HideRecFiles_Boolean), RegistryValueKind.String)
        appKey.SetValue("AutoReconnect_Boolean", CStr(OptionsSet.AutoReconnect_Boolean), RegistryValueKind.String)
        appKey.SetValue("AutoPlayLastChannel_Boolean", CStr(OptionsSet.AutoPlayLastChannel_Boolean), RegistryValueKind.String)
        appKey.SetValue("RestrictMouseAreaOnScreen_Boolean", CStr(OptionsSet.RestrictMouseAreaOnScreen_Boolean), RegistryValueKind.String)
        appKey.SetValue("LivePlaybackRecScreen_Boolean", CStr(OptionsSet.LivePlaybackRecScreen_Boolean), RegistryValueKind.String)
        appKey.SetValue("RecordingMute_Boolean", CStr(OptionsSet.RecordingMute_Boolean), RegistryValueKind.String)
        appKey.SetValue("LastChannel_String", OptionsSet.LastChannel_String, RegistryValueKind.String)
        appKey.Close()
    End Sub

    Public Sub ReadOptions()
        On Error Resume Next
        Dim appKey As RegistryKey

        appKey = Registry.CurrentUser.OpenSubKey("Software\LivePlayRecorder\Options", False)

        ' With no Options subkey, defaults are applied instead of reading any values.
        If appKey Is Nothing Then
            InitOptions()
            Exit Sub
        End If

        ' GetValue returns an Object that is converted on assignment. A missing value comes back
        ' as Nothing and becomes False. A value that fails to convert raises an error, Resume Next
        ' skips that line, and the field keeps its earlier value.
        OptionsSet.TopMost_Boolean = appKey.GetValue("TopMost_Boolean")
        OptionsSet.HideChannels_Boolean = appKey.GetValue("HideChannels_Boolean")
        OptionsSet.HideRecFiles_Boolean = appKey.GetValue("HideRecFiles_Boolean")
        OptionsSet.AutoReconnect_Boolean = appKey.GetValue("AutoReconnect_Boolean")
        OptionsSet.AutoPlayLastChannel_Boolean = appKey.GetValue("AutoPlayLastChannel_Boolean")
        OptionsSet.RestrictMouseAreaOnScreen_Boolean = appKey.GetValue("RestrictMouseAreaOnScreen_Boolean")
        OptionsSet.LivePlaybackRecScreen_Boolean = appKey.GetValue("LivePlaybackRecScreen_Boolean")
        OptionsSet.RecordingMute_Boolean = appKey.GetValue("RecordingMute_Boolean")
        ' A missing value leaves LastChannel_String as Nothing rather than an empty string.
        OptionsSet.LastChannel_String = appKey.GetValue("LastChannel_String")
        appKey.Close()
    End Sub

    ''' <summary>
    ''' In the defaults, only LivePlaybackRecScreen_Boolean starts as True.
    ''' </summary>
    Public Sub InitOptions()
        On Error Resume Next
        OptionsSet.TopMost_Boolean = False
        OptionsSet.HideChannels_Boolean = False
        OptionsSet.HideRecFiles_Boolean = False
        OptionsSet.AutoReconnect_Boolean = False
        OptionsSet.AutoPlayLastChannel_Boolean = False
        OptionsSet.RestrictMouseAreaOnScreen_Boolean = False
        OptionsSet.LivePlaybackRecScreen_Boolean = True
        OptionsSet.RecordingMute_Boolean = False
        OptionsSet.LastChannel_String = ""
        ' Enabling TimerShowHelp means each call that applies defaults, such as ReadOptions
        ' finding no Options subkey, also starts the help timer.
        TimerShowHelp.Enabled = True
    End Sub

    Private Sub LoadRecScreenSet()
        On Error GoTo Err_Proc
        Dim appKey As RegistryKey
        ' The key is opened here only to test that it exists. It is closed at once, and
        ' ReadRecScreenSet reopens it.
        appKey = Registry.CurrentUser.OpenSubKey("Software\LivePlayRecorder\RecScreen", False)
        If appKey Is Nothing Then
            iniRecScreenSet()
        Else
            appKey.Close()
            ReadRecScreenSet()
        End If

        Exit Sub
' Any error while checking the key falls back to the built-in geometry.
Err_Proc:
        iniRecScreenSet()

    End Sub

    Private Sub ReadRecScreenSet()
        On Error GoTo Err_Proc
        Dim appKey As RegistryKey
        ' The first failing line jumps to an empty handler. Fields assigned before the failure
        ' keep their new values, and the rest keep their old ones. A missing value converts from
        ' Nothing to 0.
        appKey = Registry.CurrentUser.OpenSubKey("Software\LivePlayRecorder\RecScreen", False)
        RecScreenSet.Top_Integer = appKey.GetValue("Top_Integer")
        RecScreenSet.Height_Integer = appKey.GetValue("Height_Integer")
        RecScreenSet.Left_Integer = appKey.GetValue("Left_Integer")
        RecScreenSet.Width_Integer = appKey.GetValue("Width_Integer")
        appKey.Close()
        Exit Sub
Err_Proc:

    End Sub

    Private Sub SaveRecScreenSet()
        On Error GoTo Err_Proc
        Dim appKey As RegistryKey
        ' Integers are stored as DWORD values. An error stops the remaining writes at that point.
        appKey = Registry.CurrentUser.CreateSubKey("Software\LivePlayRecorder\RecScreen")
        appKey.SetValue("Top_Integer", RecScreenSet.Top_Integer, RegistryValueKind.DWord)
        appKey.SetValue("Height_Integer", RecScreenSet.Height_Integer, RegistryValueKind.DWord)
        appKey.SetValue("Left_Integer", RecScreenSet.Left_Integer, RegistryValueKind.DWord)
        appKey.SetValue("Width_Integer", RecScreenSet.Width_Integer, RegistryValueKind.DWord)
        appKey.Close()
        Exit Sub
Err_Proc:

    End Sub

    Private Sub iniRecScreenSet()
        ' These are the geometry defaults used when no saved geometry exists or checking for it
        ' failed.
        RecScreenSet.Top_Integer = 300
        RecScreenSet.Height_Integer = 337
        RecScreenSet.Left_Integer = 194
        RecScreenSet.Width_Integer = 450
    End Sub


    Private Sub TimerReconnect_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerReconnect.Tick
        ' The guards run in order: the option must be on, a URL must be set, and the URL must not
        ' name an existing local file. Only a stream is reconnected, never a recorded file.
        If OptionsSet.AutoReconnect_Boolean = False Then Exit Sub
        If Trim(CurrentFileURL_String) = "" Then Exit Sub
        If File.Exists(CurrentFileURL_String) Then Exit Sub
        ' If the menu item is unchecked, the timer stops itself and closes the player, so no later
        ' tick retries.
        If m_M_AutoReconnect.Checked = False Then
            TimerReconnect.Enabled = False
            AxWindowsMediaPlayer1.close()
            Exit Sub
        End If
        ' A hidden player, for example while the camera preview is shown, switches the option off
        ' for this session instead of replaying.
        If AxWindowsMediaPlayer1.Visible = False Then
            OptionsSet.AutoReconnect_Boolean = False
            AxWindowsMediaPlayer1.close()
            Exit Sub
        End If
        If AxWindowsMediaPlayer1.Visible = True Then
            ' Only idle states trigger a replay. For example, when a stream drops and playState
            ' becomes wmppsMediaEnded, the next tick calls ToPlay with the same URL, while Playing
            ' or Buffering leaves it alone.
            If (AxWindowsMediaPlayer1.playState = WMPLib.WMPPlayState.wmppsMediaEnded Or _
                AxWindowsMediaPlayer1.playState = WMPLib.WMPPlayState.wmppsStopped Or _
                AxWindowsMediaPlayer1.playState = WMPLib.WMPPlayState.wmppsReady Or _
                AxWindowsMediaPlayer1.playState = WMPLib.WMPPlayState.wmppsUndefined) Then
                ToPlay(CurrentFileURL_String)
            End If
        End If
    End Sub

    Private Sub TimerLoadMainFormState_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerLoadMainFormState.Tick
        ' The timer disables itself first, so the saved bounds are applied only once.
        TimerLoadMainFormState.Enabled = False
        ' The form is hidden while it is moved and resized, then shown again with the final
        ' bounds.
        Me.Visible = False
        Me.Left = MainFormSet.Left_Integer
        Me.Top = MainFormSet.Top_Integer
        Me.Height = MainFormSet.Height_UInteger
        Me.Width = MainFormSet.Width_UInteger
        Me.Visible = True

    End Sub

    Private Sub TimerRecFileSize_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerRecFileSize.Tick
        ' Dir returns an empty string while the recording file does not yet exist, so the label
        ' changes only once the file is on disk.
        If Dir(WMRecFileName_String) <> "" Then
            LabelRecFileSize.Text = MediaFileSize(WMRecFileName_String)
        End If
    End Sub

    Private Function MediaFileSize(ByVal strFileName As String) As String
        On Error Resume Next
        ' Whole kilobytes plus one. For example, 1500 bytes gives Int(1.46)+1 = 2KB, 2048 bytes
        ' gives 3KB, and an empty file gives 1KB. Addition binds tighter than &, so the number is
        ' computed before "KB" is appended. If FileLen fails, Resume Next leaves the result as
        ' Nothing.
        MediaFileSize = Int(FileLen(strFileName) / 1024) + 1 & "KB"

    End Function

    ''' <summary>
    ''' Single Click at the RecFile list, to display the RecFile size.
    ''' </summary>
    Private Sub FileListBoxRecFileList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileListBoxRecFileList.Click
        LabelRecFileSize.Text = MediaFileSize(MainFormSet.RecFilePath_String + "\" + FileListBoxRecFileList.FileName)
    End Sub

    Private Sub FileListBoxRecFileList_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileListBoxRecFileList.DoubleClick
        On Error Resume Next
        If FileListBoxRecFileList.Items.Count = 0 Then Exit Sub
        If FileListBoxRecFileList.SelectedIndex < 0 Then Exit Sub
        ' Clearing the channel selection and stopping the reconnect timer ensure the recorded file
        ' is not treated as a stream to be restarted.
        ListBoxChannels.SelectedIndex = -1
        TimerReconnect.Enabled = False

        ' If the camera preview is showing, the encoder is stopped and the player is made visible
        ' again before playback.
        If PictureBoxCam.Visible = True Then
            AC_Encoder.Stop()
            m_M_PreviewCamera.Checked = False
            PictureBoxCam.Visible = False
            AxWindowsMediaPlayer1.Visible = True
        End If

        AxWindowsMediaPlayer1.close()
        ' The path is built the same way as in IsFileUsing's callers, so later rename or delete
        ' attempts on this file compare equal to CurrentFileURL_String.
        CurrentFileURL_String = MainFormSet.RecFilePath_String + "\" + FileListBoxRecFileList.FileName
        ToPlay(CurrentFileURL_String)

        LabelRecFileSize.Text = MediaFileSize(MainFormSet.RecFilePath_String + "\" + FileListBoxRecFileList.FileName)

    End Sub

    Private Sub m_RecFileList_Rename_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_RecFileList_Rename.Click
        If FileListBoxRecFileList.FileName.Length = 0 Then Exit Sub
        ' Renaming is refused while this exact path is the one loaded in an active player state.
        If IsFileUsing(MainFormSet.RecFilePath_String + "\" + FileListBoxRecFileList.FileName) Then
            MessageBox.Show(ModuleLanguage.MainForm_Msg_m_RecFileList_Rename_Click_Str, MyApp.Msg_BoxTitle_String)
            Exit Sub
        End If
        ChangeMainFormTopMost()
        RenameRecFileForm.ShowDialog()

    End Sub

    Private Function IsFileUsing(ByRef tmpFile As Object) As Boolean
        On Error GoTo Err_Proc
        ' True only when the path matches the current URL and the player is paused, playing,
        ' buffering, transitioning or reconnecting. A stopped or ended file counts as free.
        If tmpFile = CurrentFileURL_String And _
            (AxWindowsMediaPlayer1.playState = WMPLib.WMPPlayState.wmppsPaused Or _
            AxWindowsMediaPlayer1.playState = WMPLib.WMPPlayState.wmppsPlaying Or _
            AxWindowsMediaPlayer1.playState = WMPLib.WMPPlayState.wmppsBuffering Or _
            AxWindowsMediaPlayer1.playState = WMPLib.WMPPlayState.wmppsTransitioning Or _
            AxWindowsMediaPlayer1.playState = WMPLib.WMPPlayState.wmppsReconnecting) Then
            Return True
        Else
            Return False
        End If
Err_Proc:
        ' Any error while checking is treated as in use, so callers refuse the operation.
        Return True
    End Function

    Private Sub m_RecFileList_Delete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_RecFileList_Delete.Click
        If FileListBoxRecFileList.FileName.Length = 0 Then Exit Sub
        If IsFileUsing(MainFormSet.RecFilePath_String + "\" + FileListBoxRecFileList.FileName) Then
            MessageBox.Show(ModuleLanguage.MainForm_Msg_m_RecFileList_Delete_Click_Str, MyApp.Msg_BoxTitle_String)
            Exit Sub
        End If
        Dim SelectedIndex_Integer As Integer
        ' The index is remembered before deletion so the selection can be restored after the list
        ' is refreshed.
        SelectedIndex_Integer = FileListBoxRecFileList.SelectedIndex
        If MessageBox.Show(ModuleLanguage.MainForm_Msg_m_ListBoxChannels_Delete_Click_01_Str & " " & FileListBoxRecFileList.FileName & " " & ModuleLanguage.MainForm_Msg_m_ListBoxChannels_Delete_Click_02_Str & Space(100), MyApp.Msg_BoxTitle_String, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            File.Delete(MainFormSet.RecFilePath_String + "\" + FileListBoxRecFileList.FileName)
            FileListBoxRecFileList.Refresh()
            If FileListBoxRecFileList.Items.Count > 0 Then
                ' The same position is reselected if it still exists, otherwise the new last item.
                ' For example, deleting index 4 of 5 items leaves 4, and 4 is not less than 4, so
                ' index 3 is selected.
                If SelectedIndex_Integer < FileListBoxRecFileList.Items.Count Then
                    FileListBoxRecFileList.SelectedIndex = SelectedIndex_Integer
                Else
                    FileListBoxRecFileList.SelectedIndex = FileListBoxRecFileList.Items.Count - 1
                End If
            End If

        End If

    End Sub

    Private Sub m_RecFileList_AverageSplit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_RecFileList_AverageSplit.Click
        If FileListBoxRecFileList.FileName.Length = 0 Then Exit Sub
        ChangeMainFormTopMost()
        AverageSplitForm.ShowDialog()
    End Sub

    Private Sub m_RecFileList_GetPartOf_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_RecFileList_GetPartOf.Click
        If FileListBoxRecFileList.FileName.Length = 0 Then Exit Sub
        ChangeMainFormTopMost()
        GetPartOfForm.ShowDialog()
    End Sub

    Private Sub m_RecFileList_OpenFolder_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_RecFileList_OpenFolder.Click
        ' With no file selected, Explorer opens the folder itself. Otherwise /select opens it with
        ' the file highlighted. The quotes keep paths with spaces intact.
        If FileListBoxRecFileList.FileName.Length = 0 Then
            Shell("Explorer.exe """ + MainFormSet.RecFilePath_String + """", AppWinStyle.NormalFocus)
            Exit Sub
        End If
        Shell("explorer.exe /n,/select,""" + MainFormSet.RecFilePath_String + "\" + FileListBoxRecFileList.FileName + """", AppWinStyle.NormalFocus)
    End Sub

    Private Sub m_RecFileList_SelectOutFolder_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_RecFileList_SelectOutFolder.Click
        Dim mFolderBrowserDialog As FolderBrowserDialog
        mFolderBrowserDialog = New FolderBrowserDialog
        ' The dialog starts at the current recording folder.
        mFolderBrowserDialog.SelectedPath = MainFormSet.RecFilePath_String
        If mFolderBrowserDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            FileListBoxRecFileList.Path = mFolderBrowserDialog.SelectedPath
            ' The saved path is taken back from the list after the list's Path is set, so both
            ' hold the same folder.
            MainFormSet.RecFilePath_String = FileListBoxRecFileList.Path
            FileListBoxRecFileList.Refresh()
        End If
    End Sub

End Class
