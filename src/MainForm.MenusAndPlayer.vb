' Handles the main window's menu commands and keeps its playback controls in step with the
' embedded media player. Menu handlers open local files, toggle options saved to OptionsSet or
' MainFormSet, and show modal dialogs only after ChangeMainFormTopMost has lifted the form's
' TopMost flag. The camera preview toggle swaps the player for PictureBoxCam and starts or stops
' AC_Encoder through Showcamera. AxWindowsMediaPlayer1_StatusChange turns each playState into
' button images, Tag values and timer switches. When playback ends or stops while the record
' button shows its stop caption, it also stops the AV recording and the mouse restriction.
Imports System.IO
Imports WMEncoderLib
Imports WMPREVIEWLib
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    '打开
    Public Sub m_M_Open_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_M_Open.Click
        Dim OpenFileDialog1 As System.Windows.Forms.OpenFileDialog = New Windows.Forms.OpenFileDialog()

        OpenFileDialog1.InitialDirectory = MainFormSet.OpenFilePath_String
        OpenFileDialog1.Title = MainForm_OpenFileDialog1Title_Str
        OpenFileDialog1.Filter = MediaFilter_String
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The chosen name has any NUL characters removed and surrounding spaces trimmed before
            ' it becomes the current media path.
            CurrentFileURL_String = Trim(Replace(OpenFileDialog1.FileName, Chr(0), ""))
            ' The existence check runs only for non-URL paths; Dir returns an empty string when no
            ' file matches, and then the user is told and nothing is played.
            If Not IsURL(CurrentFileURL_String) Then
                If Dir(Trim(CurrentFileURL_String)) = "" Then
                    MessageBox.Show(MainForm_Msg_m_M_Open_Click_Str & "  " & Trim(CurrentFileURL_String), [MyApp].Msg_BoxTitle_String)
                    Exit Sub
                End If
            End If

            ' Stores the folder of the chosen file so the next open starts there. This is skipped
            ' when the file check above fails.
            MainFormSet.OpenFilePath_String = My.Computer.FileSystem.GetFileInfo(OpenFileDialog1.FileName).DirectoryName
            CurrentFileURL_String = Trim(CurrentFileURL_String)
            ' Playback is handed to ToPlay with the trimmed path, which is also kept in
            ' CurrentFileURL_String for later checks in StatusChange.
            ToPlay(CurrentFileURL_String)
        End If
    End Sub
    '打开URL
    Private Sub m_M_OpenURL_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_M_OpenURL.Click
        ' TopMost is dropped first so the modal URL dialog cannot end up hidden behind an
        ' always-on-top main window.
        ChangeMainFormTopMost()
        OpenURLForm.ShowDialog()
    End Sub
    '录制音频格式
    Private Sub m_M_Rec_A_FormatForm_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_M_Rec_A_Format.Click
        ChangeMainFormTopMost()
        ' The same format dialog serves every recording mode, so the mode string must be set
        ' before ShowDialog. This handler passes "Rec_Voice"; the TV, camera and screen handlers
        ' pass "Rec_TV", "Rec_Cam" and "Rec_Screen".
        Rec_FormatForm_Str = "Rec_Voice"
        Rec_FormatForm.ShowDialog()
    End Sub
    '打开应用程序网站
    Private Sub m_M_AppSite_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_M_AppSite.Click
        ' Process.Start with a URL lets the shell open it in the default browser.
        System.Diagnostics.Process.Start(MyApp_AppSiteUrl_Str)
    End Sub
    '使用帮助
    Private Sub m_M_HowToWork_Click(ByVal sender As Object, ByVal e As EventArgs) Handles m_M_HowToWork.Click
        ChangeMainFormTopMost()
        HowToWork.ShowDialog()
    End Sub
    '打开应用程序论坛网页
    Private Sub m_M_Forum_Click(ByVal sender As Object, ByVal e As EventArgs) Handles m_M_Forum.Click
        ' The forum page is a fixed path appended to the application's base URL.
        System.Diagnostics.Process.Start(MyApp.AppURL_String & "/redirector/messageboard.html")
    End Sub
    '显示右键菜单
    Private Sub FileListBoxRecFileList_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles FileListBoxRecFileList.MouseDown
        ' Only a right click rebuilds the context menu, so item captions and enabled states are
        ' refreshed just before the menu can appear.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            m_RecFileList_OpenFolder.Text = MainForm_m_RecFileList_OpenFolder_Text_Str
            m_RecFileList_OpenFolder.ToolTipText = MainForm_m_RecFileList_OpenFolder_Tip_Str

            ' An empty FileName means no file is selected, so every file-specific item is disabled
            ' and shows its plain caption.
            If FileListBoxRecFileList.FileName.Length > 0 Then
                m_RecFileList_Rename.Enabled = True
                m_RecFileList_Delete.Enabled = True
                m_RecFileList_AverageSplit.Enabled = True
                m_RecFileList_GetPartOf.Enabled = True
                m_RecFileList_Rename.Text = MainForm_m_RecFileList_Rename_Text_Str & " " & FileListBoxRecFileList.FileName
                m_RecFileList_Rename.ToolTipText = MainForm_m_RecFileList_Rename_Tip_Str
                m_RecFileList_Delete.Text = MainForm_m_RecFileList_Delete_Text_Str & " " & FileListBoxRecFileList.FileName
                m_RecFileList_Delete.ToolTipText = MainForm_m_RecFileList_Delete_Tip_Str
                ' The extension is taken as the last four characters of the name, so only
                ' three-letter extensions with a dot are recognised. For example, "talk.wma" gives
                ' ".wma", which upper-cases to ".WMA" and matches.
                Dim Ext As String = FileListBoxRecFileList.FileName
                Ext = Ext.Substring(Ext.Length - 4)
                ' Split and extract stay enabled only for WMA, WMV and ASF files. Any other
                ' extension, such as ".mp3", resets their captions and disables them.
                If Ext.ToUpper = ".WMA" Or Ext.ToUpper = ".WMV" Or Ext.ToUpper = ".ASF" Then
                    m_RecFileList_AverageSplit.Text = MainForm_m_RecFileList_AverageSplit_Text_Str & " " & FileListBoxRecFileList.FileName
                    m_RecFileList_AverageSplit.ToolTipText = MainForm_m_RecFileList_AverageSplit_Tip_Str
                    m_RecFileList_GetPartOf.Text = MainForm_m_RecFileList_GetPartOf_Text_Str & " " & FileListBoxRecFileList.FileName
                    m_RecFileList_GetPartOf.ToolTipText = MainForm_m_RecFileList_GetPartOf_Tip_Str
                Else
                    m_RecFileList_AverageSplit.Text = MainForm_m_RecFileList_AverageSplit_Text_Str
                    m_RecFileList_AverageSplit.Enabled = False
                    m_RecFileList_GetPartOf.Text = MainForm_m_RecFileList_GetPartOf_Text_Str
                    m_RecFileList_GetPartOf.Enabled = False
                End If
            Else
                m_RecFileList_Rename.Text = MainForm_m_RecFileList_Rename_Text_Str
                m_RecFileList_Delete.Text = MainForm_m_RecFileList_Delete_Text_Str
                m_RecFileList_AverageSplit.Text = MainForm_m_RecFileList_AverageSplit_Text_Str
                m_RecFileList_GetPartOf.Text = MainForm_m_RecFileList_GetPartOf_Text_Str
                m_RecFileList_Rename.Enabled = False
                m_RecFileList_Delete.Enabled = False
                m_RecFileList_AverageSplit.Enabled = False
                m_RecFileList_GetPartOf.Enabled = False
            End If

            ' The output-folder item does not depend on the selection, so its caption is set on
            ' every right click.
            m_RecFileList_SelectOutFolder.Text = MainForm_m_RecFileList_SelectOutFolder_Text_Str
            m_RecFileList_SelectOutFolder.ToolTipText = MainForm_m_RecFileList_SelectOutFolder_Tip_Str
        End If
    End Sub
    '录制AV格式
    Private Sub m_M_Rec_AV_Format_Click(ByVal sender As Object, ByVal e As EventArgs) Handles m_M_Rec_AV_Format.Click
        ChangeMainFormTopMost()
        Rec_FormatForm_Str = "Rec_TV"
        Rec_FormatForm.ShowDialog()
    End Sub
    '连接中断后自动重新连接=====================================================
    Private Sub m_M_AutoReconnect_Click(ByVal sender As Object, ByVal e As EventArgs) Handles m_M_AutoReconnect.Click
        ' The check mark is flipped by hand, and the reconnect timer is then enabled exactly when
        ' the option is on, keeping the saved setting and the timer in step.
        If m_M_AutoReconnect.Checked Then
            m_M_AutoReconnect.Checked = False
        Else
            m_M_AutoReconnect.Checked = True
        End If
        OptionsSet.AutoReconnect_Boolean = m_M_AutoReconnect.Checked
        TimerReconnect.Enabled = m_M_AutoReconnect.Checked
    End Sub
    '自动播放最后的频道=========================================================
    Private Sub m_M_AutoPlayLastChannel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles m_M_AutoPlayLastChannel.Click
        ' Only the check mark and the saved option change here; nothing is started or played at
        ' this point.
        If m_M_AutoPlayLastChannel.Checked Then
            m_M_AutoPlayLastChannel.Checked = False
            OptionsSet.AutoPlayLastChannel_Boolean = False
        Else
            m_M_AutoPlayLastChannel.Checked = True
            OptionsSet.AutoPlayLastChannel_Boolean = True
        End If
    End Sub
    '录制AC格式
    Private Sub m_M_Rec_AC_Format_Click(ByVal sender As Object, ByVal e As EventArgs) Handles m_M_Rec_AC_Format.Click
        ChangeMainFormTopMost()
        Rec_FormatForm_Str = "Rec_Cam"
        Rec_FormatForm.ShowDialog()
    End Sub
    '录制屏幕
    Private Sub m_M_Rec_AS_Format_Click(ByVal sender As Object, ByVal e As EventArgs) Handles m_M_Rec_AS_Format.Click
        ChangeMainFormTopMost()
        Rec_FormatForm_Str = "Rec_Screen"
        Rec_FormatForm.ShowDialog()
    End Sub
    '总在最前面
    Private Sub m_M_TopMost_Click(ByVal sender As Object, ByVal e As EventArgs) Handles m_M_TopMost.Click
        If m_M_TopMost.Checked Then
            m_M_TopMost.Checked = False
            OptionsSet.TopMost_Boolean = False
        Else
            m_M_TopMost.Checked = True
            OptionsSet.TopMost_Boolean = True
        End If
        Me.TopMost = m_M_TopMost.Checked
    End Sub
    'Camera Preview==============================================================================
    Private Sub m_M_PreviewCamera_Click(ByVal sender As Object, ByVal e As EventArgs) Handles m_M_PreviewCamera.Click
        ' Turning preview off restores the player and its labels, stops the camera encoder and
        ' switches the button captions back to TV mode.
        If m_M_PreviewCamera.Checked Then
            m_M_PreviewCamera.Checked = False
            MainFormSet.PreviewCamera_Boolean = False
            AxWindowsMediaPlayer1.Visible = True
            LabelMediaInfo.Visible = True
            LabelPlayingTime.Visible = True
            PictureBoxCam.Visible = False
            AC_Encoder.Stop()
            ButtonTextAndTip("TV", 0)
        Else
            ' Turning preview on hides the player and clears its labels, then closes any open
            ' media so the player releases it. Button captions change to camera mode before
            ' Showcamera starts the device.
            m_M_PreviewCamera.Checked = True
            MainFormSet.PreviewCamera_Boolean = True
            AxWindowsMediaPlayer1.Visible = False
            LabelMediaInfo.Text = ""
            LabelPlayingTime.Text = ""
            LabelMediaInfo.Visible = False
            LabelPlayingTime.Visible = False
            PictureBoxCam.Visible = True
            AxWindowsMediaPlayer1.close()
            ButtonTextAndTip("Cam", 0)
            Showcamera()
        End If
    End Sub
    '显示上镜头并预阅
    Private Sub Showcamera()
        ' Any failure in the setup below jumps to ShowErr, which reports the error and reverts the
        ' preview state set by the caller.
        On Error GoTo ShowErr
        PictureBoxCam.Height = AC_SrcVid.Height
        PictureBoxCam.Width = AC_SrcVid.Width
        ' The camera box takes the source video size and is centred inside the player's area. The
        ' menu bar height is added because the player sits below it. For example, with a player
        ' 400 high, a source 240 high and a menu 24 high: (400 - 240) / 2 + 24 = 104.
        PictureBoxCam.Top = CInt((AxWindowsMediaPlayer1.Height - PictureBoxCam.Height) / 2) + m_M.Height
        ' The same centring is applied horizontally without a menu offset. For example, a width of
        ' 640 and a source of 320 give a Left of 160.
        PictureBoxCam.Left = (AxWindowsMediaPlayer1.Width - PictureBoxCam.Width) / 2
        ' The encoder is initialised for the selected camera index before it is started. The
        ' preview is attached to the picture box handle only after the encoder is running.
        ini_AC_Encoder_Boolean(AC_Index_Integer)
        AC_Encoder.Start()
        PreView.SetViewProperties(PreviewStream_Integer, PictureBoxCam.Handle.ToInt32())
        PreView.StartView(PreviewStream_Integer)
        Exit Sub
