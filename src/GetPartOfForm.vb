' Cuts one time range out of the recording selected in MainForm's file list into a new numbered
' file in the same folder, using the Windows Media Encoder basic-edit object. Load builds the
' source path, base name and extension from the selected file and fills the hour, minute and
' second pickers. Split turns the picked times into milliseconds, checks them and calls
' GetPartOfIt. GetPartOfIt starts the cut and pumps the message loop until the STOPPED state event
' sets bDone, while Timer1 shows progress and elapsed time. toStopSplit_Boolean is shared by Stop,
' that event, the timer and Split, and while it is set no new cut starts and the timer turns
' itself off.
Imports WMEncoderLib
Imports WMPLib
Imports System.Drawing
Imports System.IO.File

Class GetPartOfForm
    Dim WithEvents GetPartOfBasicEdit As WMEncoderLib.WMEncBasicEdit
    ''' <summary>
    ''' Set only by the STOPPED state handler; GetPartOfIt's wait loop ends when it turns True.
    ''' </summary>
    Dim bDone As Boolean

    ''' <summary>
    ''' Mark times are in milliseconds; a MarkOut of 0 stands for the end of the media until
    ''' GetPartOfIt replaces it with the duration.
    ''' </summary>
    Dim MarkIn_Decimal As Decimal
    Dim MarkOut_Decimal As Decimal
    Dim MediaDuration_Decimal As Decimal
    Dim MainFileName_String As String
    Dim FileExtName_String As String

    ''' <summary>
    ''' Set by Stop and by the STOPPED event, and cleared at load, by Split and after the wait loop.
    ''' </summary>
    Dim toStopSplit_Boolean As Boolean

    ''' <summary>
    ''' Taken when Split starts a cut; the timer measures elapsed seconds from it.
    ''' </summary>
    Dim SplitStartTime_Date As Date

#Region "Form Load"

    Private Sub GetPartOfForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        toStopSplit_Boolean = False

        Dim RecFileNameLength_Int As Integer = MainForm.FileListBoxRecFileList.FileName.Length

        LabelSourceFileName.Text = MainForm.FileListBoxRecFileList.FileName.Substring(0, RecFileNameLength_Int - 4)
        LabelSourceFileName.Text = MainFormSet.RecFilePath_String + "\" + MainForm.FileListBoxRecFileList.FileName
        LabelOutputFolderName.Text = MainFormSet.RecFilePath_String + "\"

        ' Splits off the last four characters as the extension, e.g. "rec1.wmv" gives "rec1" and
        ' ".wmv". A name shorter than four characters makes Substring throw.
        MainFileName_String = MainForm.FileListBoxRecFileList.FileName.Substring(0, RecFileNameLength_Int - 4)
        FileExtName_String = MainForm.FileListBoxRecFileList.FileName.Substring(RecFileNameLength_Int - 4, 4)

        ComboBoxsAddItems()

        Language()

        ProgressBar.Value = 0

    End Sub

    ''' <summary>
    ''' Hours run 0 to 23 and minutes and seconds 0 to 59, all starting at "0", so a fresh form
    ''' means a start of 0 and an end of "media end".
    ''' </summary>
    Private Sub ComboBoxsAddItems()
        Dim i_UShort As UInt16 = 0

        For i_UShort = 0 To 23
            ComboBoxStartHour.Items.Add(i_UShort.ToString())
        Next

        For i_UShort = 0 To 59
            ComboBoxStartMinute.Items.Add(i_UShort.ToString())
        Next

        For i_UShort = 0 To 59
            ComboBoxStartSecond.Items.Add(i_UShort.ToString())
        Next

        ComboBoxStartHour.Text = "0"
        ComboBoxStartMinute.Text = "0"
        ComboBoxStartSecond.Text = "0"


        For i_UShort = 0 To 23
            ComboBoxEndHour.Items.Add(i_UShort.ToString())
        Next

        For i_UShort = 0 To 59
            ComboBoxEndMinute.Items.Add(i_UShort.ToString())
        Next

        For i_UShort = 0 To 59
            ComboBoxEndSecond.Items.Add(i_UShort.ToString())
        Next

        ComboBoxEndHour.Text = "0"
        ComboBoxEndMinute.Text = "0"
        ComboBoxEndSecond.Text = "0"

    End Sub

#End Region

#Region "Controls Language"
    ''' <summary>
    ''' Copies the localized strings held in module-level variables onto the form's captions and
    ''' tooltips.
    ''' </summary>
    Private Sub Language()

        Me.Text = GetPartOfForm_Title_Str

        LabelSourceFile.Text = GetPartOfForm_LabelSourceFile_Text_Str
        LabelOutputFolder.Text = GetPartOfForm_LabelOutputFolder_Text_Str

        LabelSplitHour.Text = GetPartOfForm_LabelRecordTimeLengthHour_Text_Str
        LabelSplitMinute.Text = GetPartOfForm_LabelRecordTimeLengthMinute_Text_Str
        LabelSplitSecond.Text = GetPartOfForm_LabelRecordTimeLengthSecond_Text_Str
        LabelStartPosition.Text = GetPartOfForm_LabelStartPosition_Text_Str
        LabelEndPosition.Text = GetPartOfForm_LabelEndPosition_Text_Str

        LabelSplitState.Text = GetPartOfForm_LabelSplitState_Stop_Text_Str


        LabelElapsedtimeText.Text = GetPartOfForm_LabelElapsedtimeText_Text_Str

        ButtonSplit.Text = GetPartOfForm_ButtonSplit_Text_Str
        ToolTip1.SetToolTip(ButtonSplit, GetPartOfForm_ButtonSplit_Tip_Str)

        ButtonStop.Text = GetPartOfForm_ButtonStop_Text_Str
        ToolTip1.SetToolTip(ButtonStop, GetPartOfForm_ButtonStop_Tip_Str)

        ButtonClose.Text = GetPartOfForm_ButtonClose_Text_Str
        ToolTip1.SetToolTip(ButtonClose, GetPartOfForm_ButtonClose_Tip_Str)

    End Sub
#End Region

#Region "Close"
    Private Sub ButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        Me.Close()

    End Sub

    ''''''Control Click
    Private Sub ButtonStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonStop.Click

        ' The flag is raised before Stop() so timer ticks stop updating. The encoder's STOPPED
        ' event then ends the wait loop in GetPartOfIt.
        toStopSplit_Boolean = True

        ButtonSplit.Enabled = True
        ButtonStop.Enabled = False
        ButtonClose.Enabled = True

        GetPartOfBasicEdit.Stop()

    End Sub
#End Region

#Region "Split"

    ''' <summary>
    ''' Turns seconds into HH:MM:SS, e.g. 3725 gives "01:02:05". Right keeps only the last two
    ''' digits, so 100 hours or more wraps.
    ''' </summary>
    Public Function GetTimeStr(ByVal lTime As Long) As String
        Dim strTime As String

        Dim strSecond As String
        Dim strMinute As String
        Dim strHour As String

        strSecond = "0" & (lTime Mod 60)
        strSecond = Microsoft.VisualBasic.Right(strSecond, 2)
        strMinute = "0" & (Int(lTime / 60) Mod 60)
        strMinute = Microsoft.VisualBasic.Right(strMinute, 2)
        strHour = "0" & Int(lTime / 3600)
        strHour = Microsoft.VisualBasic.Right(strHour, 2)

        strTime = strHour & ":" & strMinute & ":" & strSecond

        Return strTime

    End Function

    Private Sub ButtonSplit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSplit.Click

        If toStopSplit_Boolean = True Then
            Exit Sub
        End If

        ' E.g. 0:01:30 gives 90 seconds, or 90000 ms. Text that is not a number throws when cast.
        MarkIn_Decimal = (CType(ComboBoxStartHour.Text, UInt16) * 3600 + CType(ComboBoxStartMinute.Text, UInt16) * 60 + CType(ComboBoxStartSecond.Text, UInt16)) * 1000
        MarkOut_Decimal = (CType(ComboBoxEndHour.Text, UInt16) * 3600 + CType(ComboBoxEndMinute.Text, UInt16) * 60 + CType(ComboBoxEndSecond.Text, UInt16)) * 1000

        ' Both marks at zero means there is nothing to cut.
        If MarkIn_Decimal <= 0 And MarkOut_Decimal <= 0 Then
            Exit Sub
        End If

        ' The end must come after the start, unless it is 0, which means "to the end of the file".
        If MarkIn_Decimal >= MarkOut_Decimal And MarkOut_Decimal > 0 Then
            Exit Sub
        End If

        toStopSplit_Boolean = False

        ButtonSplit.Enabled = False
        ButtonStop.Enabled = True
        ButtonClose.Enabled = False

        SplitStartTime_Date = Now

        GetPartOfIt()

    End Sub

    Private Function GetPartOfIt() As Boolean

        ' Returns False when a stop is pending, and True once the wait loop has finished.
        GetPartOfIt = False

        Dim FileIndex_String As String = ""
        Dim FileIndex_Int As Integer
        Dim OutputFile_String As String = ""

        If toStopSplit_Boolean = True Then
            Exit Function
        End If

        ' The timer stays off while a new edit object is built, and is only turned back on after
        ' Start.
        Timer1.Enabled = False

        bDone = False

        ' A new object is made for each cut; assigning it to the WithEvents field hooks
        ' OnStateChange to it.
        GetPartOfBasicEdit = New WMEncoderLib.WMEncBasicEdit
        GetPartOfBasicEdit.MediaFile = LabelSourceFileName.Text

        MediaDuration_Decimal = GetPartOfBasicEdit.Duration

        ' E.g. start 60000 with end 0 on a 300000 ms file cuts from 60000 to 300000.
        If MarkOut_Decimal = 0 Then
            MarkOut_Decimal = MediaDuration_Decimal
        End If

        ' Takes the first free name from _001 to _999, e.g. if rec1_001.wmv exists it uses
        ' rec1_002.wmv. If all 999 exist, the loop ends still holding the _999 name.
        For FileIndex_Int = 1 To 999
            FileIndex_String = "000" & FileIndex_Int
            FileIndex_String = FileIndex_String.Substring(FileIndex_String.Length - 3)

            OutputFile_String = LabelOutputFolderName.Text + MainFileName_String & "_" & FileIndex_String & FileExtName_String
            If Not Exists(OutputFile_String) Then
                Exit For
            End If
        Next

        GetPartOfBasicEdit.OutputFile = OutputFile_String      'the part file

        GetPartOfBasicEdit.Index = True        ''''add Indexing service for .avi file.
        GetPartOfBasicEdit.MarkIn = MarkIn_Decimal
        GetPartOfBasicEdit.MarkOut = MarkOut_Decimal
        GetPartOfBasicEdit.Start()

        Timer1.Enabled = True

        ' DoEvents lets the Stop click, timer ticks and the state event run on the UI thread while
        ' this loop waits.
        While (bDone = False)
            Application.DoEvents()
        End While

        ' Reached whether the cut finished or was stopped. The flag the STOPPED event set is
        ' cleared, so Split can cut again.
        toStopSplit_Boolean = False
        ProgressBar.Value = 100

        LabelSplitState.Text = AverageSplitForm_LabelSplitState_Stop_Text_Str

        ButtonStop.Enabled = False

        GetPartOfIt = True

    End Function


    Private Sub GetPartOfBasicEdit_OnStateChange(ByVal enumState As WMEncoderLib.WMENC_BASICEDIT_STATE) Handles GetPartOfBasicEdit.OnStateChange
        ' Only STOPPED is handled; it arrives both when the cut completes and after Stop.
        If enumState = WMENC_BASICEDIT_STATE.WMENC_BASICEDIT_STOPPED Then

            bDone = True

            toStopSplit_Boolean = True

            Timer1.Enabled = False

            LabelSplitState.Text = AverageSplitForm_LabelSplitState_Stop_Text_Str

            ' Refreshes the main list so the new part file shows up.
            MainForm.FileListBoxRecFileList.Refresh()

            ButtonSplit.Enabled = True
            ButtonClose.Enabled = True
        End If

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        ' Once a stop is pending, the timer disables itself instead of reading the edit object.
        If toStopSplit_Boolean = True Then
            Timer1.Enabled = False
            Exit Sub
        End If

        ProgressBar.Value = GetPartOfBasicEdit.ProgressPercent

        Select Case GetPartOfBasicEdit.RunState
            Case WMENC_BASICEDIT_STATE.WMENC_BASICEDIT_RUNNING
                LabelSplitState.Text = AverageSplitForm_LabelSplitState_Running_Text_Str

            Case WMENC_BASICEDIT_STATE.WMENC_BASICEDIT_STOPPED
                LabelSplitState.Text = AverageSplitForm_LabelSplitState_Stop_Text_Str

        End Select

        ' DateDiff gives whole seconds since Split started, formatted by GetTimeStr.
        LabelElapsedtime.Text = GetTimeStr(DateDiff("s", SplitStartTime_Date, Now))

    End Sub
