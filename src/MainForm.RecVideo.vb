' Starts screen recording through the encoder objects. StartRec_AV crops the encoder's source to
' the image shown inside the media player control and names the output file from the current time.
' It then starts encoding, can confine the mouse to the image, waits for the file to appear and
' selects it in the file list. StartRec_AS_Pre stops and offers the encoder download when
' AS_Amount_Integer is zero. Otherwise it saves the overlay form's bounds into RecScreenSet,
' closes the overlay and calls StartRec_AS, retrying after a nonzero result or a runtime error.
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form


    Private Function StartRec_AV() As Long
        On Error GoTo ErrorHandler

        ' The image, ImageSizeW by ImageSizeH, is taken as centred in these screen bounds, so half
        ' the spare width or height is added at each edge.
        Dim AreaRec As New Rectangle(PointToScreen(AxWindowsMediaPlayer1.Location), AxWindowsMediaPlayer1.Size)

        ' Despite its name, this is the screen y of the image's top edge, and it becomes the top
        ' cropping margin.
        Dim BottomMargin_Integer As Integer = AreaRec.Top + CInt((AxWindowsMediaPlayer1.Height - Me.ImageSizeH_Integer) / 2)
        Dim RecHeight_Integer As Integer
        Dim RecWidth_Integer As Integer
        Dim Now_Month As String
        Dim Now_Day As String
        Dim Now_Hour As String
        Dim Now_Minute As String
        Dim Now_Second As String
        Dim Now_Year As String
        Dim WMRecFileShortName_String As String

        'Caculate forground rec screen

        'Caculate size rec screen
        RecHeight_Integer = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height - AreaRec.Bottom + CInt((Me.AxWindowsMediaPlayer1.Height - Me.ImageSizeH_Integer) / 2)
        Dim TopMargin_Integer As Integer = BottomMargin_Integer
        Dim LeftMargin_Integer As Integer = AreaRec.Left + CInt((Me.AxWindowsMediaPlayer1.Width - Me.ImageSizeW_Integer) / 2)
        ' Right margin is the screen width minus the player's right edge plus the horizontal
        ' slack: screen 1920, right edge 1500, player 640 wide and image 600 give 420 + 20 = 440.
        RecWidth_Integer = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width - AreaRec.Right + CInt((Me.AxWindowsMediaPlayer1.Width - Me.ImageSizeW_Integer) / 2)

        ' Mouse bounds around the image allow 16 pixels of slack on the left and 28 on top, and 2
        ' past the right and bottom edges; the middle values mark the image centre.
        Restrict_Left_Integer = LeftMargin_Integer - 8 * 2
        Restrict_Left_Plus_Width_Integer = LeftMargin_Integer + Me.ImageSizeW_Integer + 2
        Restrict_W_Middle_Integer = LeftMargin_Integer + CInt(Me.ImageSizeW_Integer / 2)

        Restrict_Top_Integer = TopMargin_Integer - 7 * 4
        Restrict_Top_Plus_Height_Integer = TopMargin_Integer + Me.ImageSizeH_Integer + 2
        Restrict_H_Middle_Integer = TopMargin_Integer + CInt(Me.ImageSizeH_Integer / 2)

        ' For an odd value, x/2 ends in .5, which CInt turns into a whole number, so the test
        ' finds odd values; each one drops by one, as 301 becomes 300, widening the crop by a
        ' pixel.
        If RecHeight_Integer / 2 <> CInt(RecHeight_Integer / 2) Then
            RecHeight_Integer = RecHeight_Integer - 1
        End If

        If BottomMargin_Integer / 2 <> CInt(BottomMargin_Integer / 2) Then
            BottomMargin_Integer = BottomMargin_Integer - 1
        End If

        If LeftMargin_Integer / 2 <> CInt(LeftMargin_Integer / 2) Then
            LeftMargin_Integer = LeftMargin_Integer - 1
        End If

        If RecWidth_Integer / 2 <> CInt(RecWidth_Integer / 2) Then
            RecWidth_Integer = RecWidth_Integer - 1
        End If

        ' The names are crossed here: RecHeight_Integer holds the bottom margin and
        ' BottomMargin_Integer the top one.
        AV_SrcVid.CroppingBottomMargin = RecHeight_Integer
        AV_SrcVid.CroppingTopMargin = BottomMargin_Integer
        AV_SrcVid.CroppingLeftMargin = LeftMargin_Integer
        AV_SrcVid.CroppingRightMargin = RecWidth_Integer


        AV_File = AV_Encoder.File

        Now_Year = InsertZeroAtStr(Year(Now), 2)
        Now_Month = InsertZeroAtStr(Month(Now), 2)
        Now_Day = InsertZeroAtStr(Microsoft.VisualBasic.DateAndTime.Day(Now), 2)
        Now_Hour = InsertZeroAtStr(Hour(Now), 2)
        Now_Minute = InsertZeroAtStr(Minute(Now), 2)
        Now_Second = InsertZeroAtStr(Second(Now), 2)

        ' The fields run year, month, day, hour, minute and second, so two starts within the same
        ' second give the same name.
        WMRecFileShortName_String = Now_Year & Now_Month & Now_Day & Now_Hour & Now_Minute & Now_Second & ".wmv"

        WMRecFileName_String = MainFormSet.RecFilePath_String & "\" & WMRecFileShortName_String

        AV_File.LocalFileName = WMRecFileName_String
        AV_Encoder.PrepareToEncode(True)
        AV_Encoder.Start()

        If OptionsSet.RestrictMouseAreaOnScreen_Boolean Then

            ' Each of the four coordinates is a five-character field, zero-padded, so 16 becomes
            ' "00016"; a negative value keeps its sign in front, so -12 becomes "-0012".
            Dim MouseScope_String As String = "MouseScope" & Format(Restrict_Left_Integer, "00000;-0000") & Format(Restrict_Top_Integer, "00000;-0000") & Format(Restrict_Left_Plus_Width_Integer, "00000;-0000") & Format(Restrict_Top_Plus_Height_Integer, "00000;-0000")


            ' The timer runs whether or not the helper exists; the helper is started only when
            ' found in the application folder, with the four bounds as its one argument.
            TimerRestricMouse.Enabled = True

            If IO.File.Exists(MyApp.MainAppPath_String & "\MouseRestric.exe") Then

                MouseRestric_Process = New Process()

                MouseRestric_Process.StartInfo.FileName = MyApp.MainAppPath_String & "\MouseRestric.exe"
                MouseRestric_Process.StartInfo.Arguments = MouseScope_String

                StartMouseRestric()
            End If
        End If

        LockControl(2)

        TimerRecFileSize.Enabled = True


        ' Pumps window messages until the encoder has created the output file, so the refreshed
        ' list below can contain it.
        While Not IO.File.Exists(AV_File.LocalFileName)
            Application.DoEvents()
        End While

        FileListBoxRecFileList.Refresh()

        ' Selects each entry in turn and stops on the one matching the new file, leaving it
        ' selected; with no match, the last entry stays selected.
        For ii As UShort = 0 To FileListBoxRecFileList.Items.Count - 1
            FileListBoxRecFileList.SelectedIndex = ii

            If FileListBoxRecFileList.FileName = WMRecFileShortName_String Then

                Exit For

            End If

        Next


        Return 0
