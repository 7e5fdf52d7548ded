Imports LivePlayRecorder32.ModuleFirst

Public Class PlaybackTests

    ''' <summary>
    ''' Looks up the main window on every call instead of keeping a reference.
    ''' </summary>
    Private Shared Function Player() As AxWMPLib.AxWindowsMediaPlayer
        Return Ui.MainWindow().AxWindowsMediaPlayer1
    End Function

    ''' <summary>Opens a stand-in video of the given seconds through File > Open and waits until it plays.</summary>
    Friend Shared Function OpenVideo(ByVal seconds As Integer) As String
        ' The path is returned so callers can compare its folder with the one the program
        ' remembers.
        Dim file As String = TestMedia.Write(Path.Combine(TestMedia.NewFolder(), "clip.wmv"), seconds)
        Ui.Answer(Sub(dialog) Ui.ChooseFile(dialog, file))
        Ui.MainWindow().m_M_Open.PerformClick()
        Ui.WaitFor(Function() Player().playState = WMPPlayState.wmppsPlaying)
        Return file
    End Function

    <Fact>
    Public Sub DoubleClickedChannelPlaysItsStreamAndMovesToTheTop()
        Using server As New MediaServer(TestMedia.Bytes(3))
            Ui.Run(Sub()
                       Dim form = Ui.MainWindow()
                       Registry.CurrentUser.CreateSubKey("Software\LivePlayRecorder\Channels").SetValue("T_Loopback", server.Url)
                       Dim count As Integer = form.ListBoxChannels.Items.Count
                       ' Filler entries bring the list to 21 items before the test channel is
                       ' appended last. The double-click must then move it from the end to index 0
                       ' and record it as the last channel.
                       While form.ListBoxChannels.Items.Count < 21
                           form.ListBoxChannels.Items.Add("R_Filler" & form.ListBoxChannels.Items.Count)
                       End While
                       form.ListBoxChannels.SelectedIndex = form.ListBoxChannels.Items.Add("T_Loopback")
                       Ui.Fire(form.ListBoxChannels, "OnDoubleClick", EventArgs.Empty)
                       Assert.Equal("T_Loopback", form.ListBoxChannels.Items(0))
                       Assert.Equal("T_Loopback", OptionsSet.LastChannel_String)
                       Ui.WaitFor(Function() Player().playState = WMPPlayState.wmppsPlaying)
                       ' A live stream reports a duration of 0. The playing-time label reaching
                       ' one second shows that the playing timer counts while the stream runs.
                       Assert.Equal(0.0, Player().currentMedia.duration)
                       Ui.WaitFor(Function() form.LabelPlayingTime.Text = "000:00:00:01")
                       form.ButtonStop.PerformClick()
                       ' Cleanup removes the test channel, then every filler entry beyond the
                       ' original count, so the list returns to its starting length.
                       form.ListBoxChannels.Items.Remove("T_Loopback")
                       While form.ListBoxChannels.Items.Count > count
                           form.ListBoxChannels.Items.RemoveAt(count)
                       End While
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub OpenedFilePlaysToItsEndWithTheKnobFollowingAndItsFolderIsRemembered()
        Ui.Run(Sub()
                   Dim form = Ui.MainWindow()
                   Dim file As String = OpenVideo(2)
                   ' Opening a file remembers its folder. The player reports the file's 2-second
                   ' duration.
                   Assert.Equal(Path.GetDirectoryName(file), MainFormSet.OpenFilePath_String)
                   Assert.Equal(2.0, Player().currentMedia.duration)
                   Ui.Fire(form.TimerMediaInfo, "OnTick", EventArgs.Empty)
                   ' The media info shows the file name without its extension, after four spaces.
                   Assert.Equal(Space(4) & "clip", form.LabelMediaInfo.Text)
                   ' The progress knob must move right of the track's start as playback advances.
                   ' After the media ends, the play button returns to Tag 3.
                   Ui.WaitFor(Function() form.LabelProgressTop.Left > form.LabelProgressBack.Left)
                   Ui.WaitFor(Function() Player().playState = WMPPlayState.wmppsMediaEnded)
                   Assert.Equal(3, form.ButtonPlay.Tag)
               End Sub)
    End Sub

    <Fact>
    Public Sub OpenUrlIgnoresEmptyTextAndPlaysTheAddress()
        Using server As New MediaServer(TestMedia.Bytes(2))
            Ui.Run(Sub()
                       Dim stillOpen As Boolean
                       Ui.Answer(Sub(dialog)
                                     Dim url As OpenURLForm = CType(dialog, OpenURLForm)
                                     url.ComboBox1.Text = "  "
                                     url.ButtonOK.PerformClick()
                                     stillOpen = url.Visible
                                     url.ComboBox1.Text = server.Url
                                     url.ButtonOK.PerformClick()
                                 End Sub)
                       Ui.MainWindow().m_M_OpenURL.PerformClick()
                       Assert.True(stillOpen)
                       Assert.Equal(server.Url, CurrentFileURL_String)
                       Ui.WaitFor(Function() Player().playState = WMPPlayState.wmppsPlaying)
                       Ui.MainWindow().ButtonStop.PerformClick()
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub PlayButtonPausesAndResumesAndStopEndsPlayback()
        Ui.Run(Sub()
                   Dim form = Ui.MainWindow()
                   OpenVideo(30)
                   ' The play button toggles pause. An unchanged position after 0.3 s shows the
                   ' player really paused.
                   form.ButtonPlay.PerformClick()
                   Assert.Equal(WMPPlayState.wmppsPaused, Player().playState)
                   Dim position As Double = Player().Ctlcontrols.currentPosition
                   Ui.Pump(0.3)
                   Assert.Equal(position, Player().Ctlcontrols.currentPosition)
                   form.ButtonPlay.PerformClick()
                   Assert.Equal(WMPPlayState.wmppsPlaying, Player().playState)
                   form.ButtonStop.PerformClick()
                   ' Stop leaves the player in the Undefined state, with the stop button at Tag 1.
                   Assert.Equal(WMPPlayState.wmppsUndefined, Player().playState)
                   Assert.Equal(1, form.ButtonStop.Tag)
               End Sub)
    End Sub

    <Fact>
    Public Sub ProgressKnobSeeksWhenDraggedOrWhenTheTrackIsClicked()
        Ui.Run(Sub()
                   Dim form = Ui.MainWindow()
                   OpenVideo(100)
                   ' The playing timer is switched off so its ticks cannot move the knob while the
                   ' drag and click are checked.
                   form.TimerPlaying.Enabled = False
                   Dim knob As Label = form.LabelProgressTop, track As Label = form.LabelProgressBack
                   knob.Left = track.Left
                   Ui.Fire(knob, "OnMouseDown", Ui.Mouse(2, 2))
                   Ui.Fire(knob, "OnMouseMove", Ui.Mouse(2 + track.Width \ 2, 2))
                   Ui.Fire(knob, "OnMouseUp", Ui.Mouse(2 + track.Width \ 2, 2))
                   ' Dragging the knob by half the track width places it at track.Left + width\2.
                   ' On a 100-second file this seeks to about 50 s; the range allows for rounding.
                   Assert.Equal(track.Left + track.Width \ 2, knob.Left)
                   Assert.InRange(Player().Ctlcontrols.currentPosition, 45.0, 55.0)
                   ' Clicking the track at one fifth of its width seeks to about 20 s of the 100.
                   Ui.Fire(track, "OnMouseDown", Ui.Mouse(track.Width \ 5, 2))
                   Ui.Fire(track, "OnMouseUp", Ui.Mouse(track.Width \ 5, 2))
                   Assert.InRange(Player().Ctlcontrols.currentPosition, 15.0, 25.0)
                   form.ButtonStop.PerformClick()
               End Sub)
    End Sub

    <Fact>
    Public Sub VolumeFollowsTheKnobAndMuteRestoresIt()
        Ui.Run(Sub()
                   Dim form = Ui.MainWindow()
                   Dim knob As PictureBox = form.PictureBoxVolumeTop
                   Ui.Fire(form.LabelVolumeBack, "OnMouseDown", Ui.Mouse(10, 2))
                   Ui.Fire(form.LabelVolumeBack, "OnMouseUp", Ui.Mouse(10, 2))
                   ' A click 10 pixels into the volume track moves the knob there and sets volume
                   ' 20, which is two volume points per pixel.
                   Assert.Equal(form.LabelVolumeBack.Left + 10, knob.Left)
                   Assert.Equal(20, Player().settings.volume)
                   ' Dragging +10 pixels from 20 gives 40, a large drag left is clamped to 0, and
                   ' a large drag right is clamped to 100.
                   For Each dragged In {New With {.By = 10, .Volume = 40}, New With {.By = -100, .Volume = 0}, New With {.By = 100, .Volume = 100}}
                       Ui.Fire(knob, "OnMouseDown", Ui.Mouse(3, 3))
                       Ui.Fire(knob, "OnMouseMove", Ui.Mouse(3 + dragged.By, 3))
                       Ui.Fire(knob, "OnMouseUp", Ui.Mouse(3 + dragged.By, 3))
                       Assert.Equal(dragged.Volume, Player().settings.volume)
                   Next
                   ' Mute sets the volume to 0, and a second click restores the previous 100.
                   form.ButtonMute.PerformClick()
                   Assert.Equal(0, Player().settings.volume)
                   form.ButtonMute.PerformClick()
                   Assert.Equal(100, Player().settings.volume)
               End Sub)
    End Sub

    <Fact>
    Public Sub SpeedBoxSetsTheRateAndScanButtonsRunWhileAFilePlays()
        Ui.Run(Sub()
                   Dim form = Ui.MainWindow()
                   OpenVideo(100)
                   ' The speed value v sets the rate to 1 + v/10: 5 gives 1.5, -5 gives 0.5 and 0
                   ' gives the normal 1.0.
                   form.NumericUpDownPlaySpeed.Value = 5
                   Assert.Equal(1.5, Player().settings.rate)
                   form.NumericUpDownPlaySpeed.Value = -5
                   Assert.Equal(0.5, Player().settings.rate)
                   form.NumericUpDownPlaySpeed.Value = 0
                   Assert.Equal(1.0, Player().settings.rate)
                   ' Clicking the fast-forward and fast-reverse labels puts the player into its
                   ' scan-forward and scan-reverse states while the file plays.
                   Ui.Fire(form.LabelFastForward, "OnClick", EventArgs.Empty)
                   Assert.Equal(WMPPlayState.wmppsScanForward, Player().playState)
                   Ui.Fire(form.LabelFastReverse, "OnClick", EventArgs.Empty)
                   Assert.Equal(WMPPlayState.wmppsScanReverse, Player().playState)
                   form.ButtonStop.PerformClick()
               End Sub)
    End Sub

End Class
