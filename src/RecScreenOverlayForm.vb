''' <summary>
''' A borderless, topmost form that the user drags or nudges over the screen to mark the area to
''' record. On load it takes its bounds from RecScreenSet, sets its captions, and shows its position
''' and size in four number labels, which Timer1 keeps refreshing as the form moves. Start and
''' full-screen both require HotKey.RecScreen_Boolean to be True. They then write the shared margin
''' fields and isRecordFullScreen_Boolean before calling MainForm.StartRec_AS_Pre, and the form
''' closes whether or not that succeeds.
''' </summary>
Public Class RecScreenOverlayForm
#Region "RecScreenOverlayForm"


    Private Sub RecScreenOverlayForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call Language()

        Me.Top = RecScreenSet.Top_Integer

        Me.Left = RecScreenSet.Left_Integer
        Me.Height = RecScreenSet.Height_Integer
        Me.Width = RecScreenSet.Width_Integer

        ' A Top of -100 puts the four nudge buttons and the full-screen button above the visible
        ' client area, so they cannot be seen or clicked while the form keeps its current layout.
        ButtonUp.Top = -100 : ButtonLeft.Top = -100 : ButtonDown.Top = -100 : ButtonRight.Top = -100
        ButtonRecFullScreen.Top = -100

        Me.TopMost = True
        ' The labels are filled here so that the numbers show at once instead of waiting for the
        ' first Timer1 tick.
        Me.LabelTopNumber.Text = CStr(Me.Top) : Me.LabelHeightNumber.Text = CStr(Me.Height)
        Me.LabelLeftNumber.Text = CStr(Me.Left) : Me.LabelWidthNumber.Text = CStr(Me.Width)
    End Sub
    Private Sub Language()
        Me.ToolTip1.SetToolTip(Me, RecScreenOverlayForm_Tip_Str)

        Me.ButtonStart.Text = RecScreenOverlayForm_ButtonStart_Text_Str
        Me.ToolTip1.SetToolTip(Me.ButtonStart, RecScreenOverlayForm_ButtonStart_Tip_Str)
        Me.ButtonCancel.Text = RecScreenOverlayForm_ButtonClose_Text_Str
        Me.ToolTip1.SetToolTip(Me.ButtonCancel, RecScreenOverlayForm_ButtonClose_Tip_Str)

        Me.LabelTop.Text = RecScreenOverlayForm_LabelTop_Text_Str
        Me.LabelHeight.Text = RecScreenOverlayForm_LabelHeight_Text_Str

        Me.LabelLeft.Text = RecScreenOverlayForm_LabelLeft_Text_Str
        Me.LabelWidth.Text = RecScreenOverlayForm_LabelWidth_Text_Str
    End Sub
    Private Sub RecScreenOverlayForm_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' Capture must be released first so Windows can take over the mouse. WM_SYSCOMMAND
            ' with SC_DragMove then starts a system move drag, so the whole borderless surface
            ' drags like a title bar.
            ReleaseCapture()
            SendMessage(Me.Handle.ToInt32, WM_SYSCOMMAND, SC_DragMove, 0)
        End If
    End Sub
    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        Me.Close()
    End Sub
    Private Sub RecScreenOverlayForm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Keeps Start 20 pixels above the bottom edge as the form is resized. For example, a
        ' Height of 300 and a button Height of 23 give a Top of 257. Cancel shares the same row.
        Me.ButtonStart.Top = Me.Height - Me.ButtonStart.Height - 20
        Me.ButtonCancel.Top = Me.ButtonStart.Top

        Me.LabelTop.Top = 0 : Me.LabelTopNumber.Top = 0
        Me.LabelHeight.Top = 0 : Me.LabelHeightNumber.Top = 0
        ' The second row is placed from the Bottom of the first-row labels, so the first row must
        ' already be at 0 before these lines read Bottom.
        Me.LabelLeft.Top = Me.LabelTop.Bottom : Me.LabelLeftNumber.Top = Me.LabelLeft.Top
        Me.LabelWidth.Top = Me.LabelHeight.Bottom : Me.LabelWidthNumber.Top = Me.LabelWidth.Top
    End Sub
    Private Sub ButtonStart_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ButtonStart.Paint
        ' When the flag is set, draws a 10-pixel red line (X to X+9) over the button's normal
        ' painting at the shared coordinates. A new pen is made and disposed on each paint.
        If istoDrawaccessKeyUnderline_Boolean = True Then
            Dim UnderlinePen As Pen = New Pen(Color.Red, 1)
            e.Graphics.DrawLine(UnderlinePen, RecScreenOverlayForm_ButtonStart_PaintX, RecScreenOverlayForm_ButtonStart_PaintY, RecScreenOverlayForm_ButtonStart_PaintX + 9, RecScreenOverlayForm_ButtonStart_PaintY)
            UnderlinePen.Dispose()
        End If
    End Sub
    Private Sub ButtonCancel_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ButtonCancel.Paint
        If istoDrawaccessKeyUnderline_Boolean = True Then
            Dim UnderlinePen As Pen = New Pen(Color.Red, 1)
            e.Graphics.DrawLine(UnderlinePen, RecScreenOverlayForm_ButtonClose_PaintX, RecScreenOverlayForm_ButtonClose_PaintY, RecScreenOverlayForm_ButtonClose_PaintX + 9, RecScreenOverlayForm_ButtonClose_PaintY)
            UnderlinePen.Dispose()
        End If
    End Sub
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Moving the form does not raise Resize, so this tick is what keeps the numbers current
        ' after a drag or a nudge.
        Me.LabelTopNumber.Text = CStr(Me.Top) : Me.LabelHeightNumber.Text = CStr(Me.Height)
        Me.LabelLeftNumber.Text = CStr(Me.Left) : Me.LabelWidthNumber.Text = CStr(Me.Width)
    End Sub
    Private Sub ButtonUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonUp.Click
        ' Each nudge shifts the form by one pixel in screen coordinates, and the labels catch up
        ' on the next Timer1 tick.
        Me.Top -= 1
    End Sub
    Private Sub ButtonDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDown.Click
        Me.Top += 1
    End Sub
    Private Sub ButtonLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLeft.Click
        Me.Left -= 1
    End Sub
    Private Sub ButtonRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRight.Click
        Me.Left += 1
    End Sub
    Private Sub ButtonRecFullScreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRecFullScreen.Click
        ' Any runtime error jumps to L0, so a failure just closes the form without a message. The
        ' hotkey check exits the same way.
        On Error GoTo L0
        If HotKey.RecScreen_Boolean = False Then
            MessageBox.Show(RecScreenOverlayForm_Msg_RecLargeScreenNeedHotKey_Str, MyApp.Msg_BoxTitle_String)
            GoTo L0
        End If

        ' Full-screen recording uses zero margins on every side.
        RecScreenOverlayFormTopMargin_Integer = 0 : RecScreenOverlayFormBottomMargin_Integer = 0
        RecScreenOverlayFormLeftMargin_Integer = 0 : RecScreenOverlayFormRightMargin_Integer = 0

        isRecordFullScreen_Boolean = True

        MainForm.StartRec_AS_Pre()
