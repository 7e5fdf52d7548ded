' Starts and stops screen recording through a Windows Media Encoder session held in AS_Encoder,
' and handles several main-menu actions. StartRec_AS takes the overlay rectangle (or the whole
' primary screen), picks an output size from the chosen format and turns the rectangle into source
' cropping margins. It then names a time-stamped .wmv file, starts encoding, optionally confines
' the mouse, and selects the new file in the list once it exists. ButtonRecScreen_Click decides
' start or stop from the button's current text: start shows the overlay form, stop ends encoding
' and undoes the mouse limit and control lock. The hide-panel handlers resize the form and panels
' as a pair, so they must stay in step.
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    Function StartRec_AS(ByVal RecScreenOverlayFormTop As Integer, ByVal RecScreenOverlayFormLeft As Integer, ByVal RecScreenOverlayFormHeight As Integer, ByVal RecScreenOverlayFormWidth As Integer) As Long
        ' Any runtime error jumps to Err0, which shows the message and returns the error number; a
        ' run with no error returns 0, the default for Long.
        On Error GoTo Err0

        '录制全屏
        If isRecordFullScreen_Boolean = True Then
            ' Full-screen mode ignores the passed rectangle, so the output sizes, crop margins and
            ' mouse limits below all use the primary screen's bounds.
            RecScreenOverlayFormTop = 0
            RecScreenOverlayFormLeft = 0
            RecScreenOverlayFormHeight = Screen.PrimaryScreen.Bounds.Height
            RecScreenOverlayFormWidth = Screen.PrimaryScreen.Bounds.Width

        End If

        CrossMove(RecScreenOverlayFormTop, RecScreenOverlayFormLeft, RecScreenOverlayFormHeight, RecScreenOverlayFormWidth)

        '根据录制格式改变输出尺寸
        Select Case RecFormat.Rec_AS_Format_String
            ' Each resolution accepts seven bitrate variants; only the size part matters here. If
            ' the format string matches no case, the output size keeps its earlier value.
            Case "1/2 Size of Source 1024Kbps", "1/2 Size of Source 768Kbps", "1/2 Size of Source 512Kbps", "1/2 Size of Source 384Kbps", "1/2 Size of Source 256Kbps", "1/2 Size of Source 192Kbps", "1/2 Size of Source 128Kbps"
                ' The division gives a Double that is rounded when stored in the Integer field,
                ' with halves going to the even neighbour: a width of 1023 gives 511.5, stored as
                ' 512.
                OutputSizeW_Integer = RecScreenOverlayFormWidth / 2
                OutputSizeH_Integer = RecScreenOverlayFormHeight / 2
            Case "3/4 Size of Source 1024Kbps", "3/4 Size of Source 768Kbps", "3/4 Size of Source 512Kbps", "3/4 Size of Source 384Kbps", "3/4 Size of Source 256Kbps", "3/4 Size of Source 192Kbps", "3/4 Size of Source 128Kbps"
                ' A 1366-wide source gives 1366 * 3 / 4 = 1024.5, which is stored as 1024.
                OutputSizeW_Integer = RecScreenOverlayFormWidth * 3 / 4
                OutputSizeH_Integer = RecScreenOverlayFormHeight * 3 / 4
            Case "Same Size of Source 1024Kbps", "Same Size of Source 768Kbps", "Same Size of Source 512Kbps", "Same Size of Source 384Kbps", "Same Size of Source 256Kbps", "Same Size of Source 192Kbps", "Same Size of Source 128Kbps"
                OutputSizeW_Integer = RecScreenOverlayFormWidth
                OutputSizeH_Integer = RecScreenOverlayFormHeight
            Case "640X480 1024Kbps", "640X480 768Kbps", "640X480 512Kbps", "640X480 384Kbps", "640X480 256Kbps", "640X480 192Kbps", "640X480 128Kbps"
                OutputSizeW_Integer = 640
                OutputSizeH_Integer = 480
            Case "480X320 1024Kbps", "480X320 768Kbps", "480X320 512Kbps", "480X320 384Kbps", "480X320 256Kbps", "480X320 192Kbps", "480X320 128Kbps"
                OutputSizeW_Integer = 480
                OutputSizeH_Integer = 320
            Case "400X240 1024Kbps", "400X240 768Kbps", "400X240 512Kbps", "400X240 384Kbps", "400X240 256Kbps", "400X240 192Kbps", "400X240 128Kbps"
                OutputSizeW_Integer = 400
                OutputSizeH_Integer = 240
            Case "352X288 1024Kbps", "352X288 768Kbps", "352X288 512Kbps", "352X288 384Kbps", "352X288 256Kbps", "352X288 192Kbps", "352X288 128Kbps"
                OutputSizeW_Integer = 352
                OutputSizeH_Integer = 288

            Case "320X240 1024Kbps", "320X240 768Kbps", "320X240 512Kbps", "320X240 384Kbps", "320X240 256Kbps", "320X240 192Kbps", "320X240 128Kbps"
                OutputSizeW_Integer = 320
                OutputSizeH_Integer = 240
            Case "220X176 1024Kbps", "220X176 768Kbps", "220X176 512Kbps", "220X176 384Kbps", "220X176 256Kbps", "220X176 192Kbps", "220X176 128Kbps"
                OutputSizeW_Integer = 220
                OutputSizeH_Integer = 176
            Case "208X160 1024Kbps", "208X160 768Kbps", "208X160 512Kbps", "208X160 384Kbps", "208X160 256Kbps", "208X160 192Kbps", "208X160 128Kbps"
                OutputSizeW_Integer = 208
                OutputSizeH_Integer = 160
            Case "176X144 1024Kbps", "176X144 768Kbps", "176X144 512Kbps", "176X144 384Kbps", "176X144 256Kbps", "176X144 192Kbps", "176X144 128Kbps"
                OutputSizeW_Integer = 176
                OutputSizeH_Integer = 144

            Case "160X120 1024Kbps", "160X120 768Kbps", "160X120 512Kbps", "160X120 384Kbps", "160X120 256Kbps", "160X120 192Kbps", "160X120 128Kbps"
                OutputSizeW_Integer = 160
                OutputSizeH_Integer = 120
            Case "128X128 1024Kbps", "128X128 768Kbps", "128X128 512Kbps", "128X128 384Kbps", "128X128 256Kbps", "128X128 192Kbps", "128X128 128Kbps"
                OutputSizeW_Integer = 128
                OutputSizeH_Integer = 128
            Case "128X96 1024Kbps", "128X96 768Kbps", "128X96 512Kbps", "128X96 384Kbps", "128X96 256Kbps", "128X96 192Kbps", "128X96 128Kbps"
                OutputSizeW_Integer = 128
                OutputSizeH_Integer = 96
        End Select

        '设定录制参数
        Call ini_AS_Encoder_Boolean(AS_Index_Integer, OutputSizeW_Integer, OutputSizeH_Integer)


        '设置录制区域的外边框
        Dim CroppingTopMargin_Integer As Integer
        Dim CroppingBottomMargin_Integer As Integer
        Dim CroppingLeftMargin_Integer As Integer
        Dim CroppingRightMargin_Integer As Integer
        ' Crop margins are measured from the primary screen edges inward, plus the overlay's own
        ' border margin. For example, with a screen 1080 high, top 100, height 600 and a bottom
        ' border of 5, the bottom margin is 1080 - 100 - 600 + 5 = 385.
        CroppingTopMargin_Integer = RecScreenOverlayFormTop + RecScreenOverlayFormTopMargin_Integer
        CroppingBottomMargin_Integer = Screen.PrimaryScreen.Bounds.Height - RecScreenOverlayFormTop - RecScreenOverlayFormHeight + RecScreenOverlayFormBottomMargin_Integer
        CroppingLeftMargin_Integer = RecScreenOverlayFormLeft + RecScreenOverlayFormLeftMargin_Integer
        CroppingRightMargin_Integer = Screen.PrimaryScreen.Bounds.Width - RecScreenOverlayFormLeft - RecScreenOverlayFormWidth + RecScreenOverlayFormRightMargin_Integer

        ' A region that extends past the screen edge would give a negative margin; those are
        ' clamped to zero.
        If CroppingTopMargin_Integer < 0 Then CroppingTopMargin_Integer = 0
        If CroppingBottomMargin_Integer < 0 Then CroppingBottomMargin_Integer = 0
        If CroppingLeftMargin_Integer < 0 Then CroppingLeftMargin_Integer = 0
        If CroppingRightMargin_Integer <= 0 Then CroppingRightMargin_Integer = 0

        ' Odd margins are reduced by one so every margin is even, for example 385 becomes 384. The
        ' captured area can therefore grow by a pixel on a side but never shrink.
        If (CroppingBottomMargin_Integer Mod 2) <> 0 Then CroppingBottomMargin_Integer = CroppingBottomMargin_Integer - 1
        If (CroppingTopMargin_Integer Mod 2) <> 0 Then CroppingTopMargin_Integer = CroppingTopMargin_Integer - 1
        If (CroppingLeftMargin_Integer Mod 2) <> 0 Then CroppingLeftMargin_Integer = CroppingLeftMargin_Integer - 1
        If (CroppingRightMargin_Integer Mod 2) <> 0 Then CroppingRightMargin_Integer = CroppingRightMargin_Integer - 1

        AS_SrcVid.CroppingTopMargin = CroppingTopMargin_Integer
        AS_SrcVid.CroppingBottomMargin = CroppingBottomMargin_Integer
        AS_SrcVid.CroppingLeftMargin = CroppingLeftMargin_Integer
        AS_SrcVid.CroppingRightMargin = CroppingRightMargin_Integer

        ' AS_File has to be taken from the encoder before its LocalFileName is set below.
        AS_File = AS_Encoder.File

        '开始录制
        Dim Now_Year, Now_Hour, Now_Minute, Now_Second As String
        Dim Now_Month, Now_Day As String

        Now_Year = InsertZeroAtStr(Year(Now), 2)
        Now_Month = InsertZeroAtStr(Month(Now), 2)
        Now_Day = InsertZeroAtStr(Microsoft.VisualBasic.DateAndTime.Day(Now), 2)
        Now_Hour = InsertZeroAtStr(Hour(Now), 2)
        Now_Minute = InsertZeroAtStr(Minute(Now), 2)
        Now_Second = InsertZeroAtStr(Second(Now), 2)

        Dim WMRecFileShortName_String As String
        ' The short name is the date and time pieces joined with no separators, and it is the same
        ' string used later to find the file in the list. Two starts within the same second
        ' produce the same name.
        WMRecFileShortName_String = Now_Year & Now_Month & Now_Day & Now_Hour & Now_Minute & Now_Second & ".wmv"
        WMRecFileName_String = MainFormSet.RecFilePath_String & "\" & WMRecFileShortName_String


        AS_File.LocalFileName = WMRecFileName_String
        ' PrepareToEncode must run after the crop margins and output file are set and before
        ' Start.
        AS_Encoder.PrepareToEncode(True)
        AS_Encoder.Start()

        '锁住控件
        LockControl(3)

        '设定限制鼠标区域变量
        Restrict_Left_Integer = RecScreenOverlayFormLeft - 10
        Restrict_Left_Plus_Width_Integer = Restrict_Left_Integer + RecScreenOverlayFormWidth + 10
        Restrict_W_Middle_Integer = RecScreenOverlayFormLeft + CInt(RecScreenOverlayFormWidth / 2)

        Restrict_Top_Integer = RecScreenOverlayFormTop - 10
        Restrict_Top_Plus_Height_Integer = Restrict_Top_Integer + RecScreenOverlayFormHeight + 10
        Restrict_H_Middle_Integer = RecScreenOverlayFormTop + CInt(RecScreenOverlayFormHeight / 2)

        '限制鼠标区域
        If OptionsSet.RestrictMouseAreaOnScreen_Boolean = True Then
            Dim MouseScope_String As String
            ' Each coordinate becomes a five-character field, zero-padded on the left, so values
            ' must fit in five characters. For example, 90 becomes "00090" and -10 "-0010".
            MouseScope_String = "MouseScope" & Format(Restrict_Left_Integer, "00000;-0000") & Format(Restrict_Top_Integer, "00000;-0000") & Format(Restrict_Left_Plus_Width_Integer, "00000;-0000") & Format(Restrict_Top_Plus_Height_Integer, "00000;-0000")
            ' The mouse timer is enabled whenever the option is on, even if the helper program is
            ' absent and the helper process is not started.
            TimerRestricMouse.Enabled = True

            ' The helper is launched only if its executable sits in the application folder, and it
            ' receives the MouseScope string as its argument.
            If IO.File.Exists(MyApp.MainAppPath_String & "\" & "MouseRestric.exe") = True Then
                MouseRestric_Process = New Process
                MouseRestric_Process.StartInfo.FileName = MyApp.MainAppPath_String & "\" & "MouseRestric.exe"
                MouseRestric_Process.StartInfo.Arguments = MouseScope_String
                StartMouseRestric()
            End If
        End If


        '在工具条上停止预览实时屏幕录制的视频
        AxWindowsMediaPlayer1.close()


        '开启播放实时屏幕录制
        If m_M_LivePlaybackRecScreen.Checked = True Then
            ToPlay(WMRecFileName_String)
        End If

        ' The encoder creates the file asynchronously. This loop keeps processing window messages
        ' until the file appears, so the list refresh below can see it.
        Do Until IO.File.Exists(AS_File.LocalFileName) = True
            Application.DoEvents()
        Loop

        FileListBoxRecFileList.Refresh()

        Dim ListIndex_UShort As UInt16


        ' Each item is selected in turn until its name matches the new file, which leaves the new
        ' recording selected. If no item matches, the last item stays selected.
        For ListIndex_UShort = 0 To FileListBoxRecFileList.Items.Count - 1
            FileListBoxRecFileList.SelectedIndex = ListIndex_UShort
            If FileListBoxRecFileList.FileName = WMRecFileShortName_String Then
                Exit For
            End If
        Next
        ' The file-size timer starts only once the file exists and has been selected.
        TimerRecFileSize.Enabled = True

        Exit Function
Err0:
        StartRec_AS = Err.Number
        MsgBox(Err.Description)
        Exit Function
    End Function
    Private Sub ButtonRecScreen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonRecScreen.Click
        ' Errors are ignored and execution moves to the next statement, so a failed Stop call does
        ' not prevent the later cleanup steps.
        On Error Resume Next
        ' Start or stop is chosen by comparing the button caption with the localized start text,
        ' so the caption must be switched elsewhere when recording begins.
        If ButtonRecScreen.Text = ModuleLanguage.MainForm_ButtonRecScreenStart_Text_Str Then
            PictureBoxCam.Visible = False
            m_M_PreviewCamera.Checked = False
            MainFormSet.PreviewCamera_Boolean = False
            AxWindowsMediaPlayer1.Visible = True
            ' The camera encoder is stopped, and the camera preview is hidden and turned off,
            ' before the screen overlay is shown.
            If AC_Encoder.RunState <> WMEncoderLib.WMENC_ENCODER_STATE.WMENC_ENCODER_STOPPED Then
                AC_Encoder.Stop()
            End If

            '开始预览屏幕
            RecScreenOverlayForm.Show()
        Else
            ' Stopping undoes the start steps: it ends encoding, disables the mouse timer, kills
            ' the helper process and unlocks the same control group (3) that StartRec_AS locked.
            AS_Encoder.Stop()
            TimerRestricMouse.Enabled = False
            KillMouserestric()
            ULockControl(3)
        End If
    End Sub
    Private Sub m_M_HideChannels_Click(ByVal sender As Object, ByVal e As EventArgs) Handles m_M_HideChannels.Click
        If m_M_HideChannels.Checked = True Then
            m_M_HideChannels.Checked = False
            OptionsSet.HideChannels_Boolean = False
            ' The form changes by the list width minus one because a hidden panel keeps a width of
            ' 1. With a list width of 200, hiding shrinks the form by 199 and sets the panel to 1,
            ' and showing reverses both changes exactly.
            Me.Width += ListControlWith_UInteger - 1
            PanelChannel.Width = ListControlWith_UInteger

        Else
            m_M_HideChannels.Checked = True
            OptionsSet.HideChannels_Boolean = True
            Me.Width -= (ListControlWith_UInteger - 1)
            PanelChannel.Width = 1
        End If

        ' Each toggle saves its state in OptionsSet, then recomputes the layout through MeResize.
        ChangePictureBoxOSImage()
        MeResize()

    End Sub

    Private Sub m_M_HideRecFiles_Click(ByVal sender As Object, ByVal e As EventArgs) Handles m_M_HideRecFiles.Click
        If m_M_HideRecFiles.Checked = True Then
            m_M_HideRecFiles.Checked = False
            OptionsSet.HideRecFiles_Boolean = False
            Me.Width += ListControlWith_UInteger - 1
            PanelRecFile.Width = ListControlWith_UInteger

        Else
            m_M_HideRecFiles.Checked = True
            OptionsSet.HideRecFiles_Boolean = True
            Me.Width -= (ListControlWith_UInteger - 1)
            PanelRecFile.Width = 1

        End If

        ChangePictureBoxOSImage()
        MeResize()


    End Sub

    Private Sub ChangePictureBoxOSImage()
        If m_M_HideChannels.Checked = True And m_M_HideRecFiles.Checked = True Then

        End If
    End Sub
    Private Sub m_M_RecordingDevices_Click(ByVal sender As Object, ByVal e As EventArgs) Handles m_M_RecordingDevices.Click
        ' When OS_UInt16 is at least 2600, the device dialog opens modally after
        ' ChangeMainFormTopMost runs. Otherwise SelectInputVoice opens a system sound tool.
        If OS_UInt16 >= 2600 Then
            ChangeMainFormTopMost()

            AudioDeviceForm.ShowDialog()
        Else
            SelectInputVoice()
        End If
    End Sub

    Private Sub SelectInputVoice()

        If OS_UInt16 >= 2600 Then
            ' The first branch opens the Sound control panel applet, and the second runs Sndvol32
            ' with its /r switch. Both are started with normal focus, and the method returns
            ' without waiting for them.
            Shell("control.exe  mmsys.cpl", AppWinStyle.NormalFocus)
        Else
            Shell("Sndvol32.exe /r", AppWinStyle.NormalFocus)
        End If

    End Sub


    Private Sub m_M_Exit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles m_M_Exit.Click
        ExitTheApp()
    End Sub

    Private Sub m_M_About_Click(ByVal sender As Object, ByVal e As EventArgs) Handles m_M_About.Click
        ' The about dialog opens modally after ChangeMainFormTopMost runs, which matches the
        ' device dialog path.
        ChangeMainFormTopMost()
        AboutForm.ShowDialog()
    End Sub

End Class
