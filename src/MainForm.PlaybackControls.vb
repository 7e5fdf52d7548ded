' Lays out and drives the media player part of the main form, and locks or unlocks the recording
' controls. MonitorWindowPosition mirrors the panels, player and record buttons depending on which
' half of the primary screen holds the form's centre. Custom picture-box and label sliders set the
' player's volume and seek position, and their mouse handlers share the drag flags and grab
' points. Timer ticks write the player's rate, position and media info back to the labels.
' LockControl and ULockControl are meant as a pair with the same index from 1 to 4: the first
' disables the other record buttons and starts a record-time stopwatch and timers, and the second
' reverses both.
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Two mirrored layouts are chosen by the form's centre. With a screen 1920 wide, Left 100 and
    ''' Width 800 give a centre of 500, which is below 960, so the channel and file panels go left
    ''' of the player; otherwise the player sits at x 0 and the panels follow it. On Error Resume
    ''' Next lets later placements run even if one fails.
    ''' </summary>
    Private Sub MonitorWindowPosition()
        On Error Resume Next
        ' CInt rounds half to even, so a width of 801 adds 400, not 401.
        Dim FormCenter_Double As Double = Me.Left + CInt(Me.Width / 2)
        Dim ScreenBounds_Rectangle As Rectangle = System.Windows.Forms.Screen.PrimaryScreen.Bounds
        If FormCenter_Double < ScreenBounds_Rectangle.Width / 2 Then
            PanelChannel.Left = 0
            PanelRecFile.Left = PanelChannel.Width
            AxWindowsMediaPlayer1.Left = PanelChannel.Width + PanelRecFile.Width
            PanelButton.Left = PanelChannel.Width + PanelRecFile.Width
            PanelAds.Left = 0

            ' A hidden camera picture only takes the player's width; a visible one keeps its width
            ' and is centred over the player's span, which starts at PanelButton.Left in this
            ' branch.
            If PictureBoxCam.Visible = False Then
                PictureBoxCam.Width = AxWindowsMediaPlayer1.Width
            Else
                PictureBoxCam.Left = PanelButton.Left + CInt((AxWindowsMediaPlayer1.Width - PictureBoxCam.Width) / 2)
            End If


            ' On this side the voice button sits at the panel's left edge and the screen button at
            ' its right; the other branch swaps them, and the TV/cam button stays centred in both.
            ButtonRecScreen.Left = PanelButton.Width - ButtonRecScreen.Width
            ButtonRecTVCam.Left = CInt((PanelButton.Width - ButtonRecTVCam.Width) / 2)
            ButtonRecVoice.Left = 0
        Else
            AxWindowsMediaPlayer1.Left = 0
            PanelButton.Left = 0
            PanelAds.Left = PanelButton.Right
            PanelRecFile.Left = AxWindowsMediaPlayer1.Width
            PanelChannel.Left = AxWindowsMediaPlayer1.Width + PanelRecFile.Width


            If PictureBoxCam.Visible = False Then
                PictureBoxCam.Width = AxWindowsMediaPlayer1.Width
            Else
                PictureBoxCam.Left = CInt((AxWindowsMediaPlayer1.Width - PictureBoxCam.Width) / 2)
            End If

            ButtonRecScreen.Left = 0
            ButtonRecTVCam.Left = CInt((PanelButton.Width - ButtonRecTVCam.Width) / 2)
            ButtonRecVoice.Left = PanelButton.Width - ButtonRecVoice.Width
        End If
        ' This runs after either branch has placed PanelButton, so the time label is right-aligned
        ' to the panel's right edge and the info label fills the gap from the panel's left edge up
        ' to it.
        LabelPlayingTime.Left = PanelButton.Left + PanelButton.Width - LabelPlayingTime.Width

        LabelMediaInfo.Left = PanelButton.Left
        LabelMediaInfo.Width = LabelPlayingTime.Left - PanelButton.Left
    End Sub
    ''' <summary>
    ''' Draws a 9-pixel black underline beneath the access-key character while
    ''' istoDrawaccessKeyUnderline_Boolean is set, using the start-caption coordinates when the text
    ''' equals the start caption and the stop coordinates for any other text; the pen is disposed on
    ''' each paint.
    ''' </summary>
    Private Sub ButtonRecScreen_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ButtonRecScreen.Paint
        If istoDrawaccessKeyUnderline_Boolean Then
            Dim UnderlinePen As New Pen(Color.Black, 1)
            If ButtonRecScreen.Text = MainForm_ButtonRecScreenStart_Text_Str Then
                e.Graphics.DrawLine(UnderlinePen, MainForm_ButtonRecScreenStart_PaintX, MainForm_ButtonRecScreenStart_PaintY, MainForm_ButtonRecScreenStart_PaintX + 9, MainForm_ButtonRecScreenStart_PaintY)
            Else
                e.Graphics.DrawLine(UnderlinePen, MainForm_ButtonRecScreenStop_PaintX, MainForm_ButtonRecScreenStop_PaintY, MainForm_ButtonRecScreenStop_PaintX + 9, MainForm_ButtonRecScreenStop_PaintY)
            End If
            UnderlinePen.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Same underline drawing for the TV/cam button, with its own start and stop coordinate pairs
    ''' chosen by comparing its text to the start caption.
    ''' </summary>
    Private Sub ButtonRecVideo_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ButtonRecTVCam.Paint
        If istoDrawaccessKeyUnderline_Boolean Then
            Dim UnderlinePen As New Pen(Color.Black, 1)
            If ButtonRecTVCam.Text = MainForm_ButtonRecTVCamStart_Text_Str Then
                e.Graphics.DrawLine(UnderlinePen, MainForm_ButtonRecTVCamStart_PaintX, MainForm_ButtonRecTVCamStart_PaintY, MainForm_ButtonRecTVCamStart_PaintX + 9, MainForm_ButtonRecTVCamStart_PaintY)
            Else
                e.Graphics.DrawLine(UnderlinePen, MainForm_ButtonRecTVCamStop_PaintX, MainForm_ButtonRecTVCamStop_PaintY, MainForm_ButtonRecTVCamStop_PaintX + 9, MainForm_ButtonRecTVCamStop_PaintY)
            End If
            UnderlinePen.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Same underline drawing for the voice button, which compares against the voice start caption
    ''' but draws at the ButtonRecAudio coordinate pairs.
    ''' </summary>
    Private Sub ButtonRecVoice_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ButtonRecVoice.Paint
        If istoDrawaccessKeyUnderline_Boolean Then
            Dim UnderlinePen As New Pen(Color.Black, 1)
            If ButtonRecVoice.Text = MainForm_ButtonRecVoiceStart_Text_Str Then
                e.Graphics.DrawLine(UnderlinePen, MainForm_ButtonRecAudioStart_PaintX, MainForm_ButtonRecAudioStart_PaintY, MainForm_ButtonRecAudioStart_PaintX + 9, MainForm_ButtonRecAudioStart_PaintY)
            Else
                e.Graphics.DrawLine(UnderlinePen, MainForm_ButtonRecAudioStop_PaintX, MainForm_ButtonRecAudioStop_PaintY, MainForm_ButtonRecAudioStop_PaintX + 9, MainForm_ButtonRecAudioStop_PaintY)
            End If
            UnderlinePen.Dispose()
        End If
    End Sub

    Private Sub ToolStrip1_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked

    End Sub

    ''' <summary>
    ''' Releasing the thumb ends the drag and applies the volume as (X - 90) * 2. MouseMove holds X
    ''' within 90 to 140, giving 0 to 100; for example, X 115 gives 50.
    ''' </summary>
    Private Sub PictureBoxVolumeTop_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBoxVolumeTop.MouseUp
        VolumeMouseDown_Boolean = False
        AxWindowsMediaPlayer1.settings.volume = (PictureBoxVolumeTop.Location.X - 90) * 2
    End Sub

    Private Sub PictureBoxVolumeTop_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBoxVolumeTop.MouseDown
        VolumeMouseDown_Boolean = True
        ' The grab point is in the thumb's own coordinates, so MouseMove can compare it with later
        ' pointer positions.
        VolumeMousePos_Point = e.Location
    End Sub

    Private Sub PictureBoxVolumeTop_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBoxVolumeTop.MouseMove
        If VolumeMouseDown_Boolean = True Then
            ' x is how far the pointer has moved left of the grab point; subtracting it keeps the
            ' grabbed spot under the pointer. y is never assigned, so it stays 0 and the thumb's Y
            ' is unchanged.
            Dim x As Integer = VolumeMousePos_Point.X - e.X
            Dim y As Integer
            ' The thumb moves only while strictly between 89 and 141, and the two checks below
            ' clamp any overshoot. For example, at 138 a 5-pixel move right gives 143, which is
            ' set back to 140.
            If PictureBoxVolumeTop.Location.X > 89 And PictureBoxVolumeTop.Location.X < 141 Then
                PictureBoxVolumeTop.Location = New Point(PictureBoxVolumeTop.Location.X - x, PictureBoxVolumeTop.Location.Y - y)
            End If
            If PictureBoxVolumeTop.Location.X <= 89 Then
                PictureBoxVolumeTop.Location = New Point(90, PictureBoxVolumeTop.Location.Y - y)
            End If
            If PictureBoxVolumeTop.Location.X >= 141 Then
                PictureBoxVolumeTop.Location = New Point(140, PictureBoxVolumeTop.Location.Y - y)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Acts only when Tag is 2: it closes the player, turns off auto-reconnect so the stop is not
    ''' undone, and sets Tag to 1 so a second click does nothing.
    ''' </summary>
    Private Sub ButtonStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonStop.Click
        If ButtonStop.Tag = 2 Then
            AxWindowsMediaPlayer1.close()
            OptionsSet.AutoReconnect_Boolean = False
            ButtonStop.Tag = 1
        End If
    End Sub

    ''' <summary>
    ''' The tooltip text holds the mute state. The mute tip means sound is on, so a click sets
    ''' volume 0 and shows the sound tip; otherwise the volume is rebuilt from the thumb position,
    ''' which muting never moves, so the earlier level returns.
    ''' </summary>
    Private Sub ButtonMute_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMute.Click
        If ButtonMute.ToolTipText = MainForm_ButtonMute_Mute_Tip_Str Then
            ButtonMute.ToolTipText = MainForm_ButtonMute_Sound_Tip_Str
            ButtonMute.Image = My.Resources.Mute2
            AxWindowsMediaPlayer1.settings.volume = 0
        Else
            ButtonMute.ToolTipText = MainForm_ButtonMute_Mute_Tip_Str
            ButtonMute.Image = My.Resources.Mute1
            AxWindowsMediaPlayer1.settings.volume = (PictureBoxVolumeTop.Location.X - 90) * 2
        End If
    End Sub

    ''' <summary>
    ''' Tag 2 pauses the player and Tag 3 resumes it; any other Tag does nothing. Before resuming,
    ''' the auto-reconnect menu check is copied to both the option and the reconnect timer.
    ''' </summary>
    Private Sub ButtonPlay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPlay.Click
        Select Case ButtonPlay.Tag
            Case 2
                AxWindowsMediaPlayer1.Ctlcontrols.pause()
            Case 3
                OptionsSet.AutoReconnect_Boolean = m_M_AutoReconnect.Checked
                TimerReconnect.Enabled = m_M_AutoReconnect.Checked
                AxWindowsMediaPlayer1.Ctlcontrols.play()
        End Select
    End Sub

    ''' <summary>
    ''' A click on the track jumps the thumb's left edge to the click point. Adding the track's X
    ''' converts from track coordinates to those of the shared parent. The mute image and tip are
    ''' reset to sound-on, but the volume is applied only on MouseUp.
    ''' </summary>
    Private Sub LabelVolumeBack_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LabelVolumeBack.MouseDown
        ButtonMute.Image = My.Resources.Mute1
        ButtonMute.ToolTipText = MainForm_ButtonMute_Mute_Tip_Str
        PictureBoxVolumeTop.Location = New Point(e.X + LabelVolumeBack.Location.X, PictureBoxVolumeTop.Location.Y)
    End Sub

    Private Sub LabelVolumeBack_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LabelVolumeBack.MouseUp
        ' This is the same mapping as the thumb's MouseUp, so a click on the track and a drag give
        ' the same volume for the same thumb position.
        AxWindowsMediaPlayer1.settings.volume = (PictureBoxVolumeTop.Location.X - 90) * 2
    End Sub
    ''' <summary>
    ''' Each step is a tenth of normal speed: value 5 gives rate 1.5, value -5 gives 0.5, and 0
    ''' gives exactly 1. Any error jumps to L0, resets the rate to 1 and skips the label update.
    ''' </summary>
    Private Sub NumericUpDownPlaySpeed_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDownPlaySpeed.ValueChanged
        On Error GoTo L0
        If NumericUpDownPlaySpeed.Value = 0 Then
            AxWindowsMediaPlayer1.settings.rate = 1
        Else
            AxWindowsMediaPlayer1.settings.rate = CDbl(1 + NumericUpDownPlaySpeed.Value / 10)
        End If

        LabelPlaySpeed.Text = NumericUpDownPlaySpeed.Value
        Exit Sub
