Imports System.IO

Public Class RenameRecFileForm

    ''' <summary>
    ''' When a file is selected, both boxes start from its name, so OK on an untouched form renames
    ''' nothing and just closes.
    ''' </summary>
    Private Sub RenameRecFileForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Language()
        ' The selected recording in the main window is the one being renamed.
        TextBoxOldName.Text = MainForm.FileListBoxRecFileList.FileName
        TextBoxNewName.Text = MainForm.FileListBoxRecFileList.FileName
        ' Setting TextBoxNewName above raises TextChanged, which enables Apply, so Apply has to be
        ' disabled after both boxes are filled.
        ButtonApply.Enabled = False
    End Sub

    Private Sub Language()
        Me.Text = RenameRecFileForm_Title_Str
        LabelOldName.Text = RenameRecFileForm_LabelOldName_Text_Str
        LabelNewName.Text = RenameRecFileForm_LabelNewName_Text_Str
        ButtonOK.Text = RenameRecFileForm_ButtonOK_Text_Str
        ToolTip1.SetToolTip(ButtonOK, RenameRecFileForm_ButtonOK_Tip_Str)
        ButtonClose.Text = RenameRecFileForm_ButtonClose_Text_Str
        ToolTip1.SetToolTip(ButtonClose, RenameRecFileForm_ButtonClose_Tip_Str)
        ButtonApply.Text = RenameRecFileForm_ButtonApply_Text_Str
        ToolTip1.SetToolTip(ButtonApply, RenameRecFileForm_ButtonApply_Tip_Str)
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        ' RenameIt returns False for a blank name or a failed rename, so the form then stays open
        ' for another try.
        If RenameIt() Then Me.Close()
    End Sub

    Private Sub ButtonApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonApply.Click
        ' After a success, Apply stays disabled until the new-name box is edited again.
        If RenameIt() Then ButtonApply.Enabled = False
    End Sub

    Private Sub ButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        Me.Close()
    End Sub

    Private Sub TextBoxNewName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxNewName.TextChanged
        ' Any edit enables Apply, even one that restores the old name; RenameIt then skips the
        ' rename but still refreshes the list and reselects the file.
        ButtonApply.Enabled = True
    End Sub

    ''' <summary>
    ''' Renames the file in the recordings folder, then refreshes the list and selects it. An empty
    ''' name does nothing; a name that is taken or not allowed shows the error.
    ''' </summary>
    Private Function RenameIt() As Boolean
        ' Errors from RenameFile, such as a name already taken or one with characters not allowed,
        ' jump to ErrHand.
        On Error GoTo ErrHand
        ' A name of only spaces counts as empty, so RenameIt returns False without showing a
        ' message.
        If Trim(TextBoxNewName.Text).Length = 0 Then Return False
        ' The comparison uses the trimmed text, so "a.wmv " against "a.wmv" renames nothing.
        If Trim(TextBoxNewName.Text) <> TextBoxOldName.Text Then
            ' RenameFile takes a bare name as its second argument; the old file's full path is the
            ' recordings folder joined to the old name by a backslash.
            My.Computer.FileSystem.RenameFile(MainFormSet.RecFilePath_String + "\" + TextBoxOldName.Text, Trim(TextBoxNewName.Text))
        End If
        ' Later Apply clicks rename from this name, since the file on disk now has it.
        TextBoxOldName.Text = Trim(TextBoxNewName.Text)
        MainForm.FileListBoxRecFileList.Refresh()
        ' If the new name is not among the refreshed items, IndexOf gives -1 and the list is left
        ' with no selection.
        MainForm.FileListBoxRecFileList.SelectedIndex = MainForm.FileListBoxRecFileList.Items.IndexOf(TextBoxOldName.Text)
        ' Returning here keeps the success path from falling through into the error message.
        Return True
ErrHand:
        MessageBox.Show(Err.Number & "   " & Err.Description, MyApp.Msg_BoxTitle_String)
        Return False
    End Function

    Private Sub RenameRecFileForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' When the shared flag is set, closing makes the main window top-most again.
        If MainFormTopMostStatus_Boolean Then
            MainForm.TopMost = True
        End If
    End Sub

    Private Sub ButtonOK_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ButtonOK.Paint
        ' The access-key underline is a 9-pixel line drawn at coordinates held for each button,
        ' and the pen is disposed on every paint; the Close and Apply handlers do the same with
        ' their own coordinates.
        If istoDrawaccessKeyUnderline_Boolean Then
            Dim UnderlinePen As New Pen(Color.Black, 1)
            e.Graphics.DrawLine(UnderlinePen, RenameRecFileForm_ButtonOK_PaintX, RenameRecFileForm_ButtonOK_PaintY, RenameRecFileForm_ButtonOK_PaintX + 9, RenameRecFileForm_ButtonOK_PaintY)
            UnderlinePen.Dispose()
        End If
    End Sub

    Private Sub ButtonClose_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ButtonClose.Paint
        If istoDrawaccessKeyUnderline_Boolean Then
            Dim UnderlinePen As New Pen(Color.Black, 1)
            e.Graphics.DrawLine(UnderlinePen, RenameRecFileForm_ButtonClose_PaintX, RenameRecFileForm_ButtonClose_PaintY, RenameRecFileForm_ButtonClose_PaintX + 9, RenameRecFileForm_ButtonClose_PaintY)
            UnderlinePen.Dispose()
        End If
    End Sub

    Private Sub ButtonApply_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ButtonApply.Paint
        If istoDrawaccessKeyUnderline_Boolean Then
            Dim UnderlinePen As New Pen(Color.Black, 1)
            e.Graphics.DrawLine(UnderlinePen, RenameRecFileForm_ButtonApply_PaintX, RenameRecFileForm_ButtonApply_PaintY, RenameRecFileForm_ButtonApply_PaintX + 9, RenameRecFileForm_ButtonApply_PaintY)
            UnderlinePen.Dispose()
        End If
    End Sub

End Class
