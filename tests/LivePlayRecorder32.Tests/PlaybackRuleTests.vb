Imports LivePlayRecorder32.ModuleFirst

Public Class PlaybackRuleTests

    ''' <summary>
    ''' Stores the name-to-URL pair under the registry Channels key, puts the name at the top of the
    ''' list if it is missing, selects it and fires a double-click. The stream is then opened from
    ''' that stored URL.
    ''' </summary>
    Private Shared Sub PlayChannel(ByVal form As Global.LivePlayRecorder32.MainForm, ByVal name As String, ByVal url As String)
        Registry.CurrentUser.CreateSubKey("Software\LivePlayRecorder\Channels").SetValue(name, url)
        If Not form.ListBoxChannels.Items.Contains(name) Then form.ListBoxChannels.Items.Insert(0, name)
        form.ListBoxChannels.SelectedItem = name
        Ui.Fire(form.ListBoxChannels, "OnDoubleClick", EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Undoes PlayChannel. Passing False to DeleteValue makes a missing value no error, so cleanup
    ''' also works if the value was never written.
    ''' </summary>
    Private Shared Sub RemoveChannel(ByVal form As Global.LivePlayRecorder32.MainForm, ByVal name As String)
        form.ListBoxChannels.Items.Remove(name)
        Registry.CurrentUser.CreateSubKey("Software\LivePlayRecorder\Channels").DeleteValue(name, False)
    End Sub

    <Fact>
    Public Sub PlayingTimeIsFormattedAsDaysHoursMinutesSeconds()
        Ui.Run(Sub()
                   Dim form = Ui.MainWindow()
                   ' The format is days:hours:minutes:seconds, with days padded to three digits
                   ' and the rest to two. For example, 90061 s = 86400 + 3600 + 60 + 1 gives
                   ' "001:01:01:01", and 86400000 s gives 1000 days, so the day field grows past
                   ' three digits instead of being cut.
                   Assert.Equal("000:00:00:59", Ui.CallPrivate(form, "SecondToFormatTime", 59.0))
                   Assert.Equal("001:01:01:01", Ui.CallPrivate(form, "SecondToFormatTime", 90061.0))
                   Assert.Equal("1000:00:00:00", Ui.CallPrivate(form, "SecondToFormatTime", 86400000.0))
               End Sub)
    End Sub

    <Fact>
    Public Sub OnlyDriveAndNetworkPathsAreLocal()
        ' Drive paths and UNC share paths count as local, while http and mms addresses count as
        ' URLs.
        Assert.False(IsURL("c:\media\a.wmv"))
        Assert.False(IsURL("\\server\share\a.wmv"))
        Assert.True(IsURL("http://127.0.0.1/live"))
        Assert.True(IsURL("mms://127.0.0.1/live"))
    End Sub

    <Fact>
    Public Sub PlayingRateIsCopiedBackIntoTheSpeedBoxOnlyWithinItsRange()
        Ui.Run(Sub()
                   Dim form = Ui.MainWindow()
                   Using server As New MediaServer(TestMedia.Bytes(2))
                       PlayChannel(form, "T_Rate", server.Url)
                       Ui.WaitFor(Function() form.AxWindowsMediaPlayer1.playState = WMPPlayState.wmppsPlaying)
                       ' A speed value v sets the rate to 1 + v/10, so a rate of 1.3 is copied
                       ' back as 3. A rate of 2.5 would give 15, which is outside the box's range,
                       ' so the tick leaves 3 in place.
                       form.AxWindowsMediaPlayer1.settings.rate = 1.3
                       Ui.Fire(form.TimerPlaying, "OnTick", EventArgs.Empty)
                       Assert.Equal(3D, form.NumericUpDownPlaySpeed.Value)
                       form.AxWindowsMediaPlayer1.settings.rate = 2.5
                       Ui.Fire(form.TimerPlaying, "OnTick", EventArgs.Empty)
                       Assert.Equal(3D, form.NumericUpDownPlaySpeed.Value)
                       ' Resetting the speed to 0 brings the rate back to 1 before the channel is
                       ' removed.
                       form.NumericUpDownPlaySpeed.Value = 0
                       form.ButtonStop.PerformClick()
                       RemoveChannel(form, "T_Rate")
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub StatusChangeSetsTheButtonsForEachState()
        Ui.Run(Sub()
                   Dim form = Ui.MainWindow()
                   ' Nothing answers at this mms address, so the player ends in the Ready state.
                   ' The info label reports "Cannot play", and the buttons get the Tag values for
                   ' that state.
                   PlayChannel(form, "R_Mms", "mms://127.0.0.1/none")
                   Ui.WaitFor(Function() form.AxWindowsMediaPlayer1.playState = WMPPlayState.wmppsReady)
                   Assert.Contains("Cannot play", form.LabelMediaInfo.Text)
                   Assert.Equal(3, form.ButtonPlay.Tag)
                   Assert.Equal(1, form.ButtonStop.Tag)
                   Using server As New MediaServer(TestMedia.Bytes(2))
                       PlayChannel(form, "T_Live", server.Url)
                       Ui.WaitFor(Function() form.AxWindowsMediaPlayer1.playState = WMPPlayState.wmppsPlaying)
                       ' While a stream plays, the buttons carry their playing Tags and
                       ' TimerPlaying runs. Pausing sets the play button to resume, with Tag 3 and
                       ' the resume tooltip, and stops the timer.
                       Assert.Equal(1, form.ButtonPlay.Tag)
                       Assert.Equal(2, form.ButtonStop.Tag)
                       Assert.Equal(1, form.LabelFastForward.Tag)
                       Assert.True(form.TimerPlaying.Enabled)
                       form.AxWindowsMediaPlayer1.Ctlcontrols.pause()
                       Assert.Equal(3, form.ButtonPlay.Tag)
                       Assert.Equal(Global.LivePlayRecorder32.ModuleLanguage.MainForm_ButtonPlay_Resume_Tip_Str, form.ButtonPlay.ToolTipText)
                       Assert.False(form.TimerPlaying.Enabled)
                       form.ButtonStop.PerformClick()
                   End Using
                   RemoveChannel(form, "R_Mms")
                   RemoveChannel(form, "T_Live")
               End Sub)
    End Sub

    <Fact>
    Public Sub AutoReconnectPlaysTheStreamAgainOnceItCanBeReached()
        Ui.Run(Sub()
                   Dim form = Ui.MainWindow()
                   Dim content() As Byte = TestMedia.Bytes(2)
                   Dim url As String
                   ' The server is opened and closed only to get a URL on a port where nothing is
                   ' listening, so the first play attempt fails and stops in the Ready state.
                   Using server As New MediaServer(content)
                       url = server.Url
                   End Using
                   ' Auto-reconnect is switched on through its menu item, which starts
                   ' TimerReconnect. It is switched off again before the stop.
                   form.m_M_AutoReconnect.PerformClick()
                   Assert.True(form.TimerReconnect.Enabled)
                   PlayChannel(form, "T_Later", url)
                   Ui.WaitFor(Function() form.AxWindowsMediaPlayer1.playState = WMPPlayState.wmppsReady)
                   ' A new server on the same port makes the stream reachable again. One reconnect
                   ' tick must then bring the player back to playing.
                   Using server As New MediaServer(content, New Uri(url).Port)
                       Ui.Fire(form.TimerReconnect, "OnTick", EventArgs.Empty)
                       Ui.WaitFor(Function() form.AxWindowsMediaPlayer1.playState = WMPPlayState.wmppsPlaying)
                       form.m_M_AutoReconnect.PerformClick()
                       form.ButtonStop.PerformClick()
                   End Using
                   RemoveChannel(form, "T_Later")
               End Sub)
    End Sub

    <Fact>
    Public Sub LastChannelPlaysAtTheNextStartWhenAutoPlayIsOn()
        ' The server is created outside the run so it stays up while the window is closed and
        ' reopened.
        Using server As New MediaServer(TestMedia.Bytes(2))
            Ui.Run(Sub()
                       Dim form = Ui.MainWindow()
                       PlayChannel(form, "T_Last", server.Url)
                       form.m_M_AutoPlayLastChannel.PerformClick()
                       form.Close()
                       ' Autoplay and the last channel are saved when the window closes. The new
                       ' window must select T_Last and start playing it without a double-click.
                       form = Ui.MainWindow()
                       Assert.Equal("T_Last", form.ListBoxChannels.SelectedItem)
                       Ui.WaitFor(Function() form.AxWindowsMediaPlayer1.playState = WMPPlayState.wmppsPlaying)
                       form.m_M_AutoPlayLastChannel.PerformClick()
                       form.ButtonStop.PerformClick()
                       RemoveChannel(form, "T_Last")
                   End Sub)
        End Using
    End Sub

End Class
