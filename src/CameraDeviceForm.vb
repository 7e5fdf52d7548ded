Public Class CameraDeviceForm
    Private Sub CameraDeviceForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Language()
        ComboBoxOK.Items.Clear()
        Dim WMEnc As New WMEncoderLib.WMEncoder
        Dim WMEncPlugin As WMEncoderLib.IWMEncPluginInfo
        Dim DevicePlugins As WMEncoderLib.IWMEncSourcePluginInfoManager
        Dim DeviceControlPlugins As WMEncoderLib.IWMEncDeviceControlPluginInfoManager
        Dim I, J As Integer
        DevicePlugins = WMEnc.SourcePluginInfoManager
        DeviceControlPlugins = WMEnc.DeviceControlPluginInfoManager
        ' Only source plugins with the DEVICE scheme and a true Resources value are examined, and
        ' each of their resource items J becomes a candidate.
        For I = 0 To DevicePlugins.Count - 1
            WMEncPlugin = DevicePlugins.Item(I)
            If WMEncPlugin.SchemeType = "DEVICE" And WMEncPlugin.Resources Then
                For J = 0 To WMEncPlugin.Count - 1
                    If WMEncPlugin.MediaType = WMEncoderLib.WMENC_SOURCE_TYPE.WMENC_AUDIO Then
                    End If
                    If WMEncPlugin.MediaType = WMEncoderLib.WMENC_SOURCE_TYPE.WMENC_VIDEO Then
                        ComboBoxOK.Items.Add(WMEncPlugin.Item(J))
                    End If
                    ' The media type is compared by equality, so a plugin reporting audio and
                    ' video together matches neither single-type test above and needs this
                    ' combined-flag comparison to be listed.
                    If WMEncPlugin.MediaType = (WMEncoderLib.WMENC_SOURCE_TYPE.WMENC_AUDIO Or WMEncoderLib.WMENC_SOURCE_TYPE.WMENC_VIDEO) Then
                        ComboBoxOK.Items.Add(WMEncPlugin.Item(J))
                    End If
                Next
            End If
        Next
        If InputDevice.CameraDevice_String.Substring(0, 9) = "DEVICE://" Then
            ComboBoxOK.Text = InputDevice.CameraDevice_String.Substring(9)
        End If
        If ComboBoxOK.Items.Count < 1 Then
            MessageBox.Show(MainForm_Msg_Showcamera_02_Str, MyApp.Msg_BoxTitle_String)
            Me.Close()
        End If
        ' Setting ComboBoxOK.Text above raises TextChanged, which enables Apply, so Apply is
        ' disabled only after that and starts off.
        ButtonApply.Enabled = False
    End Sub

    Private Sub Language()
        Me.Text = CameraDeviceForm_Title_Str
        LabelNotice.Text = CameraDeviceForm_LabelNotice_Text_Str
        ButtonOK.Text = CameraDeviceForm_ButtonOK_Text_Str
        ToolTip1.SetToolTip(ButtonOK, CameraDeviceForm_ButtonOK_Tip_Str)
        ButtonClose.Text = CameraDeviceForm_ButtonClose_Text_Str
        ToolTip1.SetToolTip(ButtonClose, CameraDeviceForm_ButtonClose_Tip_Str)
        ButtonApply.Text = CameraDeviceForm_ButtonApply_Text_Str
        ToolTip1.SetToolTip(ButtonApply, CameraDeviceForm_ButtonApply_Tip_Str)
    End Sub

    Private Sub ButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        Me.Close()
    End Sub

    Private Sub CameraDeviceForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If MainFormTopMostStatus_Boolean Then
            MainForm.TopMost = True
        End If
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        ' With no device chosen nothing is saved and the form stays open.
        If ComboBoxOK.Text.Length = 0 Then
            Exit Sub
        End If
        If SaveDefinition() Then
            Me.Close()
        End If
    End Sub

    Private Sub ButtonApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonApply.Click
        If ComboBoxOK.Text.Length = 0 Then
            Exit Sub
        End If
        ' On failure Apply stays enabled so the user can try again.
        If SaveDefinition() Then
            ButtonApply.Enabled = False
        End If
    End Sub
    Private Function SaveDefinition() As Boolean
        ' Any runtime error in the steps below jumps to the label and returns False, which keeps
        ' the form open in the OK handler.
        On Error GoTo SaveDefinitionError
        InputDevice.CameraDevice_String = "DEVICE://" & ComboBoxOK.Text
        ' A running encoder is stopped before it is reinitialised with the new device. It is then
        ' started again, and its preview is reattached to the main form's camera picture box.
        If AC_Encoder.RunState = WMEncoderLib.WMENC_ENCODER_STATE.WMENC_ENCODER_RUNNING Then
            AC_Encoder.Stop()
            ini_AC_Encoder_Boolean(AC_Index_Integer)
            AC_Encoder.Start()
            PreView.SetViewProperties(PreviewStream_Integer, MainForm.PictureBoxCam.Handle.ToInt32)
            PreView.StartView(PreviewStream_Integer)
            MainForm.ButtonTextAndTip("Cam", 0)
        Else
            ' An idle encoder is only reinitialised, so it picks up the new device when it is next
            ' started.
            ini_AC_Encoder_Boolean(AC_Index_Integer)
        End If
        Return True
SaveDefinitionError:
        Return False
    End Function

    Private Sub ButtonOK_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ButtonOK.Paint
        If istoDrawaccessKeyUnderline_Boolean Then
            Dim UnderlinePen As Pen = New Pen(Color.Black, 1)
            ' When the flag is set, a 9-pixel black line is drawn at the configured point to
            ' underline the button's access key. The other two buttons repeat this.
            e.Graphics.DrawLine(UnderlinePen, CameraDeviceForm_ButtonOK_PaintX, CameraDeviceForm_ButtonOK_PaintY, CameraDeviceForm_ButtonOK_PaintX + 9, CameraDeviceForm_ButtonOK_PaintY)
            UnderlinePen.Dispose()
        End If
    End Sub

    Private Sub ButtonClose_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ButtonClose.Paint
        If istoDrawaccessKeyUnderline_Boolean Then
            Dim UnderlinePen As Pen = New Pen(Color.Black, 1)
            e.Graphics.DrawLine(UnderlinePen, CameraDeviceForm_ButtonClose_PaintX, CameraDeviceForm_ButtonClose_PaintY, CameraDeviceForm_ButtonClose_PaintX + 9, CameraDeviceForm_ButtonClose_PaintY)
            UnderlinePen.Dispose()
        End If
    End Sub

    Private Sub ButtonApply_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ButtonApply.Paint
        If istoDrawaccessKeyUnderline_Boolean Then
            Dim UnderlinePen As Pen = New Pen(Color.Black, 1)
            e.Graphics.DrawLine(UnderlinePen, CameraDeviceForm_ButtonApply_PaintX, CameraDeviceForm_ButtonApply_PaintY, CameraDeviceForm_ButtonApply_PaintX + 9, CameraDeviceForm_ButtonApply_PaintY)
            UnderlinePen.Dispose()
        End If
    End Sub

    Private Sub CameraDeviceForm_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' The combo box keeps a right-hand gap twice its left offset. For example, with Left 12
        ' and a form width of 400, the width becomes 400 - 36 = 364.
        ComboBoxOK.Width = Me.Width - ComboBoxOK.Left * 3
    End Sub

    Private Sub ComboBoxOK_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxOK.TextChanged
        ' Any edit or selection counts as an unsaved change.
        ButtonApply.Enabled = True
    End Sub
End Class
