' Handles several main-window events and settings: it filters navigation in the embedded ad
' browser, reads and writes two system-wide hotkeys and a record-length limit under
' HKEY_CURRENT_USER\Software\LivePlayRecorder, and registers those hotkeys with Windows. The Read
' methods fill the shared HotKey and RecordTimeLength state. The Reg methods turn HotKey's strings
' into modifier flags and virtual-key codes (through GetKeyCode) and then call RegisterHotKey, and
' the Save methods write that state back. Two timers compare the WatchRecTime stopwatch with a
' trial limit and with the user's limit, and stop recording by invoking the first enabled record
' button's Click handler. The registry and registration methods trap errors with On Error and
' return quietly.
Imports Microsoft.Win32
Imports WMPLib


Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region "Event-Handling Code - Module First"

    ''' <summary>
    ''' Any error in this handler jumps to L2 and leaves the navigation uncancelled. The site
    ''' prefixes are tested with StartsWith, so a URL shorter than a prefix goes on to the tests
    ''' below.
    ''' </summary>
    Private Sub WebBrowserAds_Navigating(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserNavigatingEventArgs) Handles WebBrowserAds.Navigating
        On Error GoTo L2

        ' Every early Exit Sub below leaves Cancel False, so that navigation goes ahead inside the
        ' control.
        If e.Url.ToString.Length <= 10 Then
            Exit Sub '当NaviGating事件发生时，最先有e.Url只有"about:"，故延后进行处理
            '某些特殊情况可能会仅返回about，不处理，故其他处理要尽量小心
        ElseIf e.Url.ToString = "about:blank" Then
            Exit Sub '防官方网站自循环
        ElseIf e.Url.ToString = CStr(AdsCurrentUrl_String(1)) Then
            Exit Sub '官方网站页面没有真正Navigating，点击了新闻写文章的链接，故不处理
            '官方网站自循环已经被放行，故可仅提防其他网站循环，提防http有写前缀的，提防conten通过res命令行显示
        ElseIf e.Url.ToString.StartsWith("http://www.sw.example") = True Then '出现ADS的Navigating时立即跳转到新页面，故前21个后字符将不同
            Exit Sub 'goURL出现后立即跳转，第20个字符表现出将不同
        ElseIf e.Url.ToString.StartsWith("http://www.dev.example") = True Then
            Exit Sub
        ElseIf e.Url.ToString.StartsWith("http://www.voice.example") = True Then
            Exit Sub
        ElseIf e.Url.ToString.StartsWith("http://www.listen.example") = True Then
            Exit Sub
        ElseIf e.Url.ToString.StartsWith("http://www.mediacapture.example") = True Then
            Exit Sub

            '放行以res://开头的此开源语句
        ElseIf LCase(e.Url.ToString.Substring(0, 8)) = "res://a:" = True Then
            Exit Sub
        ElseIf LCase(e.Url.ToString.Substring(0, 8)) = "res://b:" = True Then
            Exit Sub
        ElseIf LCase(e.Url.ToString.Substring(0, 8)) = "res://c:" = True Then
            Exit Sub
        ElseIf LCase(e.Url.ToString.Substring(0, 8)) = "res://d:" = True Then
            Exit Sub
        ElseIf LCase(e.Url.ToString.Substring(0, 8)) = "res://e:" = True Then
            Exit Sub
        ElseIf LCase(e.Url.ToString.Substring(0, 8)) = "res://f:" = True Then
            Exit Sub
        ElseIf LCase(e.Url.ToString.Substring(0, 8)) = "res://g:" = True Then
            Exit Sub
        ElseIf LCase(e.Url.ToString.Substring(0, 8)) = "res://h:" = True Then
            Exit Sub
        ElseIf LCase(e.Url.ToString.Substring(0, 8)) = "res://i:" = True Then
            Exit Sub
        ElseIf LCase(e.Url.ToString.Substring(0, 8)) = "res://j:" = True Then
            Exit Sub
        ElseIf LCase(e.Url.ToString.Substring(0, 8)) = "res://k:" = True Then
            Exit Sub
        ElseIf LCase(e.Url.ToString.Substring(0, 8)) = "res://l:" = True Then
            Exit Sub
        ElseIf LCase(e.Url.ToString.Substring(0, 8)) = "res://m:" = True Then
            Exit Sub
        ElseIf LCase(e.Url.ToString.Substring(0, 8)) = "res://n:" = True Then
            Exit Sub
        ElseIf LCase(e.Url.ToString.Substring(0, 8)) = "res://o:" = True Then
            Exit Sub
        ElseIf LCase(e.Url.ToString.Substring(0, 8)) = "res://p:" = True Then
            Exit Sub
        ElseIf LCase(e.Url.ToString.Substring(0, 8)) = "res://q:" = True Then
            Exit Sub
        ElseIf LCase(e.Url.ToString.Substring(0, 8)) = "res://r:" = True Then
            Exit Sub
        ElseIf LCase(e.Url.ToString.Substring(0, 8)) = "res://s:" = True Then
            Exit Sub
        ElseIf LCase(e.Url.ToString.Substring(0, 8)) = "res://t:" = True Then
            Exit Sub
        ElseIf LCase(e.Url.ToString.Substring(0, 8)) = "res://u:" = True Then
            Exit Sub
        ElseIf LCase(e.Url.ToString.Substring(0, 8)) = "res://v:" = True Then
            Exit Sub
        End If


        ' Navigations are taken out of the control only once the page has fully loaded, so links
        ' and redirects during loading pass through. After load, every URL not let through above
        ' is cancelled. Only http, https and mailto are handed to the system's default handler,
        ' and any other scheme is simply dropped.
        If WebBrowserAds.ReadyState = WebBrowserReadyState.Complete Then
            e.Cancel = True
            If e.Url.Scheme = Uri.UriSchemeHttp Or e.Url.Scheme = Uri.UriSchemeHttps Or e.Url.Scheme = Uri.UriSchemeMailto Then
                System.Diagnostics.Process.Start(e.Url.ToString)
            End If
        End If

        Exit Sub
L2:
    End Sub

    Private Sub m_M_HelpOnline_Click(ByVal sender As Object, ByVal e As EventArgs) Handles m_M_HelpOnline.Click
        ' Process.Start on a URL string opens it with the shell's default handler.
        Process.Start(MyApp_AppURL_Str & "/faq.htm")
    End Sub

    Private Sub m_M_SystemWideHotkey_Click(ByVal sender As Object, ByVal e As EventArgs) Handles m_M_SystemWideHotkey.Click
        ChangeMainFormTopMost()

        ' ShowDialog is modal, so this handler returns only after the hotkey dialog closes.
        SystemWideHotkeyForm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Loads the voice-record hotkey from the registry into HotKey, and a missing key leaves HotKey
    ''' unchanged. Values come back as objects and are converted implicitly, so a stored "True" or
    ''' "False" becomes the Boolean and an absent value becomes False or Nothing. A conversion or
    ''' access error jumps to L0, which disables the hotkey and empties both strings.
    ''' </summary>
    Public Sub ReadSystemWideHotKeyRecVoice()
        On Error GoTo L0
        Dim SubKey As RegistryKey
        SubKey = Registry.CurrentUser.OpenSubKey("Software\LivePlayRecorder\SystemWideHotKey\RecVoice")
        If SubKey Is Nothing Then '防止注册表信息有变
        Else
            HotKey.RecVoiceModifiers_String = SubKey.GetValue("RecVoiceModifiers_String")
            HotKey.RecVoiceKey_String = SubKey.GetValue("RecVoiceKey_String")
            HotKey.RecVoice_Boolean = SubKey.GetValue("RecVoice_Boolean")
            SubKey.Close() '未关闭时，可能不能写入
        End If
        Exit Sub
L0:
        HotKey.RecVoice_Boolean = False
        HotKey.RecVoiceModifiers_String = ""
        HotKey.RecVoiceKey_String = ""
    End Sub

    ''' <summary>
    ''' Writes all three fields as REG_SZ strings, with the Boolean written through CStr as "True"
    ''' or "False", the form the reader converts back. CreateSubKey opens the key if it already
    ''' exists, so values are overwritten in place. Any error is swallowed, and nothing reports
    ''' whether the write happened.
    ''' </summary>
    Public Sub SaveSystemWideHotKeyRecVoice()
        On Error GoTo L0
        Dim SubKey As RegistryKey
        SubKey = Registry.CurrentUser.CreateSubKey("Software\LivePlayRecorder\SystemWideHotKey\RecVoice") '写入之
        SubKey.SetValue("RecVoiceModifiers_String", HotKey.RecVoiceModifiers_String, RegistryValueKind.String)
        SubKey.SetValue("RecVoiceKey_String", HotKey.RecVoiceKey_String, RegistryValueKind.String)
        SubKey.SetValue("RecVoice_Boolean", CStr(HotKey.RecVoice_Boolean), RegistryValueKind.String)
        SubKey.Close()
        Exit Sub
L0:
    End Sub

    ''' <summary>
    ''' Same pattern as the voice reader, for the screen-record hotkey under its own subkey.
    ''' </summary>
    Public Sub ReadSystemWideHotKeyRecScreen()
        On Error GoTo L0
        Dim SubKey As RegistryKey
        SubKey = Registry.CurrentUser.OpenSubKey("Software\LivePlayRecorder\SystemWideHotKey\RecScreen")
        If SubKey Is Nothing Then '防止注册表信息有变
        Else
            HotKey.RecScreenModifiers_String = SubKey.GetValue("RecScreenModifiers_String")
            HotKey.RecScreenKey_String = SubKey.GetValue("RecScreenKey_String")
            HotKey.RecScreen_Boolean = SubKey.GetValue("RecScreen_Boolean")
            SubKey.Close() '未关闭时，可能不能写入
        End If
        Exit Sub
