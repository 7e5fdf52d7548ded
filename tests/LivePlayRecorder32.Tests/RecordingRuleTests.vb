Imports LivePlayRecorder32.ModuleFirst
Imports LivePlayRecorder32.WMEncoderModule

Public Class RecordingRuleTests

    ''' <summary>Records the screen area for a moment with the given format; gives the size of its picture.</summary>
    Private Shared Function ScreenPictureSize(ByVal form As Global.LivePlayRecorder32.MainForm, ByVal format As String, ByVal area As Rectangle) As Size
        RecFormat.Rec_AS_Format_String = format
        HotKey.RecScreenModifiers_String = ""
        isRecordFullScreen_Boolean = False
        ' StartRec_AS takes top, left, height and width, which is not the order the Rectangle
        ' constructor uses, and the helper requires it to return 0.
        Assert.Equal(0L, form.StartRec_AS(area.Top, area.Left, area.Height, area.Width))
        ' Clicking the screen button while it records stops the recording, as the screen-area test
        ' in RecordingTests shows, so the file is complete before it is read.
        form.ButtonRecScreen.PerformClick()
        Dim header() As String = Nothing
        ' Recorded reads the file selected in the recordings list, and only the first sample's
        ' picture is decoded to get its size.
        Return TestMedia.Picture(RecordingTests.Recorded(form, header)(0)).Size
    End Function

    <Fact>
    Public Sub ScreenOutputSizeFollowsTheFormatName()
        Ui.Run(Sub()
                   Dim form = Ui.MainWindow()
                   RecordingTests.NewRecordingsFolder(form)
                   ' The odd sides make the rounding visible. At half, 301×201 is 150.5×100.5 and
                   ' the expected size is 150×100. At three quarters it is 225.75×150.75 and the
                   ' expected size is 226×152, so 151 is raised to even. At the same size, both
                   ' odd sides are raised to 302×202.
                   Dim area As New Rectangle(100, 100, 301, 201)
                   Assert.Equal(New Size(150, 100), ScreenPictureSize(form, "1/2 Size of Source 768Kbps", area))
                   Assert.Equal(New Size(226, 152), ScreenPictureSize(form, "3/4 Size of Source 256Kbps", area))
                   Assert.Equal(New Size(302, 202), ScreenPictureSize(form, "Same Size of Source 128Kbps", area))
                   ' A format named by fixed dimensions ignores the area, so the picture is
                   ' 160×120 whatever the source size is.
                   Assert.Equal(New Size(160, 120), ScreenPictureSize(form, "160X120 1024Kbps", area))
                   ' Format strings are shared module state, so the default is put back for the
                   ' tests that follow.
                   RecFormat.Rec_AS_Format_String = Rec_AS_FormatDefault_String
               End Sub)
    End Sub

    <Fact>
    Public Sub CroppingMarginsAreEvenAndNeverNegative()
        Ui.Run(Sub()
                   Dim form = Ui.MainWindow()
                   RecordingTests.NewRecordingsFolder(form)
                   ' Overlay margins of 4 on each side are added to what is cropped from the
                   ' screen edges. The area starts 11 pixels left of the screen and is as tall as
                   ' the screen, so some raw margins come out negative.
                   RecScreenOverlayFormTopMargin_Integer = 4 : RecScreenOverlayFormBottomMargin_Integer = 4
                   RecScreenOverlayFormLeftMargin_Integer = 4 : RecScreenOverlayFormRightMargin_Integer = 4
                   Dim screen As Rectangle = System.Windows.Forms.Screen.PrimaryScreen.Bounds
                   ScreenPictureSize(form, "Same Size of Source 768Kbps", New Rectangle(-11, 101, 200, screen.Height))
                   ' Top: 101 + 4 = 105, lowered to the even 104.
                   Assert.Equal(104, AS_SrcVid.CroppingTopMargin)
                   ' Left: -11 + 4 = -7, which is clamped to 0. Bottom: the area starts 101 down
                   ' and is a full screen tall, so screen height - (101 + screen height) + 4 =
                   ' -97, which is also clamped to 0.
                   Assert.Equal(0, AS_SrcVid.CroppingLeftMargin)
                   Assert.Equal(0, AS_SrcVid.CroppingBottomMargin)
                   ' Right: the area's right edge is -11 + 200 = 189. The screen width minus 189,
                   ' plus 4, has its odd remainder dropped by the Mod 2 term so the result is
                   ' even.
                   Assert.Equal(screen.Width + 11 - 200 + 4 - (screen.Width + 11 - 200 + 4) Mod 2, AS_SrcVid.CroppingRightMargin)
                   ' The overlay margins are shared module fields, so they are reset to 0.
                   RecScreenOverlayFormTopMargin_Integer = 0 : RecScreenOverlayFormBottomMargin_Integer = 0
                   RecScreenOverlayFormLeftMargin_Integer = 0 : RecScreenOverlayFormRightMargin_Integer = 0
               End Sub)
    End Sub

    <Fact>
    Public Sub TvOutputSizeFollowsTheFormatName()
        Ui.Run(Sub()
                   Dim form = Ui.MainWindow()
                   RecordingTests.NewRecordingsFolder(form)
                   ' A scaled format and a fixed-size format are each tried on the same 30-second
                   ' video.
                   For Each name As String In {"1/2 Size of Source 512Kbps", "176X144 768Kbps"}
                       RecFormat.Rec_AV_Format_String = name
                       PlaybackTests.OpenVideo(30)
                       ' The first click starts recording the player's picture and the second
                       ' stops it, well before playback ends.
                       form.ButtonRecTVCam.PerformClick()
                       form.ButtonRecTVCam.PerformClick()
                       form.ButtonStop.PerformClick()
                       Dim header() As String = Nothing
                       Dim size As Size = TestMedia.Picture(RecordingTests.Recorded(form, header)(0)).Size
                       ' With the 32×24 player picture seen in the TV recording test, halving
                       ' gives 16×12. The 12 is lifted to the 16-pixel floor checked in the
                       ' encoder-size test, which gives 16×16.
                       Assert.Equal(If(name.StartsWith("1/2"), New Size(16, 16), New Size(176, 144)), size)
                   Next
                   ' The default TV format is restored because the format string is shared module
                   ' state.
                   RecFormat.Rec_AV_Format_String = Rec_AV_FormatDefault_String
               End Sub)
    End Sub

    <Fact>
    Public Sub EncoderSizeIsRoundedUpToEvenAndKeptWithin16And2000()
        Ui.Run(Sub()
                   Ui.MainWindow()
                   ' The odd width 1025 is raised to the even 1026, and the height 7 is below the
                   ' floor, so it is lifted to 16.
                   Assert.True(ini_AS_Encoder_Boolean(0, 1025, 7))
                   Assert.Equal(1026, AS_Audnc.VideoWidth(0))
                   Assert.Equal(16, AS_Audnc.VideoHeight(0))
                   ' Both sides end at 2000: 3001 is cut to the 2000 ceiling, and the odd 1999 is
                   ' raised to the even 2000.
                   Assert.True(ini_AV_Encoder_Boolean(0, 3001, 1999))
                   Assert.Equal(2000, AV_Audnc.VideoWidth(0))
                   Assert.Equal(2000, AV_Audnc.VideoHeight(0))
                   ' With a width of 65535 the call reports failure instead of clamping, so
                   ' callers have to check the Boolean it returns.
                   Assert.False(ini_AV_Encoder_Boolean(0, 65535, 100))
               End Sub)
    End Sub

    <Fact>
    Public Sub TvAndScreenStartsGiveUpWhileTheRecordingsFolderIsMissing()
        Ui.Run(Sub()
                   Dim form = Ui.MainWindow()
                   Dim place As Point = form.Location
                   Dim folder As String = RecordingTests.NewRecordingsFolder(form)
                   ' Deleting the folder right after creating it makes every recording start fail
                   ' until the folder exists again.
                   Directory.Delete(folder)
                   ' Each TV retry moves the window; starts that kept retrying find the folder and record.
                   Dim moves As Integer
                   ' The folder comes back only at 200 moves, so a folder still missing at the end
                   ' proves the TV start gave up before that.
                   Dim retried As EventHandler = Sub()
                                                     moves += 1
                                                     If moves = 200 Then Directory.CreateDirectory(folder)
                                                 End Sub
                   AddHandler form.LocationChanged, retried
                   PlaybackTests.OpenVideo(30)
                   form.ButtonRecTVCam.PerformClick()
                   RemoveHandler form.LocationChanged, retried
                   ' The button still shows its Start text, so no TV recording began.
                   Assert.Equal(Global.LivePlayRecorder32.ModuleLanguage.MainForm_ButtonRecTVCamStart_Text_Str, form.ButtonRecTVCam.Text)
                   form.ButtonStop.PerformClick()

                   ' A hotkey is set so the overlay's start is not stopped by the hotkey refusal
                   ' shown in the screen-area test in RecordingTests.
                   HotKey.RecScreen_Boolean = True
                   HotKey.RecScreenModifiers_String = "Ctrl"
                   HotKey.RecScreenKey_String = "F9"
                   form.ButtonRecScreen.PerformClick()
                   Dim failures As Integer
                   ' Each failed screen start shows a modal form that blocks the click. The timer
                   ' ticks inside that modal loop, closes the newest modal form and counts it, and
                   ' it would recreate the folder on the 30th.
                   Dim closer As New Timer With {.Interval = 20}
                   AddHandler closer.Tick, Sub()
                                               Dim box As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal)
                                               If box Is Nothing Then Exit Sub
                                               failures += 1
                                               box.Close()
                                               If failures = 30 Then Directory.CreateDirectory(folder)
                                           End Sub
                   closer.Start()
                   ' This click returns only when the screen start has stopped retrying.
                   Global.LivePlayRecorder32.My.MyProject.Forms.RecScreenOverlayForm.ButtonStart.PerformClick()
                   closer.Dispose()
                   ' HotKey is shared module state, and clearing it keeps the Ctrl+F9 setting out
                   ' of later tests.
                   HotKey = Nothing
                   ' The expected 21 boxes are fewer than the 30 that would recreate the folder,
                   ' so the screen start gave up by itself. The missing folder confirms that
                   ' neither start brought it back.
                   Assert.Equal(21, failures)
                   Assert.Equal(Global.LivePlayRecorder32.ModuleLanguage.MainForm_ButtonRecScreenStart_Text_Str, form.ButtonRecScreen.Text)
                   Assert.False(Directory.Exists(folder))
                   ' The TV retries moved the window, so its first position is restored.
                   form.Location = place
               End Sub)
    End Sub

    <Fact>
    Public Sub EncodersMadeAtStartUseTheSavedFormatNotTheLastListed()
        Ui.Run(Sub()
                   Ui.MainWindow()
                   ' The format indexes and list lengths are saved first, because the cleanup
                   ' below trims both lists back to these counts.
                   Dim indexes() As Integer = {AV_Index_Integer, AS_Index_Integer}
                   Dim lists() As ComboBox = {Global.LivePlayRecorder32.My.MyProject.Forms.Rec_FormatForm.ComboBox_AV_ALL, Global.LivePlayRecorder32.My.MyProject.Forms.Rec_FormatForm.ComboBox_AS_ALL}
                   Dim listed() As Integer = lists.Select(Function(list) list.Items.Count).ToArray()
                   ' Both saved formats name 128Kbps, so each written header must show 128000
                   ' whatever entry sits last in the lists.
                   RecFormat.Rec_AV_Format_String = "320X240 128Kbps"
                   RecFormat.Rec_AS_Format_String = "320X240 128Kbps"
                   Assert.True(ini_AV_Encoder_Boolean(9999, 0, 0))
                   Assert.True(ini_AS_Encoder_Boolean(9999, 0, 0))
                   Dim file As String = Path.Combine(TestMedia.NewFolder(), "start.wmv")
                   ' Each encoder writes a short file to the same path. Header field 4 holds the
                   ' bit rate, so 128Kbps reads back as 128000.
                   For Each encoder As WMEncoderLib.WMEncoder In {AV_Encoder, AS_Encoder}
                       encoder.File.LocalFileName = file
                       encoder.Start()
                       encoder.Stop()
                       Dim header() As String = Nothing
                       TestMedia.Read(file, header)
                       Assert.Equal("128000", header(4))
                   Next
                   ' Removing at the old count again and again drops every entry past it until
                   ' each list has its saved length.
                   For i As Integer = 0 To 1
                       While lists(i).Items.Count > listed(i)
                           lists(i).Items.RemoveAt(listed(i))
                       End While
                   Next
                   ' The saved indexes and default formats are restored for the tests that follow.
                   AV_Index_Integer = indexes(0) : AS_Index_Integer = indexes(1)
                   RecFormat.Rec_AV_Format_String = Rec_AV_FormatDefault_String
                   RecFormat.Rec_AS_Format_String = Rec_AS_FormatDefault_String
               End Sub)
    End Sub

    <Fact>
    Public Sub LockingForTvFreezesTheWindowAndUnlockingFreesIt()
        Ui.Run(Sub()
                   Dim form = Ui.MainWindow()
                   ' Mode 2 locks for TV recording. Pinning MaximumSize to the current size stops
                   ' resizing, and CanMoveable_Boolean is cleared as well.
                   Ui.CallPrivate(form, "LockControl", CUShort(2))
                   Assert.False(form.m_M.Enabled)
                   Assert.False(form.ButtonRecVoice.Enabled)
                   Assert.False(form.ListBoxChannels.Enabled)
                   Assert.Equal(form.Size, form.MaximumSize)
                   Assert.False(CanMoveable_Boolean)
                   ' Unlocking sets MaximumSize back to Size.Empty, which means no size limit.
                   Ui.CallPrivate(form, "ULockControl", CUShort(2))
                   Assert.True(form.m_M.Enabled)
                   Assert.True(form.ButtonRecVoice.Enabled)
                   Assert.True(form.ListBoxChannels.Enabled)
                   Assert.Equal(Size.Empty, form.MaximumSize)
                   Assert.True(CanMoveable_Boolean)
                   ' Mode 1 disables a different set: the screen button and the sound format menu.
                   Ui.CallPrivate(form, "LockControl", CUShort(1))
                   Assert.False(form.ButtonRecScreen.Enabled)
                   Assert.False(form.m_M_Rec_A_Format.Enabled)
                   Ui.CallPrivate(form, "ULockControl", CUShort(1))
                   Assert.True(form.ButtonRecScreen.Enabled)
                   Assert.True(form.m_M_Rec_A_Format.Enabled)
                   ' The file-size timer is switched off so it does not keep ticking on the window
                   ' after the test.
                   form.TimerRecFileSize.Enabled = False
               End Sub)
    End Sub

End Class
