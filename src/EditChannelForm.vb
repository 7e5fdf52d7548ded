' Lets the user edit one saved channel (its name, its radio or TV type, and its URL) and stores it
' under the current user's Channels registry key. Load fills the fields from the shared values
' toBeEditedChannelName_String, toBeEditedChannelURL_String and toBeEditedChannelIndex_Integer,
' which must be set before the form opens. Save and Apply both go through SaveDefinition, which
' writes the registry value and keeps MainForm's channel list in step with it. Any change to a
' field enables Apply again, so its state shows whether there are edits not yet saved.
Imports Microsoft.Win32

Public Class EditChannelForm

    ''' <summary>
    ''' Gives MainForm back its always-on-top state when the shared flag says it had one, so that
    ''' this dialog could sit in front of it while open.
    ''' </summary>
    Private Sub EditChannelForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If MainFormTopMostStatus_Boolean = True Then
            MainForm.TopMost = True
        End If
    End Sub

    ''' <summary>
    ''' Stored names are a type letter, an underscore and the shown name, so "R_Jazz" checks Radio
    ''' and puts "Jazz" in the name box; the name needs at least two characters for Substring(2).
    ''' </summary>
    Private Sub EditChannelForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Language()

        If toBeEditedChannelName_String.Substring(0, 1) = "R" Then
            RadioButtonRadio.Checked = True
        End If
        If toBeEditedChannelName_String.Substring(0, 1) = "T" Then
            RadioButtonTV.Checked = True
        End If

        TextBoxChannelName.Text = toBeEditedChannelName_String.Substring(2)
        TextBoxChannelURL.Text = toBeEditedChannelURL_String

        ' Setting the radio buttons and text boxes above fires their change handlers, which enable
        ' Apply, so it is disabled last to start with no pending edits.
        ButtonApply.Enabled = False
    End Sub

    ''' <summary>
    ''' Takes every caption and tooltip from the shared language strings, so the form shows
    ''' whichever language is loaded.
    ''' </summary>
    Private Sub Language()
        'This form
        Me.Text = EditChannelForm_Title_Str
        'Buttons
        ButtonSave.Text = EditChannelForm_ButtonSave_Text_Str
        Me.ToolTip1.SetToolTip(Me.ButtonSave, EditChannelForm_ButtonSave_Tip_Str)
        ButtonClose.Text = EditChannelForm_ButtonClose_Text_Str
        Me.ToolTip1.SetToolTip(Me.ButtonClose, EditChannelForm_ButtonClose_Tip_Str)
        ButtonApply.Text = EditChannelForm_ButtonApply_Text_Str
        Me.ToolTip1.SetToolTip(Me.ButtonApply, EditChannelForm_ButtonApply_Tip_Str)
        'RadioButtons
        RadioButtonRadio.Text = EditChannelForm_RadioButtonRadio_Text_Str
        Me.ToolTip1.SetToolTip(Me.RadioButtonRadio, EditChannelForm_RadioButtonRadio_Tip_Str)
        RadioButtonTV.Text = EditChannelForm_RadioButtonTV_Text_Str
        Me.ToolTip1.SetToolTip(Me.RadioButtonTV, EditChannelForm_RadioButtonTV_Tip_Str)
        'Labels
        LabelChannelName.Text = EditChannelForm_LabelChannelName_Text_Str
        LabelChannelURL.Text = EditChannelForm_LabelChannelURL_Text_Str
    End Sub

    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click
        If SaveDefinition() Then Me.Close()
    End Sub

    Private Sub ButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Apply stays enabled after a failed save so the user can correct the input and try again.
    ''' </summary>
    Private Sub ButtonApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonApply.Click
        If SaveDefinition() Then
            ButtonApply.Enabled = False
        Else
            ButtonApply.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when the value was written and the list updated; empty fields or any
    ''' runtime error give False and leave the form open.
    ''' </summary>
    Private Function SaveDefinition() As Boolean
        Dim regkey As RegistryKey

        On Error GoTo ErrHand

        ' Whitespace-only input counts as empty, so "   " is rejected the same way as "".
        If Trim(TextBoxChannelName.Text).Length = 0 Then
            MessageBox.Show(EditChannelForm_Msg_ButtonSave_Click_01_Str & Space(100), MyApp.Msg_BoxTitle_String)
            Return False
        End If
        If Trim(TextBoxChannelURL.Text).Length = 0 Then
            MessageBox.Show(EditChannelForm_Msg_ButtonSave_Click_02_Str & Space(100), MyApp.Msg_BoxTitle_String)
            Return False
        End If

        Dim strWork As String
        strWork = ""

        If RadioButtonRadio.Checked = True Then
            strWork = strWork & "R"
        Else
            strWork = strWork & "T"
        End If

        ' Trim applies to the whole name and not to its parts, so TV with " News " gives "T_ News"
        ' and keeps the space after the underscore.
        strWork = strWork & "_" & TextBoxChannelName.Text

        ' Creates the key if it is missing, so the first save on a new profile still works.
        regkey = Registry.CurrentUser.OpenSubKey("Software\LivePlayRecorder\Channels", True)
        If regkey Is Nothing Then
            regkey = Registry.CurrentUser.CreateSubKey("Software\LivePlayRecorder\Channels")
        End If
        regkey.SetValue(Trim(strWork), Trim(TextBoxChannelURL.Text), RegistryValueKind.String)
        regkey.Close()

        If toBeEditedChannelName_String <> Trim(strWork) Then
            ' Replaces the list item in place so the channel keeps its position in the main list.
            ' Removing the selected item clears the selection, and SelectedIndexChanged then
            ' overwrites toBeEditedChannelIndex_Integer, so the index is kept here first.
            Dim EditedIndex_Integer As Integer = toBeEditedChannelIndex_Integer
            MainForm.ListBoxChannels.Items.RemoveAt(EditedIndex_Integer)
            MainForm.ListBoxChannels.Items.Insert(EditedIndex_Integer, Trim(strWork))
            toBeEditedChannelIndex_Integer = EditedIndex_Integer

            regkey = Registry.CurrentUser.OpenSubKey("Software\LivePlayRecorder\Channels", True)
            ' Runs only when the name or type changed. The new value is written first; where only
            ' the letter case changed, the registry takes both names as one, so the delete removes
            ' the entry just saved and it is written again.
            regkey.DeleteValue(toBeEditedChannelName_String)
            If String.Compare(toBeEditedChannelName_String, Trim(strWork), True) = 0 Then regkey.SetValue(Trim(strWork), Trim(TextBoxChannelURL.Text), RegistryValueKind.String)
            regkey.Close()
        End If

        ' Selects the edited row again in the main list, whether or not the item was replaced.
        MainForm.ListBoxChannels.SelectedIndex = toBeEditedChannelIndex_Integer

        Return True

ErrHand:
        ' Error handler for the whole function: it shows the error number and text, and the caller
        ' gets False.
        MessageBox.Show(Err.Number & "   " & Err.Description, MyApp.Msg_BoxTitle_String)
        Return False
    End Function

    ''' <summary>
    ''' When access-key underlines are turned on, draws an 8-pixel line at the stored position under
    ''' the button caption; the Close and Apply handlers below do the same at their own positions.
    ''' </summary>
    Private Sub ButtonSave_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ButtonSave.Paint
        If istoDrawaccessKeyUnderline_Boolean Then
            Dim UnderlinePen As Pen = New Pen(Drawing.Color.Black, 1)
            e.Graphics.DrawLine(UnderlinePen, EditChannelForm_ButtonSave_PaintX, EditChannelForm_ButtonSave_PaintY, EditChannelForm_ButtonSave_PaintX + 8, EditChannelForm_ButtonSave_PaintY)
            UnderlinePen.Dispose()

        End If
    End Sub

    Private Sub ButtonClose_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ButtonClose.Paint
        If istoDrawaccessKeyUnderline_Boolean Then
            Dim UnderlinePen As Pen = New Pen(Drawing.Color.Black, 1)
            e.Graphics.DrawLine(UnderlinePen, EditChannelForm_ButtonClose_PaintX, EditChannelForm_ButtonClose_PaintY, EditChannelForm_ButtonClose_PaintX + 8, EditChannelForm_ButtonClose_PaintY)
            UnderlinePen.Dispose()

        End If
    End Sub

    Private Sub ButtonApply_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ButtonApply.Paint
        If istoDrawaccessKeyUnderline_Boolean Then
            Dim UnderlinePen As Pen = New Pen(Drawing.Color.Black, 1)
            e.Graphics.DrawLine(UnderlinePen, EditChannelForm_ButtonApply_PaintX, EditChannelForm_ButtonApply_PaintY, EditChannelForm_ButtonApply_PaintX + 8, EditChannelForm_ButtonApply_PaintY)
            UnderlinePen.Dispose()

        End If
    End Sub

    ''' <summary>
    ''' Keeps a 130-pixel margin so the URL box grows and shrinks with the form.
    ''' </summary>
    Private Sub EditChannelForm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        TextBoxChannelURL.Width = Me.Width - 130
    End Sub

    ''' <summary>
    ''' Each of these change handlers marks the form as having unsaved edits by enabling Apply.
    ''' </summary>
    Private Sub TextBoxChannelName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxChannelName.TextChanged
        ButtonApply.Enabled = True
    End Sub

    Private Sub TextBoxChannelURL_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxChannelURL.TextChanged
        ButtonApply.Enabled = True
    End Sub

    Private Sub RadioButtonRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonRadio.CheckedChanged
        ButtonApply.Enabled = True
    End Sub

    Private Sub RadioButtonTV_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonTV.CheckedChanged
        ButtonApply.Enabled = True
    End Sub
End Class