#End Region

#Region "Draw 1 Line in control"
    ''' <summary>
    ''' When the global flag is set, draws a 9-pixel underline under the access-key letter at the
    ''' stored coordinates. A new pen is made and disposed on every paint.
    ''' </summary>
    Private Sub ButtonSplit_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ButtonSplit.Paint
        If istoDrawaccessKeyUnderline_Boolean = True Then
            Dim UnderlinePen As New Pen(Color.Black, 1)
            e.Graphics.DrawLine(UnderlinePen, GetPartOfForm_ButtonSplit_PaintX, GetPartOfForm_ButtonSplit_PaintY, GetPartOfForm_ButtonSplit_PaintX + 9, GetPartOfForm_ButtonSplit_PaintY)
            UnderlinePen.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Same underline as on the Split button, at the Stop button's coordinates.
    ''' </summary>
    Private Sub ButtonStop_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ButtonStop.Paint
        If istoDrawaccessKeyUnderline_Boolean = True Then
            Dim UnderlinePen As New Pen(Color.Black, 1)
            e.Graphics.DrawLine(UnderlinePen, GetPartOfForm_ButtonStop_PaintX, GetPartOfForm_ButtonStop_PaintY, GetPartOfForm_ButtonStop_PaintX + 9, GetPartOfForm_ButtonStop_PaintY)
            UnderlinePen.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Same underline as on the Split button, at the Close button's coordinates.
    ''' </summary>
    Private Sub ButtonClose_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ButtonClose.Paint
        If istoDrawaccessKeyUnderline_Boolean = True Then
            Dim UnderlinePen As New Pen(Color.Black, 1)
            e.Graphics.DrawLine(UnderlinePen, GetPartOfForm_ButtonClose_PaintX, GetPartOfForm_ButtonClose_PaintY, GetPartOfForm_ButtonClose_PaintX + 9, GetPartOfForm_ButtonClose_PaintY)
            UnderlinePen.Dispose()
        End If
    End Sub

#End Region

End Class
