''' <summary>
''' Lets the user pick a recording format for one of four recording modes (voice, TV, screen or
''' camera), chosen by the shared value Rec_FormatForm_Str. On load it fills ComboBoxOK with fixed
''' choices for that mode, shows the stored format string, and disables Apply until the text
''' changes. OK and Apply both call SaveDefinition. SaveDefinition finds the chosen text's position
''' in a mode-specific list combo box and reinitialises the matching encoder with that index. OK
''' closes the form only when saving succeeds, and closing restores the main form's topmost state if
''' the shared flag asks for it.
''' </summary>
Public Class Rec_FormatForm
    ''' <summary>
    ''' Set once at load to the format text shown at that moment. Saving through Apply or OK does
    ''' not update it.
    ''' </summary>
    Public Current_Rec_Format_String As String

    ''' <summary>
    ''' Only restores TopMost to True when the shared flag is set. It never clears TopMost, so a
    ''' main form that is not topmost stays that way.
    ''' </summary>
    Private Sub Rec_FormatForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If MainFormTopMostStatus_Boolean Then
            MainForm.TopMost = True
        End If
    End Sub
    Private Sub Rec_FormatForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any runtime error while labelling or filling the list skips to the next statement. The
        ' form can therefore open with a partial list or with its default title.
        On Error Resume Next
        Call Language()

        ' Clearing first keeps the list limited to the current mode's choices if Load runs again
        ' on the same form instance.
        Me.ComboBoxOK.Items.Clear()

        ' A mode string that matches none of the four cases adds no items and leaves the combo
        ' text unchanged.
        Select Case Rec_FormatForm_Str
            Case Is = "Rec_Voice"
                Call Add_Rec_Voice()
                ' Assigning Text shows the stored format even if it is not one of the added items.
                ' The assignment also raises TextChanged, which enables Apply.
                ComboBoxOK.Text = RecFormat.Rec_A_Format_String
            Case Is = "Rec_TV"
                ' TV and Screen share one list of choices but show different stored format
                ' strings.
                Add_Rec_TV_Screen()
                ComboBoxOK.Text = RecFormat.Rec_AV_Format_String
            Case Is = "Rec_Screen"
                Add_Rec_TV_Screen()
                ComboBoxOK.Text = RecFormat.Rec_AS_Format_String
            Case Is = "Rec_Cam"
                Call Add_Rec_Cam()
                ComboBoxOK.Text = RecFormat.Rec_AC_Format_String
        End Select

        ' Snapshot of the format shown at open time, taken after the mode-specific text has been
        ' assigned.
        Me.Current_Rec_Format_String = ComboBoxOK.Text
        ' This must come after the Text assignments above, because those raise TextChanged and its
        ' handler enables Apply again.
        Me.ButtonApply.Enabled = False
    End Sub
    ''' <summary>
    ''' Seven audio bitrate choices, from 192 down to 32 kbps, with the highest first.
    ''' </summary>
    Private Sub Add_Rec_Voice()
        Me.ComboBoxOK.Items.Add("192kbps")
        Me.ComboBoxOK.Items.Add("160kbps")
        Me.ComboBoxOK.Items.Add("128kbps")
        Me.ComboBoxOK.Items.Add("96kbps")
        Me.ComboBoxOK.Items.Add("64kbps")
        Me.ComboBoxOK.Items.Add("48kbps")
        Me.ComboBoxOK.Items.Add("32kbps")
    End Sub
    ''' <summary>
    ''' Fourteen size groups with seven bitrates each (1024 down to 128 Kbps), which gives 98
    ''' entries. Within each group the highest bitrate comes first.
    ''' </summary>
    Private Sub Add_Rec_TV_Screen()
        Me.ComboBoxOK.Items.Add("Same Size of Source 1024Kbps")
        Me.ComboBoxOK.Items.Add("Same Size of Source 768Kbps")
        Me.ComboBoxOK.Items.Add("Same Size of Source 512Kbps")
        Me.ComboBoxOK.Items.Add("Same Size of Source 384Kbps")
        Me.ComboBoxOK.Items.Add("Same Size of Source 256Kbps")
        Me.ComboBoxOK.Items.Add("Same Size of Source 192Kbps")
        Me.ComboBoxOK.Items.Add("Same Size of Source 128Kbps")

        ' The scaled-source groups (3/4 and 1/2 of the source size) appear only in this list. The
        ' camera list has no equivalent.
        Me.ComboBoxOK.Items.Add("3/4 Size of Source 1024Kbps")
        Me.ComboBoxOK.Items.Add("3/4 Size of Source 768Kbps")
        Me.ComboBoxOK.Items.Add("3/4 Size of Source 512Kbps")
        Me.ComboBoxOK.Items.Add("3/4 Size of Source 384Kbps")
        Me.ComboBoxOK.Items.Add("3/4 Size of Source 256Kbps")
        Me.ComboBoxOK.Items.Add("3/4 Size of Source 192Kbps")
        Me.ComboBoxOK.Items.Add("3/4 Size of Source 128Kbps")

        Me.ComboBoxOK.Items.Add("1/2 Size of Source 1024Kbps")
        Me.ComboBoxOK.Items.Add("1/2 Size of Source 768Kbps")
        Me.ComboBoxOK.Items.Add("1/2 Size of Source 512Kbps")
        Me.ComboBoxOK.Items.Add("1/2 Size of Source 384Kbps")
        Me.ComboBoxOK.Items.Add("1/2 Size of Source 256Kbps")
        Me.ComboBoxOK.Items.Add("1/2 Size of Source 192Kbps")
        Me.ComboBoxOK.Items.Add("1/2 Size of Source 128Kbps")

        ' From here on each group names a fixed frame size instead of a fraction of the source.
        Me.ComboBoxOK.Items.Add("640X480 1024Kbps")
        Me.ComboBoxOK.Items.Add("640X480 768Kbps")
        Me.ComboBoxOK.Items.Add("640X480 512Kbps")
        Me.ComboBoxOK.Items.Add("640X480 384Kbps")
        Me.ComboBoxOK.Items.Add("640X480 256Kbps")
        Me.ComboBoxOK.Items.Add("640X480 192Kbps")
        Me.ComboBoxOK.Items.Add("640X480 128Kbps")

        Me.ComboBoxOK.Items.Add("480X320 1024Kbps")
        Me.ComboBoxOK.Items.Add("480X320 768Kbps")
        Me.ComboBoxOK.Items.Add("480X320 512Kbps")
        Me.ComboBoxOK.Items.Add("480X320 384Kbps")
        Me.ComboBoxOK.Items.Add("480X320 256Kbps")
        Me.ComboBoxOK.Items.Add("480X320 192Kbps")
        Me.ComboBoxOK.Items.Add("480X320 128Kbps")

        Me.ComboBoxOK.Items.Add("400X240 1024Kbps")
        Me.ComboBoxOK.Items.Add("400X240 768Kbps")
        Me.ComboBoxOK.Items.Add("400X240 512Kbps")
        Me.ComboBoxOK.Items.Add("400X240 384Kbps")
        Me.ComboBoxOK.Items.Add("400X240 256Kbps")
        Me.ComboBoxOK.Items.Add("400X240 192Kbps")
        Me.ComboBoxOK.Items.Add("400X240 128Kbps")

        Me.ComboBoxOK.Items.Add("352X288 1024Kbps")
        Me.ComboBoxOK.Items.Add("352X288 768Kbps")
        Me.ComboBoxOK.Items.Add("352X288 512Kbps")
        Me.ComboBoxOK.Items.Add("352X288 384Kbps")
        Me.ComboBoxOK.Items.Add("352X288 256Kbps")
        Me.ComboBoxOK.Items.Add("352X288 192Kbps")
        Me.ComboBoxOK.Items.Add("352X288 128Kbps")

        Me.ComboBoxOK.Items.Add("320X240 1024Kbps")
        Me.ComboBoxOK.Items.Add("320X240 768Kbps")
        Me.ComboBoxOK.Items.Add("320X240 512Kbps")
        Me.ComboBoxOK.Items.Add("320X240 384Kbps")
        Me.ComboBoxOK.Items.Add("320X240 256Kbps")
        Me.ComboBoxOK.Items.Add("320X240 192Kbps")
        Me.ComboBoxOK.Items.Add("320X240 128Kbps")

        Me.ComboBoxOK.Items.Add("220X176 1024Kbps")
        Me.ComboBoxOK.Items.Add("220X176 768Kbps")
        Me.ComboBoxOK.Items.Add("220X176 512Kbps")
        Me.ComboBoxOK.Items.Add("220X176 384Kbps")
        Me.ComboBoxOK.Items.Add("220X176 256Kbps")
        Me.ComboBoxOK.Items.Add("220X176 192Kbps")
        Me.ComboBoxOK.Items.Add("220X176 128Kbps")

        Me.ComboBoxOK.Items.Add("208X160 1024Kbps")
        Me.ComboBoxOK.Items.Add("208X160 768Kbps")
        Me.ComboBoxOK.Items.Add("208X160 512Kbps")
        Me.ComboBoxOK.Items.Add("208X160 384Kbps")
        Me.ComboBoxOK.Items.Add("208X160 256Kbps")
        Me.ComboBoxOK.Items.Add("208X160 192Kbps")
        Me.ComboBoxOK.Items.Add("208X160 128Kbps")

        Me.ComboBoxOK.Items.Add("176X144 1024Kbps")
        Me.ComboBoxOK.Items.Add("176X144 768Kbps")
        Me.ComboBoxOK.Items.Add("176X144 512Kbps")
        Me.ComboBoxOK.Items.Add("176X144 384Kbps")
        Me.ComboBoxOK.Items.Add("176X144 256Kbps")
        Me.ComboBoxOK.Items.Add("176X144 192Kbps")
        Me.ComboBoxOK.Items.Add("176X144 128Kbps")

        Me.ComboBoxOK.Items.Add("160X120 1024Kbps")
        Me.ComboBoxOK.Items.Add("160X120 768Kbps")
        Me.ComboBoxOK.Items.Add("160X120 512Kbps")
        Me.ComboBoxOK.Items.Add("160X120 384Kbps")
        Me.ComboBoxOK.Items.Add("160X120 256Kbps")
        Me.ComboBoxOK.Items.Add("160X120 192Kbps")
        Me.ComboBoxOK.Items.Add("160X120 128Kbps")

        Me.ComboBoxOK.Items.Add("128X128 1024Kbps")
        Me.ComboBoxOK.Items.Add("128X128 768Kbps")
        Me.ComboBoxOK.Items.Add("128X128 512Kbps")
        Me.ComboBoxOK.Items.Add("128X128 384Kbps")
        Me.ComboBoxOK.Items.Add("128X128 256Kbps")
        Me.ComboBoxOK.Items.Add("128X128 192Kbps")
        Me.ComboBoxOK.Items.Add("128X128 128Kbps")

        Me.ComboBoxOK.Items.Add("128X96 1024Kbps")
        Me.ComboBoxOK.Items.Add("128X96 768Kbps")
        Me.ComboBoxOK.Items.Add("128X96 512Kbps")
        Me.ComboBoxOK.Items.Add("128X96 384Kbps")
        Me.ComboBoxOK.Items.Add("128X96 256Kbps")
        Me.ComboBoxOK.Items.Add("128X96 192Kbps")
        Me.ComboBoxOK.Items.Add("128X96 128Kbps")

    End Sub
    ''' <summary>
    ''' Same entries as the TV/Screen list without the 3/4 and 1/2 groups. That leaves 12 groups of
    ''' seven bitrates, 84 entries in total.
    ''' </summary>
    Private Sub Add_Rec_Cam()
        Me.ComboBoxOK.Items.Add("Same Size of Source 1024Kbps")
        Me.ComboBoxOK.Items.Add("Same Size of Source 768Kbps")
        Me.ComboBoxOK.Items.Add("Same Size of Source 512Kbps")
        Me.ComboBoxOK.Items.Add("Same Size of Source 384Kbps")
        Me.ComboBoxOK.Items.Add("Same Size of Source 256Kbps")
        Me.ComboBoxOK.Items.Add("Same Size of Source 192Kbps")
        Me.ComboBoxOK.Items.Add("Same Size of Source 128Kbps")

        Me.ComboBoxOK.Items.Add("640X480 1024Kbps")
        Me.ComboBoxOK.Items.Add("640X480 768Kbps")
        Me.ComboBoxOK.Items.Add("640X480 512Kbps")
        Me.ComboBoxOK.Items.Add("640X480 384Kbps")
        Me.ComboBoxOK.Items.Add("640X480 256Kbps")
        Me.ComboBoxOK.Items.Add("640X480 192Kbps")
        Me.ComboBoxOK.Items.Add("640X480 128Kbps")

        Me.ComboBoxOK.Items.Add("480X320 1024Kbps")
        Me.ComboBoxOK.Items.Add("480X320 768Kbps")
        Me.ComboBoxOK.Items.Add("480X320 512Kbps")
        Me.ComboBoxOK.Items.Add("480X320 384Kbps")
        Me.ComboBoxOK.Items.Add("480X320 256Kbps")
        Me.ComboBoxOK.Items.Add("480X320 192Kbps")
        Me.ComboBoxOK.Items.Add("480X320 128Kbps")

        Me.ComboBoxOK.Items.Add("400X240 1024Kbps")
        Me.ComboBoxOK.Items.Add("400X240 768Kbps")
        Me.ComboBoxOK.Items.Add("400X240 512Kbps")
        Me.ComboBoxOK.Items.Add("400X240 384Kbps")
        Me.ComboBoxOK.Items.Add("400X240 256Kbps")
        Me.ComboBoxOK.Items.Add("400X240 192Kbps")
        Me.ComboBoxOK.Items.Add("400X240 128Kbps")

        Me.ComboBoxOK.Items.Add("352X288 1024Kbps")
        Me.ComboBoxOK.Items.Add("352X288 768Kbps")
        Me.ComboBoxOK.Items.Add("352X288 512Kbps")
        Me.ComboBoxOK.Items.Add("352X288 384Kbps")
        Me.ComboBoxOK.Items.Add("352X288 256Kbps")
        Me.ComboBoxOK.Items.Add("352X288 192Kbps")
        Me.ComboBoxOK.Items.Add("352X288 128Kbps")

        Me.ComboBoxOK.Items.Add("320X240 1024Kbps")
        Me.ComboBoxOK.Items.Add("320X240 768Kbps")
        Me.ComboBoxOK.Items.Add("320X240 512Kbps")
        Me.ComboBoxOK.Items.Add("320X240 384Kbps")
        Me.ComboBoxOK.Items.Add("320X240 256Kbps")
        Me.ComboBoxOK.Items.Add("320X240 192Kbps")
        Me.ComboBoxOK.Items.Add("320X240 128Kbps")

        Me.ComboBoxOK.Items.Add("220X176 1024Kbps")
        Me.ComboBoxOK.Items.Add("220X176 768Kbps")
        Me.ComboBoxOK.Items.Add("220X176 512Kbps")
        Me.ComboBoxOK.Items.Add("220X176 384Kbps")
        Me.ComboBoxOK.Items.Add("220X176 256Kbps")
        Me.ComboBoxOK.Items.Add("220X176 192Kbps")
        Me.ComboBoxOK.Items.Add("220X176 128Kbps")

        Me.ComboBoxOK.Items.Add("208X160 1024Kbps")
        Me.ComboBoxOK.Items.Add("208X160 768Kbps")
        Me.ComboBoxOK.Items.Add("208X160 512Kbps")
        Me.ComboBoxOK.Items.Add("208X160 384Kbps")
        Me.ComboBoxOK.Items.Add("208X160 256Kbps")
        Me.ComboBoxOK.Items.Add("208X160 192Kbps")
        Me.ComboBoxOK.Items.Add("208X160 128Kbps")

        Me.ComboBoxOK.Items.Add("176X144 1024Kbps")
        Me.ComboBoxOK.Items.Add("176X144 768Kbps")
        Me.ComboBoxOK.Items.Add("176X144 512Kbps")
        Me.ComboBoxOK.Items.Add("176X144 384Kbps")
        Me.ComboBoxOK.Items.Add("176X144 256Kbps")
        Me.ComboBoxOK.Items.Add("176X144 192Kbps")
        Me.ComboBoxOK.Items.Add("176X144 128Kbps")

        Me.ComboBoxOK.Items.Add("160X120 1024Kbps")
        Me.ComboBoxOK.Items.Add("160X120 768Kbps")
        Me.ComboBoxOK.Items.Add("160X120 512Kbps")
        Me.ComboBoxOK.Items.Add("160X120 384Kbps")
        Me.ComboBoxOK.Items.Add("160X120 256Kbps")
        Me.ComboBoxOK.Items.Add("160X120 192Kbps")
        Me.ComboBoxOK.Items.Add("160X120 128Kbps")

        Me.ComboBoxOK.Items.Add("128X128 1024Kbps")
        Me.ComboBoxOK.Items.Add("128X128 768Kbps")
        Me.ComboBoxOK.Items.Add("128X128 512Kbps")
        Me.ComboBoxOK.Items.Add("128X128 384Kbps")
        Me.ComboBoxOK.Items.Add("128X128 256Kbps")
        Me.ComboBoxOK.Items.Add("128X128 192Kbps")
        Me.ComboBoxOK.Items.Add("128X128 128Kbps")

        Me.ComboBoxOK.Items.Add("128X96 1024Kbps")
        Me.ComboBoxOK.Items.Add("128X96 768Kbps")
        Me.ComboBoxOK.Items.Add("128X96 512Kbps")
        Me.ComboBoxOK.Items.Add("128X96 384Kbps")
        Me.ComboBoxOK.Items.Add("128X96 256Kbps")
        Me.ComboBoxOK.Items.Add("128X96 192Kbps")
        Me.ComboBoxOK.Items.Add("128X96 128Kbps")
    End Sub
    ''' <summary>
    ''' If SaveDefinition fails, the form stays open after its message, so the user can pick again.
    ''' </summary>
    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        If SaveDefinition() Then
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Apply is disabled again only after a successful save. The next text change in ComboBoxOK
    ''' re-enables it.
    ''' </summary>
    Private Sub ButtonApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonApply.Click
        If SaveDefinition() Then Me.ButtonApply.Enabled = False
    End Sub
    Private Function SaveDefinition() As Boolean
        ' The result defaults to True; an encoder setup failure and the L0 handler give False.
        SaveDefinition = True
        ' Any runtime error in the lookup or the encoder calls jumps to L0. L0 returns False and
        ' shows one generic message, separate from the per-encoder messages below.
        On Error GoTo L0

        ' Shared loop counter for whichever mode's list is searched.
        Dim I_Integer As Integer

        Select Case Rec_FormatForm_Str

            Case Is = "Rec_Voice"
                ' Linear scan over the mode's full list. It does not stop at the first match, so
                ' if two entries share the text, the last one wins. If nothing matches, for
                ' example because the user typed free text, A_Index_Integer keeps its earlier
                ' value and the encoder is set up with the previous choice. For example, if the
                ' matching entry is the fourth item, index 3 is stored.
                For I_Integer = 0 To ComboBox_A_ALL.Items.Count - 1
                    If ComboBox_A_ALL.Items(I_Integer).ToString = ComboBoxOK.Text Then
                        A_Index_Integer = I_Integer
                    End If
                Next
                ' On failure the encoder-specific message is shown and False is returned before
                ' the main form's button text is touched.
                If Not ini_A_Encoder_Boolean(A_Index_Integer) Then
                    MessageBox.Show(ini_A_Encoder_Failed_Msg_String, MyApp.Msg_BoxTitle_String)
                    Return False
                End If

                ' Reached only after the voice encoder was set up successfully.
                MainForm.ButtonTextAndTip("Voice", 0)
            Case Is = "Rec_TV"
                ' Same index lookup as the voice case, against the TV list.
                For I_Integer = 0 To ComboBox_AV_ALL.Items.Count - 1
                    If ComboBox_AV_ALL.Items(I_Integer).ToString = ComboBoxOK.Text Then
                        AV_Index_Integer = I_Integer
                    End If
                Next
                ' The two zero arguments are passed as-is. A False result stops here with the TV
                ' encoder message.
                If Not ini_AV_Encoder_Boolean(AV_Index_Integer, 0, 0) Then
                    MessageBox.Show(ini_AV_Encoder_Failed_Msg_String, MyApp.Msg_BoxTitle_String)
                    Return False
                End If
                ' Updates the main form only after a successful TV setup.
                MainForm.ButtonTextAndTip("TV", 0)
            Case Is = "Rec_Screen"
                ' Same index lookup again, against the screen list.
                For I_Integer = 0 To ComboBox_AS_ALL.Items.Count - 1
                    If ComboBox_AS_ALL.Items(I_Integer).ToString = ComboBoxOK.Text Then
                        AS_Index_Integer = I_Integer
                    End If
                Next
                ' Same check as the TV case, with the screen encoder and its own failure message.
                If Not ini_AS_Encoder_Boolean(AS_Index_Integer, 0, 0) Then
                    MessageBox.Show(ini_AS_Encoder_Failed_Msg_String, MyApp.Msg_BoxTitle_String)
                    Return False
                End If
                MainForm.ButtonTextAndTip("Screen", 0)
            Case Is = "Rec_Cam"
                ' Camera lookup. The same rules apply for duplicate or missing text.
                For I_Integer = 0 To ComboBox_AC_ALL.Items.Count - 1
                    If ComboBox_AC_ALL.Items(I_Integer).ToString = ComboBoxOK.Text Then
                        AC_Index_Integer = I_Integer
                    End If
                Next
                ' Unlike the other modes, the camera branch does not test the result of
                ' ini_AC_Encoder_Boolean. It returns False only if a runtime error is raised and
                ' caught by L0. A running encoder is stopped before reinitialising and restarted
                ' afterwards.
                If AC_Encoder.RunState = WMEncoderLib.WMENC_ENCODER_STATE.WMENC_ENCODER_RUNNING Then
                    AC_Encoder.Stop()
                    ini_AC_Encoder_Boolean(AC_Index_Integer)
                    AC_Encoder.Start()

                    ' The preview is attached to the main form's camera picture box after the
                    ' restart. The window handle is passed as a 32-bit integer.
                    PreView.SetViewProperties(PreviewStream_Integer, MainForm.PictureBoxCam.Handle.ToInt32)
                    PreView.StartView(PreviewStream_Integer)
                    MainForm.ButtonTextAndTip("Cam", 0)
                Else
                    ' When the encoder is not running it is only reinitialised. There is no start,
                    ' no preview and no main-form button update.
                    ini_AC_Encoder_Boolean(AC_Index_Integer)
                End If
        End Select

        ' Keeps the success path from falling into the L0 error handler, so the default True
        ' result is returned.
        Exit Function
L0:
        ' Reached only through On Error GoTo L0.
        SaveDefinition = False
        MessageBox.Show(Rec_FormatForm_Msg_ButtonOK_Click_Str, MyApp.Msg_BoxTitle_String)
    End Function
    Private Sub GetSize(ByVal Name_String As String)
        Select Case Name_String
            Case Is = ""

        End Select
    End Sub
    Private Sub ButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Sets the title for the current mode, then the notice, button captions and tooltips from
    ''' shared strings. An unrecognised mode leaves the title unchanged, but the other texts are
    ''' still set.
    ''' </summary>
    Private Sub Language()
        Select Case Rec_FormatForm_Str
            Case Is = "Rec_Voice"
                Me.Text = Rec_A_FormatForm_Title_Text_Str
            Case Is = "Rec_TV"
                Me.Text = Rec_AV_FormatForm_Title_Text_Str
            Case Is = "Rec_Screen"
                Me.Text = Rec_AS_FormatForm_Title_Text_Str
            Case Is = "Rec_Cam"
                Me.Text = Rec_AC_FormatForm_Title_Text_Str
        End Select
        ' These labels are the same for all four modes.
        Me.LabelNotice.Text = Rec_FormatForm_LabelNotice_Text_Str

        Me.ButtonOK.Text = Rec_FormatForm_ButtonOK_Text_Str
        Me.ToolTip1.SetToolTip(Me.ButtonOK, Rec_FormatForm_ButtonOK_Tip_Str)

        Me.ButtonClose.Text = Rec_FormatForm_ButtonClose_Text_Str
        Me.ToolTip1.SetToolTip(Me.ButtonClose, Rec_FormatForm_ButtonClose_Tip_Str)

        Me.ButtonApply.Text = Rec_FormatForm_ButtonApply_Text_Str
        Me.ToolTip1.SetToolTip(Me.ButtonApply, Rec_FormatForm_ButtonApply_Tip_Str)
    End Sub
    ''' <summary>
    ''' When the shared flag is set, draws a one-pixel black horizontal line from X to X+9 at the
    ''' shared Y, on top of the button's normal painting. The pen is created and disposed on every
    ''' paint.
    ''' </summary>
    Private Sub ButtonOK_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ButtonOK.Paint
        If istoDrawaccessKeyUnderline_Boolean Then
            Dim UnderlinePen As Pen = New Pen(Drawing.Color.Black, 1)
            e.Graphics.DrawLine(UnderlinePen, Rec_FormatForm_ButtonOK_PaintX, Rec_FormatForm_ButtonOK_PaintY, Rec_FormatForm_ButtonOK_PaintX + 9, Rec_FormatForm_ButtonOK_PaintY)
            UnderlinePen.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Same drawing as the OK button, using the Close button's own shared coordinates.
    ''' </summary>
    Private Sub ButtonClose_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ButtonClose.Paint
        If istoDrawaccessKeyUnderline_Boolean Then
            Dim UnderlinePen As Pen = New Pen(Drawing.Color.Black, 1)
            e.Graphics.DrawLine(UnderlinePen, Rec_FormatForm_ButtonClose_PaintX, Rec_FormatForm_ButtonClose_PaintY, Rec_FormatForm_ButtonClose_PaintX + 9, Rec_FormatForm_ButtonClose_PaintY)
            UnderlinePen.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Same drawing again, using the Apply button's coordinates.
    ''' </summary>
    Private Sub ButtonApply_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ButtonApply.Paint
        If istoDrawaccessKeyUnderline_Boolean Then
            Dim UnderlinePen As Pen = New Pen(Drawing.Color.Black, 1)
            e.Graphics.DrawLine(UnderlinePen, Rec_FormatForm_ButtonApply_PaintX, Rec_FormatForm_ButtonApply_PaintY, Rec_FormatForm_ButtonApply_PaintX + 9, Rec_FormatForm_ButtonApply_PaintY)
            UnderlinePen.Dispose()
        End If
    End Sub

    Private Sub Rec_FormatForm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' The width is derived from the combo box's left offset, taken three times. For example, a
        ' form width of 400 with Left = 12 gives 400 - 36 = 364.
        Me.ComboBoxOK.Width = Me.Width - Me.ComboBoxOK.Left * 3
    End Sub

    Private Sub ComboBoxOK_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxOK.TextChanged
        ' Fires on any text change, including the programmatic assignment during Load. That is why
        ' Load disables Apply after setting the text.
        Me.ButtonApply.Enabled = True
    End Sub
End Class