L0:
        HotKey.RecScreen_Boolean = False
        HotKey.RecScreenModifiers_String = ""
        HotKey.RecScreenKey_String = ""
    End Sub

    ''' <summary>
    ''' Same pattern as the voice writer, for the screen-record fields.
    ''' </summary>
    Public Sub SaveSystemWideHotKeyRecScreen()
        On Error GoTo L0
        Dim SubKey As RegistryKey
        SubKey = Registry.CurrentUser.CreateSubKey("Software\LivePlayRecorder\SystemWideHotKey\RecScreen") '写入之
        SubKey.SetValue("RecScreenModifiers_String", HotKey.RecScreenModifiers_String, RegistryValueKind.String)
        SubKey.SetValue("RecScreenKey_String", HotKey.RecScreenKey_String, RegistryValueKind.String)
        SubKey.SetValue("RecScreen_Boolean", CStr(HotKey.RecScreen_Boolean), RegistryValueKind.String)
        SubKey.Close()
        Exit Sub
L0:
    End Sub

    '录音
    Public Sub RegSystemWideHotKeyRecVoice()
        ' Registers the voice hotkey only when it is enabled. When it is disabled, the method
        ' returns without touching any existing registration.
        On Error GoTo L0

        If HotKey.RecVoice_Boolean = False Then
            Exit Sub
        End If

        Dim i As Integer

        ' Each name maps to the Win32 MOD_ flags ORed together (Alt 1, Ctrl 2, Shift 4), so "Shift
        ' + Ctrl" gives 4 Or 2 = 6. A string matching none of the six cases leaves
        ' RecVoiceModifiers_UShort at whatever it held before.
        Select Case HotKey.RecVoiceModifiers_String
            Case "Shift"
                HotKey.RecVoiceModifiers_UShort = &H4S
            Case "Ctrl"
                HotKey.RecVoiceModifiers_UShort = &H2S
            Case "Alt"
                HotKey.RecVoiceModifiers_UShort = &H1S
            Case "Shift + Ctrl"
                HotKey.RecVoiceModifiers_UShort = &H6S
            Case "Shift + Alt"
                HotKey.RecVoiceModifiers_UShort = &H5S
            Case "Ctrl + Alt"
                HotKey.RecVoiceModifiers_UShort = &H3S
        End Select


        ' The old atom is deleted before a fresh one is added under the same name. The new atom
        ' value becomes the ID passed to RegisterHotKey, and WM_HOTKEY messages for this key carry
        ' that ID.
        GlobalDeleteAtom(HotKey.RecVoiceHotKeyID_Int32)
        HotKey.RecVoiceHotKeyID_Int32 = GlobalAddAtom("LivePlayRecorderRecVoice")
        ' GetKeyCode yields 0 for a key name it does not know. RegisterHotKey reports failure
        ' through its return value rather than an exception, so On Error does not catch a key
        ' combination already taken.
        i = RegisterHotKey(Me.Handle.ToInt32, HotKey.RecVoiceHotKeyID_Int32, HotKey.RecVoiceModifiers_UShort, GetKeyCode(HotKey.RecVoiceKey_String))

        Exit Sub
L0:
    End Sub

    '录屏
    Public Sub RegSystemWideHotKeyRecScreen()
        ' Mirrors the voice registration with the screen fields and its own atom name, so the two
        ' hotkeys get distinct IDs.
        On Error GoTo L0

        If HotKey.RecScreen_Boolean = False Then
            Exit Sub
        End If

        Dim i As Integer

        Select Case HotKey.RecScreenModifiers_String
            Case "Shift"
                HotKey.RecScreenModifiers_UShort = &H4S
            Case "Ctrl"
                HotKey.RecScreenModifiers_UShort = &H2S
            Case "Alt"
                HotKey.RecScreenModifiers_UShort = &H1S
            Case "Shift + Ctrl"
                HotKey.RecScreenModifiers_UShort = &H6S
            Case "Shift + Alt"
                HotKey.RecScreenModifiers_UShort = &H5S
            Case "Ctrl + Alt"
                HotKey.RecScreenModifiers_UShort = &H3S
        End Select


        GlobalDeleteAtom(HotKey.RecScreenHotKeyID_Int32)
        HotKey.RecScreenHotKeyID_Int32 = GlobalAddAtom("LivePlayRecorderRecScreen")
        i = RegisterHotKey(Me.Handle.ToInt32, HotKey.RecScreenHotKeyID_Int32, HotKey.RecScreenModifiers_UShort, GetKeyCode(HotKey.RecScreenKey_String))

        Exit Sub
L0:
    End Sub

    Private Sub ReadRecordTimeLengthSet()
        On Error GoTo L0
        ' The fields are zeroed first. If the key is missing, GetValue on Nothing throws and the
        ' jump to L0 then leaves a zero limit rather than stale values.
        RecordTimeLength.Day_UShort = 0
        RecordTimeLength.Hour_UShort = 0
        RecordTimeLength.Minute_UShort = 0
        RecordTimeLength.Second_UShort = 0 '清0

        Dim SubKey As RegistryKey
        SubKey = Registry.CurrentUser.OpenSubKey("Software\LivePlayRecorder\RecordTimeLength")
        ' An absent value comes back as Nothing, which converts to 0.
        RecordTimeLength.Day_UShort = SubKey.GetValue("Day_UShort")
        RecordTimeLength.Hour_UShort = SubKey.GetValue("Hour_UShort")
        RecordTimeLength.Minute_UShort = SubKey.GetValue("Minute_UShort")
        RecordTimeLength.Second_UShort = SubKey.GetValue("Second_UShort")
        SubKey.Close()

        ' Example: 1 day, 2 hours, 3 minutes and 4 seconds gives 86400 + 7200 + 180 + 4 = 93784
        ' seconds. The products are computed as Integer, so a day count of 24856 or more
        ' overflows. The error then jumps to L0, and AccountedSeconds_UInteger keeps its previous
        ' value.
        RecordTimeLength.AccountedSeconds_UInteger = RecordTimeLength.Day_UShort * 24 * 3600 + RecordTimeLength.Hour_UShort * 3600 + RecordTimeLength.Minute_UShort * 60 + RecordTimeLength.Second_UShort '不可被sleep，故在TeimrTick中使用stopwatch，故其转换为毫秒

        Exit Sub
L0:
    End Sub


    ''' <summary>
    ''' Stores each part as REG_DWORD to match the numeric reads. AccountedSeconds_UInteger is not
    ''' saved and is rebuilt whenever the settings are read.
    ''' </summary>
    Public Sub SaveRecordTimeLengthSet()
        On Error GoTo L0
        Dim SubKey As RegistryKey
        SubKey = Registry.CurrentUser.CreateSubKey("Software\LivePlayRecorder\RecordTimeLength") '写入之
        SubKey.SetValue("Day_UShort", RecordTimeLength.Day_UShort, RegistryValueKind.DWord)
        SubKey.SetValue("Hour_UShort", RecordTimeLength.Hour_UShort, RegistryValueKind.DWord)
        SubKey.SetValue("Minute_UShort", RecordTimeLength.Minute_UShort, RegistryValueKind.DWord)
        SubKey.SetValue("Second_UShort", RecordTimeLength.Second_UShort, RegistryValueKind.DWord)
        SubKey.Close()
        Exit Sub
L0:
    End Sub


    ''' <summary>
    ''' Maps a key name to its Windows virtual-key code: 0–9 give &amp;H30–&amp;H39, A–Z give
    ''' &amp;H41–&amp;H5A, and F1–F12 give &amp;H70–&amp;H7B. Matching is case-sensitive, so "a" is
    ''' not found, and any unmatched name leaves the function's default return value of 0.
    ''' </summary>
    Public Function GetKeyCode(ByVal KeyName_String As String) As Integer

        Select Case KeyName_String
            Case "0"
                GetKeyCode = &H30
            Case "1"
                GetKeyCode = &H31
            Case "2"
                GetKeyCode = &H32
            Case "3"
                GetKeyCode = &H33
            Case "4"
                GetKeyCode = &H34
            Case "5"
                GetKeyCode = &H35
            Case "6"
                GetKeyCode = &H36
            Case "7"
                GetKeyCode = &H37
            Case "8"
                GetKeyCode = &H38
            Case "9"
                GetKeyCode = &H39
            Case "F1"
                GetKeyCode = &H70
            Case "F2"
                GetKeyCode = &H71
            Case "F3"
                GetKeyCode = &H72
            Case "F4"
                GetKeyCode = &H73
            Case "F5"
                GetKeyCode = &H74
            Case "F6"
                GetKeyCode = &H75
            Case "F7"
                GetKeyCode = &H76
            Case "F8"
                GetKeyCode = &H77
            Case "F9"
                GetKeyCode = &H78
            Case "F10"
                GetKeyCode = &H79
            Case "F11"
                GetKeyCode = &H7A
            Case "F12"
                GetKeyCode = &H7B
            Case "A"
                GetKeyCode = &H41
            Case "B"
                GetKeyCode = &H42
            Case "C"
                GetKeyCode = &H43
            Case "D"
                GetKeyCode = &H44
            Case "E"
                GetKeyCode = &H45
            Case "F"
                GetKeyCode = &H46
            Case "G"
                GetKeyCode = &H47
            Case "H"
                GetKeyCode = &H48
            Case "I"
                GetKeyCode = &H49
            Case "J"
                GetKeyCode = &H4A
            Case "K"
                GetKeyCode = &H4B
            Case "L"
                GetKeyCode = &H4C
            Case "M"
                GetKeyCode = &H4D
            Case "N"
                GetKeyCode = &H4E
            Case "O"
                GetKeyCode = &H4F
            Case "P"
                GetKeyCode = &H50
            Case "Q"
                GetKeyCode = &H51
            Case "R"
                GetKeyCode = &H52
            Case "S"
                GetKeyCode = &H53
            Case "T"
                GetKeyCode = &H54
            Case "U"
                GetKeyCode = &H55
            Case "V"
                GetKeyCode = &H56
            Case "W"
                GetKeyCode = &H57
            Case "X"
                GetKeyCode = &H58
            Case "Y"
                GetKeyCode = &H59
            Case "Z"
                GetKeyCode = &H5A
        End Select

    End Function

    Private Sub TimerShowHelp_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerShowHelp.Tick

        On Error Resume Next

        ' The timer switches itself off before showing help, so the window appears once each time
        ' the timer is enabled. Under On Error Resume Next, a failing Show is ignored.
        TimerShowHelp.Enabled = False
        HowToWork.Show()

    End Sub


    Private Sub m_M_LivePlaybackRecScreen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles m_M_LivePlaybackRecScreen.Click
        ' The menu check and OptionsSet.LivePlaybackRecScreen_Boolean are flipped together, so
        ' they stay in step unless something else sets only one of them.
        If m_M_LivePlaybackRecScreen.Checked Then
            m_M_LivePlaybackRecScreen.Checked = False
            OptionsSet.LivePlaybackRecScreen_Boolean = False
        Else
            m_M_LivePlaybackRecScreen.Checked = True
            OptionsSet.LivePlaybackRecScreen_Boolean = True
        End If
    End Sub

    Private Sub m_M_RecordTimeLength_Click(ByVal sender As Object, ByVal e As EventArgs) Handles m_M_RecordTimeLength.Click
        ' As with the hotkey dialog, ChangeMainFormTopMost runs before the modal dialog opens.
        ChangeMainFormTopMost()
        RecordTimeLengthForm.ShowDialog()
    End Sub

    Private Sub TimerTrialVersionLimited_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerTrialVersionLimited.Tick
        ' The limit is in seconds and is scaled to milliseconds. For example, a limit of 300 stops
        ' recording once more than 300000 ms have elapsed.
        If WatchRecTime.ElapsedMilliseconds > LimitedMaxLength_Int * 1000 Then
            ' The timer is disabled first because the message box below pumps messages. Otherwise
            ' the timer could tick again and re-enter this handler while the box is open.
            TimerTrialVersionLimited.Enabled = False

            ' Only the first enabled record button is clicked, checked in the order voice, TV/cam,
            ' screen.
            If ButtonRecVoice.Enabled Then
                ButtonRecVoice_Click(ButtonRecVoice, New EventArgs)

                ' TopMost is dropped so the message box is not hidden behind the main form. It is
                ' restored afterwards only if the menu item is checked.
                TopMost = False
                If MessageBox.Show(Limited_Msg_Str, MyApp.Msg_BoxTitle_String, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    Process.Start(MyApp.AppURL_String & "/buynow.htm")
                End If
                If m_M_TopMost.Checked Then TopMost = True

            ElseIf ButtonRecTVCam.Enabled Then
                ButtonRecTVCam_Click(ButtonRecTVCam, New EventArgs)

                TopMost = False
                If MessageBox.Show(Limited_Msg_Str, MyApp.Msg_BoxTitle_String, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    Process.Start(MyApp.AppURL_String & "/buynow.htm")
                End If
                If m_M_TopMost.Checked Then TopMost = True

            ElseIf ButtonRecScreen.Enabled Then
                ButtonRecScreen_Click(ButtonRecScreen, New EventArgs)

                TopMost = False
                If MessageBox.Show(Limited_Msg_Str, MyApp.Msg_BoxTitle_String, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    Process.Start(MyApp.AppURL_String & "/buynow.htm")
                End If
                If m_M_TopMost.Checked Then TopMost = True

            End If
        End If
    End Sub

    Private Sub TimerLimitedUserDefinition_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerLimitedUserDefinition.Tick
        ' UInteger times Integer widens to Long, so even the largest limit does not overflow; for
        ' example, a limit of 93784 seconds ends recording after 93784000 ms. A limit of 0 stops
        ' at the first tick after any time has elapsed.
        If WatchRecTime.ElapsedMilliseconds > RecordTimeLength.AccountedSeconds_UInteger * 1000 Then
            TimerLimitedUserDefinition.Enabled = False

            If ButtonRecVoice.Enabled Then
                ButtonRecVoice_Click(ButtonRecVoice, New EventArgs)

                ' No message is shown on this path, so TopMost simply ends up matching the menu
                ' check.
                TopMost = False
                If m_M_TopMost.Checked Then TopMost = True

            ElseIf ButtonRecTVCam.Enabled Then
                ButtonRecTVCam_Click(ButtonRecTVCam, New EventArgs)

                TopMost = False
                If m_M_TopMost.Checked Then TopMost = True

            ElseIf ButtonRecScreen.Enabled Then
                ButtonRecScreen_Click(ButtonRecScreen, New EventArgs)

                TopMost = False
                If m_M_TopMost.Checked Then TopMost = True

            End If

        End If

    End Sub

    Private Sub FileListBoxRecFileList_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles FileListBoxRecFileList.KeyDown
        ' The Delete key reuses the context menu's delete handler, passing that menu item as the
        ' sender.
        If e.KeyCode = Keys.Delete Then m_RecFileList_Delete_Click(m_RecFileList_Delete, New EventArgs)
    End Sub


    Private Sub ListBoxChannels_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles ListBoxChannels.KeyDown
        If e.KeyCode = Keys.Delete Then m_ListBoxChannels_Delete_Click(m_ListBoxChannels_Delete, New EventArgs)
    End Sub

    Private Sub ListBoxChannels_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ListBoxChannels.SelectedIndexChanged
        ' Cached for the channel edit and delete handlers. SelectedIndex is -1 when nothing is
        ' selected.
        toBeEditedChannelIndex_Integer = ListBoxChannels.SelectedIndex
        toBeDeletedChannel_String = ListBoxChannels.Text
    End Sub

    ''' <summary>
    ''' Buckets 1–60 into six groups of ten: 1–10 gives 0, 35 gives 3 and 60 gives 5. Values outside
    ''' 1–60, including 0, match no case and return the default 0.
    ''' </summary>
    Public Overloads Function GetRnd0_5(ByVal i As Integer) As Integer
        'i非由Declare产生，故必在使用前赋值
        Select Case i
            Case 1 To 10
                GetRnd0_5 = 0
            Case 11 To 20
                GetRnd0_5 = 1
            Case 21 To 30
                GetRnd0_5 = 2
            Case 31 To 40
                GetRnd0_5 = 3
            Case 41 To 50
                GetRnd0_5 = 4
            Case 51 To 60
                GetRnd0_5 = 5

        End Select

    End Function

#End Region

End Class