L0: Me.Close()
    End Sub
    Private Sub ButtonStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonStart.Click
        On Error GoTo L0

        If HotKey.RecScreen_Boolean = False Then
            MessageBox.Show(RecScreenOverlayForm_Msg_RecLargeScreenNeedHotKey_Str, MyApp.Msg_BoxTitle_String)
            GoTo L0
        End If
        ' Vertical margins come from the system drag threshold SM_CYDRAG and horizontal margins
        ' from SM_CXDRAG.
        RecScreenOverlayFormTopMargin_Integer = GetSystemMetrics(SM_CYDRAG) : RecScreenOverlayFormBottomMargin_Integer = GetSystemMetrics(SM_CYDRAG)
        RecScreenOverlayFormLeftMargin_Integer = GetSystemMetrics(SM_CXDRAG) : RecScreenOverlayFormRightMargin_Integer = GetSystemMetrics(SM_CXDRAG)

        ' Parks the cursor 10 pixels right of the form's left edge and 20 pixels below its bottom,
        ' in screen coordinates. For example, Left 100 and Bottom 400 give (110, 420).
        SetCursorPos(Me.Left + 10, Me.Bottom + 20)
        isRecordFullScreen_Boolean = False
        MainForm.StartRec_AS_Pre()

L0: Me.Close()
    End Sub
    Private Function isNeedHotKey() As Boolean
        Return True
    End Function
#End Region

End Class