' Any runtime error above lands here and returns its error number, while success returns 0.
ErrorHandler:
        Return Err.Number


    End Function
    Public Sub StartRec_AS_Pre()
        ' Runtime errors jump straight to the retry path and count as a failed start.
        On Error GoTo ContinueLbl

        If AS_Amount_Integer = 0 Then

            If MessageBox.Show(MainForm_Msg_WMEncoderRequired_Str, MyApp.Msg_BoxTitle_String, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then

                Process.Start(download_MS_Encoder_URL_Str)

            End If


            Exit Sub
        End If

        Dim lngRes As Long
        Dim RetryCount_UInteger As UInteger = 0


        ' The bounds are copied before the overlay closes, and every retry reuses these saved
        ' values.
        RecScreenSet.Top_Integer = RecScreenOverlayForm.Top
        RecScreenSet.Left_Integer = RecScreenOverlayForm.Left
        RecScreenSet.Height_Integer = RecScreenOverlayForm.Height
        RecScreenSet.Width_Integer = RecScreenOverlayForm.Width


        RecScreenOverlayForm.Close()

again:
        lngRes = 0
        lngRes = StartRec_AS(RecScreenSet.Top_Integer, RecScreenSet.Left_Integer, RecScreenSet.Height_Integer, RecScreenSet.Width_Integer)

        ' A nonzero result falls through and retries, at most 20 times.
        If lngRes = 0 Then Exit Sub

ContinueLbl:


        ' Before each retry, the size timer stops and the recording area is reset; the label shows
        ' how many failures came before this one, so the first shows 0.
        TimerRecFileSize.Enabled = False
        ChangeRecArea("AS", "")
        Label1.Text = RetryCount_UInteger

        RetryCount_UInteger = RetryCount_UInteger + 1
        ' Gives up after 21 failed starts, as StartRec_AV_Pre turns back after 21.
        If RetryCount_UInteger > 20 Then Exit Sub
        GoTo again
    End Sub


End Class
