<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Rec_FormatForm
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Rec_FormatForm))
        Me.ComboBoxOK = New System.Windows.Forms.ComboBox
        Me.LabelNotice = New System.Windows.Forms.Label
        Me.ButtonOK = New System.Windows.Forms.Button
        Me.ButtonClose = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ComboBox_A_ALL = New System.Windows.Forms.ComboBox
        Me.ComboBox_AV_ALL = New System.Windows.Forms.ComboBox
        Me.ComboBox_AS_ALL = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.ComboBox_AC_ALL = New System.Windows.Forms.ComboBox
        Me.ButtonApply = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'ComboBoxOK
        '
        Me.ComboBoxOK.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxOK.FormattingEnabled = True
        Me.ComboBoxOK.Location = New System.Drawing.Point(15, 13)
        Me.ComboBoxOK.Name = "ComboBoxOK"
        Me.ComboBoxOK.Size = New System.Drawing.Size(235, 21)
        Me.ComboBoxOK.TabIndex = 1
        '
        'LabelNotice
        '
        Me.LabelNotice.AutoSize = True
        Me.LabelNotice.BackColor = System.Drawing.SystemColors.Control
        Me.LabelNotice.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelNotice.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelNotice.Location = New System.Drawing.Point(12, 47)
        Me.LabelNotice.Name = "LabelNotice"
        Me.LabelNotice.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelNotice.Size = New System.Drawing.Size(266, 13)
        Me.LabelNotice.TabIndex = 6
        Me.LabelNotice.Text = "Note: Different Out Formats, Different Record Qualities!"
        '
        'ButtonOK
        '
        Me.ButtonOK.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonOK.Location = New System.Drawing.Point(17, 73)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(100, 30)
        Me.ButtonOK.TabIndex = 2
        Me.ButtonOK.Text = "(&O)OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'ButtonClose
        '
        Me.ButtonClose.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonClose.Location = New System.Drawing.Point(140, 73)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(100, 30)
        Me.ButtonClose.TabIndex = 3
        Me.ButtonClose.Text = "(&C)Close"
        Me.ButtonClose.UseVisualStyleBackColor = True
        '
        'ComboBox_A_ALL
        '
        Me.ComboBox_A_ALL.FormattingEnabled = True
        Me.ComboBox_A_ALL.Location = New System.Drawing.Point(80, 157)
        Me.ComboBox_A_ALL.Name = "ComboBox_A_ALL"
        Me.ComboBox_A_ALL.Size = New System.Drawing.Size(406, 21)
        Me.ComboBox_A_ALL.TabIndex = 8
        Me.ComboBox_A_ALL.TabStop = False
        '
        'ComboBox_AV_ALL
        '
        Me.ComboBox_AV_ALL.FormattingEnabled = True
        Me.ComboBox_AV_ALL.Location = New System.Drawing.Point(80, 189)
        Me.ComboBox_AV_ALL.Name = "ComboBox_AV_ALL"
        Me.ComboBox_AV_ALL.Size = New System.Drawing.Size(406, 21)
        Me.ComboBox_AV_ALL.TabIndex = 9
        Me.ComboBox_AV_ALL.TabStop = False
        '
        'ComboBox_AS_ALL
        '
        Me.ComboBox_AS_ALL.FormattingEnabled = True
        Me.ComboBox_AS_ALL.Location = New System.Drawing.Point(80, 243)
        Me.ComboBox_AS_ALL.Name = "ComboBox_AS_ALL"
        Me.ComboBox_AS_ALL.Size = New System.Drawing.Size(406, 21)
        Me.ComboBox_AS_ALL.TabIndex = 11
        Me.ComboBox_AS_ALL.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 160)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(14, 13)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "A"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(14, 192)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(21, 13)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "AV"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(14, 246)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(21, 13)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "AS"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(14, 219)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(21, 13)
        Me.Label6.TabIndex = 22
        Me.Label6.Text = "AC"
        '
        'ComboBox_AC_ALL
        '
        Me.ComboBox_AC_ALL.FormattingEnabled = True
        Me.ComboBox_AC_ALL.Location = New System.Drawing.Point(80, 216)
        Me.ComboBox_AC_ALL.Name = "ComboBox_AC_ALL"
        Me.ComboBox_AC_ALL.Size = New System.Drawing.Size(406, 21)
        Me.ComboBox_AC_ALL.TabIndex = 21
        Me.ComboBox_AC_ALL.TabStop = False
        '
        'ButtonApply
        '
        Me.ButtonApply.Enabled = False
        Me.ButtonApply.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonApply.Location = New System.Drawing.Point(257, 73)
        Me.ButtonApply.Name = "ButtonApply"
        Me.ButtonApply.Size = New System.Drawing.Size(100, 30)
        Me.ButtonApply.TabIndex = 28
        Me.ButtonApply.Text = "(&A)Apply"
        Me.ButtonApply.UseVisualStyleBackColor = True
        '
        'Rec_FormatForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(371, 110)
        Me.Controls.Add(Me.ButtonApply)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.ComboBox_AC_ALL)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ComboBox_AS_ALL)
        Me.Controls.Add(Me.ComboBox_AV_ALL)
        Me.Controls.Add(Me.ComboBox_A_ALL)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.ButtonClose)
        Me.Controls.Add(Me.LabelNotice)
        Me.Controls.Add(Me.ComboBoxOK)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(900, 146)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(287, 146)
        Me.Name = "Rec_FormatForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Please Select Out Format"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ComboBoxOK As System.Windows.Forms.ComboBox
    Public WithEvents LabelNotice As System.Windows.Forms.Label
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ComboBox_A_ALL As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_AV_ALL As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_AS_ALL As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_AC_ALL As System.Windows.Forms.ComboBox
    Friend WithEvents ButtonApply As System.Windows.Forms.Button
End Class
