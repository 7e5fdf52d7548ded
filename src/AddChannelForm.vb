' Collects a channel name, URL and radio-or-TV type, then stores them as one string value under
' HKCU Software\LivePlayRecorder\Channels and lists the new name in the main window. Save and
' Apply both go through SaveDefinition: Save closes the form on success, while Apply stays open
' and disables itself until an edit handler enables it again. On load, captions and tooltips are
' set from the imported string members. On close, the main form's topmost state is restored from a
' shared flag.
Imports LivePlayRecorder32.ModuleFirst
Imports LivePlayRecorder32.ModuleLanguage
Imports Microsoft.Win32
Public Class AddChannelForm

    ''' <summary>
    ''' The form closes only when SaveDefinition returns True, so a rejected entry stays open for
    ''' correction.
    ''' </summary>
    Private Sub ButtonSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonSave.Click
        If SaveDefinition() Then
            Me.Close()
        End If
    End Sub

    Private Sub ButtonClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Apply is disabled after a successful save and re-enabled on failure or by any edit handler
    ''' below, so its state shows whether unsaved changes exist.
    ''' </summary>
    Private Sub ButtonApply_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonApply.Click
        If SaveDefinition() Then
            ButtonApply.Enabled = False
        Else
            ButtonApply.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Returns True only after the registry write and list update have both run. Any runtime error
    ''' jumps to RefreshError, which shows the error number and description and returns False.
    ''' </summary>
    Private Function SaveDefinition() As Boolean
        Dim regKey1 As RegistryKey

        On Error GoTo RefreshError

        ' Trim$ makes a name of only spaces count as empty. Space(100) pads the message text with
        ' 100 spaces.
        If Trim$(TextBoxChannelName.Text).Length = 0 Then
            MessageBox.Show(AddChannelForm_Msg_ButtonSave_Click_01_Str & Space(100), MyApp.Msg_BoxTitle_String)
            Return False
        End If

        If Trim$(TextBoxChannelURL.Text).Length = 0 Then
            MessageBox.Show(AddChannelForm_Msg_ButtonSave_Click_02_Str & Space(100), MyApp.Msg_BoxTitle_String)
            Return False
        End If

        ' Input is rejected when neither type is selected.
        If Not RadioButtonRadio.Checked And Not RadioButtonTV.Checked Then
            MessageBox.Show(AddChannelForm_Msg_ButtonSave_Click_03_Str, MyApp.Msg_BoxTitle_String)
            Return False
        End If

        ' The value name is a type letter, an underscore and the raw name. For example, Radio with
        ' " News " gives "R_ News ", and the later Trim$ cuts only the outer ends, leaving "R_
        ' News".
        Dim ChName As String = ""
        If RadioButtonRadio.Checked = True Then
            ChName = ChName & "R"
        Else
            ChName = ChName & "T"
        End If

        ChName = ChName & "_" & TextBoxChannelName.Text

        ' The key is opened writable and created if missing. SetValue replaces an existing value
        ' of the same name, so re-saving a channel overwrites its URL.
        regKey1 = Registry.CurrentUser.OpenSubKey("Software\LivePlayRecorder\Channels", True)
        If regKey1 Is Nothing Then
            regKey1 = Registry.CurrentUser.CreateSubKey("Software\LivePlayRecorder\Channels")
        End If
        regKey1.SetValue(Trim$(ChName), Trim$(TextBoxChannelURL.Text), RegistryValueKind.String)
        regKey1.Close()

        ' Index 0 puts a new channel at the top of the main window's list. This runs only after
        ' the registry write succeeds; a channel already listed keeps its place.
        If Not MainForm.ListBoxChannels.Items.Contains(Trim$(ChName)) Then MainForm.ListBoxChannels.Items.Insert(0, Trim$(ChName))

        Return True

