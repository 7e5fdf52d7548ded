''' <summary>
''' Lets the user turn two system-wide hotkeys on or off, one for voice recording and one for screen
''' recording, and pick a modifier combination and a key for each from combo boxes. Load fills the
''' combo boxes with defaults, overlays the values stored in the HotKey module and then disables
''' Apply. Any later change to a check box or combo box re-enables Apply. OK and Apply both run
''' SaveDefinition, which calls DefineScreenCheck and then DefineVoiceCheck to copy the choices into
''' HotKey and hand them to MainForm, reports the result in a message box, and unregisters any
''' hotkey whose box is unchecked.
''' </summary>
Public Class SystemWideHotkeyForm

#Region "'Load state to combobox entries'"

    ''' <summary>
    ''' Each modifier box gets the same 6 entries, and each key box gets the same 48 entries (10
    ''' digits, F1 to F12, A to Z). The box text then defaults to Ctrl + Alt with V for voice and S
    ''' for screen. Items are only ever appended, so the list would hold duplicates if this ran
    ''' twice on one instance.
    ''' </summary>
    Private Sub ComboBoxsAddItems()

        ' 1-Combobox Modifiers
        ComboBoxRecVoiceModifiers.Items.Add("Shift")
        ComboBoxRecVoiceModifiers.Items.Add("Ctrl")
        ComboBoxRecVoiceModifiers.Items.Add("Alt")

        ComboBoxRecVoiceModifiers.Items.Add("Shift + Ctrl")
        ComboBoxRecVoiceModifiers.Items.Add("Shift + Alt")
        ComboBoxRecVoiceModifiers.Items.Add("Ctrl + Alt")

        ComboBoxRecScreenModifiers.Items.Add("Shift")
        ComboBoxRecScreenModifiers.Items.Add("Ctrl")
        ComboBoxRecScreenModifiers.Items.Add("Alt")

        ComboBoxRecScreenModifiers.Items.Add("Shift + Ctrl")
        ComboBoxRecScreenModifiers.Items.Add("Shift + Alt")
        ComboBoxRecScreenModifiers.Items.Add("Ctrl + Alt")

        ' 2-Combobox Key
        ComboBoxRecVoiceKey.Items.Add("0")
        ComboBoxRecVoiceKey.Items.Add("1")
        ComboBoxRecVoiceKey.Items.Add("2")
        ComboBoxRecVoiceKey.Items.Add("3")
        ComboBoxRecVoiceKey.Items.Add("4")
        ComboBoxRecVoiceKey.Items.Add("5")
        ComboBoxRecVoiceKey.Items.Add("6")
        ComboBoxRecVoiceKey.Items.Add("7")
        ComboBoxRecVoiceKey.Items.Add("8")
        ComboBoxRecVoiceKey.Items.Add("9")

        ComboBoxRecVoiceKey.Items.Add("F1")
        ComboBoxRecVoiceKey.Items.Add("F2")
        ComboBoxRecVoiceKey.Items.Add("F3")
        ComboBoxRecVoiceKey.Items.Add("F4")
        ComboBoxRecVoiceKey.Items.Add("F5")
        ComboBoxRecVoiceKey.Items.Add("F6")
        ComboBoxRecVoiceKey.Items.Add("F7")
        ComboBoxRecVoiceKey.Items.Add("F8")
        ComboBoxRecVoiceKey.Items.Add("F9")
        ComboBoxRecVoiceKey.Items.Add("F10")
        ComboBoxRecVoiceKey.Items.Add("F11")
        ComboBoxRecVoiceKey.Items.Add("F12")

        ComboBoxRecVoiceKey.Items.Add("A")
        ComboBoxRecVoiceKey.Items.Add("B")
        ComboBoxRecVoiceKey.Items.Add("C")
        ComboBoxRecVoiceKey.Items.Add("D")
        ComboBoxRecVoiceKey.Items.Add("E")
        ComboBoxRecVoiceKey.Items.Add("F")
        ComboBoxRecVoiceKey.Items.Add("G")
        ComboBoxRecVoiceKey.Items.Add("H")
        ComboBoxRecVoiceKey.Items.Add("I")
        ComboBoxRecVoiceKey.Items.Add("J")
        ComboBoxRecVoiceKey.Items.Add("K")
        ComboBoxRecVoiceKey.Items.Add("L")
        ComboBoxRecVoiceKey.Items.Add("M")
        ComboBoxRecVoiceKey.Items.Add("N")
        ComboBoxRecVoiceKey.Items.Add("O")
        ComboBoxRecVoiceKey.Items.Add("P")
        ComboBoxRecVoiceKey.Items.Add("Q")
        ComboBoxRecVoiceKey.Items.Add("R")
        ComboBoxRecVoiceKey.Items.Add("S")
        ComboBoxRecVoiceKey.Items.Add("T")
        ComboBoxRecVoiceKey.Items.Add("U")
        ComboBoxRecVoiceKey.Items.Add("V")
        ComboBoxRecVoiceKey.Items.Add("W")
        ComboBoxRecVoiceKey.Items.Add("X")
        ComboBoxRecVoiceKey.Items.Add("Y")
        ComboBoxRecVoiceKey.Items.Add("Z")


        ComboBoxRecScreenKey.Items.Add("0")
        ComboBoxRecScreenKey.Items.Add("1")
        ComboBoxRecScreenKey.Items.Add("2")
        ComboBoxRecScreenKey.Items.Add("3")
        ComboBoxRecScreenKey.Items.Add("4")
        ComboBoxRecScreenKey.Items.Add("5")
        ComboBoxRecScreenKey.Items.Add("6")
        ComboBoxRecScreenKey.Items.Add("7")
        ComboBoxRecScreenKey.Items.Add("8")
        ComboBoxRecScreenKey.Items.Add("9")


        ComboBoxRecScreenKey.Items.Add("F1")
        ComboBoxRecScreenKey.Items.Add("F2")
        ComboBoxRecScreenKey.Items.Add("F3")
        ComboBoxRecScreenKey.Items.Add("F4")
        ComboBoxRecScreenKey.Items.Add("F5")
        ComboBoxRecScreenKey.Items.Add("F6")
        ComboBoxRecScreenKey.Items.Add("F7")
        ComboBoxRecScreenKey.Items.Add("F8")
        ComboBoxRecScreenKey.Items.Add("F9")
        ComboBoxRecScreenKey.Items.Add("F10")
        ComboBoxRecScreenKey.Items.Add("F11")
        ComboBoxRecScreenKey.Items.Add("F12")

        ComboBoxRecScreenKey.Items.Add("A")
        ComboBoxRecScreenKey.Items.Add("B")
        ComboBoxRecScreenKey.Items.Add("C")
        ComboBoxRecScreenKey.Items.Add("D")
        ComboBoxRecScreenKey.Items.Add("E")
        ComboBoxRecScreenKey.Items.Add("F")
        ComboBoxRecScreenKey.Items.Add("G")
        ComboBoxRecScreenKey.Items.Add("H")
        ComboBoxRecScreenKey.Items.Add("I")
        ComboBoxRecScreenKey.Items.Add("J")
        ComboBoxRecScreenKey.Items.Add("K")
        ComboBoxRecScreenKey.Items.Add("L")
        ComboBoxRecScreenKey.Items.Add("M")
        ComboBoxRecScreenKey.Items.Add("N")
        ComboBoxRecScreenKey.Items.Add("O")
        ComboBoxRecScreenKey.Items.Add("P")
        ComboBoxRecScreenKey.Items.Add("Q")
        ComboBoxRecScreenKey.Items.Add("R")
        ComboBoxRecScreenKey.Items.Add("S")
        ComboBoxRecScreenKey.Items.Add("T")
        ComboBoxRecScreenKey.Items.Add("U")
        ComboBoxRecScreenKey.Items.Add("V")
        ComboBoxRecScreenKey.Items.Add("W")
        ComboBoxRecScreenKey.Items.Add("X")
        ComboBoxRecScreenKey.Items.Add("Y")
        ComboBoxRecScreenKey.Items.Add("Z")

        ' Setting Text here raises the TextChanged handlers, which enable Apply; the Load handler
        ' disables it again afterwards.
        ComboBoxRecVoiceModifiers.Text = ("Ctrl + Alt")
        ComboBoxRecVoiceKey.Text = ("V")

        ComboBoxRecScreenModifiers.Text = ("Ctrl + Alt")
        ComboBoxRecScreenKey.Text = ("S")


    End Sub

#End Region

#Region "'Form Load'"
    Private Sub SystemWideHotkeyForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Captions are set first, then the lists and defaults are filled, and only then can the
        ' stored HotKey values replace those defaults.
        Language()

        ComboBoxsAddItems()

        ' A disabled hotkey leaves its combo boxes showing the defaults from ComboBoxsAddItems, so
        ' re-enabling it offers Ctrl + Alt + V rather than an empty choice. An enabled one shows
        ' the stored strings, for example "Ctrl + Alt" and "V".
        If HotKey.RecVoice_Boolean = False Then
            CheckBoxRecVoice.Checked = False
        Else : CheckBoxRecVoice.Checked = True
            ComboBoxRecVoiceModifiers.Text = HotKey.RecVoiceModifiers_String
            ComboBoxRecVoiceKey.Text = HotKey.RecVoiceKey_String
        End If

        If HotKey.RecScreen_Boolean = False Then
            CheckBoxRecScreen.Checked = False
        Else : CheckBoxRecScreen.Checked = True
            ComboBoxRecScreenModifiers.Text = HotKey.RecScreenModifiers_String
            ComboBoxRecScreenKey.Text = HotKey.RecScreenKey_String
        End If

        ' This must come last because setting Checked and Text above can raise the CheckedChanged
        ' and TextChanged handlers, and every one of them enables Apply.
        ButtonApply.Enabled = False

    End Sub
#End Region

#Region "'Language'"
    ''' <summary>
    ''' All visible text and tooltips come from the SystemWideHotkeyForm_* string fields, so
    ''' changing those fields before the form loads changes its language.
    ''' </summary>
    Private Sub Language()

        Me.Text = SystemWideHotkeyForm_Title_Str

        CheckBoxRecVoice.Text = SystemWideHotkeyForm_CheckBoxRecVoice_Text_Str
        LabelRecVoiceKey.Text = SystemWideHotkeyForm_LabelRecVoiceKey_Text_Str

        CheckBoxRecScreen.Text = SystemWideHotkeyForm_CheckBoxRecScreen_Text_Str
        LabelRecScreenKey.Text = SystemWideHotkeyForm_LabelRecScreenKey_Text_Str

        ButtonOK.Text = SystemWideHotkeyForm_ButtonSave_Text_Str
        ToolTip1.SetToolTip(ButtonOK, SystemWideHotkeyForm_ButtonSave_Tip_Str)

        ButtonClose.Text = SystemWideHotkeyForm_ButtonClose_Text_Str
        ToolTip1.SetToolTip(ButtonClose, SystemWideHotkeyForm_ButtonClose_Tip_Str)

        ButtonApply.Text = SystemWideHotkeyForm_ButtonApply_Text_Str
        ToolTip1.SetToolTip(ButtonApply, SystemWideHotkeyForm_ButtonApply_Tip_Str)

    End Sub
#End Region

#Region "'Button OK Click'"
    ''' <summary>
    ''' OK does the same work as Apply and then closes the form.
    ''' </summary>
    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click

        SaveDefinition()

        Me.Close()

    End Sub
