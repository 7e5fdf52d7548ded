''' <summary>
''' Dialog that takes an address typed or picked in the combo box, trims it and passes it to
''' MainForm.ToPlay, or hands off to MainForm's file-open handler through Browse. It shares
''' module-level state declared elsewhere: CurrentFileURL_String is written before playback starts,
''' MainFormTopMostStatus_Boolean decides whether MainForm's TopMost is restored when the dialog
''' closes, and the caption strings and underline coordinates come from shared values. Pressing
''' Enter in the combo box follows the same path as OK.
''' </summary>
Public Class OpenURLForm

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        Me.Close()
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click


        ' Blank or whitespace-only input returns early and leaves the dialog open, so nothing is
        ' played.
        If Trim(ComboBox1.Text).Length = 0 Then
            Exit Sub
        End If

        ' The shared value is set before ToPlay runs, so it holds the address now being played.
        CurrentFileURL_String = Trim(ComboBox1.Text)

        MainForm.ToPlay(CurrentFileURL_String)

        Me.Close()


    End Sub

    Private Sub OpenURLForm_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' TopMost is set back on MainForm only when the saved flag is True; otherwise MainForm's
        ' setting is left as it is.
        If (MainFormTopMostStatus_Boolean = True) Then
            MainForm.TopMost = True
        End If

    End Sub

    Private Sub OpenURLForm_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize

        ' The combo box stays 100 pixels narrower than the form, so a width of 500 gives a combo
        ' width of 400.
        ComboBox1.Width = Me.Width - 100

    End Sub

    Private Sub OpenURLForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Captions and tooltips are set on each load, so the dialog shows the current language
        ' strings.
        Call Language()

    End Sub

    Private Sub Language()

        Me.Text = OpenURLForm_Title_Text_Str

        LabelPleaseText.Text = OpenURLForm_LabelPleaseText_Text_Str
        LabelOpenText.Text = OpenURLForm_LabelOpenText_Text_Str
        ButtonOK.Text = OpenURLForm_ButtonOK_Text_Str
        ToolTip1.SetToolTip(ButtonOK, OpenURLForm_ButtonOK_Tip_Str)
        ButtonCancel.Text = OpenURLForm_ButtonCancel_Text_Str
        ToolTip1.SetToolTip(ButtonCancel, OpenURLForm_ButtonCancel_Tip_Str)
        ButtonBrowse.Text = OpenURLForm_ButtonBrowse_Text_Str
        ToolTip1.SetToolTip(ButtonBrowse, OpenURLForm_ButtonBrowse_Tip_Str)

    End Sub

    Private Sub ButtonOK_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ButtonOK.Paint

        ' When the flag is set, a 9-pixel black line is drawn at the stored X/Y position as an
        ' access-key underline. The pen is disposed after each paint.
        If istoDrawaccessKeyUnderline_Boolean Then
            Dim UnderlinePen As New Pen(Color.Black, 1)
            e.Graphics.DrawLine(UnderlinePen, OpenURLForm_ButtonOK_PaintX, OpenURLForm_ButtonOK_PaintY, OpenURLForm_ButtonOK_PaintX + 9, OpenURLForm_ButtonOK_PaintY)
            UnderlinePen.Dispose()
        End If

    End Sub

    Private Sub ButtonCancel_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ButtonCancel.Paint

        If istoDrawaccessKeyUnderline_Boolean Then
            Dim UnderlinePen As New Pen(Color.Black, 1)
            e.Graphics.DrawLine(UnderlinePen, OpenURLForm_ButtonCancel_PaintX, OpenURLForm_ButtonCancel_PaintY, OpenURLForm_ButtonCancel_PaintX + 9, OpenURLForm_ButtonCancel_PaintY)
            UnderlinePen.Dispose()
        End If

    End Sub

    Private Sub ButtonBrowse_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ButtonBrowse.Paint

        If istoDrawaccessKeyUnderline_Boolean Then
            Dim UnderlinePen As New Pen(Color.Black, 1)
            e.Graphics.DrawLine(UnderlinePen, OpenURLForm_ButtonBrowse_PaintX, OpenURLForm_ButtonBrowse_PaintY, OpenURLForm_ButtonBrowse_PaintX + 9, OpenURLForm_ButtonBrowse_PaintY)
            UnderlinePen.Dispose()
        End If

    End Sub

    Private Sub ButtonBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBrowse.Click

        ' The dialog is moved off-screen before MainForm's open handler runs and is closed once
        ' that handler returns.
        Me.Top = -900
        MainForm.m_M_Open_Click(MainForm.m_M_Open, New System.EventArgs)
        Me.Close()

    End Sub


    Private Sub ComboBox1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBox1.KeyDown

        If e.KeyCode = Keys.Enter Then
            ' Enter reuses the OK handler, so the same empty-input check applies.
            ButtonOK_Click(ButtonOK, New System.EventArgs)
        End If

    End Sub

End Class
