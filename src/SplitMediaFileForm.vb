' Splits the recording selected in the main form's file list into consecutive clips of a
' user-chosen length, using the Windows Media Encoder basic edit object. Load derives the base
' name and extension, restores the last clip length from the registry and fills the hour, minute
' and second boxes. Split saves that length and calls SplitIt for clip 0. SplitIt starts the
' encoder and pumps messages until the state-change handler sets bDone, and that handler calls
' SplitIt for the next clip, so each clip runs nested inside the previous wait loop. A timer polls
' progress and elapsed time, and Stop ends the chain through a shared flag.
Imports Microsoft.Win32

Public Class SplitMediaFileForm
    ''' <summary>
    ''' Cleared by SplitIt before each clip starts and set by the state-change handler on STOP;
    ''' SplitIt's wait loop spins until it becomes True.
    ''' </summary>
    Dim bDone As Boolean
    Dim MarkIn_Decimal As Decimal
    Dim MarkOut_Decimal As Decimal
    ''' <summary>
    ''' Clip length in milliseconds (seconds × 1000), compared directly with BasicEdit.Duration and
    ''' used to place MarkIn and MarkOut.
    ''' </summary>
    Dim SplitChunkLength_Decimal As Decimal

    Dim SplitIndex_ULong As ULong
    Dim ClipsAmount_ULong As ULong

    Dim MediaDuration_Decimal As Decimal
    Dim MainFileName_String As String
    Dim FileExtName_String As String
    Dim FileIndex_String As String
    ''' <summary>
    ''' Set by Stop and checked by Split, SplitIt, the timer and the state handler; the handler's
    ''' final branch clears it so a new batch can start.
    ''' </summary>
    Dim toStopSplit_Boolean As Boolean
    ''' <summary>
    ''' Taken once per batch, so the elapsed-time label covers all clips, not just the current one.
    ''' </summary>
    Dim SplitStartTimeBatch_Date As Date

    Private WithEvents BasicEdit As WMEncoderLib.WMEncBasicEdit

    Private Sub SplitMediaFileForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        toStopSplit_Boolean = False
        ' Assumes a four-character extension including the dot, e.g. "rec.wmv" gives base "rec"
        ' and extension ".wmv".
        Dim FileName_Length As Integer = MainForm.FileListBoxRecFileList.FileName.Length

        LabelSourceFileName.Text =
            MainForm.FileListBoxRecFileList.FileName.Substring(0, FileName_Length - 4)
        LabelSourceFileName.Text = MainFormSet.RecFilePath_String & "\" & MainForm.FileListBoxRecFileList.FileName
        LabelOutputFolderName.Text = MainFormSet.RecFilePath_String & "\"

        MainFileName_String =
            MainForm.FileListBoxRecFileList.FileName.Substring(0, FileName_Length - 4)

        FileExtName_String =
            MainForm.FileListBoxRecFileList.FileName.Substring(FileName_Length - 4, 4)

        ' Must run before ComboBoxsAddItems, which copies the restored hour, minute and second
        ' into the boxes' text.
        ReadSplitMediaFile()
        ComboBoxsAddItems()
        Language()
        ProgressBar.Value = 0
    End Sub

    Private Sub ButtonSplit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSplit.Click
        If toStopSplit_Boolean Then
            Exit Sub
        End If
        SplitMediaFile.Hour_UShort = CUShort(ComboBoxSplitHour.Text)
        SplitMediaFile.Minute_UShort = CUShort(ComboBoxSplitMinute.Text)
        SplitMediaFile.Second_UShort = CUShort(ComboBoxSplitSecond.Text)
        ' Example: 0 h 10 min 30 s gives 630 × 1000 = 630000; an all-zero choice exits below
        ' without starting anything.
        SplitChunkLength_Decimal = CDec((SplitMediaFile.Hour_UShort * 3600 + SplitMediaFile.Minute_UShort * 60 + SplitMediaFile.Second_UShort) * 1000)
        If SplitChunkLength_Decimal <= 0 Then
            Exit Sub
        End If
        SplitIndex_ULong = 0
        toStopSplit_Boolean = False
        ButtonSplit.Enabled = False
        ButtonStop.Enabled = True
        ButtonClose.Enabled = False
        ' Persists the chosen length so the next Load restores it.
        SaveDefinition()

        SplitStartTimeBatch_Date = Now

        SplitIt(CType(SplitIndex_ULong, UShort))
    End Sub


    Private Sub ButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        Me.Close()
    End Sub

    Private Sub ComboBoxsAddItems()
        Dim ii As UShort
        ii = 0
        ' Hours are offered as 0–23 and minutes and seconds as 0–59, so a typed value outside
        ' these ranges still reaches CUShort.
        For ii = 0 To 23
            ComboBoxSplitHour.Items.Add(ii.ToString)
        Next
        ii = 0
        For ii = 0 To 59
            ComboBoxSplitMinute.Items.Add(ii.ToString)
        Next
        ii = 0
        For ii = 0 To 59
            ComboBoxSplitSecond.Items.Add(ii.ToString)
        Next

        ComboBoxSplitHour.Text = SplitMediaFile.Hour_UShort.ToString
        ComboBoxSplitMinute.Text = SplitMediaFile.Minute_UShort.ToString
        ComboBoxSplitSecond.Text = SplitMediaFile.Second_UShort.ToString
    End Sub

    Private Sub BasicEdit_OnStateChange(ByVal enumState As WMEncoderLib.WMENC_BASICEDIT_STATE) Handles BasicEdit.OnStateChange
        '@ Event handler for basicEdit.OnStateChange
        If enumState = WMEncoderLib.WMENC_BASICEDIT_STATE.WMENC_BASICEDIT_STOP Then
            bDone = True
            ' Keeps chaining clips until the last MarkOut reaches the media duration, or until
            ' Stop has set the flag, which the end of the batch clears again.
            If MarkOut_Decimal < MediaDuration_Decimal And toStopSplit_Boolean = False Then
                ' Advancing here and calling SplitIt from inside the handler is what chains the
                ' clips; the last clip's MarkOut equals the duration, which ends the chain.
                SplitIndex_ULong = SplitIndex_ULong + 1
                SplitIt(CType(SplitIndex_ULong, UShort))
            Else
                ' Batch finished or stopped: polling ends, the stop flag is reset and the buttons
                ' are re-enabled.
                Timer1.Enabled = False
                toStopSplit_Boolean = False
                LabelSplitState.Text = SplitMediaFileForm_LabelSplitState_Stop_Text_Str

                ' Refreshes the main form's list so the new clip files appear.
                MainForm.FileListBoxRecFileList.Refresh()

                ButtonSplit.Enabled = True
                ButtonClose.Enabled = True
            End If
        End If
    End Sub


    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' After Stop the timer turns itself off instead of reading the encoder.
        If toStopSplit_Boolean = True Then
            Timer1.Enabled = False
            Exit Sub
        End If

        ProgressBar.Value = CType(BasicEdit.ProgressPercent, Integer)

        Select Case BasicEdit.RunState
            Case WMEncoderLib.WMENC_BASICEDIT_STATE.WMENC_BASICEDIT_START
                LabelSplitState.Text = SplitMediaFileForm_LabelSplitState_Running_Text_Str
            Case WMEncoderLib.WMENC_BASICEDIT_STATE.WMENC_BASICEDIT_STOP
                LabelSplitState.Text = SplitMediaFileForm_LabelSplitState_Stop_Text_Str
        End Select

        ' DateDiff returns whole seconds since the batch started, formatted as hh:mm:ss.
        LabelElapsedtime.Text = GetTimeStr(DateDiff("s", SplitStartTimeBatch_Date, Now))
    End Sub

    Private Function SplitIt(ByVal index_UShort As UShort) As Boolean
        If toStopSplit_Boolean = True Then
            Exit Function
        End If

        ' Keeps the field in step with the argument, since the state handler advances from this
        ' field.
        SplitIndex_ULong = index_UShort
        SplitIt = False
        Timer1.Enabled = False
        bDone = False

        ' A new encoder object per clip; because the field is WithEvents, assigning it moves the
        ' OnStateChange handler to the new object.
        BasicEdit = New WMEncoderLib.WMEncBasicEdit

        BasicEdit.MediaFile = LabelSourceFileName.Text
        MediaDuration_Decimal = BasicEdit.Duration

        ' A clip length longer than the media becomes the whole duration, giving a single clip;
        ' the change stays for the rest of the batch.
        If SplitChunkLength_Decimal > MediaDuration_Decimal Then
            SplitChunkLength_Decimal = MediaDuration_Decimal
        End If
        ' Example: duration 650000 and chunk 300000 give Fix(2.17) = 2, and the remainder 50000
        ' adds a third clip.
        ClipsAmount_ULong = Fix(MediaDuration_Decimal / SplitChunkLength_Decimal)

        If MediaDuration_Decimal Mod SplitChunkLength_Decimal > 0 Then
            ClipsAmount_ULong = ClipsAmount_ULong + 1
        End If

        LabelFileIndex.Text = _
            CType(SplitIndex_ULong + 1, String) & "/" & CType(ClipsAmount_ULong, String)
        ' Zero-pads the one-based clip number to three digits: clip 7 becomes "0007", then "007".
        FileIndex_String = "000" & CType(SplitIndex_ULong + 1, String)
        FileIndex_String = FileIndex_String.Substring(FileIndex_String.Length - 3)

        ' Output goes beside the source, e.g. folder\rec_003.wmv for the third clip.
        BasicEdit.OutputFile =
            LabelOutputFolderName.Text & _
            MainFileName_String & "_" &
            FileIndex_String & FileExtName_String

        BasicEdit.Index = True

        ' Example: index 2 with chunk 300000 gives MarkIn 600000; MarkOut is capped at the
        ' duration 650000, so the last clip is shorter.
        BasicEdit.MarkIn = SplitIndex_ULong * SplitChunkLength_Decimal
        If BasicEdit.MarkIn + SplitChunkLength_Decimal > MediaDuration_Decimal Then
            MarkOut_Decimal = MediaDuration_Decimal
        Else
            MarkOut_Decimal = BasicEdit.MarkIn + SplitChunkLength_Decimal
        End If
        BasicEdit.MarkOut = MarkOut_Decimal

        'Start the clipping process
        BasicEdit.Start()
        Timer1.Enabled = True
        ' Busy wait that pumps messages so the timer ticks and OnStateChange can arrive; the next
        ' clip starts from the handler while this loop is still on the stack.
        While bDone = False
            System.Windows.Forms.Application.DoEvents()
        End While

        ProgressBar.Value = 100
        LabelSplitState.Text = SplitMediaFileForm_LabelSplitState_Stop_Text_Str
        ButtonStop.Enabled = False
        SplitIt = True
    End Function

    Private Sub SaveDefinition()
        ' Any failure, such as non-numeric text in a box, skips saving without an error message.
        On Error GoTo L0
        SplitMediaFile.Hour_UShort = CUShort(ComboBoxSplitHour.Text)
        SplitMediaFile.Minute_UShort = CUShort(ComboBoxSplitMinute.Text)
        SplitMediaFile.Second_UShort = CUShort(ComboBoxSplitSecond.Text)

        SaveSplitMediaFile()

        Exit Sub
L0:
    End Sub

    Private Sub ReadSplitMediaFile()
        ' If the key is missing, reg is Nothing and the error jumps to L0, leaving the zeros set
        ' just below.
        On Error GoTo L0
        SplitMediaFile.Hour_UShort = 0
        SplitMediaFile.Minute_UShort = 0
        SplitMediaFile.Second_UShort = 0

        ' Opened read-only; values are stored as DWords by SaveSplitMediaFile and converted back
        ' to UShort.
        Dim reg As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\LivePlayRecorder\SplitMediaFile", False)
        SplitMediaFile.Hour_UShort = CType(reg.GetValue("Hour_UShort"), UShort)
        SplitMediaFile.Minute_UShort = CType(reg.GetValue("Minute_UShort"), UShort)
        SplitMediaFile.Second_UShort = CType(reg.GetValue("Second_UShort"), UShort)
        reg.Close()
        Exit Sub
L0:
    End Sub

    Public Sub SaveSplitMediaFile()
        On Error GoTo L0
        ' CreateSubKey opens the key or creates it when absent.
        Dim reg As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\LivePlayRecorder\SplitMediaFile")
        reg.SetValue("Hour_UShort", SplitMediaFile.Hour_UShort, RegistryValueKind.DWord)
        reg.SetValue("Minute_UShort", SplitMediaFile.Minute_UShort, RegistryValueKind.DWord)
        reg.SetValue("Second_UShort", SplitMediaFile.Second_UShort, RegistryValueKind.DWord)
        reg.Close()

        Exit Sub
L0:
    End Sub

    Private Sub ButtonStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonStop.Click
        ' The flag makes the handler take its final branch when the encoder reports STOP after the
        ' call below, ending the chain instead of starting another clip.
        toStopSplit_Boolean = True
        ButtonSplit.Enabled = True
        ButtonStop.Enabled = False
        ButtonClose.Enabled = True

        BasicEdit.Stop()
    End Sub

    Private Sub Language()
        Me.Text = SplitMediaFileForm_Title_Str

        LabelSourceFile.Text = SplitMediaFileForm_LabelSourceFile_Text_Str
        LabelOutputFolder.Text = SplitMediaFileForm_LabelOutputFolder_Text_Str
        LabelSplitHour.Text = SplitMediaFileForm_LabelRecordTimeLengthHour_Text_Str
        LabelSplitMinute.Text = SplitMediaFileForm_LabelRecordTimeLengthMinute_Text_Str
        LabelSplitSecond.Text = SplitMediaFileForm_LabelRecordTimeLengthSecond_Text_Str
        LabelPerClip.Text = SplitMediaFileForm_LabelPerClip_Text_Str

        LabelSplitState.Text = SplitMediaFileForm_LabelSplitState_Stop_Text_Str
        LabelElapsedtimeText.Text = SplitMediaFileForm_LabelElapsedtimeText_Text_Str

        ButtonSplit.Text = SplitMediaFileForm_ButtonSplit_Text_Str
        ToolTip1.SetToolTip(Me.ButtonSplit, SplitMediaFileForm_ButtonSplit_Tip_Str)

        ButtonStop.Text = SplitMediaFileForm_ButtonStop_Text_Str
        ToolTip1.SetToolTip(Me.ButtonStop, SplitMediaFileForm_ButtonStop_Tip_Str)

        ButtonClose.Text = SplitMediaFileForm_ButtonClose_Text_Str
        ToolTip1.SetToolTip(Me.ButtonClose, SplitMediaFileForm_ButtonClose_Tip_Str)
    End Sub

    Private Sub ButtonSplit_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ButtonSplit.Paint
        ' When the access-key underline option is on, draws a 9-pixel line at this button's
        ' configured coordinates; the other two buttons do the same with their own.
        If istoDrawaccessKeyUnderline_Boolean = True Then
            Dim UnderlinePen As System.Drawing.Pen = New System.Drawing.Pen(System.Drawing.Color.Black, 1)
            e.Graphics.DrawLine(UnderlinePen, SplitMediaFileForm_ButtonSplit_PaintX, SplitMediaFileForm_ButtonSplit_PaintY, SplitMediaFileForm_ButtonSplit_PaintX + 9, SplitMediaFileForm_ButtonSplit_PaintY)
            UnderlinePen.Dispose()
        End If
    End Sub

    Private Sub ButtonStop_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ButtonStop.Paint
        If istoDrawaccessKeyUnderline_Boolean = True Then
            Dim UnderlinePen As System.Drawing.Pen = New System.Drawing.Pen(System.Drawing.Color.Black, 1)
            e.Graphics.DrawLine(UnderlinePen, SplitMediaFileForm_ButtonStop_PaintX, SplitMediaFileForm_ButtonStop_PaintY, SplitMediaFileForm_ButtonStop_PaintX + 9, SplitMediaFileForm_ButtonStop_PaintY)
            UnderlinePen.Dispose()
        End If
    End Sub

    Private Sub ButtonClose_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ButtonClose.Paint
        If istoDrawaccessKeyUnderline_Boolean = True Then
            Dim UnderlinePen As System.Drawing.Pen = New System.Drawing.Pen(System.Drawing.Color.Black, 1)
            e.Graphics.DrawLine(UnderlinePen, SplitMediaFileForm_ButtonClose_PaintX, SplitMediaFileForm_ButtonClose_PaintY, SplitMediaFileForm_ButtonClose_PaintX + 9, SplitMediaFileForm_ButtonClose_PaintY)
            UnderlinePen.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Formats a count of seconds as hh:mm:ss, e.g. 3725 gives hours 1, minutes Int(62.08) Mod 60 =
    ''' 2 and seconds 5, so "01:02:05".
    ''' </summary>
    Function GetTimeStr(ByVal lTime As Long) As String
        Dim strHour, strMinute, strSecond As String
        ' Prefixing "0" and keeping the last two characters pads single digits.
        strSecond = "0" & CType(lTime Mod 60, String)
        strSecond = strSecond.Substring(strSecond.Length - 2)
        strMinute = "0" & CType(Int(lTime / 60) Mod 60, String)
        strMinute = strMinute.Substring(strMinute.Length - 2)
        strHour = "0" & CType(Int(lTime / 3600), String)
        strHour = strHour.Substring(strHour.Length - 2)

        GetTimeStr = strHour & ":" & strMinute & ":" & strSecond
    End Function
End Class