#End Region

#Region "'Button Close Click'"
    ''' <summary>
    ''' Closing this way writes nothing to HotKey or MainForm, so any unapplied selections are lost.
    ''' </summary>
    Private Sub ButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClose.Click

        Me.Close()

    End Sub
#End Region

#Region "'Button Apply Click'"
    ''' <summary>
    ''' Apply stays disabled until the next check box or combo box change enables it again.
    ''' </summary>
    Private Sub ButtonApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonApply.Click

        SaveDefinition()
        ButtonApply.Enabled = False

    End Sub
#End Region

#Region "'Save definition'"
    ''' <summary>
    ''' The order matters: both Define routines run first, so that HotKey holds the current
    ''' selections before the messages and clean-up below read it.
    ''' </summary>
    Private Sub SaveDefinition()
        ' With this in effect, a run-time error in any statement below skips only that statement,
        ' and the remaining registration, message and clean-up steps still run.
        On Error Resume Next

        DefineScreenCheck()
        DefineVoiceCheck()

        ' Only one of the three message branches can show. The hotkey text is joined as modifiers
        ' plus key, for example "Ctrl + Alt" and "S" give "Ctrl + Alt+S".
        If CheckBoxRecScreen.Checked = True And CheckBoxRecVoice.Checked = False Then
            MessageBox.Show(SystemWideHotkeyForm_Msg_ButtonSave_Click_RecScreen_01_Str & (vbCrLf) & SystemWideHotkeyForm_Msg_ButtonSave_Click_01_Str & " " & ComboBoxRecScreenModifiers.Text & "+" & ComboBoxRecScreenKey.Text & " " & SystemWideHotkeyForm_Msg_ButtonSave_Click_02_Str & (vbCrLf) & SystemWideHotkeyForm_Msg_ButtonSave_Click_RecScreen_02_Str, MyApp.Msg_BoxTitle_String)
        End If
        If CheckBoxRecScreen.Checked = False And CheckBoxRecVoice.Checked = True Then
            MessageBox.Show(SystemWideHotkeyForm_Msg_ButtonSave_Click_RecVoice_01_Str & (vbCrLf) & SystemWideHotkeyForm_Msg_ButtonSave_Click_01_Str & " " & ComboBoxRecVoiceModifiers.Text & "+" & ComboBoxRecVoiceKey.Text & " " & SystemWideHotkeyForm_Msg_ButtonSave_Click_02_Str & (vbCrLf) & SystemWideHotkeyForm_Msg_ButtonSave_Click_RecVoice_02_Str, MyApp.Msg_BoxTitle_String)
        End If
        ' The Define routines have just copied the combo text into HotKey. So this test is true
        ' when both boxes pick the same combination, for example both Ctrl + Alt + V, and the sub
        ' then ends without showing the combined message.
        If CheckBoxRecScreen.Checked = True And CheckBoxRecVoice.Checked = True Then
            If HotKey.RecScreenModifiers_String = HotKey.RecVoiceModifiers_String And HotKey.RecScreenKey_String = HotKey.RecVoiceKey_String Then
                Exit Sub
            End If
        End If
        If CheckBoxRecScreen.Checked = True And CheckBoxRecVoice.Checked = True Then
            MessageBox.Show(SystemWideHotkeyForm_Msg_ButtonSave_Click_RecScreen_01_Str & (vbCrLf) & SystemWideHotkeyForm_Msg_ButtonSave_Click_01_Str & " " & ComboBoxRecScreenModifiers.Text & "+" & ComboBoxRecScreenKey.Text & " " & SystemWideHotkeyForm_Msg_ButtonSave_Click_02_Str & (vbCrLf) & SystemWideHotkeyForm_Msg_ButtonSave_Click_RecScreen_02_Str & (vbCrLf) & (vbCrLf) & SystemWideHotkeyForm_Msg_ButtonSave_Click_RecVoice_01_Str & (vbCrLf) & SystemWideHotkeyForm_Msg_ButtonSave_Click_01_Str & " " & ComboBoxRecVoiceModifiers.Text & "+" & ComboBoxRecVoiceKey.Text & " " & SystemWideHotkeyForm_Msg_ButtonSave_Click_02_Str & (vbCrLf) & SystemWideHotkeyForm_Msg_ButtonSave_Click_RecVoice_02_Str, MyApp.Msg_BoxTitle_String)
        End If

        ' If the screen box is unchecked, its stored state is cleared. The atom and the hotkey
        ' registration on MainForm's window handle are then released using the ID kept in
        ' HotKey.RecScreenHotKeyID_Int32.
        If CheckBoxRecScreen.Checked = False Then
            HotKey.RecScreen_Boolean = False
            HotKey.RecScreenModifiers_String = ""
            HotKey.RecScreenKey_String = ""

            GlobalDeleteAtom(HotKey.RecScreenHotKeyID_Int32)
            UnregisterHotKey(MainForm.Handle.ToInt32(), HotKey.RecScreenHotKeyID_Int32)
        End If

        ' This is the same release as above for the voice hotkey, keyed by
        ' HotKey.RecVoiceHotKeyID_Int32.
        If CheckBoxRecVoice.Checked = False Then
            HotKey.RecVoice_Boolean = False
            HotKey.RecVoiceModifiers_String = ""
            HotKey.RecVoiceKey_String = ""

            GlobalDeleteAtom(HotKey.RecVoiceHotKeyID_Int32)
            UnregisterHotKey(MainForm.Handle.ToInt32(), HotKey.RecVoiceHotKeyID_Int32)
        End If

