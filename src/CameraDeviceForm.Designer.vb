<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CameraDeviceForm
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CameraDeviceForm))
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.ButtonClose = New System.Windows.Forms.Button()
        Me.ComboBoxOK = New System.Windows.Forms.ComboBox()
        Me.LabelNotice = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ButtonApply = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'ButtonOK
        '
        Me.ButtonOK.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonOK.Location = New System.Drawing.Point(12, 72)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(100, 30)
        Me.ButtonOK.TabIndex = 5
        Me.ButtonOK.Text = "(O)OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'ButtonClose
        '
        Me.ButtonClose.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonClose.Location = New System.Drawing.Point(132, 72)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(100, 30)
        Me.ButtonClose.TabIndex = 6
        Me.ButtonClose.Text = "(C)Close"
        Me.ButtonClose.UseVisualStyleBackColor = True
        '
        'ComboBoxOK
        '
        Me.ComboBoxOK.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxOK.FormattingEnabled = True
        Me.ComboBoxOK.Location = New System.Drawing.Point(58, 12)
        Me.ComboBoxOK.Name = "ComboBoxOK"
        Me.ComboBoxOK.Size = New System.Drawing.Size(259, 21)
        Me.ComboBoxOK.TabIndex = 4
        '
        'LabelNotice
        '
        Me.LabelNotice.AutoSize = True
        Me.LabelNotice.BackColor = System.Drawing.SystemColors.Control
        Me.LabelNotice.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelNotice.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelNotice.Location = New System.Drawing.Point(82, 41)
        Me.LabelNotice.Name = "LabelNotice"
        Me.LabelNotice.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelNotice.Size = New System.Drawing.Size(187, 13)
        Me.LabelNotice.TabIndex = 7
        Me.LabelNotice.Text = "Note: Some devices are not available."
        '
        'ButtonApply
        '
        Me.ButtonApply.Enabled = False
        Me.ButtonApply.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonApply.Location = New System.Drawing.Point(254, 72)
        Me.ButtonApply.Name = "ButtonApply"
        Me.ButtonApply.Size = New System.Drawing.Size(100, 30)
        Me.ButtonApply.TabIndex = 29
        Me.ButtonApply.Text = "(&A)Apply"
        Me.ButtonApply.UseVisualStyleBackColor = True
        '
        'CameraDeviceForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(366, 114)
        Me.Controls.Add(Me.ButtonApply)
        Me.Controls.Add(Me.LabelNotice)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.ButtonClose)
        Me.Controls.Add(Me.ComboBoxOK)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(1280, 150)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(316, 150)
        Me.Name = "CameraDeviceForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Select Camera Device"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
    Friend WithEvents ComboBoxOK As System.Windows.Forms.ComboBox
    Public WithEvents LabelNotice As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ButtonApply As System.Windows.Forms.Button
End Class