L0:
        AxWindowsMediaPlayer1.settings.rate = 1
    End Sub
    ''' <summary>
    ''' Two jobs run on each tick: keeping the speed box in step with the player's actual rate, and
    ''' moving the time label and progress thumb.
    ''' </summary>
    Private Sub TimerPlaying_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerPlaying.Tick
        If AxWindowsMediaPlayer1.playState = WMPLib.WMPPlayState.wmppsPlaying AndAlso (AxWindowsMediaPlayer1.settings.rate >= 0.1 And AxWindowsMediaPlayer1.settings.rate <= 1.9) Then
            ' This is the inverse of the speed mapping: rate 1.5 gives CInt(15) - 10 = 5. The
            ' write can raise ValueChanged, which sets the rate back to the same value.
            NumericUpDownPlaySpeed.Value = CInt(AxWindowsMediaPlayer1.settings.rate * 10) - 10
        End If
        If AxWindowsMediaPlayer1.playState = WMPLib.WMPPlayState.wmppsPlaying Or AxWindowsMediaPlayer1.playState = WMPLib.WMPPlayState.wmppsPaused Or AxWindowsMediaPlayer1.playState = WMPLib.WMPPlayState.wmppsScanReverse Or AxWindowsMediaPlayer1.playState = WMPLib.WMPPlayState.wmppsScanForward Then
            ' CLng rounds the position to whole seconds before it is formatted.
            LabelPlayingTime.Text = SecondToFormatTime(CLng(AxWindowsMediaPlayer1.Ctlcontrols.currentPosition))

            ' A duration of 0, as the guard allows, would make the division below meaningless, so
            ' the thumb stays where it is.
            If AxWindowsMediaPlayer1.currentMedia.duration > 0.0# Then
                ' The thumb's offset is proportional to the elapsed fraction. With a track 400
                ' wide, position 30 and duration 120, it sits 100 pixels from the track's left.
                LabelProgressTop.Left = LabelProgressBack.Left + CInt(LabelProgressBack.Width * AxWindowsMediaPlayer1.Ctlcontrols.currentPosition / AxWindowsMediaPlayer1.currentMedia.duration)
            End If
        End If
    End Sub

    Private Sub LabelFastReverse_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelFastReverse.MouseEnter
        ' A Tag of 2 marks the button as active; only then does hovering show the highlighted
        ' image.
        If LabelFastReverse.Tag = 2 Then
            LabelFastReverse.Image = My.Resources.FastReverse3
        End If
    End Sub

    Private Sub LabelFastReverse_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelFastReverse.MouseLeave
        ' The highlighted image is kept while the player is still scanning in reverse, so it
        ' reflects the running scan.
        If LabelFastReverse.Tag = 2 AndAlso AxWindowsMediaPlayer1.playState <> WMPLib.WMPPlayState.wmppsScanReverse Then
            LabelFastReverse.Image = My.Resources.FastReverse2
        End If
    End Sub

    Private Sub LabelFastForward_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelFastForward.MouseEnter
        If LabelFastForward.Tag = 2 Then
            LabelFastForward.Image = My.Resources.FastForward3
        End If
    End Sub

    Private Sub LabelFastForward_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelFastForward.MouseLeave
        ' The forward button follows the same rule as reverse: the image is dimmed only if the
        ' player is not scanning forward.
        If LabelFastForward.Tag = 2 AndAlso AxWindowsMediaPlayer1.playState <> WMPLib.WMPPlayState.wmppsScanForward Then
            LabelFastForward.Image = My.Resources.FastForward2
        End If
    End Sub

    Private Sub LabelFastReverse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelFastReverse.Click
        ' Scanning starts only when Tag is 2, the same state the hover images check.
        If LabelFastReverse.Tag = 2 Then
            AxWindowsMediaPlayer1.Ctlcontrols.fastReverse()
        End If
    End Sub

    Private Sub LabelFastForward_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelFastForward.Click
        If LabelFastForward.Tag = 2 Then
            AxWindowsMediaPlayer1.Ctlcontrols.fastForward()
        End If
    End Sub

    ''' <summary>
    ''' Seeking inverts the progress mapping: duration 120, offset 100 and width 400 give position
    ''' 30. On Error Resume Next ignores a failed seek, for example when there is no current media.
    ''' </summary>
    Private Sub LabelProgressTop_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LabelProgressTop.MouseUp
        On Error Resume Next
        ProgressMouseDown_Boolean = False
        AxWindowsMediaPlayer1.Ctlcontrols.currentPosition = AxWindowsMediaPlayer1.currentMedia.duration * (LabelProgressTop.Left - LabelProgressBack.Left) / LabelProgressBack.Width
    End Sub

    Private Sub LabelProgressTop_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LabelProgressTop.MouseDown
        ProgressMouseDown_Boolean = True
        ' The grab point is in the thumb's own coordinates and is read back by MouseMove, as for
        ' the volume thumb.
        ProgressMousePos_Point = e.Location
    End Sub

    Private Sub LabelProgressTop_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LabelProgressTop.MouseMove
        If ProgressMouseDown_Boolean = True Then
            Dim x As Integer = ProgressMousePos_Point.X - e.X
            ' The thumb moves only while its left edge lies within the track span, from Left to
            ' Left + Width. The two checks below clamp any overshoot back to that span's ends.
            If LabelProgressTop.Left >= LabelProgressBack.Left And LabelProgressTop.Left <= LabelProgressBack.Left + LabelProgressBack.Width Then
                LabelProgressTop.Location = New Point(LabelProgressTop.Location.X - x, LabelProgressTop.Location.Y)
            End If
            If LabelProgressTop.Left < LabelProgressBack.Left Then
                LabelProgressTop.Left = LabelProgressBack.Left
            End If
            If LabelProgressTop.Left > LabelProgressBack.Left + LabelProgressBack.Width Then
                LabelProgressTop.Left = LabelProgressBack.Left + LabelProgressBack.Width
            End If
        End If
    End Sub

    Private Sub LabelProgressBack_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LabelProgressBack.MouseDown
        On Error GoTo L0
        ' The thumb jumps to the click only for media with a positive duration; an error, for
        ' example when there is no current media, leaves it unchanged. The seek itself happens on
        ' MouseUp.
        If AxWindowsMediaPlayer1.currentMedia.duration > 0.0# Then LabelProgressTop.Left = e.X + LabelProgressBack.Left
        Exit Sub