' Three error numbers get their own message; any other error shows its number and description.
ShowErr:
        Select Case Err.Number
            Case -1072882806
                ' The message uses the camera device string from its tenth character onward.
                MessageBox.Show(InputDevice.CameraDevice_String.Substring(9) & " " & MainForm_Msg_Showcamera_01_Str, [MyApp].Msg_BoxTitle_String)
            Case -1072889742
                MessageBox.Show(MainForm_Msg_Showcamera_02_Str, [MyApp].Msg_BoxTitle_String)
            Case -1072882844
                MessageBox.Show(MainForm_Msg_Showcamera_03_Str, [MyApp].Msg_BoxTitle_String)
            Case Else
                MessageBox.Show(Err.Number & "   " & Err.Description, [MyApp].Msg_BoxTitle_String)
        End Select
        ' Whatever the error, the menu check, the saved setting and the visible control are put
        ' back to player mode, and the encoder setup is called again.
        m_M_PreviewCamera.Checked = False
        MainFormSet.PreviewCamera_Boolean = False
        AxWindowsMediaPlayer1.Visible = True
        PictureBoxCam.Visible = False
        ini_AC_Encoder_Boolean(9999)
    End Sub
    '限制鼠标活动区域在屏幕内-------------------------------------------------------------------------
    Private Sub TimerRestricMouse_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerRestricMouse.Tick
        Dim mPoint As Point
        mPoint = System.Windows.Forms.Cursor.Position
        If mPoint.X >= Restrict_Left_Integer And System.Windows.Forms.Cursor.Position.X <= Restrict_Left_Plus_Width_Integer And System.Windows.Forms.Cursor.Position.Y >= Restrict_Top_Integer And System.Windows.Forms.Cursor.Position.Y <= Restrict_Top_Plus_Height_Integer Then
            SetCursorPos(Restrict_Left_Plus_Width_Integer + 2, Restrict_Top_Plus_Height_Integer + 2)
        End If
    End Sub
    ''' <summary>
    ''' Only the check mark and the saved option change here; TimerRestricMouse and the helper
    ''' process are not touched.
    ''' </summary>
    Private Sub m_M_RestrictMouseAreaOnScreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_M_RestrictMouseAreaOnScreen.Click
        If m_M_RestrictMouseAreaOnScreen.Checked Then
            m_M_RestrictMouseAreaOnScreen.Checked = False
            OptionsSet.RestrictMouseAreaOnScreen_Boolean = False
        Else
            m_M_RestrictMouseAreaOnScreen.Checked = True
            OptionsSet.RestrictMouseAreaOnScreen_Boolean = True
        End If
    End Sub
    ''' <summary>
    ''' Errors are ignored, so killing a process that has already exited, or was never started, does
    ''' not stop the caller.
    ''' </summary>
    Private Sub KillMouserestric()
        On Error Resume Next
        MouseRestric_Process.Kill()
    End Sub
    ''' <summary>
    ''' A failed start is also ignored silently, so callers cannot tell whether the restriction
    ''' process is running.
    ''' </summary>
    Private Sub StartMouseRestric()
        On Error Resume Next
        MouseRestric_Process.Start()
    End Sub
    Private Sub AxWindowsMediaPlayer1_StatusChange(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AxWindowsMediaPlayer1.StatusChange

        ' The record button showing its stop caption means a recording is running. If the player
        ' then reaches ended, stopped, ready or undefined, the recording is stopped along with its
        ' file-size timer and the mouse restriction.
        If (AxWindowsMediaPlayer1.playState = WMPLib.WMPPlayState.wmppsMediaEnded Or AxWindowsMediaPlayer1.playState = WMPLib.WMPPlayState.wmppsStopped Or AxWindowsMediaPlayer1.playState = WMPLib.WMPPlayState.wmppsReady Or AxWindowsMediaPlayer1.playState = WMPLib.WMPPlayState.wmppsUndefined) AndAlso ButtonRecTVCam.Text = MainForm_ButtonRecTVCamStop_Text_Str Then
            TimerRecFileSize.Enabled = False
            AV_Encoder.Stop()
            ULockControl((2))
            TimerRestricMouse.Enabled = False
            KillMouserestric()
        End If

        ' The image suffix 1, 2 or 3 for each button is mirrored in its Tag, which the rest of the
        ' form can read instead of comparing images. A positive duration marks seekable media, so
        ' Play offers Pause and both scan labels use variant 2.
        If AxWindowsMediaPlayer1.playState = WMPLib.WMPPlayState.wmppsPlaying AndAlso AxWindowsMediaPlayer1.currentMedia.duration > 0 Then
            ButtonPlay.Image = My.Resources.Play2
            ButtonPlay.ToolTipText = MainForm_ButtonPlay_Pause_Tip_Str
            ButtonPlay.Tag = 2
            ButtonStop.Image = My.Resources.Stop2
            ButtonStop.Tag = 2
            LabelFastReverse.Image = My.Resources.FastReverse2
            LabelFastReverse.Tag = 2
            LabelFastForward.Image = My.Resources.FastForward2
            LabelFastForward.Tag = 2
            TimerPlaying.Enabled = True
            TimerMediaInfo.Enabled = True
        End If

        ' A duration of 0 while playing, as with a live stream, leaves Play and both scan labels
        ' at variant 1 and snaps the progress bar back to its start.
        If AxWindowsMediaPlayer1.playState = WMPLib.WMPPlayState.wmppsPlaying AndAlso AxWindowsMediaPlayer1.currentMedia.duration = 0 Then
            ButtonPlay.Image = My.Resources.Play1
            ButtonPlay.Tag = 1
            ButtonPlay.ToolTipText = MainForm_ButtonPlay_Play_Tip_Str
            ButtonStop.Image = My.Resources.Stop2
            ButtonStop.Tag = 2
            LabelFastReverse.Image = My.Resources.FastReverse1
            LabelFastReverse.Tag = 1
            LabelFastForward.Image = My.Resources.FastForward1
            LabelFastForward.Tag = 1
            TimerPlaying.Enabled = True
            TimerMediaInfo.Enabled = True
            LabelProgressTop.Left = LabelProgressBack.Left
        End If

        ' During a reverse scan, image variant 3 highlights the active direction while its Tag
        ' stays 2. The media-info timer is paused until normal play resumes.
        If AxWindowsMediaPlayer1.playState = WMPLib.WMPPlayState.wmppsScanReverse Then
            ButtonPlay.Image = My.Resources.Play2
            ButtonPlay.Tag = 2
            ButtonPlay.ToolTipText = MainForm_ButtonPlay_Pause_Tip_Str
            ButtonStop.Image = My.Resources.Stop2
            ButtonStop.Tag = 2
            LabelFastReverse.Image = My.Resources.FastReverse3
            LabelFastReverse.Tag = 2
            LabelFastForward.Image = My.Resources.FastForward2
            LabelFastForward.Tag = 2
            TimerPlaying.Enabled = True
            TimerMediaInfo.Enabled = False
        End If

        ' A forward scan mirrors the reverse case, with FastForward3 showing as the active
        ' direction.
        If AxWindowsMediaPlayer1.playState = WMPLib.WMPPlayState.wmppsScanForward Then
            ButtonPlay.Image = My.Resources.Play2
            ButtonPlay.Tag = 2
            ButtonPlay.ToolTipText = MainForm_ButtonPlay_Pause_Tip_Str
            ButtonStop.Image = My.Resources.Stop2
            ButtonStop.Tag = 2
            LabelFastReverse.Image = My.Resources.FastReverse2
            LabelFastReverse.Tag = 2
            LabelFastForward.Image = My.Resources.FastForward3
            LabelFastForward.Tag = 2
            TimerPlaying.Enabled = True
            TimerMediaInfo.Enabled = False
        End If

        ' Transitioning, reconnecting and waiting share one layout: controls at variant 1, both
        ' timers off, time text cleared and the progress bar reset.
        If AxWindowsMediaPlayer1.playState = WMPLib.WMPPlayState.wmppsTransitioning Then
            ButtonPlay.Image = My.Resources.Play1
            ButtonPlay.Tag = 1
            ButtonPlay.ToolTipText = MainForm_ButtonPlay_Play_Tip_Str
            ButtonStop.Image = My.Resources.Stop2
            ButtonStop.Tag = 2
            LabelFastReverse.Image = My.Resources.FastReverse1
            LabelFastReverse.Tag = 1
            LabelFastForward.Image = My.Resources.FastForward1
            LabelFastForward.Tag = 1
            TimerPlaying.Enabled = False
            LabelPlayingTime.Text = ""
            TimerMediaInfo.Enabled = False
            LabelProgressTop.Left = LabelProgressBack.Left
        End If

        If AxWindowsMediaPlayer1.playState = WMPLib.WMPPlayState.wmppsReconnecting Then
            ButtonPlay.Image = My.Resources.Play1
            ButtonPlay.Tag = 1
            ButtonPlay.ToolTipText = MainForm_ButtonPlay_Play_Tip_Str
            ButtonStop.Image = My.Resources.Stop2
            ButtonStop.Tag = 2
            LabelFastReverse.Image = My.Resources.FastReverse1
            LabelFastReverse.Tag = 1
            LabelFastForward.Image = My.Resources.FastForward1
            LabelFastForward.Tag = 1
            TimerPlaying.Enabled = False
            LabelPlayingTime.Text = ""
            TimerMediaInfo.Enabled = False
            LabelProgressTop.Left = LabelProgressBack.Left
        End If

        If AxWindowsMediaPlayer1.playState = WMPLib.WMPPlayState.wmppsWaiting Then
            ButtonPlay.Image = My.Resources.Play1
            ButtonPlay.Tag = 1
            ButtonPlay.ToolTipText = MainForm_ButtonPlay_Play_Tip_Str
            ButtonStop.Image = My.Resources.Stop2
            ButtonStop.Tag = 2
            LabelFastReverse.Image = My.Resources.FastReverse1
            LabelFastReverse.Tag = 1
            LabelFastForward.Image = My.Resources.FastForward1
            LabelFastForward.Tag = 1
            TimerPlaying.Enabled = False
            LabelPlayingTime.Text = ""
            TimerMediaInfo.Enabled = False
            LabelProgressTop.Left = LabelProgressBack.Left
        End If

        ' Buffering differs from the states above only by showing Play variant 3.
        If AxWindowsMediaPlayer1.playState = WMPLib.WMPPlayState.wmppsBuffering Then
            ButtonPlay.Image = My.Resources.Play3
            ButtonPlay.Tag = 3
            ButtonPlay.ToolTipText = MainForm_ButtonPlay_Play_Tip_Str
            ButtonStop.Image = My.Resources.Stop2
            ButtonStop.Tag = 2
            LabelFastReverse.Image = My.Resources.FastReverse1
            LabelFastReverse.Tag = 1
            LabelFastForward.Image = My.Resources.FastForward1
            LabelFastForward.Tag = 1
            TimerPlaying.Enabled = False
            LabelPlayingTime.Text = ""
            TimerMediaInfo.Enabled = False
            LabelProgressTop.Left = LabelProgressBack.Left
        End If

        ' Stopped and media-ended both set Stop to variant 1 and leave fast-forward at variant 2.
        ' They also clear the time text and reset the progress bar.
        If AxWindowsMediaPlayer1.playState = WMPLib.WMPPlayState.wmppsStopped Then
            ButtonPlay.Image = My.Resources.Play3
            ButtonPlay.Tag = 3
            ButtonPlay.ToolTipText = MainForm_ButtonPlay_Play_Tip_Str
            ButtonStop.Image = My.Resources.Stop1
            ButtonStop.Tag = 1
            LabelFastReverse.Image = My.Resources.FastReverse1
            LabelFastReverse.Tag = 1
            LabelFastForward.Image = My.Resources.FastForward2
            LabelFastForward.Tag = 2
            TimerPlaying.Enabled = False
            LabelPlayingTime.Text = ""
            TimerMediaInfo.Enabled = False
            LabelProgressTop.Left = LabelProgressBack.Left
        End If

        If AxWindowsMediaPlayer1.playState = WMPLib.WMPPlayState.wmppsMediaEnded Then
            ButtonPlay.Image = My.Resources.Play3
            ButtonPlay.Tag = 3
            ButtonPlay.ToolTipText = MainForm_ButtonPlay_Play_Tip_Str
            ButtonStop.Image = My.Resources.Stop1
            ButtonStop.Tag = 1
            LabelFastReverse.Image = My.Resources.FastReverse1
            LabelFastReverse.Tag = 1
            LabelFastForward.Image = My.Resources.FastForward2
            LabelFastForward.Tag = 2
            TimerPlaying.Enabled = False
            LabelPlayingTime.Text = ""
            TimerMediaInfo.Enabled = False
            LabelProgressTop.Left = LabelProgressBack.Left
        End If

        ' Paused switches the tooltip to resume and stops both timers. It keeps the time text and
        ' progress position so the pause point stays visible.
        If AxWindowsMediaPlayer1.playState = WMPLib.WMPPlayState.wmppsPaused Then
            ButtonPlay.Image = My.Resources.Play3
            ButtonPlay.Tag = 3
            ButtonPlay.ToolTipText = MainForm_ButtonPlay_Resume_Tip_Str
            ButtonStop.Image = My.Resources.Stop2
            ButtonStop.Tag = 2
            LabelFastReverse.Image = My.Resources.FastReverse2
            LabelFastReverse.Tag = 2
            LabelFastForward.Image = My.Resources.FastForward2
            LabelFastForward.Tag = 2
            TimerPlaying.Enabled = False
            TimerMediaInfo.Enabled = False
        End If

        If AxWindowsMediaPlayer1.playState = WMPLib.WMPPlayState.wmppsReady Then
            ButtonPlay.Image = My.Resources.Play3
            ButtonPlay.Tag = 3
            ButtonPlay.ToolTipText = MainForm_ButtonPlay_Play_Tip_Str
            ButtonStop.Image = My.Resources.Stop1
            ButtonStop.Tag = 1
            LabelFastReverse.Image = My.Resources.FastReverse1
            LabelFastReverse.Tag = 1
            LabelFastForward.Image = My.Resources.FastForward1
            LabelFastForward.Tag = 1
            TimerPlaying.Enabled = False
            LabelPlayingTime.Text = ""
            TimerMediaInfo.Enabled = False
            LabelProgressTop.Left = LabelProgressBack.Left
        End If

        ' Undefined sets every control to variant 1, the fullest reset of all the states.
        If AxWindowsMediaPlayer1.playState = WMPLib.WMPPlayState.wmppsUndefined Then
            ButtonPlay.Image = My.Resources.Play1
            ButtonPlay.Tag = 1
            ButtonPlay.ToolTipText = MainForm_ButtonPlay_Play_Tip_Str
            ButtonStop.Image = My.Resources.Stop1
            ButtonStop.Tag = 1
            LabelFastReverse.Image = My.Resources.FastReverse1
            LabelFastReverse.Tag = 1
            LabelFastForward.Image = My.Resources.FastForward1
            LabelFastForward.Tag = 1
            TimerPlaying.Enabled = False
            LabelPlayingTime.Text = ""
            TimerMediaInfo.Enabled = False
            LabelProgressTop.Left = LabelProgressBack.Left
        End If

        ' When the current path is not an existing local file, such as a URL, both scan labels are
        ' forced back to variant 1. This overrides whatever the state blocks above set.
        If Not (IO.File.Exists(CurrentFileURL_String)) Then
            LabelFastReverse.Image = My.Resources.FastReverse1
            LabelFastReverse.Tag = 1
            LabelFastForward.Image = My.Resources.FastForward1
            LabelFastForward.Tag = 1
        End If
        LabelMediaInfo.Text = Space(4) & AxWindowsMediaPlayer1.status
        ' The player rate is mapped so that normal speed reads 0: rate 1.0 gives 10 - 10 = 0, 1.5
        ' gives 5, and 0.5 gives -5.
        NumericUpDownPlaySpeed.Value = CInt(AxWindowsMediaPlayer1.settings.rate * 10) - 10
        ' The close comes last, after the status text and the rate have been read from the player.
        If AxWindowsMediaPlayer1.playState = WMPLib.WMPPlayState.wmppsStopped Then
            AxWindowsMediaPlayer1.close()
        End If
    End Sub

    ''' <summary>
    ''' The current TopMost value is saved in MainFormTopMostStatus_Boolean, and the flag is cleared
    ''' only if it was set, so dialog handlers call this before ShowDialog.
    ''' </summary>
    Public Sub ChangeMainFormTopMost()
        MainFormTopMostStatus_Boolean = Me.TopMost
        If MainFormTopMostStatus_Boolean Then Me.TopMost = False
    End Sub
    'CameraDevice===========================================================
    Private Sub m_M_CameraDevices_Click(ByVal sender As Object, ByVal e As EventArgs) Handles m_M_CameraDevices.Click
        ChangeMainFormTopMost()
        CameraDeviceForm.ShowDialog()
    End Sub
End Class