End Sub
#End Region

#Region "'Check Key Screen required'"
    ''' <summary>
    ''' RecScreen_Boolean is tested before it is overwritten. This way only a hotkey that was active
    ''' before this save is unregistered, both when the box is checked and when it is unchecked.
    ''' </summary>
    Private Sub DefineScreenCheck()
        If CheckBoxRecScreen.Checked = True Then
            If HotKey.RecScreen_Boolean = True Then UnregisterHotKey(MainForm.Handle.ToInt32(), HotKey.RecScreenHotKeyID_Int32)
            ' For a checked box, HotKey takes the combo texts unchanged, so the modifier string is
            ' one of the six list entries or whatever was typed into the box.
            HotKey.RecScreen_Boolean = True
            HotKey.RecScreenModifiers_String = ComboBoxRecScreenModifiers.Text
            HotKey.RecScreenKey_String = ComboBoxRecScreenKey.Text
        Else : If HotKey.RecScreen_Boolean = True Then UnregisterHotKey(MainForm.Handle.ToInt32(), HotKey.RecScreenHotKeyID_Int32)
            HotKey.RecScreen_Boolean = False
            HotKey.RecScreenModifiers_String = ""
            HotKey.RecScreenKey_String = ""
        End If

        ' MainForm's save, register and button-text routines run whether the box is checked or
        ' not, and they read the HotKey values set just above.
        MainForm.SaveSystemWideHotKeyRecScreen()
        MainForm.RegSystemWideHotKeyRecScreen()
        MainForm.ButtonTextAndTip("Screen", 0)
    End Sub