L0:
    End Sub

    Private Sub LabelProgressBack_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LabelProgressBack.MouseUp
        On Error Resume Next
        ' This uses the same offset-to-position mapping as releasing a dragged thumb.
        AxWindowsMediaPlayer1.Ctlcontrols.currentPosition = AxWindowsMediaPlayer1.currentMedia.duration * (LabelProgressTop.Left - LabelProgressBack.Left) / LabelProgressBack.Width
    End Sub

    ''' <summary>
    ''' Shows one media info item per tick while playing, cycling through the eight names at indices
    ''' 0 to 7 of MediaInfo_ItemName_String and skipping empty ones. For example, if the stored
    ''' index is 3, items 3 and 4 are empty and item 5 is not, item 5 is shown and 6 is stored.
    ''' </summary>
    Private Sub TimerMediaInfo_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerMediaInfo.Tick
        On Error Resume Next
        If (AxWindowsMediaPlayer1.playState <> WMPLib.WMPPlayState.wmppsPlaying) Then Exit Sub
        ' A stored index past 7 wraps to 0 before the loop starts.
        If MediaInfo_UShort > 7 Then MediaInfo_UShort = 0
        Dim i As UInt16
        For i = MediaInfo_UShort To 7
            ' Clearing first means that if getItemInfo raises an error under Resume Next, the
            ' string stays empty and the item is skipped instead of showing the previous text.
            MediaInfo_String = ""
            MediaInfo_String = AxWindowsMediaPlayer1.currentMedia.getItemInfo(MediaInfo_ItemName_String(i))

            If MediaInfo_String.Length > 0 Then
                ' Four spaces pad the text away from the label's left edge.
                LabelMediaInfo.Text = Space(4) + MediaInfo_String
                MediaInfo_UShort = i + 1
                Exit For
            End If

        Next
        ' When every item from the stored index on is empty, the next tick starts again at 0.
        If i > 7 Then MediaInfo_UShort = 0
    End Sub

    Private Sub LabelPlayingTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Builds DDD:HH:MM:SS from a count of seconds. For example, 90061 gives 1501 minutes, 25 hours
    ''' and 1 day, and after the Mod steps 1 second, 1 minute and 1 hour, so the result is
    ''' 001:01:01:01.
    ''' </summary>
    Private Function SecondToFormatTime(ByVal s_l As Double) As String
        Dim m_l As Double = Fix(s_l / 60)
        Dim h_l As Double = Fix(m_l / 60)
        Dim d_l As Double = Fix(h_l / 24)

        ' The Mod steps keep only the part of each unit below the next larger unit. Whole units
        ' already went up when the larger ones were computed from the unreduced values above.
        s_l = s_l Mod 60
        m_l = m_l Mod 60
        h_l = h_l Mod 24
        Dim str_sec As String
        If s_l < 10 Then
            str_sec = "0" & s_l
        Else
            str_sec = s_l
        End If

        Dim str_min As String
        If m_l < 10 Then
            str_min = "0" & m_l & ":"
        Else
            str_min = m_l & ":"
        End If

        Dim str_hour As String
        If h_l < 10 Then
            str_hour = "0" & h_l
        Else
            str_hour = h_l
        End If
        str_hour = str_hour & ":"
        Dim str_day As String
        If d_l < 10 Then
            str_day = "0" & d_l
        Else
            str_day = d_l
        End If
        ' Days get a second padding step, so 5 becomes 005 and 123 stays 123; 1000 days or more
        ' give four or more digits.
        If str_day.Length < 3 Then str_day = "0" & str_day

        str_day = str_day & ":"
        SecondToFormatTime = str_day & str_hour & str_min & str_sec

    End Function

    ''' <summary>
    ''' First starts the record-time stopwatch and one of the two limit timers. The index then
    ''' selects the mode, using the names passed to ButtonTextAndTip: 1 Voice, 2 TV, 3 Screen and 4
    ''' Cam. Each mode marks its button red and disables the other record buttons and its related
    ''' menus. The file-size timer starts for any index.
    ''' </summary>
    Private Sub LockControl(ByVal index_UShort As UInt16)
        ' The TimerTrialVersionLimited branch needs LimitedMaxLength_Int below
        ' LimitedCompareLength_Int and an accounted length of either 0 or at least
        ' LimitedMaxLength_Int. Otherwise, any positive accounted length starts the user-defined
        ' timer. If neither holds, no stopwatch is created.
        If LimitedMaxLength_Int < LimitedCompareLength_Int And (RecordTimeLength.AccountedSeconds_UInteger = 0 Or RecordTimeLength.AccountedSeconds_UInteger >= LimitedMaxLength_Int) Then
            WatchRecTime = New Stopwatch
            WatchRecTime.Start()
            TimerTrialVersionLimited.Enabled = True 'Trial Version Record Time Count
        ElseIf RecordTimeLength.AccountedSeconds_UInteger > 0 Then
            WatchRecTime = New Stopwatch
            WatchRecTime.Start()
            TimerLimitedUserDefinition.Enabled = True
        End If
        Select Case index_UShort
            Case 1
                ButtonRecVoice.BackColor = Color.Red
                ButtonTextAndTip("Voice", 1)
                ButtonRecScreen.BackColor = Color.White
                ButtonRecScreen.Enabled = False
                ButtonRecTVCam.BackColor = Color.White
                ButtonRecTVCam.Enabled = False
                m_M_RecordingDevices.Enabled = False
                m_M_Rec_A_Format.Enabled = False

            Case 2
                ' TV mode freezes the window: the menu is disabled, the form is kept on top, the
                ' title-bar buttons are removed, moving is blocked, and both size limits are
                ' pinned to the current size so it cannot be resized.
                m_M.Enabled = False
                Me.TopMost = True
                ButtonRecTVCam.BackColor = Color.Red
                ButtonTextAndTip("TV", 1)
                ButtonRecScreen.BackColor = Color.White
                ButtonRecScreen.Enabled = False
                ButtonRecVoice.BackColor = Color.White
                ButtonRecVoice.Enabled = False
                ListBoxChannels.Enabled = False
                FileListBoxRecFileList.Enabled = False
                Me.MinimizeBox = False
                Me.MaximizeBox = False
                Me.ControlBox = False
                CanMoveable_Boolean = False
                Min_Size.Height = Me.Height
                Min_Size.Width = Me.Width
                Me.MinimumSize = Min_Size
                Max_Size.Height = Me.Height
                Max_Size.Width = Me.Width
                Me.MaximumSize = Max_Size
                CanMoveable_Boolean = False

            Case 3

                ButtonRecScreen.BackColor = Color.Red
                ButtonTextAndTip("Screen", 1)
                ' Screen mode forces the player silent and disables every volume control, so
                ' nothing can unmute it during the recording. The title becomes the screen-record
                ' hotkey text.
                ButtonMute.Image = My.Resources.Mute2
                ButtonMute.ToolTipText = MainForm_ButtonMute_Sound_Tip_Str
                AxWindowsMediaPlayer1.settings.volume = 0
                ButtonRecVoice.BackColor = Color.White
                ButtonRecVoice.Enabled = False

                ButtonRecTVCam.BackColor = Color.White
                ButtonRecTVCam.Enabled = False
                m_M_RecordingDevices.Enabled = False
                m_M_Rec_AS_Format.Enabled = False
                ButtonMute.Enabled = False
                PictureBoxVolumeTop.Enabled = False
                LabelVolumeBack.Enabled = False
                Me.Text = HotKey.RecScreenModifiers_String & "+" & HotKey.RecScreenKey_String

            Case 4
                ButtonRecTVCam.BackColor = Color.Red
                ButtonTextAndTip("Cam", 1)
                ButtonRecScreen.BackColor = Color.White
                ButtonRecScreen.Enabled = False
                ButtonRecVoice.BackColor = Color.White
                ButtonRecVoice.Enabled = False
                ListBoxChannels.Enabled = False
                FileListBoxRecFileList.Enabled = False

                ' Cam mode disables the open, open-URL, camera-preview and input-device menus as
                ' well as the channel and file lists.
                m_M_Open.Enabled = False

                m_M_OpenURL.Enabled = False
                m_M_PreviewCamera.Enabled = False

                m_M_InputDevices.Enabled = False
                m_M_Rec_AC_Format.Enabled = False

        End Select
        TimerRecFileSize.Enabled = True
    End Sub
    ''' <summary>
    ''' Reverses LockControl for the same index. It restores the idle colours (SeaGreen,
    ''' CornflowerBlue and LightGray), re-enables the controls that were disabled, and stops the
    ''' file-size timer.
    ''' </summary>
    Private Sub ULockControl(ByVal index_UShort As UInt16)
        ' Both limit timers are stopped, whichever one LockControl started (it made the stopwatch
        ' then), even when the time length was changed during the recording.
        If WatchRecTime IsNot Nothing Then
            WatchRecTime.Stop()
            WatchRecTime = Nothing
            TimerTrialVersionLimited.Enabled = False 'Trial Version Record Time Count 
            TimerLimitedUserDefinition.Enabled = False
        End If
        Select Case index_UShort
            Case 1
                ButtonRecVoice.BackColor = Color.LightGray
                ButtonTextAndTip("Voice", 0)
                ButtonRecScreen.BackColor = Color.SeaGreen
                ButtonRecScreen.Enabled = True
                ButtonRecTVCam.BackColor = Color.CornflowerBlue
                ButtonRecTVCam.Enabled = True
                m_M_RecordingDevices.Enabled = True
                m_M_Rec_A_Format.Enabled = True

            Case 2
                ButtonRecTVCam.BackColor = Color.CornflowerBlue
                ButtonTextAndTip("TV", 0)
                m_M.Enabled = True
                ' Staying on top after a TV recording happens only if the menu option asks for it.
                If m_M_TopMost.Checked = False Then
                    Me.TopMost = False
                End If

                ButtonRecScreen.BackColor = Color.SeaGreen
                ButtonRecScreen.Enabled = True
                ButtonRecVoice.BackColor = Color.LightGray
                ButtonRecVoice.Enabled = True
                ListBoxChannels.Enabled = True
                FileListBoxRecFileList.Enabled = True
                Me.MinimizeBox = True
                Me.MaximizeBox = True
                Me.ControlBox = True
                ' A minimum and maximum size of 0 by 0 removes the size limits that TV mode
                ' pinned.
                Min_Size.Height = 0
                Min_Size.Width = 0
                Me.MinimumSize = Min_Size
                Max_Size.Height = 0
                Max_Size.Width = 0
                Me.MaximumSize = Max_Size
                CanMoveable_Boolean = True

            Case 3
                ButtonRecScreen.BackColor = Color.SeaGreen
                ButtonTextAndTip("Screen", 0)
                ButtonMute.Image = My.Resources.Mute1
                ButtonMute.ToolTipText = MainForm_ButtonMute_Mute_Tip_Str
                ' The volume is rebuilt from the thumb position, so the level set before the
                ' screen recording returns.
                AxWindowsMediaPlayer1.settings.volume = (PictureBoxVolumeTop.Location.X - 90) * 2

                ButtonRecVoice.BackColor = Color.LightGray
                ButtonRecVoice.Enabled = True

                ButtonRecTVCam.BackColor = Color.CornflowerBlue
                ButtonRecTVCam.Enabled = True
                m_M_RecordingDevices.Enabled = True
                m_M_Rec_AS_Format.Enabled = True
                ButtonMute.Enabled = True
                PictureBoxVolumeTop.Enabled = True
                LabelVolumeBack.Enabled = True
                Me.WindowState = FormWindowState.Normal
                ' Runs only if the restored form pokes past the primary screen: left or top below
                ' 0, bottom past the working-area height, or right past the screen width. Each
                ' axis then snaps to the nearer edge. On a 1920-wide screen, Left 1700 and Width
                ' 400 give a centre of 1900, above 960, so Left becomes 1520.
                If Me.Left < 0 Or Me.Top < 0 Or Me.Bottom > System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height Or Me.Right > System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width Then
                    If Me.Left + CInt(Me.Width / 2) > CInt(System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width / 2) Then
                        Me.Left = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width - Me.Width
                    Else
                        Me.Left = 0
                    End If

                    If Me.Top + CInt(Me.Height / 2) > CInt(System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height / 2) Then
                        Me.Top = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height - Me.Height
                    Else
                        Me.Top = 0
                    End If


                End If

                Me.TopMost = True
                Me.TopMost = m_M_TopMost.Checked
                ' The title set from the hotkey text in screen mode is replaced by the app title.
                Me.Text = MyApp.MainAppTitle_String
            Case 4
                ButtonRecTVCam.BackColor = Color.CornflowerBlue
                ButtonTextAndTip("Cam", 0)
                ButtonRecScreen.BackColor = Color.SeaGreen
                ButtonRecScreen.Enabled = True
                ButtonRecVoice.BackColor = Color.LightGray
                ButtonRecVoice.Enabled = True
                ListBoxChannels.Enabled = True
                FileListBoxRecFileList.Enabled = True

                m_M_Open.Enabled = True

                m_M_OpenURL.Enabled = True

                m_M_PreviewCamera.Enabled = True
                m_M_InputDevices.Enabled = True

                m_M_Rec_AC_Format.Enabled = True

        End Select
        TimerRecFileSize.Enabled = False
    End Sub

End Class
