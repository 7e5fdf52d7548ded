<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RenameRecFileForm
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
        Me.LabelOldName = New System.Windows.Forms.Label()
        Me.LabelNewName = New System.Windows.Forms.Label()
        Me.TextBoxOldName = New System.Windows.Forms.TextBox()
        Me.TextBoxNewName = New System.Windows.Forms.TextBox()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.ButtonClose = New System.Windows.Forms.Button()
        Me.ButtonApply = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'LabelOldName
        '
        Me.LabelOldName.Location = New System.Drawing.Point(12, 15)
        Me.LabelOldName.Name = "LabelOldName"
        Me.LabelOldName.Size = New System.Drawing.Size(90, 20)
        Me.LabelOldName.TabIndex = 5
        Me.LabelOldName.Text = "Old name:"
        '
        'LabelNewName
        '
        Me.LabelNewName.Location = New System.Drawing.Point(12, 47)
        Me.LabelNewName.Name = "LabelNewName"
        Me.LabelNewName.Size = New System.Drawing.Size(90, 20)
        Me.LabelNewName.TabIndex = 6
        Me.LabelNewName.Text = "New name:"
        '
        'TextBoxOldName
        '
        Me.TextBoxOldName.Location = New System.Drawing.Point(105, 12)
        Me.TextBoxOldName.Name = "TextBoxOldName"
        Me.TextBoxOldName.ReadOnly = True
        Me.TextBoxOldName.Size = New System.Drawing.Size(300, 20)
        Me.TextBoxOldName.TabIndex = 4
        '
        'TextBoxNewName
        '
        Me.TextBoxNewName.Location = New System.Drawing.Point(105, 44)
        Me.TextBoxNewName.Name = "TextBoxNewName"
        Me.TextBoxNewName.Size = New System.Drawing.Size(300, 20)
        Me.TextBoxNewName.TabIndex = 0
        '
        'ButtonOK
        '
        Me.ButtonOK.Location = New System.Drawing.Point(45, 80)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(100, 30)
        Me.ButtonOK.TabIndex = 1
        Me.ButtonOK.Text = "(&O)OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'ButtonClose
        '
        Me.ButtonClose.Location = New System.Drawing.Point(160, 80)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(100, 30)
        Me.ButtonClose.TabIndex = 2
        Me.ButtonClose.Text = "(&C)Close"
        Me.ButtonClose.UseVisualStyleBackColor = True
        '
        'ButtonApply
        '
        Me.ButtonApply.Location = New System.Drawing.Point(275, 80)
        Me.ButtonApply.Name = "ButtonApply"
        Me.ButtonApply.Size = New System.Drawing.Size(100, 30)
        Me.ButtonApply.TabIndex = 3
        Me.ButtonApply.Text = "(&A)Apply"
        Me.ButtonApply.UseVisualStyleBackColor = True
        '
        'RenameRecFileForm
        '
        Me.AcceptButton = Me.ButtonOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonClose
        Me.ClientSize = New System.Drawing.Size(420, 122)
        Me.Controls.Add(Me.ButtonApply)
        Me.Controls.Add(Me.ButtonClose)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.TextBoxNewName)
        Me.Controls.Add(Me.TextBoxOldName)
        Me.Controls.Add(Me.LabelNewName)
        Me.Controls.Add(Me.LabelOldName)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "RenameRecFileForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Rename"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelOldName As System.Windows.Forms.Label
    Friend WithEvents LabelNewName As System.Windows.Forms.Label
    Friend WithEvents TextBoxOldName As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxNewName As System.Windows.Forms.TextBox
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
    Friend WithEvents ButtonApply As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