#End Region

#Region "'Check Key Voice required'"
    ''' <summary>
    ''' This mirrors DefineScreenCheck for the voice hotkey: any previous registration is removed
    ''' before HotKey.RecVoice_* is overwritten.
    ''' </summary>
    Private Sub DefineVoiceCheck()
        If CheckBoxRecVoice.Checked = True Then
            If HotKey.RecVoice_Boolean = True Then UnregisterHotKey(MainForm.Handle.ToInt32(), HotKey.RecVoiceHotKeyID_Int32)

            HotKey.RecVoice_Boolean = True
            HotKey.RecVoiceModifiers_String = ComboBoxRecVoiceModifiers.Text
            HotKey.RecVoiceKey_String = ComboBoxRecVoiceKey.Text
        Else : If HotKey.RecVoice_Boolean = True Then UnregisterHotKey(MainForm.Handle.ToInt32(), HotKey.RecVoiceHotKeyID_Int32)

            HotKey.RecVoice_Boolean = False
            HotKey.RecVoiceModifiers_String = ""
            HotKey.RecVoiceKey_String = ""
        End If

        ' This runs for both branches above, after the HotKey voice fields have been updated.
        MainForm.SaveSystemWideHotKeyRecVoice()
        MainForm.RegSystemWideHotKeyRecVoice()
        MainForm.ButtonTextAndTip("Voice", 0)
    End Sub
