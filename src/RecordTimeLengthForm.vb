''' <summary>
''' Lets the user pick a recording length as days, hours, minutes and seconds, and writes that
''' choice back into the shared RecordTimeLength fields. On load, the labels and tooltips are filled
''' from shared text strings, and the four combo boxes are filled and preset from the stored values.
''' After that, any text change enables Apply. OK and Apply both go through SaveDefinition, which
''' converts the box texts, derives a total in seconds and asks MainForm to persist the set. The
''' form closes (OK) or disables Apply only when the save succeeds.
''' </summary>
Public Class RecordTimeLengthForm

    Private Sub RecordTimeLengthForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call Language()
        Call ComboBoxsAddItems()

        ' Setting the combo box texts in ComboBoxsAddItems raises TextChanged, which enables
        ' Apply, so Apply has to be disabled after that call or it would start enabled with
        ' nothing changed.
        ButtonApply.Enabled = False
    End Sub

    Private Sub ButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        Me.Close()
    End Sub

    Private Sub ComboBoxsAddItems()
        Dim Index_UShort As UShort = 0
        ' The lists offer days 0–365, hours 0–23, and minutes and seconds 0–59, but the boxes are
        ' editable, so SaveDefinition gets whatever text is typed, not only these entries.
        For Index_UShort = 0 To 365
            ComboBoxRecordTimeLengthDay.Items.Add(Index_UShort.ToString())
        Next Index_UShort

        For Index_UShort = 0 To 23
            ComboBoxRecordTimeLengthHour.Items.Add(Index_UShort.ToString())
        Next Index_UShort

        For Index_UShort = 0 To 59
            ComboBoxRecordTimeLengthMinute.Items.Add(Index_UShort.ToString())
        Next Index_UShort

        For Index_UShort = 0 To 59
            ComboBoxRecordTimeLengthSecond.Items.Add(Index_UShort.ToString())
        Next Index_UShort

        ' Presetting Text from the stored fields shows the current setting even if it lies outside
        ' the listed range.
        ComboBoxRecordTimeLengthDay.Text = RecordTimeLength.Day_UShort.ToString()
        ComboBoxRecordTimeLengthHour.Text = RecordTimeLength.Hour_UShort.ToString()
        ComboBoxRecordTimeLengthMinute.Text = RecordTimeLength.Minute_UShort.ToString()
        ComboBoxRecordTimeLengthSecond.Text = RecordTimeLength.Second_UShort.ToString()
    End Sub

    Private Sub Language()
        Me.Text = RecordTimeLengthForm_Title_Str
        LabelRecordTimeLengthDay.Text = RecordTimeLengthForm_LabelRecordTimeLengthDay_Text_Str
        LabelRecordTimeLengthHour.Text = RecordTimeLengthForm_LabelRecordTimeLengthHour_Text_Str
        LabelRecordTimeLengthMinute.Text = RecordTimeLengthForm_LabelRecordTimeLengthMinute_Text_Str
        LabelRecordTimeLengthSecond.Text = RecordTimeLengthForm_LabelRecordTimeLengthSecond_Text_Str
        LabelRecordTimeLengthNotice.Text = RecordTimeLengthForm_LabelRecordTimeLengthNotice_Text_Str
        ButtonOK.Text = RecordTimeLengthForm_ButtonSave_Text_Str
        ToolTip1.SetToolTip(ButtonOK, RecordTimeLengthForm_ButtonSave_Tip_Str)
        ButtonClose.Text = RecordTimeLengthForm_ButtonClose_Text_Str
        ToolTip1.SetToolTip(ButtonClose, RecordTimeLengthForm_ButtonClose_Tip_Str)
        ButtonApply.Text = RecordTimeLengthForm_ButtonApply_Text_Str
        ToolTip1.SetToolTip(ButtonApply, RecordTimeLengthForm_ButtonApply_Tip_Str)
    End Sub

    Private Sub ButtonOK_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ButtonOK.Paint
        ' The underline is drawn only when the shared flag is set, as a 9-pixel horizontal line at
        ' the stored per-button coordinates; the pen is disposed after each paint.
        If istoDrawaccessKeyUnderline_Boolean = True Then
            Dim UnderlinePen As Pen
            UnderlinePen = New Pen(Color.Black, 1)
            e.Graphics.DrawLine(UnderlinePen, RecordTimeLengthForm_ButtonSave_PaintX, RecordTimeLengthForm_ButtonSave_PaintY, RecordTimeLengthForm_ButtonSave_PaintX + 9, RecordTimeLengthForm_ButtonSave_PaintY)
            UnderlinePen.Dispose()
        End If
    End Sub

    Private Sub ButtonClose_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ButtonClose.Paint
        If istoDrawaccessKeyUnderline_Boolean = True Then
            Dim UnderlinePen As Pen
            UnderlinePen = New Pen(Color.Black, 1)
            e.Graphics.DrawLine(UnderlinePen, RecordTimeLengthForm_ButtonClose_PaintX, RecordTimeLengthForm_ButtonClose_PaintY, RecordTimeLengthForm_ButtonClose_PaintX + 9, RecordTimeLengthForm_ButtonClose_PaintY)
            UnderlinePen.Dispose()
        End If
    End Sub

    Private Sub ButtonApply_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ButtonApply.Paint
        If istoDrawaccessKeyUnderline_Boolean = True Then
            Dim UnderlinePen As Pen
            UnderlinePen = New Pen(Color.Black, 1)
            e.Graphics.DrawLine(UnderlinePen, RecordTimeLengthForm_ButtonApply_PaintX, RecordTimeLengthForm_ButtonApply_PaintY, RecordTimeLengthForm_ButtonApply_PaintX + 9, RecordTimeLengthForm_ButtonApply_PaintY)
            UnderlinePen.Dispose()
        End If
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        ' The form closes only on a successful save; on failure it stays open with the user's
        ' entries intact.
        If SaveDefinition() = True Then
            Me.Close()
        End If
    End Sub

    Private Sub ButtonApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonApply.Click
        If SaveDefinition() = True Then
            ' Apply stays enabled after a failed save, so the user can correct the entries and try
            ' again.
            ButtonApply.Enabled = False
        End If
    End Sub

    Private Function SaveDefinition() As Boolean
        ' Any runtime error below, such as text that is empty, non-numeric or outside the UShort
        ' range, jumps to L0 and returns False. Fields assigned before the failing conversion keep
        ' their new values.
        On Error GoTo L0

        RecordTimeLength.Day_UShort = CType(ComboBoxRecordTimeLengthDay.Text, UShort)
        RecordTimeLength.Hour_UShort = CType(ComboBoxRecordTimeLengthHour.Text, UShort)
        RecordTimeLength.Minute_UShort = CType(ComboBoxRecordTimeLengthMinute.Text, UShort)
        RecordTimeLength.Second_UShort = CType(ComboBoxRecordTimeLengthSecond.Text, UShort)

        ' Each unit is scaled to seconds and summed, for example 1 day 2 h 3 min 4 s gives 86400 +
        ' 7200 + 180 + 4 = 93784, and the list maximum of 365 days gives 31,536,000 before hours
        ' are added.
        RecordTimeLength.AccountedSeconds_UInteger = RecordTimeLength.Day_UShort * 24 * 3600 + RecordTimeLength.Hour_UShort * 3600 + RecordTimeLength.Minute_UShort * 60 + RecordTimeLength.Second_UShort

        ' Persisting happens only after all four fields and the total are set, so the saved set is
        ' consistent.
        MainForm.SaveRecordTimeLengthSet()

        Return True
L0:
        Return False
    End Function

    Private Sub ComboBoxRecordTimeLengthDay_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxRecordTimeLengthDay.TextChanged
        ' Any edit marks the settings as unsaved, even if the same value is re-chosen; the other
        ' three boxes behave the same way.
        ButtonApply.Enabled = True
    End Sub

    Private Sub ComboBoxRecordTimeLengthHour_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxRecordTimeLengthHour.TextChanged
        ButtonApply.Enabled = True
    End Sub

    Private Sub ComboBoxRecordTimeLengthMinute_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxRecordTimeLengthMinute.TextChanged
        ButtonApply.Enabled = True
    End Sub

    Private Sub ComboBoxRecordTimeLengthSecond_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxRecordTimeLengthSecond.TextChanged
        ButtonApply.Enabled = True
    End Sub

End Class
