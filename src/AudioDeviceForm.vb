Public Class AudioDeviceForm

    Dim InputRecodingDeviceCount_UShort As UShort
    Private Sub AudioDeviceForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The value 2600 selects the routine named for Vista; any other value falls back to the XP
        ' routine.
        Select Case OS_UInt16
            Case 2600   'Mode For Microsoft Windows Vista
                InputAudioDevice_Vista()
            Case Else
                InputAudioDevice_XP()
        End Select

        Language()

        ' This runs after the listing routine because that routine may set ComboBoxOK.Text, which
        ' raises TextChanged and turns Apply on.
        ButtonApply.Enabled = False


    End Sub

    Private Sub InputAudioDevice_XP()

       
    End Sub


    Private Sub InputAudioDevice_Vista()

        ' Any failing encoder call is skipped, so the list may end up partial or empty rather than
        ' the form failing to open.
        On Error Resume Next
        ComboBoxOK.Items.Clear()
        Dim WMEnc As New WMEncoderLib.WMEncoder
        Dim DeviceControlPlugins As WMEncoderLib.IWMEncDeviceControlPluginInfoManager
        Dim i, j As Integer
        Dim WMEncPlugin As WMEncoderLib.IWMEncPluginInfo

        Dim DevicePlugins As WMEncoderLib.IWMEncSourcePluginInfoManager

        DevicePlugins = WMEnc.SourcePluginInfoManager
        DeviceControlPlugins = WMEnc.DeviceControlPluginInfoManager

        For i = 0 To DevicePlugins.Count - 1

            WMEncPlugin = DevicePlugins.Item(i)
            ' Only device-scheme plugins that report resources are scanned; VB's And evaluates
            ' both sides.
            If WMEncPlugin.SchemeType = "DEVICE" And WMEncPlugin.Resources = True Then


                For j = 0 To WMEncPlugin.Count - 1
                    If WMEncPlugin.MediaType = WMEncoderLib.WMENC_SOURCE_TYPE.WMENC_AUDIO Then
                        ComboBoxOK.Items.Add(WMEncPlugin.Item(j))
                    End If
                Next

            End If
        Next


        If UCase(InputDevice.AudioDevice_String.Substring(0, 9)) = "DEVICE://" Then
            ComboBoxOK.Text = InputDevice.AudioDevice_String.Substring(9)
        End If


    End Sub


    Private Sub Language()

        Me.Text = AudioDeviceForm_Title_Str

        Me.LabelNotice.Text = AudioDeviceForm_LabelNotice_Text_Str

        Me.ButtonOK.Text = AudioDeviceForm_ButtonOK_Text_Str
        ToolTip1.SetToolTip(ButtonOK, AudioDeviceForm_ButtonOK_Tip_Str)

        Me.ButtonClose.Text = AudioDeviceForm_ButtonClose_Text_Str
        ToolTip1.SetToolTip(ButtonClose, AudioDeviceForm_ButtonClose_Tip_Str)

        Me.ButtonApply.Text = AudioDeviceForm_ButtonApply_Text_Str
        ToolTip1.SetToolTip(ButtonApply, AudioDeviceForm_ButtonApply_Tip_Str)

    End Sub

    Private Sub ButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        Me.Close()
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        ' An empty selection is ignored, and the form stays open.
        If Me.ComboBoxOK.Text.Length = 0 Then Exit Sub

        If SaveDefinition() Then Me.Close()
    End Sub

    Private Sub ButtonApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonApply.Click
        If Me.ComboBoxOK.Text.Length = 0 Then Exit Sub

        ' Apply stays enabled when saving fails, so the user can retry.
        If SaveDefinition() Then
            Me.ButtonApply.Enabled = False
        End If
    End Sub

    Private Function SaveDefinition() As Boolean
        ' The result stays True unless an error jumps to line_0, which returns False.
        SaveDefinition = True
        On Error GoTo line_0

        InputDevice.AudioDevice_String = "DEVICE://" + Me.ComboBoxOK.Text

        'if Encoder is running. restart encoder. Releases input device.
        If AC_Encoder.RunState = WMEncoderLib.WMENC_ENCODER_STATE.WMENC_ENCODER_RUNNING Then
            ' The running encoder is stopped first so the old input device is released before the
            ' encoder object is rebuilt.
            AC_Encoder.Stop()

            'rebuild encoder object. input changes
            ini_AC_Encoder_Boolean(AC_Index_Integer)

            AC_Encoder.Start()

            'reStart Preview
            PreView.SetViewProperties(PreviewStream_Integer, MainForm.PictureBoxCam.Handle.ToInt32)
            ' The preview is shown again in the main form's camera picture box after the restart.
            PreView.StartView(PreviewStream_Integer)
            MainForm.ButtonTextAndTip("Cam", 0)
        Else

            'changes occur when encode is resumed.
            MainForm.ButtonTextAndTip("TV", 0)

        End If

        MainForm.ButtonTextAndTip("Voice", 0)
        MainForm.ButtonTextAndTip("Screen", 0)

        Exit Function
line_0:
        Return False
    End Function

    Private Sub AudioDeviceForm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' The combo box keeps a fixed 130-pixel margin, so a 400-pixel-wide form gives a
        ' 270-pixel-wide box.
        Me.ComboBoxOK.Width = Me.Width - 130
    End Sub

    Private Sub ButtonOK_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ButtonOK.Paint
        ' When the flag is set, a 9-pixel black line is drawn from the configured X to X+9 at Y as
        ' an access-key underline, and the pen is disposed on each paint.
        If istoDrawaccessKeyUnderline_Boolean Then
            Dim UnderlinePen As New Pen(Color.Black, 1)
            e.Graphics.DrawLine(UnderlinePen, AudioDeviceForm_ButtonOK_PaintX, AudioDeviceForm_ButtonOK_PaintY, AudioDeviceForm_ButtonOK_PaintX + 9, AudioDeviceForm_ButtonOK_PaintY)
            UnderlinePen.Dispose()
        End If
    End Sub

    Private Sub ButtonClose_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ButtonClose.Paint
        If istoDrawaccessKeyUnderline_Boolean Then
            Dim UnderlinePen As New Pen(Color.Black, 1)
            e.Graphics.DrawLine(UnderlinePen, AudioDeviceForm_ButtonClose_PaintX, AudioDeviceForm_ButtonClose_PaintY, AudioDeviceForm_ButtonClose_PaintX + 9, AudioDeviceForm_ButtonClose_PaintY)
            UnderlinePen.Dispose()
        End If
    End Sub

    Private Sub ButtonApply_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ButtonApply.Paint
        If istoDrawaccessKeyUnderline_Boolean Then
            Dim UnderlinePen As New Pen(Color.Black, 1)
            e.Graphics.DrawLine(UnderlinePen, AudioDeviceForm_ButtonApply_PaintX, AudioDeviceForm_ButtonApply_PaintY, AudioDeviceForm_ButtonApply_PaintX + 9, AudioDeviceForm_ButtonApply_PaintY)
            UnderlinePen.Dispose()
        End If
    End Sub

    Private Sub ComboBoxOK_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxOK.TextChanged
        ButtonApply.Enabled = True
    End Sub

End Class