#End Region

#Region "'Enable - Disable key sequence Voice'"
    ''' <summary>
    ''' The combo boxes can be used only while the hotkey is checked. The handler runs only when
    ''' Checked actually changes, so assigning the same value in Load does not call it.
    ''' </summary>
    Private Sub CheckBoxRecVoice_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxRecVoice.CheckedChanged

        If CheckBoxRecVoice.Checked = True Then
            ComboBoxRecVoiceModifiers.Enabled = True
            ComboBoxRecVoiceKey.Enabled = True
        Else : ComboBoxRecVoiceModifiers.Enabled = False
            ComboBoxRecVoiceKey.Enabled = False
        End If

        ButtonApply.Enabled = True

    End Sub
#End Region

#Region "'Enable - Disable key sequence Screen'"
    ''' <summary>
    ''' This is the screen equivalent of the voice handler: it enables or disables the two combo
    ''' boxes and marks the form as having unapplied changes.
    ''' </summary>
    Private Sub CheckBoxRecScreen_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxRecScreen.CheckedChanged

        If CheckBoxRecScreen.Checked = True Then
            ComboBoxRecScreenModifiers.Enabled = True
            ComboBoxRecScreenKey.Enabled = True
        Else : ComboBoxRecScreenModifiers.Enabled = False
            ComboBoxRecScreenKey.Enabled = False
        End If

        ButtonApply.Enabled = True

    End Sub
