' Runs the main window's lifecycle: startup, message filtering, layout and shutdown. WndProc
' filters window messages: it drops drag-move commands while moving is disabled, reacts to every
' move, and routes registered global hotkeys to the record buttons' click handlers. Load reads the
' stored settings, sets up the player and encoders, navigates the ads check page when ads are
' included, registers the hotkeys and applies the interface text; any error there shows a message
' and exits. Closing unregisters the hotkeys, stores the window geometry and saves the settings.
' MeResize lays out the player, side panels and button strip, mirroring them by which half of the
' primary screen the window centre is on.
Option Explicit On

Imports System.Drawing.Imaging
Imports WMPLib

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returning before MyBase.WndProc swallows the message, so the default handler never starts
    ''' the move. Every other message, including handled hotkeys, still reaches the base handler at
    ''' the end.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        ' CanMoveable_Boolean is set True in Load, so dragging works until other code clears the
        ' flag.
        If m.Msg = WM_SYSCOMMAND AndAlso m.WParam = SC_DragMove AndAlso ModuleFirst.CanMoveable_Boolean = False Then
            Exit Sub
        End If
        ' MonitorWindowPosition runs on every move notification, and the message then continues to
        ' the base handler.
        If m.Msg = WM_MOVE Then MonitorWindowPosition()

        If m.Msg = ModuleFirst.WM_HOTKEY Then

            ' A hotkey counts only when it is enabled and both its modifier and key strings are
            ' non-empty; plain And evaluates all three tests. WParam carries the registered hotkey
            ' ID, so it is compared with the stored ID. A disabled button makes the hotkey do
            ' nothing, which gives it the same guard as a mouse click.
            If (ModuleFirst.HotKey.RecScreen_Boolean = True) And (ModuleFirst.HotKey.RecScreenModifiers_String <> "") And (ModuleFirst.HotKey.RecScreenKey_String <> "") Then
                If m.WParam = ModuleFirst.HotKey.RecScreenHotKeyID_Int32 AndAlso ButtonRecScreen.Enabled = True Then ButtonRecScreen_Click(ButtonRecScreen, New System.EventArgs)
            End If

            ' Same rule for the voice hotkey, checked separately so that each ID is matched on its
            ' own.
            If (ModuleFirst.HotKey.RecVoice_Boolean = True) And (ModuleFirst.HotKey.RecVoiceModifiers_String <> "") And (ModuleFirst.HotKey.RecVoiceKey_String <> "") Then
                If m.WParam = ModuleFirst.HotKey.RecVoiceHotKeyID_Int32 AndAlso ButtonRecVoice.Enabled = True Then ButtonRecVoice_Click(ButtonRecVoice, New System.EventArgs)
            End If

        End If
        MyBase.WndProc(m)
    End Sub

    ''' <summary>
    ''' On Error Resume Next lets every step run even if an earlier one fails. A failed unregister
    ''' or save therefore neither stops the remaining saves nor cancels the close, and the error is
    ''' discarded.
    ''' </summary>
    Private Sub MainForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error Resume Next
        ' These IDs are the ones registered in Load and matched in WndProc. Both are released
        ' while Me.Handle is still valid.
        ModuleFirst.UnregisterHotKey(Me.Handle, ModuleFirst.HotKey.RecScreenHotKeyID_Int32)
        ModuleFirst.UnregisterHotKey(Me.Handle, ModuleFirst.HotKey.RecVoiceHotKeyID_Int32)
        ' While minimized, Left, Top, Width and Height do not describe the normal window bounds,
        ' so fixed geometry is stored instead.
        If Me.WindowState = FormWindowState.Minimized Then
            ModuleFirst.MainFormSet.Width_UInteger = 656
            ModuleFirst.MainFormSet.Height_UInteger = 412
            ModuleFirst.MainFormSet.Left_Integer = 366
            ModuleFirst.MainFormSet.Top_Integer = 150
        Else
            ModuleFirst.MainFormSet.Width_UInteger = Me.Width
            ModuleFirst.MainFormSet.Height_UInteger = Me.Height
            ModuleFirst.MainFormSet.Left_Integer = Me.Left
            ModuleFirst.MainFormSet.Top_Integer = Me.Top
        End If
        ' MainFormSet must already hold the geometry above before SaveMainFormSet persists it.
        SaveRecScreenSet()
        SaveMainFormSet()
        SaveRecFormat()
        SaveOptions()
        SaveInputDevice()
        ' The player is closed before the channel list is saved and KillMouserestric runs.
        AxWindowsMediaPlayer1.close()
        SaveChannelsWhenExit()
        KillMouserestric()


    End Sub

    ''' <summary>
    ''' On Error GoTo L0 sends any failure in this startup sequence to L0, which reports it and ends
    ''' the application. No partially loaded form is left running.
    ''' </summary>
    Private Sub MainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        On Error GoTo L0

        ' GetRnd0_5 derives the starting ads queue position from the current second.
        Ads_Queue_Position_UShort = GetRnd0_5(Now.Second)


        ' Moving is enabled by default; WndProc reads this flag to decide whether drag moves are
        ' allowed.
        CanMoveable_Boolean = True
        CurrentFileURL_String = ""

        WinVersion_String = GetOSVersion()
        SetAppInfo()
        AppInfo_RegWrite()
        ' With error dialogs and autostart off, the player shows no pop-ups and plays nothing
        ' until playback is started explicitly.
        AxWindowsMediaPlayer1.settings.enableErrorDialogs = False
        AxWindowsMediaPlayer1.settings.autoStart = False
        ModuleLanguage.iniAddChannels()

        ' All stored settings are read before DeployMainFormState, so the state it applies
        ' reflects saved values rather than defaults.
        ReadMainFormSet()
        ReadRecFormat()
        ReadOptions()
        ReadInputDevice()
        ReadRecordTimeLengthSet()

        DeployMainFormState()
        TimerLoadMainFormState.Enabled = True
        LoadRecScreenSet()

        ' Each encoder initializer is called with the same leading argument, plus zeros where it
        ' takes extra parameters.
        ini_A_Encoder_Boolean(9999)
        ini_AV_Encoder_Boolean(9999, 0, 0)
        ini_AS_Encoder_Boolean(9999, 0, 0)
        ini_AC_Encoder_Boolean(9999)

        ' The check page and URL header depend on LimitedMaxLength_Int versus
        ' LimitedCompareLength_Int. If the first is greater, "Full" values are used; an equal or
        ' smaller value selects "Limited". Because the suffixes are appended, both strings must
        ' hold only their prefix when Load runs.
        If Ads_IncludeAds_Boolean = True Then
            If LimitedMaxLength_Int > LimitedCompareLength_Int Then
                Ads_WebBrowseradsCheckUrl_Str = Ads_WebBrowseradsCheckUrl_Str & "AdsSetFull.shtml"
                Ads_URLHeader_Str = Ads_URLHeader_Str & "Full/"
            Else
                Ads_WebBrowseradsCheckUrl_Str = Ads_WebBrowseradsCheckUrl_Str & "AdsSetLimitedVersion.shtml"
                Ads_URLHeader_Str = Ads_URLHeader_Str & "Limited/"
            End If
            WebBrowserAdsCheck.Navigate(Ads_WebBrowseradsCheckUrl_Str)
        End If

        ' This menu item stays visible only when OS_Bit_UInt16 is exactly 32.
        If OS_Bit_UInt16 <> 32 Then m_M_RestrictMouseAreaOnScreen.Visible = False

        ' Each hotkey is read and then registered against this form's handle. The IDs stored here
        ' are the ones WndProc compares and FormClosing unregisters.
        ReadSystemWideHotKeyRecVoice()
        RegSystemWideHotKeyRecVoice()

        ReadSystemWideHotKeyRecScreen()
        RegSystemWideHotKeyRecScreen()
        ' Interface text is applied last, after every setting and control state has been loaded.
        Language()
        Exit Sub
L0:
        ' The error number and description are shown, and then ExitTheApp closes the form and ends
        ' the process.
        MessageBox.Show(Err.Number & "   " & Err.Description, MyApp.Msg_BoxTitle_String)
        ExitTheApp()
    End Sub
    Private Sub MainForm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        MeResize()
    End Sub
    ''' <summary>
    ''' DoNotResize_Boolean lets other code suspend relayout. The two branches are nearly identical:
    ''' when OS_UInt16 is 2600, 8 more pixels are taken off the player width; otherwise
    ''' WebBrowserAds is also resized.
    ''' </summary>
    Private Sub MeResize()
        If DoNotResize_Boolean Then Exit Sub
        Select Case OS_UInt16
            Case 2600

                AxWindowsMediaPlayer1.Top = m_M.Height
                ' The player fills the height left after the time label, the button strip, twice
                ' SM_CYDRAG and twice m_M.Height. For example, form 412, label 20, strip 40, drag
                ' metric 4 and m_M 24 give 412-20-40-8-48 = 296.
                AxWindowsMediaPlayer1.Height = Me.Height - LabelPlayingTime.Height - PanelButton.Height - GetSystemMetrics(SM_CYDRAG) * 2 - m_M.Height * 2
                LabelPlayingTime.Top = AxWindowsMediaPlayer1.Bottom
                LabelMediaInfo.Top = LabelPlayingTime.Top
                PanelButton.Top = LabelPlayingTime.Bottom
                PanelAds.Top = PanelButton.Top
                PanelAds.Height = PanelButton.Height
                PanelChannel.Top = m_M.Height
                ' Both side panels span the player plus the time label, so their bottoms line up
                ' with the button strip's top.
                PanelChannel.Height = AxWindowsMediaPlayer1.Height + LabelPlayingTime.Height
                ListBoxChannels.Height = PanelChannel.Height - ListBoxChannels.Location.Y
                PanelRecFile.Top = m_M.Height
                PanelRecFile.Height = PanelChannel.Height
                FileListBoxRecFileList.Height = PanelRecFile.Height - FileListBoxRecFileList.Location.Y - LabelRecFileSize.Height
                LabelRecFileSize.Top = FileListBoxRecFileList.Bottom

                ' A hidden camera box just takes the player height. A visible one keeps its size
                ' and is centred vertically in the player area, offset by m_M.Height.
                If PictureBoxCam.Visible = False Then
                    PictureBoxCam.Height = AxWindowsMediaPlayer1.Height
                Else
                    PictureBoxCam.Top = CInt((AxWindowsMediaPlayer1.Height - PictureBoxCam.Height) / 2) + m_M.Height

                End If
                PictureBoxOS.Top = (PanelAds.Height - PictureBoxOS.Height) / 2
                LinkLabelNewVersion.Top = (PanelAds.Height - LinkLabelNewVersion.Height) / 2
                ' Player width is the form width minus both side panels, twice SM_CXDRAG and a
                ' further 8 pixels in this branch.
                AxWindowsMediaPlayer1.Width = Me.Width - PanelChannel.Width - PanelRecFile.Width - GetSystemMetrics(SM_CXDRAG) * 2 - 8
                PanelButton.Width = AxWindowsMediaPlayer1.Width
                ' Once the progress label is wider than 10, its width becomes |strip width - 230 -
                ' 2 x fast-forward width|. For example, 400 and 20 give 130. Abs keeps the result
                ' non-negative on narrow strips: 250 gives |250-230-40| = 20. At 10 or less, the
                ' width only grows by 1 per resize.
                If LabelProgressBack.Width > 10 Then
                    LabelProgressBack.Width = System.Math.Abs(PanelButton.Width - 230 - LabelFastForward.Width * 2)
                    LabelFastForward.Left = LabelProgressBack.Right + 3
                Else
                    LabelProgressBack.Width = LabelProgressBack.Width + 1
                    LabelFastForward.Left = LabelProgressBack.Right + 3
                End If

                ' The layout mirrors on the window centre versus half the primary screen width.
                ' For example, Left 366 and Width 656 give 366+328 = 694, which is below 960 on a
                ' 1920-pixel screen. That puts channels at the far left, record files next to them
                ' and the player to the right. The record-screen and record-voice buttons also
                ' swap ends.
                If Me.Left + CInt(Me.Width / 2) < Screen.PrimaryScreen.Bounds.Width / 2 Then

                    PanelChannel.Left = 0
                    PanelRecFile.Left = PanelChannel.Width
                    AxWindowsMediaPlayer1.Left = PanelChannel.Width + PanelRecFile.Width
                    PanelButton.Left = PanelChannel.Width + PanelRecFile.Width
                    PanelAds.Left = 0
                    If PictureBoxCam.Visible = False Then
                        PictureBoxCam.Width = AxWindowsMediaPlayer1.Width
                    Else
                        PictureBoxCam.Left = PanelButton.Left + CInt((AxWindowsMediaPlayer1.Width - PictureBoxCam.Width) / 2)

                    End If

                    ButtonRecScreen.Left = PanelButton.Width - ButtonRecScreen.Width
                    ButtonRecTVCam.Left = (PanelButton.Width - ButtonRecTVCam.Width) / 2
                    ButtonRecVoice.Left = 0
                Else
                    ' Right-half layout: the player sits at the left edge, record files to its
                    ' right and channels at the far right. The ads panel starts where the button
                    ' strip ends.
                    AxWindowsMediaPlayer1.Left = 0
                    PanelButton.Left = 0
                    PanelAds.Left = PanelButton.Right
                    PanelRecFile.Left = AxWindowsMediaPlayer1.Width
                    PanelChannel.Left = AxWindowsMediaPlayer1.Width + PanelRecFile.Width
                    If PictureBoxCam.Visible = False Then
                        PictureBoxCam.Width = AxWindowsMediaPlayer1.Width
                    Else
                        PictureBoxCam.Left = (AxWindowsMediaPlayer1.Width - PictureBoxCam.Width) / 2

                    End If
                    ButtonRecScreen.Left = 0
                    ButtonRecTVCam.Left = (PanelButton.Width - ButtonRecTVCam.Width) / 2
                    ButtonRecVoice.Left = PanelButton.Width - ButtonRecVoice.Width
                End If

                ' The time label is right-aligned in the button strip, and the media info label
                ' fills the space from the strip's left edge to it.
                LabelPlayingTime.Left = PanelButton.Left + PanelButton.Width - LabelPlayingTime.Width
                LabelMediaInfo.Left = PanelButton.Left
                LabelMediaInfo.Width = LabelPlayingTime.Left - PanelButton.Left

                ' The ads panel spans both side panels. PictureBoxOS is centred as if 130 pixels
                ' wide. Both it and the new-version link keep their old positions when the panel
                ' is 130 or narrower.
                PanelAds.Width = PanelRecFile.Width + PanelChannel.Width
                If PanelAds.Width > 130 Then
                    PictureBoxOS.Left = (PanelAds.Width - 130) / 2
                    LinkLabelNewVersion.Left = (PanelAds.Width - LinkLabelNewVersion.Width) / 2
                End If
            ' Same layout as above, except the player width has no extra 8-pixel margin and the
            ' ads browser is sized at the end.
            Case Else
                AxWindowsMediaPlayer1.Top = m_M.Height
                AxWindowsMediaPlayer1.Height = Me.Height - LabelPlayingTime.Height - PanelButton.Height - GetSystemMetrics(SM_CYDRAG) * 2 - m_M.Height * 2
                LabelPlayingTime.Top = AxWindowsMediaPlayer1.Bottom
                LabelMediaInfo.Top = LabelPlayingTime.Top
                PanelButton.Top = LabelPlayingTime.Bottom
                PanelAds.Top = PanelButton.Top
                PanelAds.Height = PanelButton.Height
                PanelChannel.Top = m_M.Height
                PanelChannel.Height = AxWindowsMediaPlayer1.Height + LabelPlayingTime.Height
                ListBoxChannels.Height = PanelChannel.Height - ListBoxChannels.Location.Y
                PanelRecFile.Top = m_M.Height
                PanelRecFile.Height = PanelChannel.Height
                FileListBoxRecFileList.Height = PanelRecFile.Height - FileListBoxRecFileList.Location.Y - LabelRecFileSize.Height
                LabelRecFileSize.Top = FileListBoxRecFileList.Bottom
                If PictureBoxCam.Visible = False Then
                    PictureBoxCam.Height = AxWindowsMediaPlayer1.Height
                Else
                    PictureBoxCam.Top = CInt((AxWindowsMediaPlayer1.Height - PictureBoxCam.Height) / 2) + m_M.Height
                End If
                PictureBoxOS.Top = (PanelAds.Height - PictureBoxOS.Height) / 2
                LinkLabelNewVersion.Top = (PanelAds.Height - LinkLabelNewVersion.Height) / 2
                AxWindowsMediaPlayer1.Width = Me.Width - PanelChannel.Width - PanelRecFile.Width - GetSystemMetrics(SM_CXDRAG) * 2
                PanelButton.Width = AxWindowsMediaPlayer1.Width
                If LabelProgressBack.Width > 10 Then
                    LabelProgressBack.Width = System.Math.Abs(PanelButton.Width - 230 - LabelFastForward.Width * 2)
                    LabelFastForward.Left = LabelProgressBack.Right + 3
                Else
                    LabelProgressBack.Width = LabelProgressBack.Width + 1
                    LabelFastForward.Left = LabelProgressBack.Right + 3
                End If

                If Me.Left + CInt(Me.Width / 2) < Screen.PrimaryScreen.Bounds.Width / 2 Then

                    PanelChannel.Left = 0
                    PanelRecFile.Left = PanelChannel.Width
                    AxWindowsMediaPlayer1.Left = PanelChannel.Width + PanelRecFile.Width
                    PanelButton.Left = PanelChannel.Width + PanelRecFile.Width
                    PanelAds.Left = 0
                    If PictureBoxCam.Visible = False Then
                        PictureBoxCam.Width = AxWindowsMediaPlayer1.Width
                    Else
                        PictureBoxCam.Left = PanelButton.Left + CInt((AxWindowsMediaPlayer1.Width - PictureBoxCam.Width) / 2)
                    End If
                    ButtonRecScreen.Left = PanelButton.Width - ButtonRecScreen.Width
                    ButtonRecTVCam.Left = (PanelButton.Width - ButtonRecTVCam.Width) / 2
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
                        PictureBoxCam.Left = (AxWindowsMediaPlayer1.Width - PictureBoxCam.Width) / 2
                    End If
                    ButtonRecScreen.Left = 0
                    ButtonRecTVCam.Left = (PanelButton.Width - ButtonRecTVCam.Width) / 2
                    ButtonRecVoice.Left = PanelButton.Width - ButtonRecVoice.Width
                End If

                LabelPlayingTime.Left = PanelButton.Left + PanelButton.Width - LabelPlayingTime.Width
                LabelMediaInfo.Left = PanelButton.Left
                LabelMediaInfo.Width = LabelPlayingTime.Left - PanelButton.Left

                PanelAds.Width = PanelRecFile.Width + PanelChannel.Width

                If PanelAds.Width > 130 Then

                    PictureBoxOS.Left = (PanelAds.Width - 130) / 2
                    LinkLabelNewVersion.Left = (PanelAds.Width - LinkLabelNewVersion.Width) / 2

                End If
                ' The ads browser is made 10 pixels wider and 100 taller than its panel.
                WebBrowserAds.Width = PanelAds.Width + 10
                WebBrowserAds.Height = PanelAds.Height + 100

        End Select

    End Sub

    ''' <summary>
    ''' Close raises FormClosing, which unregisters the hotkeys and saves settings. End then
    ''' terminates the process regardless of what the close did.
    ''' </summary>
    Public Sub ExitTheApp()
        Me.Close()
        End
    End Sub
    ''' <summary>
    ''' Applies the localized strings held in module variables to the title, menu items, labels and
    ''' tooltips. It runs after the settings are loaded.
    ''' </summary>
    Private Sub Language()
        Me.Text = ModuleFirst.MyApp.MainAppTitle_String
        m_M_File.Text = MainForm_m_M_File_Str
        m_M_Open.Text = MainForm_m_M_Open_Str
        m_M_OpenURL.Text = MainForm_m_M_OpenURL_Str
        m_M_PreviewCamera.Text = MainForm_m_M_PreviewCamera_Str
        m_M_Exit.Text = MainForm_m_M_Exit_Str

        m_M_InputDevices.Text = MainForm_m_M_InputDevices_Str
        m_M_RecordingDevices.Text = MainForm_m_M_RecordingDevices_Str
        m_M_CameraDevices.Text = MainForm_m_M_CameraDevices_Str

        m_M_Rec_Format.Text = MainForm_m_M_Rec_Format_Str
        m_M_Rec_A_Format.Text = MainForm_m_M_Rec_A_Format_Str
        m_M_Rec_AV_Format.Text = MainForm_m_M_Rec_AV_Format_Str
        m_M_Rec_AC_Format.Text = MainForm_m_M_Rec_AC_Format_Str
        m_M_Rec_AS_Format.Text = MainForm_m_M_Rec_AS_Format_Str

        m_M_Options.Text = MainForm_m_M_Options_Str
        m_M_TopMost.Text = MainForm_m_M_TopMost_Str
        m_M_HideChannels.Text = MainForm_m_M_HideChannels_Str
        m_M_HideRecFiles.Text = MainForm_m_M_HideRecFiles_Str
        m_M_AutoReconnect.Text = MainForm_m_M_AutoReconnect_Str
        m_M_AutoPlayLastChannel.Text = MainForm_m_M_AutoPlayLastChannel_Str
        m_M_RestrictMouseAreaOnScreen.Text = MainForm_m_M_RestrictMouseAreaOnScreen_Str
        m_M_RecordingMute.Text = MainForm_m_M_RecordingMute_Str
        m_M_LivePlaybackRecScreen.Text = MainForm_m_M_LivePlaybackRecScreen_Str
        m_M_SystemWideHotkey.Text = MainForm_m_M_SystemWideHotkey_Str
        m_M_RecordTimeLength.Text = MainForm_m_M_RecordTimeLength_Str

        m_M_Help.Text = MainForm_m_M_Help_Str
        m_M_HowToWork.Text = MainForm_m_M_HowToWork_Str
        m_M_HelpOnline.Text = MainForm_m_M_HelpOnline_Str
        m_M_Forum.Text = MainForm_m_M_Forum_Str
        m_M_AppSite.Text = MainForm_m_M_AppSite_Str

        m_M_About.Text = MainForm_m_M_About_Str
        LabelOutputFiles.Text = MainForm_LabelRecFileList_Str
        LabelChannels.Text = MainForm_LabelFavoriteChannels_Str

        ' The three record buttons get their text and tooltip through ButtonTextAndTip, each with
        ' 0 as the second argument.
        ButtonTextAndTip("Screen", 0)
        ButtonTextAndTip("TV", 0)
        ButtonTextAndTip("Voice", 0)

        ' The stop, play and mute buttons get only tooltips here; the other controls use ToolTip1.
        ButtonStop.ToolTipText = MainForm_ButtonStop_Tip_Str
        ButtonPlay.ToolTipText = MainForm_ButtonPlay_Play_Tip_Str
        ButtonMute.ToolTipText = MainForm_ButtonMute_Mute_Tip_Str

        ToolTip1.SetToolTip(NumericUpDownPlaySpeed, MainForm_NumericUpDownPlaySpeed_Tip_Str)
        ToolTip1.SetToolTip(LabelPlaySpeed, MainForm_LabelPlaySpeed_Tip_Str)
        ToolTip1.SetToolTip(LabelFastReverse, MainForm_LabelFastReverse_Tip_Str)
        ToolTip1.SetToolTip(LabelFastForward, MainForm_LabelFastForward_Tip_Str)

        ToolTip1.SetToolTip(ListBoxChannels, MainForm_ListBoxChannels_Tip_Str)
        ToolTip1.SetToolTip(FileListBoxRecFileList, MainForm_FileListBoxRecFileList_Tip_Str)

        LinkLabelNewVersion.Text = MainForm_LinkLabelNewVersionText_Str
        ToolTip1.SetToolTip(LinkLabelNewVersion, MainForm_LinkLabelNewVersionTip_Str)


    End Sub


End Class
