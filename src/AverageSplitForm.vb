' Splits one recorded media file into consecutive clips of equal length with the Windows Media
' Encoder basic-edit object, one clip at a time. Load takes the selected file from the main form's
' list, splits its name into a base and a four-character extension, and restores the last hours,
' minutes and seconds setting from the registry. Split turns that setting into milliseconds, saves
' it and calls SplitIt for clip 0. SplitIt sets marks and output name, starts the edit and pumps
' messages until the state-change handler sets bDone. That handler chains SplitIt for the next
' index until the media ends or Stop sets the stop flag, while Timer1 refreshes progress and
' elapsed time.
Imports WMEncoderLib
Imports WMPREVIEWLib
Imports AxWMPLib
Imports Microsoft.Win32
Public Class AverageSplitForm
    ''' <summary>
    ''' The edit object is recreated for every clip in SplitIt; WithEvents re-attaches OnStateChange
    ''' to each new instance on assignment.
    ''' </summary>
    Private WithEvents AverageBasicEdit As WMEncBasicEdit
    ''' <summary>
    ''' Set False before each clip starts and True by the STOP handler; SplitIt's wait loop polls
    ''' it.
    ''' </summary>
    Private bDone As Boolean
    Private MarkIn_Decimal As Decimal '(millisecond)
    Private MarkOut_Decimal As Decimal '(millisecond)
    Private SplitChunkLength_Decimal As Decimal
    ''' <summary>
    ''' Zero-based clip index; the number shown to the user and used in file names is index + 1.
    ''' </summary>
    Private SplitIndex_ULong As ULong
    Private ClipsAmount_ULong As ULong
    Private MediaDuration_Decimal As Decimal
    Private MainFileName_String As String
    Private FileExtName_String As String
    Private FileIndex_String As String
    ''' <summary>
    ''' Set by Stop and checked by Split, SplitIt, the state handler and the timer; the STOP handler
    ''' clears it when a batch ends.
    ''' </summary>
    Private toStopSplit_Boolean As Boolean
    ''' <summary>
    ''' Moment the whole batch started, not the current clip; the timer reports elapsed seconds from
    ''' it.
    ''' </summary>
    Private SplitStartTimeBatch_Date As Date '(second)

    Private Sub AverageSplitForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim iIndex As Integer
        Me.toStopSplit_Boolean = False
        ' Assumes a four-character extension including the dot: "show.wmv" has length 8, so iIndex
        ' is 4, the base is "show" and the extension ".wmv".
        iIndex = MainForm.FileListBoxRecFileList.FileName.Length - 4
        Me.LabelSourceFileName.Text = MainForm.FileListBoxRecFileList.FileName.Substring(0, iIndex)
        ' Replaces the value set just above; SplitIt reads the media path from this label, so it
        ' must hold the full path.
        Me.LabelSourceFileName.Text = MainFormSet.RecFilePath_String + "\" + MainForm.FileListBoxRecFileList.FileName
        ' Ends with a backslash because output names are concatenated straight onto it.
        Me.LabelOutputFolderName.Text = MainFormSet.RecFilePath_String + "\"
        Me.MainFileName_String = MainForm.FileListBoxRecFileList.FileName.Substring(0, iIndex)
        Me.FileExtName_String = MainForm.FileListBoxRecFileList.FileName.Substring(iIndex, 4)
        ' Must run before ComboBoxsAddItems, which copies the loaded values into the combo boxes.
        ReadSplitMediaFile()
        ComboBoxsAddItems()
        Language()
        ProgressBar.Value = 0
    End Sub

    Private Sub ButtonSplit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonSplit.Click
        If Me.toStopSplit_Boolean = True Then Exit Sub
        Dim iOkResult As Boolean
        ' Combo text is converted implicitly to UShort, so non-numeric text throws here, with no
        ' error trap.
        SplitMediaFile.Hour_UShort = ComboBoxSplitHour.Text
        SplitMediaFile.Minute_UShort = ComboBoxSplitMinute.Text
        SplitMediaFile.Second_UShort = ComboBoxSplitSecond.Text
        ' Example: 0 h, 5 min, 30 s gives (0 + 300 + 30) * 1000 = 330000 ms.
        Me.SplitChunkLength_Decimal = (SplitMediaFile.Hour_UShort * 3600 + SplitMediaFile.Minute_UShort * 60 + SplitMediaFile.Second_UShort) * 1000 '(mSecond)
        ' A zero length is rejected, since SplitIt divides by it when counting clips.
        If Me.SplitChunkLength_Decimal <= 0 Then Exit Sub
        Me.SplitIndex_ULong = 0
        Me.toStopSplit_Boolean = False
        ' Buttons stay locked for the batch; the STOP handler or Stop restores them.
        ButtonSplit.Enabled = False
        ButtonStop.Enabled = True
        ButtonClose.Enabled = False
        SaveDefinition()
        Me.SplitStartTimeBatch_Date = Now()
        ' Later clips start inside this call's message loop, so this call returns only after the
        ' whole chain has unwound.
        iOkResult = SplitIt(Me.SplitIndex_ULong)
    End Sub

    Private Sub ButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        Me.Close()
    End Sub

    Private Sub ComboBoxsAddItems()
        Dim i As UShort
        ' &H17 is 23 and &H3B is 59, so hours run 0–23 and minutes and seconds 0–59.
        For i = 0 To &H17S
            ComboBoxSplitHour.Items.Add(i.ToString)
        Next
        For i = 0 To &H3BS
            ComboBoxSplitMinute.Items.Add(i.ToString)
        Next
        For i = 0 To &H3BS
            ComboBoxSplitSecond.Items.Add(i.ToString)
        Next
        ComboBoxSplitHour.Text = SplitMediaFile.Hour_UShort.ToString
        ComboBoxSplitMinute.Text = SplitMediaFile.Minute_UShort.ToString
        ComboBoxSplitSecond.Text = SplitMediaFile.Second_UShort.ToString
    End Sub

    Private Sub BasicEdit_OnStateChange(ByVal enumState As WMEncoderLib.WMENC_BASICEDIT_STATE) Handles AverageBasicEdit.OnStateChange
        ' Only STOP drives the chain; other states are ignored here.
        If enumState = WMEncoderLib.WMENC_BASICEDIT_STATE.WMENC_BASICEDIT_STOP Then
            Dim iOkResult As Boolean
            Me.bDone = True
            ' On each STOP, the next clip is started if media remains past this clip's MarkOut and
            ' Stop was not pressed. Otherwise the batch ends, the buttons are restored and the stop
            ' flag is cleared, so Split can start a new batch.
            If (Me.MarkOut_Decimal < Me.MediaDuration_Decimal) And Not Me.toStopSplit_Boolean Then
                ' SplitIt takes a UShort, so the ULong index is narrowed on the call.
                Me.SplitIndex_ULong = Me.SplitIndex_ULong + 1
                iOkResult = SplitIt(Me.SplitIndex_ULong)
            Else
                Timer1.Enabled = False
                Me.toStopSplit_Boolean = False
                LabelSplitState.Text = AverageSplitForm_LabelSplitState_Stop_Text_Str
                MainForm.FileListBoxRecFileList.Refresh()
                ButtonSplit.Enabled = True
                ButtonClose.Enabled = True
            End If
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If Me.toStopSplit_Boolean Then
            Timer1.Enabled = False
            Exit Sub
        End If
        ' ProgressPercent covers the current clip, not the whole batch.
        ProgressBar.Value = AverageBasicEdit.ProgressPercent
        Select Case AverageBasicEdit.RunState
            Case WMEncoderLib.WMENC_BASICEDIT_STATE.WMENC_BASICEDIT_RUNNING
                LabelSplitState.Text = AverageSplitForm_LabelSplitState_Running_Text_Str
            Case WMEncoderLib.WMENC_BASICEDIT_STATE.WMENC_BASICEDIT_STOP
                LabelSplitState.Text = AverageSplitForm_LabelSplitState_Stop_Text_Str
        End Select
        ' Whole seconds since the batch started, formatted as hh:mm:ss.
        LabelElapsedtime.Text = GetTimeStr(DateDiff("s", Me.SplitStartTimeBatch_Date, Now()))
    End Sub

    ''' <summary>
    ''' Returns False without doing anything if a stop was requested; otherwise True once its wait
    ''' loop ends.
    ''' </summary>
    Private Function SplitIt(ByVal index_UShort As UShort) As Boolean
        If Me.toStopSplit_Boolean Then Exit Function
        Me.SplitIndex_ULong = index_UShort 'I am using it as the current index
        SplitIt = False
        Timer1.Enabled = False
        bDone = False
        ' A fresh edit object per clip; duration is re-read from the file each time.
        AverageBasicEdit = New WMEncBasicEditClass
        AverageBasicEdit.MediaFile = LabelSourceFileName.Text
        Me.MediaDuration_Decimal = AverageBasicEdit.Duration
        ' Clamping a chunk longer than the media makes the whole file one clip.
        If Me.SplitChunkLength_Decimal > Me.MediaDuration_Decimal Then
            Me.SplitChunkLength_Decimal = Me.MediaDuration_Decimal
        End If
        ' Ceiling division: 700000 ms at 300000 per chunk gives Fix 2, remainder 100000 adds one,
        ' so 3 clips.
        Me.ClipsAmount_ULong = Fix(Me.MediaDuration_Decimal / Me.SplitChunkLength_Decimal)
        If (Me.MediaDuration_Decimal Mod Me.SplitChunkLength_Decimal) > 0 Then
            Me.ClipsAmount_ULong = Me.ClipsAmount_ULong + 1
        End If

        Me.LabelFileIndex.Text = Me.SplitIndex_ULong + 1 & "/" & Me.ClipsAmount_ULong
        Me.FileIndex_String = "000" & Me.SplitIndex_ULong + 1
        ' Keeps the last three digits: clip 2 gives "0002", then "002". Clip numbers above 999
        ' keep only their last three digits.
        Me.FileIndex_String = Me.FileIndex_String.Substring(Me.FileIndex_String.Length - 3)
        ' Example: base "show", clip 2, extension ".wmv" gives "show_002.wmv" in the output
        ' folder.
        AverageBasicEdit.OutputFile = Me.LabelOutputFolderName.Text + Me.MainFileName_String + "_" + Me.FileIndex_String + Me.FileExtName_String

        AverageBasicEdit.Index = True
        ' With 300000 ms chunks, index 2 starts at 600000 ms.
        AverageBasicEdit.MarkIn = (Me.SplitIndex_ULong * Me.SplitChunkLength_Decimal) '(millisecond)
        ' The last clip is cut at the media end: 600000 + 300000 exceeds 700000, so MarkOut is
        ' 700000. That equality also ends the chain in the STOP handler.
        If (AverageBasicEdit.MarkIn + Me.SplitChunkLength_Decimal) > Me.MediaDuration_Decimal Then
            Me.MarkOut_Decimal = Me.MediaDuration_Decimal
        Else
            Me.MarkOut_Decimal = AverageBasicEdit.MarkIn + Me.SplitChunkLength_Decimal '(millisecond)
        End If

        AverageBasicEdit.MarkOut = Me.MarkOut_Decimal
        AverageBasicEdit.Start()
        Timer1.Enabled = True
        ' DoEvents lets OnStateChange, Timer1 and Stop run. Since the handler starts the next clip
        ' from inside this loop, calls nest one level deeper per clip.
        While (Me.bDone = False)
            Application.DoEvents()
        End While
        ' Runs as each nested call unwinds after its clip's STOP.
        ProgressBar.Value = 100
        LabelSplitState.Text = AverageSplitForm_LabelSplitState_Stop_Text_Str
        ButtonStop.Enabled = False
        SplitIt = True
    End Function

    Private Sub SaveDefinition()
        ' Bad combo text or a registry failure ends the routine silently; values assigned before
        ' the error are kept.
        On Error GoTo L0
        SplitMediaFile.Hour_UShort = ComboBoxSplitHour.Text
        SplitMediaFile.Minute_UShort = ComboBoxSplitMinute.Text
        SplitMediaFile.Second_UShort = ComboBoxSplitSecond.Text
        SaveSplitMediaFile()
L0:
    End Sub

    Private Sub ReadSplitMediaFile()
        On Error GoTo L0
        ' Zero defaults stand if the key is missing, because OpenSubKey then returns Nothing and
        ' the next line jumps to L0.
        SplitMediaFile.Hour_UShort = 0
        SplitMediaFile.Minute_UShort = 0
        SplitMediaFile.Second_UShort = 0
        Dim MySubKey As Microsoft.Win32.RegistryKey
        MySubKey = Registry.CurrentUser.OpenSubKey("Software\LivePlayRecorder\SplitMediaFile", False)
        SplitMediaFile.Hour_UShort = MySubKey.GetValue("Hour_UShort")
        SplitMediaFile.Minute_UShort = MySubKey.GetValue("Minute_UShort")
        SplitMediaFile.Second_UShort = MySubKey.GetValue("Second_UShort")
        MySubKey.Close()
L0:
    End Sub

    Public Sub SaveSplitMediaFile()
        On Error GoTo L0
        Dim MySubKey As Microsoft.Win32.RegistryKey
        ' CreateSubKey opens the key or creates it, so the first save also works.
        MySubKey = Registry.CurrentUser.CreateSubKey("Software\LivePlayRecorder\SplitMediaFile")
        MySubKey.SetValue("Hour_UShort", SplitMediaFile.Hour_UShort, RegistryValueKind.DWord)
        MySubKey.SetValue("Minute_UShort", SplitMediaFile.Minute_UShort, RegistryValueKind.DWord)
        MySubKey.SetValue("Second_UShort", SplitMediaFile.Second_UShort, RegistryValueKind.DWord)
        MySubKey.Close()
L0:
    End Sub

    Private Sub ButtonStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonStop.Click
        ' With the flag set, SplitIt, the timer and the STOP handler stop chaining further clips.
        Me.toStopSplit_Boolean = True
        ButtonSplit.Enabled = True
        ButtonStop.Enabled = False
        ButtonClose.Enabled = True
        ' If this raises the STOP state change, the handler sees the flag and ends the batch
        ' instead of starting another clip.
        AverageBasicEdit.Stop()
    End Sub

    Private Sub Language()
        Me.Text = AverageSplitForm_Title_Str
        LabelSourceFile.Text = AverageSplitForm_LabelSourceFile_Text_Str
        LabelOutputFolder.Text = AverageSplitForm_LabelOutputFolder_Text_Str
        LabelSplitHour.Text = AverageSplitForm_LabelRecordTimeLengthHour_Text_Str
        LabelSplitMinute.Text = AverageSplitForm_LabelRecordTimeLengthMinute_Text_Str
        LabelSplitSecond.Text = AverageSplitForm_LabelRecordTimeLengthSecond_Text_Str
        LabelPerClip.Text = AverageSplitForm_LabelPerClip_Text_Str
        LabelSplitState.Text = AverageSplitForm_LabelSplitState_Stop_Text_Str
        LabelElapsedtimeText.Text = AverageSplitForm_LabelElapsedtimeText_Text_Str
        ButtonSplit.Text = AverageSplitForm_ButtonSplit_Text_Str
        ToolTip1.SetToolTip(ButtonSplit, AverageSplitForm_ButtonSplit_Tip_Str)
        ButtonStop.Text = AverageSplitForm_ButtonStop_Text_Str
        ToolTip1.SetToolTip(ButtonStop, AverageSplitForm_ButtonStop_Tip_Str)
        ButtonClose.Text = AverageSplitForm_ButtonClose_Text_Str
        ToolTip1.SetToolTip(ButtonClose, AverageSplitForm_ButtonClose_Tip_Str)
    End Sub

    Private Sub ButtonSplit_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ButtonSplit.Paint
        ' A shared flag decides whether a black one-pixel line from X to X + 9 is drawn at this
        ' button's stored coordinates.
        If istoDrawaccessKeyUnderline_Boolean Then
            Dim UnderlinePen As Pen
            UnderlinePen = New Pen(Color.Black, 1.0F)
            e.Graphics.DrawLine(UnderlinePen, AverageSplitForm_ButtonSplit_PaintX, AverageSplitForm_ButtonSplit_PaintY, AverageSplitForm_ButtonSplit_PaintX + 9, AverageSplitForm_ButtonSplit_PaintY)
            UnderlinePen.Dispose()
        End If
    End Sub

    Private Sub ButtonStop_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ButtonStop.Paint
        If istoDrawaccessKeyUnderline_Boolean Then
            Dim UnderlinePen As Pen
            UnderlinePen = New Pen(Color.Black, 1.0F)
            e.Graphics.DrawLine(UnderlinePen, AverageSplitForm_ButtonStop_PaintX, AverageSplitForm_ButtonStop_PaintY, AverageSplitForm_ButtonStop_PaintX + 9, AverageSplitForm_ButtonStop_PaintY)
            UnderlinePen.Dispose()
        End If
    End Sub

    Private Sub ButtonClose_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ButtonClose.Paint
        If istoDrawaccessKeyUnderline_Boolean Then
            Dim UnderlinePen As Pen
            UnderlinePen = New Pen(Color.Black, 1.0F)
            e.Graphics.DrawLine(UnderlinePen, AverageSplitForm_ButtonClose_PaintX, AverageSplitForm_ButtonClose_PaintY, AverageSplitForm_ButtonClose_PaintX + 9, AverageSplitForm_ButtonClose_PaintY)
            UnderlinePen.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Formats seconds as hh:mm:ss: 3725 gives 05 seconds, Int(62.08) Mod 60 = 2 minutes and 1
    ''' hour, so "01:02:05". Each part keeps only its last two digits, so 100 hours or more show
    ''' just the last two.
    ''' </summary>
    Public Function GetTimeStr(ByVal lTime As Long) As String
        Dim strTime As String
        Dim strSecond As String
        Dim strMinute As String
        Dim strHour As String
        strSecond = "0" & CStr(lTime Mod 60)
        strSecond = strSecond.Substring(strSecond.Length - 2, 2)
        strMinute = "0" & CStr(Int(lTime / 60) Mod 60)
        strMinute = strMinute.Substring(strMinute.Length - 2, 2)
        strHour = "0" & CStr(Int(lTime / 3600))
        strHour = strHour.Substring(strHour.Length - 2, 2)
        strTime = strHour + ":" + strMinute + ":" + strSecond
        Return strTime
    End Function

End Class