#End Region

#Region "'Paint button accessKeyUnderline - OK'"
    ''' <summary>
    ''' When the flag is set, a 1-pixel black line runs from PaintX to PaintX + 9 at height PaintY
    ''' over the painted button. For example, PaintX = 20 and PaintY = 30 draw from (20,30) to
    ''' (29,30). The pen is disposed right after drawing.
    ''' </summary>
    Private Sub ButtonOK_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ButtonOK.Paint

        If istoDrawaccessKeyUnderline_Boolean = True Then

            Dim UnderlinePen As New Pen(Color.Black, 1)
            e.Graphics.DrawLine(UnderlinePen, SystemWideHotkeyForm_ButtonSave_PaintX, SystemWideHotkeyForm_ButtonSave_PaintY, SystemWideHotkeyForm_ButtonSave_PaintX + 9, SystemWideHotkeyForm_ButtonSave_PaintY)
            UnderlinePen.Dispose()

        End If

    End Sub
#End Region

#Region "'Paint button accessKeyUnderline - Close'"
    ''' <summary>
    ''' This draws the same underline over the Close button, using that button's own PaintX and
    ''' PaintY fields.
    ''' </summary>
    Private Sub ButtonClose_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ButtonClose.Paint

        If istoDrawaccessKeyUnderline_Boolean = True Then

            Dim UnderlinePen As New Pen(Color.Black, 1)
            e.Graphics.DrawLine(UnderlinePen, SystemWideHotkeyForm_ButtonClose_PaintX, SystemWideHotkeyForm_ButtonClose_PaintY, SystemWideHotkeyForm_ButtonClose_PaintX + 9, SystemWideHotkeyForm_ButtonClose_PaintY)
            UnderlinePen.Dispose()

        End If

    End Sub
#End Region

#Region "'Paint button accessKeyUnderline - Apply'"
    ''' <summary>
    ''' This draws the same underline over the Apply button, using that button's own PaintX and
    ''' PaintY fields.
    ''' </summary>
    Private Sub ButtonApply_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ButtonApply.Paint

        If istoDrawaccessKeyUnderline_Boolean = True Then

            Dim UnderlinePen As New Pen(Color.Black, 1)
            e.Graphics.DrawLine(UnderlinePen, SystemWideHotkeyForm_ButtonApply_PaintX, SystemWideHotkeyForm_ButtonApply_PaintY, SystemWideHotkeyForm_ButtonApply_PaintX + 9, SystemWideHotkeyForm_ButtonApply_PaintY)
            UnderlinePen.Dispose()

        End If

    End Sub
#End Region

#Region "'ComboBox Screen Modifiers values changed'"
    ''' <summary>
    ''' This fires both for list selections and for typed text, and also when Load sets Text, which
    ''' is why Load disables Apply afterwards.
    ''' </summary>
    Private Sub ComboBoxRecScreenModifiers_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxRecScreenModifiers.TextChanged
        ButtonApply.Enabled = True
    End Sub
#End Region

#Region "'ComboBox Screen Key values changed'"
    ''' <summary>
    ''' Any change to the screen key, whether picked or typed, counts as an unapplied change.
    ''' </summary>
    Private Sub ComboBoxRecScreenKey_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxRecScreenKey.TextChanged
        ButtonApply.Enabled = True
    End Sub
#End Region

#Region "'ComboBox Voice Modifiers values changed'"
    ''' <summary>
    ''' This handles voice modifier changes the same way as the screen modifier handler.
    ''' </summary>
    Private Sub ComboBoxRecVoiceModifiers_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxRecVoiceModifiers.TextChanged
        ButtonApply.Enabled = True
    End Sub
#End Region

#Region "'ComboBox Voice Key values changed'"
    ''' <summary>
    ''' This handles voice key changes the same way as the screen key handler.
    ''' </summary>
    Private Sub ComboBoxRecVoiceKey_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxRecVoiceKey.TextChanged
        ButtonApply.Enabled = True
    End Sub
#End Region

End Class
