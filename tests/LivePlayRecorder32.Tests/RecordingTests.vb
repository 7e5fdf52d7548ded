Imports LivePlayRecorder32.ModuleFirst
Imports LivePlayRecorder32.WMEncoderModule

Public Class RecordingTests

    ''' <summary>Points the recordings folder at a new empty folder, as Select output folder does.</summary>
    Friend Shared Function NewRecordingsFolder(ByVal form As Global.LivePlayRecorder32.MainForm) As String
        Dim folder As String = TestMedia.NewFolder()
        ' Both paths are set because Recorded joins the saved path with the file name selected in
        ' the list.
        MainFormSet.RecFilePath_String = folder
        form.FileListBoxRecFileList.Path = folder
        Return folder
    End Function

    Friend Shared Function Recorded(ByVal form As Global.LivePlayRecorder32.MainForm, ByRef header() As String) As List(Of Byte())
        ' The list's selected file is the recording just started, which the tests check by its
        ' twelve-digit name. TestMedia.Read fills header and returns one byte array per sample.
        Return TestMedia.Read(Path.Combine(MainFormSet.RecFilePath_String, form.FileListBoxRecFileList.FileName), header)
    End Function

    ''' <summary>Options > Record time length: chooses the seconds and presses OK.</summary>
    Private Shared Sub SetRecordTimeLength(ByVal form As Global.LivePlayRecorder32.MainForm, ByVal second As String)
        ' The answer is registered before the menu click because the click blocks until the dialog
        ' closes.
        Ui.Answer(Sub(dialog)
                      Dim length As Global.LivePlayRecorder32.RecordTimeLengthForm = CType(dialog, Global.LivePlayRecorder32.RecordTimeLengthForm)
                      length.ComboBoxRecordTimeLengthSecond.Text = second
                      length.ButtonOK.PerformClick()
                  End Sub)
        form.m_M_RecordTimeLength.PerformClick()
    End Sub

    <Fact>
    Public Sub SoundButtonRecordsAWmaUntilPressedAgain()
        Ui.Run(Sub()
                   Dim form = Ui.MainWindow()
                   NewRecordingsFolder(form)
                   ' A new recording gets a twelve-digit name and becomes the selected file in the
                   ' list.
                   form.ButtonRecVoice.PerformClick()
                   Assert.Equal(Global.LivePlayRecorder32.ModuleLanguage.MainForm_ButtonRecVoiceStop_Text_Str, form.ButtonRecVoice.Text)
                   Assert.Matches("^\d{12}\.wma$", form.FileListBoxRecFileList.FileName)
                   ' The size label fills only once the recording is writing, so the 1.2-second
                   ' pause counts from a running recording.
                   Ui.WaitFor(Function() form.LabelRecFileSize.Text <> "")
                   Ui.Pump(1.2)
                   form.ButtonRecVoice.PerformClick()
                   Assert.Equal(Global.LivePlayRecorder32.ModuleLanguage.MainForm_ButtonRecVoiceStart_Text_Str, form.ButtonRecVoice.Text)
                   Dim header() As String = Nothing
                   Dim samples = Recorded(form, header)
                   ' After the first field, the header gives kind, width, height and bit rate.
                   ' Sound has no picture, so width and height are 0.
                   Assert.Equal({"STANDIN-MEDIA", "audio", "0", "0", "128000"}, header)
                   ' At 128000 bits per second one second is 16000 bytes, the length of each
                   ' sample. The range of 2 to 3 samples allows for how long the recording ran
                   ' beyond the pause.
                   Assert.InRange(samples.Count, 2, 3)
                   Assert.All(samples, Sub(s) Assert.Equal(16000, s.Length))
               End Sub)
    End Sub

    <Fact>
    Public Sub TvButtonRecordsThePlayersPictureUntilPlaybackEnds()
        Ui.Run(Sub()
                   Dim form = Ui.MainWindow()
                   NewRecordingsFolder(form)
                   ' The video lasts 3 seconds and the button is not pressed again, so the
                   ' recording has to end by itself when playback ends.
                   PlaybackTests.OpenVideo(3)
                   form.ButtonRecTVCam.PerformClick()
                   Assert.Equal(Global.LivePlayRecorder32.ModuleLanguage.MainForm_ButtonRecTVCamStop_Text_Str, form.ButtonRecTVCam.Text)
                   Assert.Matches("^\d{12}\.wmv$", form.FileListBoxRecFileList.FileName)
                   Ui.WaitFor(Function() form.ButtonRecTVCam.Text = Global.LivePlayRecorder32.ModuleLanguage.MainForm_ButtonRecTVCamStart_Text_Str)
                   Dim header() As String = Nothing
                   Dim samples = Recorded(form, header)
                   ' The recording keeps the player's 32×24 picture, and the header gives 768000
                   ' as the bit rate.
                   Assert.Equal({"STANDIN-MEDIA", "video", "32", "24", "768000"}, header)
                   Assert.Equal(New Size(32, 24), TestMedia.Picture(samples(0)).Size)
               End Sub)
    End Sub

    <Fact>
    Public Sub ScreenAreaIsRecordedFromTheOverlaysPlaceOnceAHotkeyIsSet()
        Ui.Run(Sub()
                   Dim form = Ui.MainWindow()
                   NewRecordingsFolder(form)
                   ' Without a hotkey the overlay refuses to start and shows a message.
                   ' AnswerMessage captures that message's text for the check below.
                   HotKey.RecScreen_Boolean = False
                   form.ButtonRecScreen.PerformClick()
                   Dim overlay = Global.LivePlayRecorder32.My.MyProject.Forms.RecScreenOverlayForm
                   Assert.True(overlay.Visible)
                   Assert.Equal(CStr(overlay.Top), overlay.LabelTopNumber.Text)
                   Dim refused = Ui.AnswerMessage()
                   overlay.ButtonStart.PerformClick()
                   Assert.Equal(Global.LivePlayRecorder32.ModuleLanguage.MainForm_ButtonRecScreenStart_Text_Str, form.ButtonRecScreen.Text)
                   Assert.Contains(Global.LivePlayRecorder32.ModuleLanguage.RecScreenOverlayForm_Msg_RecLargeScreenNeedHotKey_Str, refused())

                   HotKey.RecScreen_Boolean = True
                   HotKey.RecScreenModifiers_String = "Ctrl"
                   HotKey.RecScreenKey_String = "F9"
                   form.ButtonRecScreen.PerformClick()
                   ' The overlay is read again from My.Forms because the first one may have
                   ' closed, in which case the default instance is a new form.
                   overlay = Global.LivePlayRecorder32.My.MyProject.Forms.RecScreenOverlayForm
                   ' One step down puts the overlay one pixel below the saved top, so the later
                   ' check shows that the new position was saved.
                   overlay.ButtonDown.PerformClick()
                   overlay.ButtonRight.PerformClick()
                   Dim area As New Rectangle(overlay.Left, overlay.Top, overlay.Width, overlay.Height)
                   Assert.Equal(RecScreenSet.Top_Integer + 1, area.Top)
                   ' A magenta borderless window covers exactly the overlay's area, so the
                   ' captured centre pixel shows where the picture came from.
                   Using marker As New Form With {.FormBorderStyle = FormBorderStyle.None, .BackColor = Color.Magenta, .StartPosition = FormStartPosition.Manual, .Bounds = area, .ShowInTaskbar = False}
                       marker.Show()
                       overlay.BringToFront()
                       ' DoEvents lets the marker paint before capture starts.
                       Application.DoEvents()
                       overlay.ButtonStart.PerformClick()
                       Assert.Equal(Global.LivePlayRecorder32.ModuleLanguage.MainForm_ButtonRecScreenStop_Text_Str, form.ButtonRecScreen.Text)
                       ' Starting moves the main window off the area, so the window cannot appear
                       ' in the recorded picture.
                       Assert.False(form.Bounds.IntersectsWith(area))
                       Ui.Pump(1.2)
                       form.ButtonRecScreen.PerformClick()
                   End Using
                   HotKey = Nothing
                   Assert.Equal(Global.LivePlayRecorder32.ModuleLanguage.MainForm_ButtonRecScreenStart_Text_Str, form.ButtonRecScreen.Text)
                   ' Stopping saved the overlay's moved top position.
                   Assert.Equal(area.Top, RecScreenSet.Top_Integer)
                   Dim header() As String = Nothing
                   Dim samples = Recorded(form, header)
                   Dim picture As Bitmap = TestMedia.Picture(samples.Last())
                   ' Odd sides are raised to even, so an area 301 pixels wide would give a picture
                   ' 302 wide.
                   Assert.Equal(New Size(area.Width + area.Width Mod 2, area.Height + area.Height Mod 2), picture.Size)
                   ' A magenta centre in the last sample shows that the area under the overlay is
                   ' what was recorded.
                   Assert.Equal(Color.Magenta.ToArgb(), picture.GetPixel(picture.Width \ 2, picture.Height \ 2).ToArgb())
               End Sub)
    End Sub

    <Fact>
    Public Sub CameraPreviewShowsTheCameraAndTheTvButtonRecordsIt()
        Ui.Run(Sub()
                   Dim form = Ui.MainWindow()
                   NewRecordingsFolder(form)
                   ' Camera preview swaps the player for the camera picture box, and the wait
                   ' lasts until a first frame arrives.
                   form.m_M_PreviewCamera.PerformClick()
                   Assert.True(form.PictureBoxCam.Visible)
                   Assert.False(form.AxWindowsMediaPlayer1.Visible)
                   Ui.WaitFor(Function() form.PictureBoxCam.Image IsNot Nothing)
                   form.ButtonRecTVCam.PerformClick()
                   Assert.Matches("^\d{12}\.wmv$", form.FileListBoxRecFileList.FileName)
                   ' Open stays disabled while the camera recording runs and is enabled again once
                   ' it stops.
                   Assert.False(form.m_M_Open.Enabled)
                   Ui.Pump(1.2)
                   form.ButtonRecTVCam.PerformClick()
                   Assert.True(form.m_M_Open.Enabled)
                   ' The camera encoder keeps running after the recording stops while the preview
                   ' is still on. Turning the preview off stops it.
                   Assert.Equal(WMEncoderLib.WMENC_ENCODER_STATE.WMENC_ENCODER_RUNNING, AC_Encoder.RunState)
                   Dim header() As String = Nothing
                   Dim samples = Recorded(form, header)
                   ' The camera recording comes out at 320×240 and 384000 bits per second.
                   Assert.Equal({"STANDIN-MEDIA", "video", "320", "240", "384000"}, header)
                   form.m_M_PreviewCamera.PerformClick()
                   Assert.False(form.PictureBoxCam.Visible)
                   Assert.Equal(WMEncoderLib.WMENC_ENCODER_STATE.WMENC_ENCODER_STOPPED, AC_Encoder.RunState)
               End Sub)
    End Sub

    <Fact>
    Public Sub FormatDialogAppliesTheChosenSoundProfile()
        Ui.Run(Sub()
                   Dim form = Ui.MainWindow()
                   NewRecordingsFolder(form)
                   ' choose registers the dialog answer before the menu click, because the click
                   ' returns only when the dialog closes.
                   Dim choose = Sub(name As String)
                                    Ui.Answer(Sub(dialog)
                                                  Dim format As Global.LivePlayRecorder32.Rec_FormatForm = CType(dialog, Global.LivePlayRecorder32.Rec_FormatForm)
                                                  format.ComboBoxOK.Text = name
                                                  format.ButtonOK.PerformClick()
                                              End Sub)
                                    form.m_M_Rec_A_Format.PerformClick()
                                End Sub
                   choose("64kbps")
                   Assert.Equal("64kbps", RecFormat.Rec_A_Format_String)
                   ' The sound button's tooltip shows the chosen format followed by a line break.
                   Assert.Contains("64kbps" & vbNewLine, form.ToolTip1.GetToolTip(form.ButtonRecVoice))
                   ' A short sound recording is made at 64kbps before the format is changed.
                   form.ButtonRecVoice.PerformClick()
                   form.ButtonRecVoice.PerformClick()
                   choose("128kbps")
                   Dim header() As String = Nothing
                   Recorded(form, header)
                   ' The file made earlier still reads 64000. The list's selection is still that
                   ' file, and choosing 128kbps afterwards leaves it unchanged.
                   Assert.Equal("64000", header(4))
                   ' Each format menu opens the same dialog with its own list. The dialog is
                   ' closed without OK, so no format changes.
                   For Each menu In {Tuple.Create(form.m_M_Rec_AV_Format, 98), Tuple.Create(form.m_M_Rec_AS_Format, 98), Tuple.Create(form.m_M_Rec_AC_Format, 84)}
                       Dim listed As Integer
                       Ui.Answer(Sub(dialog)
                                     listed = CType(dialog, Global.LivePlayRecorder32.Rec_FormatForm).ComboBoxOK.Items.Count
                                     dialog.Close()
                                 End Sub)
                       menu.Item1.PerformClick()
                       Assert.Equal(menu.Item2, listed)
                   Next
               End Sub)
    End Sub

    <Fact>
    Public Sub DeviceDialogsListTheStandInDevicesAndStoreTheChoice()
        Ui.Run(Sub()
                   Dim form = Ui.MainWindow()
                   ' listed is filled inside the dialog handler and read after the click returns.
                   Dim listed As String() = Nothing
                   Ui.Answer(Sub(dialog)
                                 Dim camera As Global.LivePlayRecorder32.CameraDeviceForm = CType(dialog, Global.LivePlayRecorder32.CameraDeviceForm)
                                 listed = camera.ComboBoxOK.Items.Cast(Of String)().ToArray()
                                 camera.ComboBoxOK.Text = "Default_Video_Device"
                                 camera.ButtonOK.PerformClick()
                             End Sub)
                   form.m_M_CameraDevices.PerformClick()
                   Assert.Equal({"Default_Video_Device"}, listed)
                   Assert.Equal("DEVICE://Default_Video_Device", InputDevice.CameraDevice_String)

                   ' OS_UInt16 is set only around the sound device dialog and is put back to 0
                   ' right after it.
                   OS_UInt16 = 2600
                   Ui.Answer(Sub(dialog)
                                 Dim sound As Global.LivePlayRecorder32.AudioDeviceForm = CType(dialog, Global.LivePlayRecorder32.AudioDeviceForm)
                                 listed = sound.ComboBoxOK.Items.Cast(Of String)().ToArray()
                                 sound.ComboBoxOK.Text = "Line_In"
                                 sound.ButtonOK.PerformClick()
                             End Sub)
                   form.m_M_RecordingDevices.PerformClick()
                   OS_UInt16 = 0
                   Assert.Equal({"Default_Audio_Device", "Line_In"}, listed)
                   Assert.Equal("DEVICE://Line_In", InputDevice.AudioDevice_String)
                   ' The sound device is reset to the default so later recordings use it.
                   InputDevice.AudioDevice_String = DefaultAudioDevice_String
               End Sub)
    End Sub

    <Fact>
    Public Sub RecordingStopsByItselfAfterTheChosenTimeLength()
        Ui.Run(Sub()
                   Dim form = Ui.MainWindow()
                   NewRecordingsFolder(form)
                   ' A length of 2 seconds is kept in RecordTimeLength and also written to the
                   ' registry as Second_UShort.
                   SetRecordTimeLength(form, "2")
                   Assert.Equal(2UI, RecordTimeLength.AccountedSeconds_UInteger)
                   Assert.Equal(2, CInt(Registry.CurrentUser.OpenSubKey("Software\LivePlayRecorder\RecordTimeLength").GetValue("Second_UShort")))
                   form.ButtonRecVoice.PerformClick()
                   ' The limit timer runs alongside the recording. The wait allows up to 6 for the
                   ' button to return to Start without a second click.
                   Assert.True(form.TimerLimitedUserDefinition.Enabled)
                   Ui.WaitFor(Function() form.ButtonRecVoice.Text = Global.LivePlayRecorder32.ModuleLanguage.MainForm_ButtonRecVoiceStart_Text_Str, 6)
                   ' Clearing RecordTimeLength removes the limit for later tests.
                   RecordTimeLength = Nothing
               End Sub)
    End Sub

    <Fact>
    Public Sub StoppingUnlocksTheButtonsWhenTheTimeLengthWasSetDuringTheRecording()
        Ui.Run(Sub()
                   Dim form = Ui.MainWindow()
                   NewRecordingsFolder(form)
                   ' The recording starts with no time length, so the limit is added in the middle
                   ' of it.
                   RecordTimeLength = Nothing
                   form.ButtonRecVoice.PerformClick()
                   ' Recording sound locks the screen button.
                   Assert.False(form.ButtonRecScreen.Enabled)
                   SetRecordTimeLength(form, "3")
                   Assert.Equal(3UI, RecordTimeLength.AccountedSeconds_UInteger)
                   ' AnswerMessage would capture any message box shown while stopping, and Null
                   ' means none appeared.
                   Dim message = Ui.AnswerMessage()
                   form.ButtonRecVoice.PerformClick()
                   Assert.Null(message())
                   Assert.Equal(Global.LivePlayRecorder32.ModuleLanguage.MainForm_ButtonRecVoiceStart_Text_Str, form.ButtonRecVoice.Text)
                   ' Stopping unlocks the other recording buttons even though the time length
                   ' changed while they were locked.
                   Assert.True(form.ButtonRecScreen.Enabled AndAlso form.ButtonRecTVCam.Enabled)
                   RecordTimeLength = Nothing
               End Sub)
    End Sub

End Class
