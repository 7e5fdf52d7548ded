Imports LivePlayRecorder32
Imports LivePlayRecorder32.ModuleFirst

Public Class HotkeyAndRuleTests

    ''' <summary>
    ''' Runs the external xdotool program with a "key" argument and waits for it to exit, so the
    ''' keystrokes have been sent before the caller starts checking for their effect.
    ''' </summary>
    Private Shared Sub PressKeys(ByVal keys As String)
        Using xdotool As Process = Process.Start(New ProcessStartInfo("xdotool", "key " & keys) With {.UseShellExecute = False})
            xdotool.WaitForExit()
        End Using
    End Sub

    ''' <summary>
    ''' Sets the voice-recording hotkey to Ctrl+F8 in the system-wide hotkey dialog. The enabled
    ''' flag decides whether the hotkey is on, so one helper can both register and later drop the
    ''' same key combination.
    ''' </summary>
    Private Shared Sub SetVoiceHotkey(ByVal form As MainForm, ByVal enabled As Boolean)
        Ui.Answer(Sub(dialog)
                      Dim hotkeys As SystemWideHotkeyForm = CType(dialog, SystemWideHotkeyForm)
                      hotkeys.CheckBoxRecVoice.Checked = enabled
                      hotkeys.ComboBoxRecVoiceModifiers.Text = "Ctrl"
                      hotkeys.ComboBoxRecVoiceKey.Text = "F8"
                      Ui.AnswerMessage()
                      hotkeys.ButtonOK.PerformClick()
                  End Sub)
        form.m_M_SystemWideHotkey.PerformClick()
    End Sub

    <Fact>
    Public Sub SavedSoundHotkeyStartsAndStopsRecordingUntilItIsReleased()
        Ui.Run(Sub()
                   Dim form = Ui.MainWindow()
                   RecordingTests.NewRecordingsFolder(form)
                   SetVoiceHotkey(form, True)
                   ' Clicking OK stores the chosen key under the current user's RecVoice registry
                   ' subkey, so reading "F8" back shows that the setting was saved and not only
                   ' shown in the dialog.
                   Assert.Equal("F8", Registry.CurrentUser.OpenSubKey("Software\LivePlayRecorder\SystemWideHotKey\RecVoice").GetValue("RecVoiceKey_String"))
                   ' While voice recording runs, the button shows the stop caption, so comparing
                   ' with that caption tells recording from idle.
                   Dim recording As String = Global.LivePlayRecorder32.ModuleLanguage.MainForm_ButtonRecVoiceStop_Text_Str
                   ' The same Ctrl+F8 press toggles recording: the first press starts it and the
                   ' second press below stops it.
                   PressKeys("ctrl+F8")
                   Ui.WaitFor(Function() form.ButtonRecVoice.Text = recording)
                   PressKeys("ctrl+F8")
                   Ui.WaitFor(Function() form.ButtonRecVoice.Text <> recording)
                   ' After the hotkey is turned off, a further press must not start recording. A
                   ' half-second pause gives any stray hotkey time to act before the caption is
                   ' checked.
                   SetVoiceHotkey(form, False)
                   PressKeys("ctrl+F8")
                   Ui.Pump(0.5)
                   Assert.NotEqual(recording, form.ButtonRecVoice.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub KeyNamesAndModifiersMapToWindowsCodes()
        Ui.Run(Sub()
                   Dim form = Ui.MainWindow()
                   ' The expected values are Windows virtual-key codes: digits and letters map to
                   ' their character codes (0x30 for "0", 0x5A for "Z") and F12 maps to 0x7B. A
                   ' name outside those groups, such as Tab, gives 0.
                   Assert.Equal(&H30, form.GetKeyCode("0"))
                   Assert.Equal(&H5A, form.GetKeyCode("Z"))
                   Assert.Equal(&H7B, form.GetKeyCode("F12"))
                   Assert.Equal(0, form.GetKeyCode("Tab"))
                   HotKey.RecScreen_Boolean = True
                   HotKey.RecScreenKey_String = "S"
                   ' Modifier text is summed into RegisterHotKey flags, with Alt as 1, Ctrl as 2
                   ' and Shift as 4. So "Shift + Ctrl" gives 4+2=6, "Ctrl + Alt" gives 2+1=3 and
                   ' "Shift" alone gives 4.
                   For Each pair In {Tuple.Create("Shift + Ctrl", 6US), Tuple.Create("Ctrl + Alt", 3US), Tuple.Create("Shift", 4US)}
                       HotKey.RecScreenModifiers_String = pair.Item1
                       form.RegSystemWideHotKeyRecScreen()
                       Assert.Equal(pair.Item2, HotKey.RecScreenModifiers_UShort)
                       ' Each pass unregisters the hotkey, so the next pass can register the same
                       ' hotkey ID again.
                       UnregisterHotKey(form.Handle.ToInt32(), HotKey.RecScreenHotKeyID_Int32)
                   Next
                   ' HotKey is shared module state that this test filled in, so it is cleared
                   ' before later tests run.
                   HotKey = Nothing
               End Sub)
    End Sub

    <Fact>
    Public Sub WindowMovesOffAnAreaThatCoversOrCrossesIt()
        Ui.Run(Sub()
                   Dim form = Ui.MainWindow()
                   form.Bounds = New Rectangle(100, 100, 400, 300)
                   ' The arguments are a horizontal segment from x 0 to 600 at y 150 and a
                   ' vertical segment at x 300 from y 100 to 400. At y 150 each segment lies
                   ' within the other's span, so they cross. At y 50 the horizontal line passes
                   ' above the vertical one, so they do not.
                   Assert.True(Ui.CallPrivate(form, "isHVLinesCrossed", 0, 150, 600, 150, 300, 100, 300, 400))
                   Assert.False(Ui.CallPrivate(form, "isHVLinesCrossed", 0, 50, 600, 50, 300, 100, 300, 400))
                   ' The window spans x 100 to 500 and lies inside a 500-wide area that starts at
                   ' 50. It is moved 10 pixels past the area's right edge: 50+500+10=560.
                   Ui.CallPrivate(form, "CrossMove", 50, 50, 500, 500)
                   Assert.Equal(50 + 500 + 10, form.Left)
                   form.Bounds = New Rectangle(900, 100, 300, 300)
                   ' Here the window is pushed to the left of the area instead. An area whose left
                   ' edge is at 800 puts a 300-wide window at 800-300-10=490.
                   Ui.CallPrivate(form, "CrossMove", 150, 800, 100, 400)
                   Assert.Equal(800 - 300 - 10, form.Left)
                   form.Bounds = New Rectangle(20, 500, 300, 300)
                   ' This window at y 500 to 800 does not meet the area, so its Left stays 20.
                   Ui.CallPrivate(form, "CrossMove", 100, 800, 100, 400)
                   Assert.Equal(20, form.Left)
               End Sub)
    End Sub

    <Fact>
    Public Sub SizesAndPaddedNumbersAreFormattedAsTheListShowsThem()
        Ui.Run(Sub()
                   Dim form = Ui.MainWindow()
                   Dim folder As String = TestMedia.NewFolder()
                   File.WriteAllBytes(Path.Combine(folder, "a"), New Byte(999) {})
                   File.WriteAllBytes(Path.Combine(folder, "b"), New Byte(2047) {})
                   ' The size is bytes \ 1024 + 1. So 1000 bytes gives 0+1, shown as "1KB", and
                   ' 2048 bytes gives 2+1, shown as "3KB"; the extra 1 is added even for an exact
                   ' multiple of 1024.
                   Assert.Equal("1KB", Ui.CallPrivate(form, "MediaFileSize", Path.Combine(folder, "a")))
                   Assert.Equal("3KB", Ui.CallPrivate(form, "MediaFileSize", Path.Combine(folder, "b")))
                   ' InsertZeroAtStr gives the requested width: a shorter string gets leading
                   ' zeros ("7" becomes "07"), and a longer one keeps only its last characters
                   ' ("2026" becomes "26").
                   Assert.Equal("07", Ui.CallPrivate(form, "InsertZeroAtStr", "7", 2US))
                   Assert.Equal("26", Ui.CallPrivate(form, "InsertZeroAtStr", "2026", 2US))
               End Sub)
    End Sub

    <Fact>
    Public Sub ImportRefusesAFileWithoutAChannelPair()
        Ui.Run(Sub()
                   Dim form = Ui.MainWindow()
                   Dim file As String = Path.Combine(TestMedia.NewFolder(), "short.ini")
                   ' The file has the list header and one channel name but no line after it, so
                   ' the name has no pair. Import must show the refusal message and leave the
                   ' channel count unchanged.
                   IO.File.WriteAllLines(file, {"LPRChannelList", "T_Alone"})
                   Dim count As Integer = form.ListBoxChannels.Items.Count
                   Dim message As Func(Of String) = Nothing
                   Ui.Answer(Sub(dialog)
                                 message = Ui.AnswerMessage()
                                 Ui.ChooseFile(dialog, file)
                             End Sub)
                   form.m_ListBoxChannels_ImportChannels.PerformClick()
                   Assert.Contains(Global.LivePlayRecorder32.ModuleLanguage.MainForm_Msg_m_ListBoxChannels_ImportChannels_Click_Str, message())
                   Assert.Equal(count, form.ListBoxChannels.Items.Count)
               End Sub)
    End Sub

End Class
