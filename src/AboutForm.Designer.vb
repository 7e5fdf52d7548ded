<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AboutForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.LabelAppName = New System.Windows.Forms.Label()
        Me.LabelVersion = New System.Windows.Forms.Label()
        Me.LabelOS = New System.Windows.Forms.Label()
        Me.LabelAppEmail = New System.Windows.Forms.Label()
        Me.LabelAppSite = New System.Windows.Forms.Label()
        Me.LabelAppCompany = New System.Windows.Forms.Label()
        Me.LabelAuthor = New System.Windows.Forms.Label()
        Me.TextBoxAppEmail = New System.Windows.Forms.TextBox()
        Me.TextBoxAppSite = New System.Windows.Forms.TextBox()
        Me.PictureBoxOS = New System.Windows.Forms.PictureBox()
        Me.ButtonClose = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.PictureBoxOS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LabelAppName
        '
        Me.LabelAppName.Location = New System.Drawing.Point(12, 12)
        Me.LabelAppName.Name = "LabelAppName"
        Me.LabelAppName.Size = New System.Drawing.Size(300, 20)
        '
        'LabelVersion
        '
        Me.LabelVersion.Location = New System.Drawing.Point(12, 37)
        Me.LabelVersion.Name = "LabelVersion"
        Me.LabelVersion.Size = New System.Drawing.Size(300, 20)
        '
        'LabelOS
        '
        Me.LabelOS.Location = New System.Drawing.Point(12, 62)
        Me.LabelOS.Name = "LabelOS"
        Me.LabelOS.Size = New System.Drawing.Size(300, 20)
        '
        'LabelAppEmail
        '
        Me.LabelAppEmail.Location = New System.Drawing.Point(12, 115)
        Me.LabelAppEmail.Name = "LabelAppEmail"
        Me.LabelAppEmail.Size = New System.Drawing.Size(60, 20)
        '
        'LabelAppSite
        '
        Me.LabelAppSite.Location = New System.Drawing.Point(12, 142)
        Me.LabelAppSite.Name = "LabelAppSite"
        Me.LabelAppSite.Size = New System.Drawing.Size(60, 20)
        '
        'LabelAppCompany
        '
        Me.LabelAppCompany.Location = New System.Drawing.Point(12, 170)
        Me.LabelAppCompany.Name = "LabelAppCompany"
        Me.LabelAppCompany.Size = New System.Drawing.Size(300, 20)
        '
        'LabelAuthor
        '
        Me.LabelAuthor.Location = New System.Drawing.Point(12, 192)
        Me.LabelAuthor.Name = "LabelAuthor"
        Me.LabelAuthor.Size = New System.Drawing.Size(300, 20)
        '
        'TextBoxAppEmail
        '
        Me.TextBoxAppEmail.Location = New System.Drawing.Point(75, 112)
        Me.TextBoxAppEmail.Name = "TextBoxAppEmail"
        Me.TextBoxAppEmail.ReadOnly = True
        Me.TextBoxAppEmail.Size = New System.Drawing.Size(250, 20)
        '
        'TextBoxAppSite
        '
        Me.TextBoxAppSite.Location = New System.Drawing.Point(75, 139)
        Me.TextBoxAppSite.Name = "TextBoxAppSite"
        Me.TextBoxAppSite.ReadOnly = True
        Me.TextBoxAppSite.Size = New System.Drawing.Size(250, 20)
        '
        'PictureBoxOS
        '
        Me.PictureBoxOS.Image = My.Resources.Resources.OSLogo_XP_Vista_Small
        Me.PictureBoxOS.Location = New System.Drawing.Point(12, 84)
        Me.PictureBoxOS.Name = "PictureBoxOS"
        Me.PictureBoxOS.Size = New System.Drawing.Size(65, 20)
        Me.PictureBoxOS.TabStop = False
        '
        'ButtonClose
        '
        Me.ButtonClose.Location = New System.Drawing.Point(120, 220)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(100, 30)
        Me.ButtonClose.TabIndex = 0
        Me.ButtonClose.Text = "(&C)Close"
        Me.ButtonClose.UseVisualStyleBackColor = True
        '
        'AboutForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonClose
        Me.ClientSize = New System.Drawing.Size(340, 262)
        Me.Controls.Add(Me.ButtonClose)
        Me.Controls.Add(Me.PictureBoxOS)
        Me.Controls.Add(Me.LabelAppName)
        Me.Controls.Add(Me.LabelVersion)
        Me.Controls.Add(Me.LabelOS)
        Me.Controls.Add(Me.LabelAppEmail)
        Me.Controls.Add(Me.LabelAppSite)
        Me.Controls.Add(Me.LabelAppCompany)
        Me.Controls.Add(Me.LabelAuthor)
        Me.Controls.Add(Me.TextBoxAppEmail)
        Me.Controls.Add(Me.TextBoxAppSite)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AboutForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "About"
        CType(Me.PictureBoxOS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelAppName As System.Windows.Forms.Label
    Friend WithEvents LabelVersion As System.Windows.Forms.Label
    Friend WithEvents LabelOS As System.Windows.Forms.Label
    Friend WithEvents LabelAppEmail As System.Windows.Forms.Label
    Friend WithEvents LabelAppSite As System.Windows.Forms.Label
    Friend WithEvents LabelAppCompany As System.Windows.Forms.Label
    Friend WithEvents LabelAuthor As System.Windows.Forms.Label
    Friend WithEvents TextBoxAppEmail As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxAppSite As System.Windows.Forms.TextBox
    Friend WithEvents PictureBoxOS As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
