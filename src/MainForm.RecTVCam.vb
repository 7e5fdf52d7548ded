' Starts and stops recordings in two modes, chosen by which control is showing. With the camera
' picture showing and the player hidden, AC_Encoder records to a time-stamped file while
' previewing into PictureBoxCam. Otherwise the playing media window is recorded through
' AV_Encoder, at an output size picked from RecFormat.Rec_AV_Format_String. The button caption
' decides whether a click starts or stops. StartRec_AV_Pre retries encoder setup, and after each
' failed try it uses ChangeRecArea to move the form one pixel; the two methods share
' Direction_String for this.
Imports System.IO

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region "窗体载入事件"

    'BackPort 移区变量


    Private Sub ButtonRecTVCam_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRecTVCam.Click
        '还没嵌入参数那么显示还没有驱动程序
        If Not AxWindowsMediaPlayer1.Visible And PictureBoxCam.Visible Then
            ' Camera mode. With no capture device counted, the user is offered the encoder
            ' download, and a No answer does nothing.
            If AC_Amount_Integer = 0 Then
                If MessageBox.Show(MainForm_Msg_WMEncoderRequired_Str, MyApp.Msg_BoxTitle_String, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    System.Diagnostics.Process.Start(download_MS_Encoder_URL_Str)
                    Exit Sub
                End If
            Else
                ' A caption equal to the start text means nothing is recording yet, so this click
                ' starts; any other caption means this click stops.
                If ButtonRecTVCam.Text = MainForm_ButtonRecTVCamStart_Text_Str Then       '启动/停止录像按钮
                    '开始录像，该按钮不会让读取器操作
                    StartRec_AC()

                Else       '开始录制
                    '停止录制并重新开始预览

                    AC_Encoder.Stop()
                    ' Stopping re-initialises the encoder and restarts it, then attaches the
                    ' preview again to PictureBoxCam's window handle, so the camera preview
                    ' carries on after the recording ends.
                    ini_AC_Encoder_Boolean(9998)
                    AC_Encoder.Start()
                    PreView.SetViewProperties(PreviewStream_Integer, PictureBoxCam.Handle.ToInt32)
                    PreView.StartView(PreviewStream_Integer)

                    ' Pairs with LockControl(4) in StartRec_AC.
                    ULockControl(4)
                End If
            End If
            '----------------------------------------------------------------------------------------------------------------------  AC_Amount_Integer=0，没有视频设备
        Else
            '课本录制条件判断：有课本录制驱动程序AV_Amount_Integer＜＞0,已登入视频URL长度＞０，机器的播放模块非播放、停止、转入等状态
            If AV_Amount_Integer = 0 Then                                      '没有驱动程序的时候
                ' Media-player mode, reached when the player is visible or the camera picture is
                ' hidden.
                If MessageBox.Show(MainForm_Msg_WMEncoderRequired_Str, MyApp.Msg_BoxTitle_String, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then

                    System.Diagnostics.Process.Start(download_MS_Encoder_URL_Str)
                    Exit Sub

                End If
            Else
                '上面是AV的课本录制，下面是AS的课本录制
                If CurrentFileURL_String.Length = 0 Then Exit Sub                     '没输入有效视频名
                ' Recording needs a loaded file name and a player that is not undefined, stopped
                ' or ready; failing any of these, the click is ignored without a message.
                If AxWindowsMediaPlayer1.playState = WMPLib.WMPPlayState.wmppsUndefined Then Exit Sub
                If AxWindowsMediaPlayer1.playState = WMPLib.WMPPlayState.wmppsStopped Then Exit Sub
                If AxWindowsMediaPlayer1.playState = WMPLib.WMPPlayState.wmppsReady Then Exit Sub

                ' Both source dimensions must be positive, so the size arithmetic below never
                ' starts from zero or a negative value.
                If AxWindowsMediaPlayer1.currentMedia.imageSourceHeight <= 0 Or AxWindowsMediaPlayer1.currentMedia.imageSourceWidth <= 0 Then Exit Sub

                If ButtonRecTVCam.Text = MainForm_ButtonRecTVCamStart_Text_Str Then       '启动/停止录像按钮

                    Dim Height_Integer As Integer
                    Dim Width_Integer As Integer
                    ' A maximized form becomes a normal window with the same size, placed at the
                    ' top-left corner, so the one-pixel moves made by ChangeRecArea act on a
                    ' window that can move.
                    If Me.WindowState = FormWindowState.Maximized Then
                        Height_Integer = Me.Height
                        Width_Integer = Me.Width
                        Me.WindowState = FormWindowState.Normal
                        Me.Height = Height_Integer
                        Me.Width = Width_Integer

                        Me.Top = 0
                        Me.Left = 0
                    End If

                    ' The image size starts out as the source size; only the 1/2, 3/4 and
                    ' same-size cases change it, and the fixed-size cases set only the output
                    ' size.
                    ImageSizeH_Integer = AxWindowsMediaPlayer1.currentMedia.imageSourceHeight
                    ImageSizeW_Integer = AxWindowsMediaPlayer1.currentMedia.imageSourceWidth

                    Select Case RecFormat.Rec_AV_Format_String
                        Case "1/2 Size of Source 1024Kbps", "1/2 Size of Source 768Kbps", "1/2 Size of Source 512Kbps", "1/2 Size of Source 384Kbps", "1/2 Size of Source 256Kbps", "1/2 Size of Source 192Kbps", "1/2 Size of Source 128Kbps"
                            ' VB's / is floating division and the result is rounded to Integer
                            ' with banker's rounding, so a width of 853 gives 426.5, which becomes
                            ' 426.
                            ImageSizeW_Integer = AxWindowsMediaPlayer1.currentMedia.imageSourceWidth / 2
                            ImageSizeH_Integer = AxWindowsMediaPlayer1.currentMedia.imageSourceHeight / 2
                            OutputSizeW_Integer = ImageSizeW_Integer
                            OutputSizeH_Integer = ImageSizeH_Integer
                        Case "3/4 Size of Source 1024Kbps", "3/4 Size of Source 768Kbps", "3/4 Size of Source 512Kbps", "3/4 Size of Source 384Kbps", "3/4 Size of Source 256Kbps", "3/4 Size of Source 192Kbps", "3/4 Size of Source 128Kbps"
                            ' Same rounding here: a width of 854 gives 640.5, which becomes 640,
                            ' and 640 gives exactly 480.
                            ImageSizeW_Integer = AxWindowsMediaPlayer1.currentMedia.imageSourceWidth * 3 / 4
                            ImageSizeH_Integer = AxWindowsMediaPlayer1.currentMedia.imageSourceHeight * 3 / 4
                            OutputSizeW_Integer = ImageSizeW_Integer
                            OutputSizeH_Integer = ImageSizeH_Integer
                        Case "Same Size of Source 1024Kbps", "Same Size of Source 768Kbps", "Same Size of Source 512Kbps", "Same Size of Source 384Kbps", "Same Size of Source 256Kbps", "Same Size of Source 192Kbps", "Same Size of Source 128Kbps"

                            ' If the player control is smaller than the source in either
                            ' dimension, both values are taken from the control; a 1280x720 source
                            ' in an 800x600 player gives 800x600.
                            If AxWindowsMediaPlayer1.Width < AxWindowsMediaPlayer1.currentMedia.imageSourceWidth Or AxWindowsMediaPlayer1.Height < AxWindowsMediaPlayer1.currentMedia.imageSourceHeight Then
                                ImageSizeW_Integer = AxWindowsMediaPlayer1.Width
                                ImageSizeH_Integer = AxWindowsMediaPlayer1.Height
                            End If
                            OutputSizeW_Integer = ImageSizeW_Integer
                            OutputSizeH_Integer = ImageSizeH_Integer
                        ' For a format string that matches no case, OutputSizeW_Integer and
                        ' OutputSizeH_Integer keep whatever values they held from earlier.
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
                    ' The output size fields set above are what StartRec_AV_Pre passes to
                    ' ini_AV_Encoder_Boolean.
                    StartRec_AV_Pre()

                Else       '开始录制，停止录制
                    ' Stopping also disables the file-size timer and the mouse-restriction timer,
                    ' and calls KillMouserestric, in that order after unlocking.
                    ULockControl(2)                      '解锁命令

                    TimerRecFileSize.Enabled = False
                    AV_Encoder.Stop()
                    TimerRestricMouse.Enabled = False
                    KillMouserestric()
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Builds the file name from the year, month, day, hour, minute and second of Now, each passed
    ''' through InsertZeroAtStr with width 2, then points the encoder's output file at that name
    ''' under MainFormSet.RecFilePath_String.
    ''' </summary>
    Private Sub StartRec_AC()
        Dim Second_String, Year_String, Month_String, Day_String, Hour_String, Minute_String, RecordFile_String As String
        Dim i As Integer
        Year_String = InsertZeroAtStr(Year(Now), 2)
        Month_String = InsertZeroAtStr(Month(Now), 2)
        Day_String = InsertZeroAtStr(Microsoft.VisualBasic.DateAndTime.Day(Now), 2)
        Hour_String = InsertZeroAtStr(Hour(Now), 2)
        Minute_String = InsertZeroAtStr(Minute(Now), 2)
        Second_String = InsertZeroAtStr(Second(Now), 2)
        RecordFile_String = Year_String & Month_String & Day_String & Hour_String & Minute_String & Second_String & ".wmv"
        WMRecFileName_String = MainFormSet.RecFilePath_String & "\" & RecordFile_String

        ' The stop/start pair makes the encoder begin writing to the new LocalFileName. The
        ' preview is then reattached to PictureBoxCam, as in the stop path.
        AC_File = AC_Encoder.File
        AC_File.LocalFileName = WMRecFileName_String
        AC_Encoder.Stop()
        AC_Encoder.Start()
        PreView.SetViewProperties(PreviewStream_Integer, PictureBoxCam.Handle.ToInt32)
        PreView.StartView(PreviewStream_Integer)

        LockControl(4) '============================（在专用的解锁命令操作模块里面命令）LockControl
        '----------------------------------------------------------------------
        Do Until File.Exists(AC_File.LocalFileName)
            ' Keeps pumping window messages until the encoder has created the file on disk, so the
            ' file list refreshed next can contain it.
            Application.DoEvents()
        Loop

        '------------------------------------------------------------激活FileListBoxRecFileList“的更新事件，使录制的视频名在文件列表里可以更新
        FileListBoxRecFileList.Refresh()

        ' Selects each item in turn until the new file name is found, which leaves the new
        ' recording selected. With no match, the last item stays selected, and an empty list
        ' selects nothing.
        For i = 0 To (FileListBoxRecFileList.Items.Count - 1)
            FileListBoxRecFileList.SelectedIndex = i
            If FileListBoxRecFileList.FileName = RecordFile_String Then
                Exit For
            End If
        Next i
    End Sub
    ''' <summary>
    ''' Direction_String starts at "RD" and i starts at 0 on every call.
    ''' </summary>
    Private Sub StartRec_AV_Pre()
        Dim i As UInt32
        '-------------------------------------------------------------开始录制
        Me.Direction_String = "RD"

        ' The encoder is re-initialised on every pass. A True result from StartRec_AV means try
        ' again; False ends the loop, and it gives up once the window has swung out and back.
        Do

            ' The encoder is re-initialised with the current output size before every StartRec_AV
            ' attempt.
            ini_AV_Encoder_Boolean(AV_Index_Integer, OutputSizeW_Integer, OutputSizeH_Integer)
            If StartRec_AV() Then
                ' The file-size timer is turned off after every failed attempt.
                TimerRecFileSize.Enabled = False
                i = i + 1
                ' After 21 failed attempts the count resets, the window moves up one pixel and the
                ' nudge direction flips, so the window swings back instead of drifting off screen.
                ' After 21 more on the way back, it gives up.
                If i > 20 Then
                    ' Traced: failures 1 to 20 each move the window right and down. Failure 21
                    ' raises Top by one, switches to "LU" and moves up-left. Failures 22 to 41
                    ' move up-left, and failure 42 exits. The window ends 1 pixel left of and 2
                    ' pixels above where it started.
                    If Me.Direction_String = "LU" Then Exit Do
                    i = 0
                    Me.Top = Me.Top - 1
                    If Me.Direction_String = "RD" Then
                        Me.Direction_String = "LU"
                    Else
                        Me.Direction_String = "RD"
                    End If

                End If

                ' Label1 shows the attempt count, which reads 0 on the pass where the direction
                ' flips.
                ChangeRecArea("AV", Me.Direction_String)
                Label1.Text = i

            Else
                Exit Do
            End If
        Loop

    End Sub
    ''' <summary>
    ''' "AV" moves the form itself by one pixel on both axes, "RD" toward the lower right and "LU"
    ''' toward the upper left; any other direction leaves it where it is. Any AV_AS value other than
    ''' "AV" or "AS" does nothing.
    ''' </summary>
    Private Sub ChangeRecArea(ByVal AV_AS As String, ByVal DR_String As String)

        Select Case AV_AS
            Case "AV"
                Select Case DR_String
                    Case "RD"
                        Me.Top = Me.Top + 1
                        Me.Left = Me.Left + 1
                    Case "LU"
                        Me.Top = Me.Top - 1
                        Me.Left = Me.Left - 1
                End Select

            ' "AS" ignores DR_String and always shifts the RecScreenSet region one pixel right and
            ' down.
            Case "AS"
                RecScreenSet.Top_Integer = RecScreenSet.Top_Integer + 1
                RecScreenSet.Left_Integer = RecScreenSet.Left_Integer + 1
            Case Else

        End Select

    End Sub

#End Region


End Class