RefreshError:
        MessageBox.Show(Err.Number & "   " & Err.Description, MyApp.Msg_BoxTitle_String)
        Return False
    End Function

    ''' <summary>
    ''' The main form is made topmost again only when MainFormTopMostStatus_Boolean is set;
    ''' otherwise its TopMost is left unchanged.
    ''' </summary>
    Private Sub AddChannelForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If MainFormTopMostStatus_Boolean Then
            MainForm.TopMost = True
        End If
    End Sub

    Private Sub AddChannelForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Language()
    End Sub

    ''' <summary>
    ''' All visible text comes from the imported string members, so a language change needs no edits
    ''' here.
    ''' </summary>
    Private Sub Language()
        '  ''   AddChannelForm
        Text = AddChannelForm_Title_Text_Str
        '  ''   ButtonSave
        ButtonSave.Text = AddChannelForm_ButtonSave_Text_Str
        ToolTip1.SetToolTip(ButtonSave, AddChannelForm_ButtonSave_Tip_Str)
        '  ''   ButtonClose
        ButtonClose.Text = AddChannelForm_ButtonClose_Text_Str
        ToolTip1.SetToolTip(ButtonClose, AddChannelForm_ButtonClose_Tip_Str)
        '  ''   ButtonApply
        ButtonApply.Text = AddChannelForm_ButtonApply_Text_Str
        ToolTip1.SetToolTip(ButtonApply, AddChannelForm_ButtonApply_Tip_Str)
        '  ''   RadioButtonRadio
        RadioButtonRadio.Text = AddChannelForm_RadioButtonRadio_Text_Str
        ToolTip1.SetToolTip(RadioButtonRadio, AddChannelForm_RadioButtonRadio_Tip_Str)
        '  ''   RadioButtonTV
        RadioButtonTV.Text = AddChannelForm_RadioButtonTV_Text_Str
        ToolTip1.SetToolTip(RadioButtonTV, AddChannelForm_RadioButtonTV_Tip_Str)

        '  ''   LabelChannelName
        LabelChannelName.Text = AddChannelForm_LabelChannelName_Text_Str
        '  ''   LabelChannelURL
        LabelChannelURL.Text = AddChannelForm_LabelChannelURL_Text_Str
    End Sub

    ''' <summary>
    ''' Draws an 8-pixel horizontal line at a stored point on the button, only while
    ''' istoDrawaccessKeyUnderline_Boolean is set. The pen is created and disposed on each paint.
    ''' </summary>
    Private Sub ButtonSave_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ButtonSave.Paint
        Dim UnderlinePen As Pen
        If istoDrawaccessKeyUnderline_Boolean Then
            UnderlinePen = New Pen(Color.Black, 1)
            e.Graphics.DrawLine(UnderlinePen, AddChannelForm_ButtonSave_PaintX, AddChannelForm_ButtonSave_PaintY, AddChannelForm_ButtonSave_PaintX + 8, AddChannelForm_ButtonSave_PaintY)
            UnderlinePen.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Same underline drawing as ButtonSave_Paint, using the Close button's coordinates.
    ''' </summary>
    Private Sub ButtonClose_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ButtonClose.Paint
        Dim UnderlinePen As Pen
        If istoDrawaccessKeyUnderline_Boolean Then
            UnderlinePen = New Pen(Color.Black, 1)
            e.Graphics.DrawLine(UnderlinePen, AddChannelForm_ButtonClose_PaintX, AddChannelForm_ButtonClose_PaintY, AddChannelForm_ButtonClose_PaintX + 8, AddChannelForm_ButtonClose_PaintY)
            UnderlinePen.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Same underline drawing as ButtonSave_Paint, using the Apply button's coordinates.
    ''' </summary>
    Private Sub ButtonApply_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ButtonApply.Paint
        Dim UnderlinePen As Pen
        If istoDrawaccessKeyUnderline_Boolean Then
            UnderlinePen = New Pen(Color.Black, 1)
            e.Graphics.DrawLine(UnderlinePen, AddChannelForm_ButtonApply_PaintX, AddChannelForm_ButtonApply_PaintY, AddChannelForm_ButtonApply_PaintX + 8, AddChannelForm_ButtonApply_PaintY)
            UnderlinePen.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' The URL box stays 130 pixels narrower than the form. For example, a 530-pixel form gives a
    ''' 400-pixel box.
    ''' </summary>
    Private Sub AddChannelForm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        TextBoxChannelURL.Width = Me.Width - 130
    End Sub

    ''' <summary>
    ''' Each edit, in either text box or either radio button, re-enables Apply.
    ''' </summary>
    Private Sub TextBoxChannelName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxChannelName.TextChanged
        ButtonApply.Enabled = True
    End Sub

    Private Sub TextBoxChannelURL_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxChannelURL.TextChanged
        ButtonApply.Enabled = True
    End Sub

    Private Sub RadioButtonRadio_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButtonRadio.CheckedChanged
        ButtonApply.Enabled = True
    End Sub

    Private Sub RadioButtonTV_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButtonTV.CheckedChanged
        ButtonApply.Enabled = True
    End Sub

End Class
