' Manages the main form's identity strings, channel list, playback and audio recording, and keeps
' settings in the current user's registry. Channels are stored as name/URL string values under one
' Channels subkey, while ListBoxChannels holds only the names, so playing, editing and deleting
' all look up or change the registry value by the listed name. Settings live in shared structures
' (MainFormSet, OptionsSet, InputDevice, RecFormat). The Read methods fill them from registry
' subkeys and fall back to the Init defaults when a subkey is absent or reading fails; the Save
' methods write them back. DeployMainFormState expects those structures to be filled before it
' copies them into the controls. ToPlay is the common path that hides the camera preview and
' starts the media player on a URL.
Imports Microsoft.Win32

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    Private Sub SetAppInfo()
        ' With Resume Next, a failing assignment is skipped and the remaining identity fields are
        ' still set.
        On Error Resume Next
        MyApp.AppVersion_UInteger = 20080328
        ' The numeric version is converted to text as is, so titles show the whole number after "
        ' v".
        MyApp.AppVersion_String = MyApp.AppVersion_UInteger
        MyApp.AppName_String = MyApp_AppName_Str

        ' The trial/full choice compares the two limit values; the same test is repeated below for
        ' the titles.
        If LimitedMaxLength_Int < LimitedCompareLength_Int Then
            MyApp.AppEmail_String = MyApp_AppTrialEmail_Str
        Else
            MyApp.AppEmail_String = MyApp_AppFullEmail_Str
        End If

        MyApp.AppSiteUrl_String = MyApp_AppSiteUrl_Str
        MyApp.AppURL_String = MyApp_AppURL_Str

        If LimitedMaxLength_Int < LimitedCompareLength_Int Then
            MyApp.MainAppTitle_String = MyApp.AppName_String & " v" & MyApp.AppVersion_String & " Trial Version"
            MyApp.Msg_BoxTitle_String = MyApp.AppName_String & " v" & MyApp.AppVersion_String & " Trial Version"
        Else
            MyApp.MainAppTitle_String = MyApp.AppName_String & " v" & MyApp.AppVersion_String
            ' The full version takes its message box title from AppShowName_Str, while the main
            ' title keeps AppName_String.
            MyApp.Msg_BoxTitle_String = AppShowName_Str & " v" & MyApp.AppVersion_String
        End If

        MyApp.MainAppPath_String = Application.StartupPath
        ' Strips one trailing backslash so later concatenations with "\" do not double it, e.g.
        ' "C:\Apps\" becomes "C:\Apps".
        If MyApp.MainAppPath_String.Substring(MyApp.MainAppPath_String.Length - 1, 1) = "\" Then
            MyApp.MainAppPath_String = MyApp.MainAppPath_String.Substring(0, MyApp.MainAppPath_String.Length - 1)
        End If

        MyApp.MainExeFile_String = MyApp.MainAppPath_String & "\LivePlayRecorder32.exe"
        MyApp.Author_String = "EvteDor"
        MyApp.CopyRight_String = "EvteDor"
    End Sub

    ''' <summary>
    ''' Copies the auto-reconnect menu state into OptionsSet, stops the camera encoder and hides its
    ''' preview, then shows the player and starts it on the given URL. Errors are skipped by Resume
    ''' Next, so the caller gets no signal if the URL fails to load.
    ''' </summary>
    Public Sub ToPlay(ByRef tmpFileURL As String)
        On Error Resume Next

        OptionsSet.AutoReconnect_Boolean = m_M_AutoReconnect.Checked
        ButtonTextAndTip("TV", 0)
        m_M_PreviewCamera.Checked = False

        PictureBoxCam.Visible = False
        AC_Encoder.Stop()

        LabelMediaInfo.Visible = True
        LabelPlayingTime.Visible = True

        AxWindowsMediaPlayer1.Visible = True
        ' Setting URL loads the media; play() follows so playback starts at once.
        AxWindowsMediaPlayer1.URL = tmpFileURL

        AxWindowsMediaPlayer1.Ctlcontrols.play()
    End Sub

    Private Function IsFromInternet(ByRef tmpURL As String) As Boolean
        If 1 <= InStr(tmpURL, "\") Then
            Return False
        End If
        Return True
    End Function


    ''' <summary>
    ''' Copies the loaded OptionsSet and MainFormSet values into menu checks, the volume slider, the
    ''' player, the recording file list and panel widths, then optionally resumes the last channel.
    ''' </summary>
    Private Sub DeployMainFormState()
        On Error Resume Next
        m_M_AutoReconnect.Checked = OptionsSet.AutoReconnect_Boolean
        m_M_AutoPlayLastChannel.Checked = OptionsSet.AutoPlayLastChannel_Boolean
        m_M_RestrictMouseAreaOnScreen.Checked = OptionsSet.RestrictMouseAreaOnScreen_Boolean
        m_M_LivePlaybackRecScreen.Checked = OptionsSet.LivePlaybackRecScreen_Boolean
        m_M_RecordingMute.Checked = OptionsSet.RecordingMute_Boolean

        ' The slider knob sits at the back label's X plus half the volume; SaveMainFormSet
        ' reverses this with (X - 90) * 2. Example: volume 40 puts the knob 20 pixels right of the
        ' label.
        PictureBoxVolumeTop.Left = LabelVolumeBack.Location.X + CInt(MainFormSet.Volume_UInteger / 2)
        AxWindowsMediaPlayer1.settings.volume = MainFormSet.Volume_UInteger

        FileListBoxRecFileList.Path = MainFormSet.RecFilePath_String
        m_M_PreviewCamera.Checked = False

        m_M_TopMost.Checked = OptionsSet.TopMost_Boolean
        Me.TopMost = m_M_TopMost.Checked

        m_M_HideChannels.Checked = OptionsSet.HideChannels_Boolean
        m_M_HideRecFiles.Checked = OptionsSet.HideRecFiles_Boolean

        If m_M_HideChannels.Checked = False Then
            PanelChannel.Width = ListControlWith_UInteger
        Else
            ' A hidden panel is collapsed to width 1 rather than removed.
            PanelChannel.Width = 1
        End If

        If m_M_HideRecFiles.Checked = False Then
            PanelRecFile.Width = ListControlWith_UInteger
        Else
            PanelRecFile.Width = 1
        End If

        ' The reconnect timer runs whenever auto-play of the last channel is on.
        TimerReconnect.Enabled = m_M_AutoPlayLastChannel.Checked

        If m_M_AutoPlayLastChannel.Checked Then
            Dim K As Integer
            ' The loop does not stop at a match, so with duplicate names the last matching item
            ' ends up selected.
            For K = 0 To ListBoxChannels.Items.Count - 1
                If ListBoxChannels.Items(K).ToString = OptionsSet.LastChannel_String Then
                    ListBoxChannels.SelectedIndex = K
                End If
            Next
            Dim SubKey As Microsoft.Win32.RegistryKey
            ' The URL is read from the registry by the saved channel name, not from the list, so
            ' playback happens even if no list item matched.
            SubKey = Registry.CurrentUser.OpenSubKey("Software\LivePlayRecorder\Channels", False)
            CurrentFileURL_String = SubKey.GetValue(OptionsSet.LastChannel_String)
            SubKey.Close()
            ToPlay(CurrentFileURL_String)
        End If
    End Sub

    ''' <summary>
    ''' Returns the URL stored under the channel name, or Nothing when no value has that name. There
    ''' is no error handler here, so a failure while opening or reading the key reaches the caller.
    ''' </summary>
    Public Function GetChannelURL(ByVal ChannelName_S As String) As String
        Dim ChannelSubKey As Microsoft.Win32.RegistryKey
        ChannelSubKey = Registry.CurrentUser.OpenSubKey("Software\LivePlayRecorder\Channels", False)
        GetChannelURL = ChannelSubKey.GetValue(ChannelName_S)
        ChannelSubKey.Close()
    End Function

    ''' <summary>
    ''' Plays the double-clicked channel. An item below the first 20 positions is moved to the top,
    ''' which keeps recently used channels near the head of the list.
    ''' </summary>
    Private Sub ListBoxChannels_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBoxChannels.DoubleClick
        On Error Resume Next
        If ListBoxChannels.Items.Count = 0 Then
            Exit Sub
        End If

        If ListBoxChannels.SelectedIndex < 0 Then
            Exit Sub
        End If

        ' Clears the recording file selection and size label so they do not refer to a file while
        ' a channel plays.
        FileListBoxRecFileList.SelectedIndex = -1
        LabelRecFileSize.Text = ""

        ' The name is captured before any removal, because Text changes once the item is taken
        ' out.
        Dim K_String As String = ListBoxChannels.Text
        ' Example: double-clicking index 25 removes that item, inserts it at index 0 and selects
        ' it; items 0 to 24 each shift down by one.
        If ListBoxChannels.SelectedIndex > 19 Then
            ListBoxChannels.Items.RemoveAt(ListBoxChannels.SelectedIndex)
            CurrentFileURL_String = GetChannelURL(K_String)
            ListBoxChannels.Items.Insert(0, K_String)
            ListBoxChannels.Refresh()
            ListBoxChannels.SelectedIndex = 0
        Else
            CurrentFileURL_String = GetChannelURL(K_String)
        End If
        ' If the camera preview is showing, it is stopped and swapped for the player before the
        ' channel starts.
        If PictureBoxCam.Visible Then
            AC_Encoder.Stop()
            m_M_PreviewCamera.Checked = False
            PictureBoxCam.Visible = False
            AxWindowsMediaPlayer1.Visible = True
        End If

        ' Closes the current media before ToPlay assigns the new URL.
        AxWindowsMediaPlayer1.close()

        OptionsSet.LastChannel_String = K_String
        ' The reconnect timer follows the auto-reconnect menu item for the newly chosen channel.
        TimerReconnect.Enabled = m_M_AutoReconnect.Checked

        ToPlay(CurrentFileURL_String)
    End Sub

    Private Sub m_ListBoxChannels_Add_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_ListBoxChannels_Add.Click
        ChangeMainFormTopMost()
        AddChannelForm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Toggles audio recording, using the button text to tell starting from stopping. When
    ''' A_Amount_Integer is 0 the user is asked instead, and a Yes opens the download URL through
    ''' the shell.
    ''' </summary>
    Private Sub ButtonRecVoice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRecVoice.Click
        On Error GoTo Label_Err
        If A_Amount_Integer = 0 Then
            If MessageBox.Show(MainForm_Msg_WMEncoderRequired_Str, MyApp.Msg_BoxTitle_String, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                System.Diagnostics.Process.Start(download_MS_Encoder_URL_Str)
            End If
            Exit Sub
        End If
        If ButtonRecVoice.Text = MainForm_ButtonRecVoiceStart_Text_Str Then
            ' Prepares A_Encoder for the device at A_Index_Integer; its File object then receives
            ' the output path.
            ini_A_Encoder_Boolean(A_Index_Integer)
            A_File = A_Encoder.File
            Dim TimeNowYearString_S As String
            ' Every date part is padded or cut to two digits, so the year keeps only its last two
            ' digits and the name has a fixed 12-digit stem.
            TimeNowYearString_S = InsertZeroAtStr(Year(Now), 2)
            Dim TimeNowMonthString_S As String
            TimeNowMonthString_S = InsertZeroAtStr(Month(Now), 2)
            Dim TimeNowDayString_S As String
            TimeNowDayString_S = InsertZeroAtStr(Now.Day, 2)
            Dim TimeNowHourString_S As String
            TimeNowHourString_S = InsertZeroAtStr(Now.Hour, 2)
            Dim TimeNowMinuteString_S As String
            TimeNowMinuteString_S = InsertZeroAtStr(Now.Minute, 2)
            Dim TimeNowSecondString_S As String
            TimeNowSecondString_S = InsertZeroAtStr(Now.Second, 2)
            Dim RecFileName_S As String
            ' Example: minute 7 and second 5 give "07" and "05"; the stem is year, month, day,
            ' hour, minute and second in that order, followed by ".wma".
            RecFileName_S = TimeNowYearString_S & TimeNowMonthString_S & TimeNowDayString_S & TimeNowHourString_S & TimeNowMinuteString_S & TimeNowSecondString_S & ".wma"
            WMRecFileName_String = MainFormSet.RecFilePath_String & "\" & RecFileName_S
            A_File.LocalFileName = WMRecFileName_String

            A_Encoder.Start()

            ' Keeps the UI responsive until the encoder has created the file, so the refreshed
            ' list below can contain it.
            Do While Dir(A_File.LocalFileName) = ""
                Application.DoEvents()
            Loop
            FileListBoxRecFileList.Refresh()

            Dim K_UShort As UShort
            ' Selects each entry in turn until the new file name matches, leaving the new
            ' recording selected.
            For K_UShort = 0 To FileListBoxRecFileList.Items.Count - 1
                FileListBoxRecFileList.SelectedIndex = K_UShort

                If FileListBoxRecFileList.FileName = RecFileName_S Then
                    Exit For
                End If
            Next K_UShort

            ' LockControl(1) and ULockControl(1) bracket the recording, and the size timer runs
            ' only during that span.
            LockControl(1)
            TimerRecFileSize.Enabled = True
        Else
            A_Encoder.Stop()
            ULockControl(1)
            TimerRecFileSize.Enabled = False

            ' The encoder is dropped after stopping; the next start prepares a new one through
            ' ini_A_Encoder_Boolean.
            A_Encoder = Nothing
        End If
        Exit Sub
Label_Err:
        ' Any error in either branch shows its number and description in a message box.
        MessageBox.Show(Err.Number() & "   " & Err.Description(), MyApp.Msg_BoxTitle_String)
    End Sub

    ''' <summary>
    ''' Left-pads with zeros and keeps the rightmost str_i characters. Example: ("5", 2) gives "05",
    ''' and ("123", 2) gives "23", so longer values lose their leading digits.
    ''' </summary>
    Private Function InsertZeroAtStr(ByVal str_s As String, ByVal str_i As UShort) As String
        InsertZeroAtStr = Microsoft.VisualBasic.Right$("0000" & str_s, str_i)
    End Function

    ''' <summary>
    ''' On a right click, stores the currently selected channel name for the delete and edit
    ''' handlers and sets up the context menu captions. It uses the existing selection, not the item
    ''' under the pointer.
    ''' </summary>
    Private Sub ListBoxChannels_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListBoxChannels.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            toBeDeletedChannel_String = ListBoxChannels.Text
            toBeEditedChannelIndex_Integer = ListBoxChannels.SelectedIndex
            toBeEditedChannelName_String = toBeDeletedChannel_String

            m_ListBoxChannels_Add.Text = MainForm_m_ListBoxChannels_Add_Text_Str
            m_ListBoxChannels_Add.ToolTipText = MainForm_m_ListBoxChannels_Add_Tip_Str

            ' With no selection, delete and edit are disabled and their captions lose the channel
            ' name.
            If toBeDeletedChannel_String.Length > 0 Then
                m_ListBoxChannels_Delete.Enabled = True
                m_ListBoxChannels_Edit.Enabled = True
                m_ListBoxChannels_Delete.Text = MainForm_m_ListBoxChannels_Delete_Text_Str & " " & toBeDeletedChannel_String
                m_ListBoxChannels_Delete.ToolTipText = MainForm_m_ListBoxChannels_Delete_Tip_Str

                m_ListBoxChannels_Edit.Text = MainForm_m_ListBoxChannels_Edit_Text_Str & " " & toBeEditedChannelName_String
                m_ListBoxChannels_Edit.ToolTipText = MainForm_m_ListBoxChannels_Edit_Tip_Str
            Else
                m_ListBoxChannels_Delete.Text = MainForm_m_ListBoxChannels_Delete_Text_Str
                m_ListBoxChannels_Edit.Text = MainForm_m_ListBoxChannels_Edit_Text_Str
                m_ListBoxChannels_Delete.Enabled = False
                m_ListBoxChannels_Edit.Enabled = False
            End If

            m_ListBoxChannels_ImportChannels.Text = MainForm_m_ListBoxChannels_ImportChannels_Str
            m_ListBoxChannels_ExportChannels.Text = MainForm_m_ListBoxChannels_ExportChannels_Str

            m_ListBoxChannels_SearchMoreChannel.Text = MainForm_m_ListBoxChannels_SearchMoreChannel_Str
        End If
    End Sub

    ''' <summary>
    ''' Deletes the selected channel's registry value after confirmation, then removes it from the
    ''' list and keeps a nearby selection. Errors jump to an empty handler, so a failed deletion
    ''' passes silently.
    ''' </summary>
    Private Sub m_ListBoxChannels_Delete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_ListBoxChannels_Delete.Click
        On Error GoTo Label_Err
        ' The name is read again from the list rather than trusted from the earlier right click.
        toBeDeletedChannel_String = ListBoxChannels.Text
        If toBeDeletedChannel_String.Length = 0 Then
            Exit Sub
        End If

        Dim K_Integer As Integer = ListBoxChannels.SelectedIndex
        ' The confirmation text is built from two message parts around the channel name, followed
        ' by 100 spaces.
        If MessageBox.Show(MainForm_Msg_m_ListBoxChannels_Delete_Click_01_Str & " " & toBeDeletedChannel_String & " " & MainForm_Msg_m_ListBoxChannels_Delete_Click_02_Str & Space(100), MyApp.Msg_BoxTitle_String, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            Dim SubKey As Microsoft.Win32.RegistryKey
            ' The key is opened writable because DeleteValue changes it.
            SubKey = Registry.CurrentUser.OpenSubKey("Software\LivePlayRecorder\Channels", True)
            SubKey.DeleteValue(toBeDeletedChannel_String)
            SubKey.Close()

            ListBoxChannels.Items.RemoveAt(ListBoxChannels.SelectedIndex)
            If ListBoxChannels.Items.Count > 0 Then
                ' Selection stays at the same index or moves to the new last item. Example:
                ' deleting index 4 of 5 items leaves 4 items with index 3 selected.
                If K_Integer < ListBoxChannels.Items.Count Then
                    ListBoxChannels.SelectedIndex = K_Integer
                Else
                    ListBoxChannels.SelectedIndex = ListBoxChannels.Items.Count - 1
                End If
            End If
        End If
        Exit Sub
Label_Err:
    End Sub

    ''' <summary>
    ''' Loads the URL for the name stored by the right-click handler into
    ''' toBeEditedChannelURL_String, then opens EditChannelForm modally, which can read both fields.
    ''' </summary>
    Private Sub m_ListBoxChannels_Edit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_ListBoxChannels_Edit.Click
        On Error GoTo Label_Err
        If toBeEditedChannelName_String.Length = 0 Then
            Exit Sub
        End If

        Dim SubKey As Microsoft.Win32.RegistryKey
        SubKey = Registry.CurrentUser.OpenSubKey("Software\LivePlayRecorder\Channels", False)
        toBeEditedChannelURL_String = SubKey.GetValue(toBeEditedChannelName_String)
        SubKey.Close()

        ChangeMainFormTopMost()
        EditChannelForm.ShowDialog()
        Exit Sub
Label_Err:
    End Sub

    ''' <summary>
    ''' Rewrites the channel values in list order: each listed name's URL is read and its value
    ''' deleted, then all found URLs are written back. Registry values whose names are not in the
    ''' list are left untouched.
    ''' </summary>
    Private Sub SaveChannelsWhenExit()
        ChannelsAccount_Integer = ListBoxChannels.Items.Count
        ' The arrays are used from index 1 to the count, so index 0 stays unused.
        ReDim ChannelsName_String(ChannelsAccount_Integer)
        ReDim ChannelsURL_String(ChannelsAccount_Integer)

        Dim SubKey As Microsoft.Win32.RegistryKey
        SubKey = Registry.CurrentUser.OpenSubKey("Software\LivePlayRecorder\Channels", True)

        Dim K_Integer As Integer = 1
        For K_Integer = 1 To ChannelsAccount_Integer
            ChannelsName_String(K_Integer) = CType(ListBoxChannels.Items(K_Integer - 1), String)
            ChannelsURL_String(K_Integer) = SubKey.GetValue(ChannelsName_String(K_Integer))
            ' Passing False makes DeleteValue ignore a name that has no value instead of throwing.
            SubKey.DeleteValue(ChannelsName_String(K_Integer), False)
        Next K_Integer

        ' A name's second listing, or a name with no stored value, has no URL here and is not
        ' written.
        For K_Integer = 1 To ChannelsAccount_Integer
            If ChannelsURL_String(K_Integer) IsNot Nothing Then SubKey.SetValue(ChannelsName_String(K_Integer), ChannelsURL_String(K_Integer), RegistryValueKind.String)
        Next K_Integer

        SubKey.Close()
    End Sub

    Private Sub SaveMainFormSet()
        On Error GoTo Label_Err
        ' Volume is recovered from the knob position. Example: X = 110 gives |110 - 90| * 2 = 40.
        ' Math.Abs keeps the result non-negative when the knob is left of 90.
        MainFormSet.Volume_UInteger = Math.Abs(PictureBoxVolumeTop.Location.X - 90) * 2
        ' CreateSubKey opens the key or creates it, so saving works on first run.
        Dim SubKey As Microsoft.Win32.RegistryKey = Registry.CurrentUser.CreateSubKey("Software\LivePlayRecorder\MainFormSet")

        SubKey.SetValue("Left_Integer", MainFormSet.Left_Integer, RegistryValueKind.DWord)
        SubKey.SetValue("Top_Integer", MainFormSet.Top_Integer, RegistryValueKind.DWord)
        SubKey.SetValue("Width_UInteger", MainFormSet.Width_UInteger, RegistryValueKind.DWord)
        SubKey.SetValue("Height_UInteger", MainFormSet.Height_UInteger, RegistryValueKind.DWord)
        ' Booleans are stored as the text of CStr, which ReadMainFormSet converts back with CType.
        SubKey.SetValue("StayOnTray_Boolean", CStr(MainFormSet.StayOnTray_Boolean), RegistryValueKind.String)

        SubKey.SetValue("Volume_UInteger", MainFormSet.Volume_UInteger, RegistryValueKind.DWord)
        SubKey.SetValue("RecFilePath_String", MainFormSet.RecFilePath_String, RegistryValueKind.String)
        SubKey.SetValue("OpenFilePath_String", MainFormSet.OpenFilePath_String, RegistryValueKind.String)
        SubKey.SetValue("ChannelFilePath_String", MainFormSet.ChannelFilePath_String, RegistryValueKind.String)

        SubKey.SetValue("PreviewCamera_Boolean", CStr(MainFormSet.PreviewCamera_Boolean), RegistryValueKind.String)

        SubKey.Close()
' The label falls after Close, so a normal run ends here too, and an error skips the remaining
' writes without notice.
Label_Err:
    End Sub

    ''' <summary>
    ''' Fills MainFormSet from the registry. A missing subkey falls through to the label and any
    ''' read error jumps there, and both cases load the defaults. A missing single value converts to
    ''' 0 or Nothing rather than a default.
    ''' </summary>
    Public Sub ReadMainFormSet()
        On Error GoTo Label_Err
        Dim SubKey As Microsoft.Win32.RegistryKey = Registry.CurrentUser.OpenSubKey("Software\LivePlayRecorder\MainFormSet", False)

        If SubKey IsNot Nothing Then
            MainFormSet.Left_Integer = CType(SubKey.GetValue("Left_Integer"), Integer)
            MainFormSet.Top_Integer = CType(SubKey.GetValue("Top_Integer"), Integer)
            MainFormSet.Width_UInteger = CType(SubKey.GetValue("Width_UInteger"), UInteger)
            MainFormSet.Height_UInteger = CType(SubKey.GetValue("Height_UInteger"), UInteger)
            MainFormSet.StayOnTray_Boolean = CType(SubKey.GetValue("StayOnTray_Boolean"), Boolean)

            MainFormSet.Volume_UInteger = CType(SubKey.GetValue("Volume_UInteger"), UInteger)
            MainFormSet.RecFilePath_String = CType(SubKey.GetValue("RecFilePath_String"), String)
            MainFormSet.OpenFilePath_String = CType(SubKey.GetValue("OpenFilePath_String"), String)
            MainFormSet.ChannelFilePath_String = CType(SubKey.GetValue("ChannelFilePath_String"), String)

            MainFormSet.PreviewCamera_Boolean = CType(SubKey.GetValue("PreviewCamera_Boolean"), Boolean)

            ' A position off the primary screen resets the window. Example: Left = -20 or Top
            ' above the screen height gives a 656 x 412 window at 366, 150.
            If MainFormSet.Left_Integer < 0 Or MainFormSet.Left_Integer > System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width Or MainFormSet.Top_Integer < 0 Or MainFormSet.Top_Integer > System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height Then
                MainFormSet.Width_UInteger = 656
                MainFormSet.Height_UInteger = 412
                MainFormSet.Left_Integer = 366
                MainFormSet.Top_Integer = 150
            End If

            SubKey.Close()
            Exit Sub
        End If
Label_Err:
        ' Resume Next stops an error inside InitMainFormSet from re-entering this handler.
        On Error Resume Next
        InitMainFormSet()
    End Sub

    ''' <summary>
    ''' Default settings: a 656 x 424 window at 366, 150, volume 40, and recordings under a
    ''' RecordedFiles folder beside the executable.
    ''' </summary>
    Public Sub InitMainFormSet()
        On Error Resume Next
        MainFormSet.Width_UInteger = 656
        MainFormSet.Height_UInteger = 424
        MainFormSet.Left_Integer = 366
        MainFormSet.Top_Integer = 150
        MainFormSet.StayOnTray_Boolean = False

        MainFormSet.Volume_UInteger = 40
        MainFormSet.RecFilePath_String = Application.StartupPath & "\RecordedFiles"
        MainFormSet.OpenFilePath_String = Application.StartupPath
        MainFormSet.ChannelFilePath_String = Application.StartupPath

        MainFormSet.PreviewCamera_Boolean = False
    End Sub

    ''' <summary>
    ''' Copies the Default_* device names into InputDevice; ReadInputDevice uses this when its
    ''' subkey is absent or unreadable.
    ''' </summary>
    Public Sub InitInputDevice()
        On Error Resume Next
        InputDevice.AudioDevice_String = DefaultAudioDevice_String
        InputDevice.AV_VideoDevice_String = Default_AV_VideoDevice_String
        InputDevice.AS_VideoDevice_String = Default_AS_VideoDevice_String
        InputDevice.CameraDevice_String = DefaultCameraDevice_String
    End Sub

    ''' <summary>
    ''' Writes the four device names as strings. An error skips the remaining writes silently,
    ''' because the label sits at the end of the method.
    ''' </summary>
    Private Sub SaveInputDevice()
        On Error GoTo Label_Err
        Dim SubKey As Microsoft.Win32.RegistryKey = Registry.CurrentUser.CreateSubKey("Software\LivePlayRecorder\InputDevice")

        SubKey.SetValue("AudioDevice_String", InputDevice.AudioDevice_String, RegistryValueKind.String)
        SubKey.SetValue("AV_VideoDevice_String", InputDevice.AV_VideoDevice_String, RegistryValueKind.String)
        SubKey.SetValue("AS_VideoDevice_String", InputDevice.AS_VideoDevice_String, RegistryValueKind.String)
        SubKey.SetValue("CameraDevice_String", InputDevice.CameraDevice_String, RegistryValueKind.String)
        SubKey.Close()
Label_Err:
    End Sub

    ''' <summary>
    ''' Reads the four device names. Values missing from an existing key become Nothing; only a
    ''' missing key or a read error brings in the defaults.
    ''' </summary>
    Public Sub ReadInputDevice()
        On Error GoTo Label_Err
        Dim SubKey As Microsoft.Win32.RegistryKey = Registry.CurrentUser.OpenSubKey("Software\LivePlayRecorder\InputDevice", False)

        If SubKey IsNot Nothing Then
            InputDevice.AudioDevice_String = CType(SubKey.GetValue("AudioDevice_String"), String)
            InputDevice.AV_VideoDevice_String = CType(SubKey.GetValue("AV_VideoDevice_String"), String)
            InputDevice.AS_VideoDevice_String = CType(SubKey.GetValue("AS_VideoDevice_String"), String)
            InputDevice.CameraDevice_String = CType(SubKey.GetValue("CameraDevice_String"), String)
            SubKey.Close()
            Exit Sub
        End If
Label_Err:
        InitInputDevice()
    End Sub

    ''' <summary>
    ''' Writes the four recording format strings to their own subkey, with the same silent error
    ''' handling as SaveInputDevice.
    ''' </summary>
    Private Sub SaveRecFormat()
        On Error GoTo Label_Err
        Dim SubKey As Microsoft.Win32.RegistryKey = Registry.CurrentUser.CreateSubKey("Software\LivePlayRecorder\Rec_Format")

        SubKey.SetValue("Rec_A_Format_String", RecFormat.Rec_A_Format_String, RegistryValueKind.String)
        SubKey.SetValue("Rec_AV_Format_String", RecFormat.Rec_AV_Format_String, RegistryValueKind.String)
        SubKey.SetValue("Rec_AS_Format_String", RecFormat.Rec_AS_Format_String, RegistryValueKind.String)
        SubKey.SetValue("Rec_AC_Format_String", RecFormat.Rec_AC_Format_String, RegistryValueKind.String)
        SubKey.Close()
Label_Err:
    End Sub

    ''' <summary>
    ''' Mirrors ReadInputDevice for the format strings, falling back to InitRecFormat when the
    ''' subkey is absent or reading fails.
    ''' </summary>
    Public Sub ReadRecFormat()
        On Error GoTo Label_Err
        Dim SubKey As Microsoft.Win32.RegistryKey = Registry.CurrentUser.OpenSubKey("Software\LivePlayRecorder\Rec_Format", False)

        If SubKey IsNot Nothing Then
            RecFormat.Rec_A_Format_String = CType(SubKey.GetValue("Rec_A_Format_String"), String)
            RecFormat.Rec_AV_Format_String = CType(SubKey.GetValue("Rec_AV_Format_String"), String)
            RecFormat.Rec_AS_Format_String = CType(SubKey.GetValue("Rec_AS_Format_String"), String)
            RecFormat.Rec_AC_Format_String = CType(SubKey.GetValue("Rec_AC_Format_String"), String)
            SubKey.Close()
            Exit Sub
        End If
Label_Err:
        InitRecFormat()
    End Sub

    ''' <summary>
    ''' Resets each format to its *_FormatDefault_String value.
    ''' </summary>
    Public Sub InitRecFormat()
        On Error Resume Next
        RecFormat.Rec_A_Format_String = Rec_A_FormatDefault_String
        RecFormat.Rec_AV_Format_String = Rec_AV_FormatDefault_String
        RecFormat.Rec_AS_Format_String = Rec_AS_FormatDefault_String
        RecFormat.Rec_AC_Format_String = Rec_AC_FormatDefault_String
    End Sub

End Class
