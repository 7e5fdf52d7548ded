''' <summary>
''' Fills an about dialog's captions and tooltips from string fields and MyApp values when it loads.
''' Double-clicking a text box opens a mail message or the site, and closing restores the main
''' form's top-most state when MainFormTopMostStatus_Boolean is set.
''' </summary>
Public Class AboutForm

    Private Sub AboutForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Language()
    End Sub

    Private Sub Language()
        Me.Text = AboutForm_Title_Str
        LabelAppName.Text = AboutForm_LabelAppName_Text_Str
        LabelVersion.Text = AboutForm_LabelVersion_Text_Str & MyApp.AppVersion_String
        LabelOS.Text = AboutForm_LabelOS_Text_Str
        LabelAppEmail.Text = AboutForm_LabelAppEmail_Text_Str
        TextBoxAppEmail.Text = MyApp.AppEmail_String
        ToolTip1.SetToolTip(TextBoxAppEmail, AboutForm_TextBoxAppEmail_Tip_Str)
        LabelAppSite.Text = AboutForm_LabelAppSite_Text_Str
        TextBoxAppSite.Text = MyApp.AppSiteUrl_String
        ToolTip1.SetToolTip(TextBoxAppSite, AboutForm_TextBoxAppSite_Tip_Str)
        LabelAppCompany.Text = MyApp.CopyRight_String & AboutForm_LabelAppCompany_Text_Str
        LabelAuthor.Text = AboutForm_LabelAuthor_Text_Str
        ButtonClose.Text = AboutForm_ButtonClose_Text_Str
        ToolTip1.SetToolTip(ButtonClose, AboutForm_ButtonClose_Tip_Str)
    End Sub

    Private Sub TextBoxAppEmail_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxAppEmail.DoubleClick
        ' The "mailto:" prefix makes the shell hand the address to the default mail handler.
        System.Diagnostics.Process.Start("mailto:" & MyApp.AppEmail_String)
    End Sub

    Private Sub TextBoxAppSite_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxAppSite.DoubleClick
        System.Diagnostics.Process.Start(MyApp.AppSiteUrl_String)
    End Sub

    Private Sub ButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        Me.Close()
    End Sub

    Private Sub AboutForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' When the flag is clear, the main form's TopMost is left as it is.
        If MainFormTopMostStatus_Boolean Then
            MainForm.TopMost = True
        End If
    End Sub

    Private Sub ButtonClose_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ButtonClose.Paint
        If istoDrawaccessKeyUnderline_Boolean Then
            Dim UnderlinePen As New Pen(Color.Black, 1)
            e.Graphics.DrawLine(UnderlinePen, AboutForm_ButtonCloseHotKeyUnderline_PaintX, AboutForm_ButtonCloseHotKeyUnderline_PaintY, AboutForm_ButtonCloseHotKeyUnderline_PaintX + 9, AboutForm_ButtonCloseHotKeyUnderline_PaintY)
            UnderlinePen.Dispose()
        End If
    End Sub

End Class
