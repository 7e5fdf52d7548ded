<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SystemWideHotkeyForm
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SystemWideHotkeyForm))
        Me.ComboBoxRecVoiceModifiers = New System.Windows.Forms.ComboBox
        Me.CheckBoxRecVoice = New System.Windows.Forms.CheckBox
        Me.ComboBoxRecVoiceKey = New System.Windows.Forms.ComboBox
        Me.LabelRecVoiceKey = New System.Windows.Forms.Label
        Me.ButtonClose = New System.Windows.Forms.Button
        Me.ButtonOK = New System.Windows.Forms.Button
        Me.LabelRecScreenKey = New System.Windows.Forms.Label
        Me.ComboBoxRecScreenKey = New System.Windows.Forms.ComboBox
        Me.CheckBoxRecScreen = New System.Windows.Forms.CheckBox
        Me.ComboBoxRecScreenModifiers = New System.Windows.Forms.ComboBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ButtonApply = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'ComboBoxRecVoiceModifiers
        '
        Me.ComboBoxRecVoiceModifiers.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxRecVoiceModifiers.Enabled = False
        Me.ComboBoxRecVoiceModifiers.FormattingEnabled = True
        Me.ComboBoxRecVoiceModifiers.Location = New System.Drawing.Point(60, 99)
        Me.ComboBoxRecVoiceModifiers.Name = "ComboBoxRecVoiceModifiers"
        Me.ComboBoxRecVoiceModifiers.Size = New System.Drawing.Size(128, 21)
        Me.ComboBoxRecVoiceModifiers.TabIndex = 0
        '
        'CheckBoxRecVoice
        '
        Me.CheckBoxRecVoice.AutoSize = True
        Me.CheckBoxRecVoice.BackColor = System.Drawing.Color.LightGray
        Me.CheckBoxRecVoice.Location = New System.Drawing.Point(60, 76)
        Me.CheckBoxRecVoice.Name = "CheckBoxRecVoice"
        Me.CheckBoxRecVoice.Size = New System.Drawing.Size(206, 17)
        Me.CheckBoxRecVoice.TabIndex = 1
        Me.CheckBoxRecVoice.Text = "For Rec Voice, Enable Key Sequence"
        Me.CheckBoxRecVoice.UseVisualStyleBackColor = False
        '
        'ComboBoxRecVoiceKey
        '
        Me.ComboBoxRecVoiceKey.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxRecVoiceKey.Enabled = False
        Me.ComboBoxRecVoiceKey.FormattingEnabled = True
        Me.ComboBoxRecVoiceKey.Location = New System.Drawing.Point(236, 99)
        Me.ComboBoxRecVoiceKey.Name = "ComboBoxRecVoiceKey"
        Me.ComboBoxRecVoiceKey.Size = New System.Drawing.Size(70, 21)
        Me.ComboBoxRecVoiceKey.TabIndex = 3
        '
        'LabelRecVoiceKey
        '
        Me.LabelRecVoiceKey.AutoSize = True
        Me.LabelRecVoiceKey.Location = New System.Drawing.Point(202, 107)
        Me.LabelRecVoiceKey.Name = "LabelRecVoiceKey"
        Me.LabelRecVoiceKey.Size = New System.Drawing.Size(28, 13)
        Me.LabelRecVoiceKey.TabIndex = 4
        Me.LabelRecVoiceKey.Text = "Key:"
        '
        'ButtonClose
        '
        Me.ButtonClose.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonClose.Location = New System.Drawing.Point(161, 133)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(100, 30)
        Me.ButtonClose.TabIndex = 13
        Me.ButtonClose.Text = "(&C)Close"
        Me.ButtonClose.UseVisualStyleBackColor = True
        '
        'ButtonOK
        '
        Me.ButtonOK.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonOK.Location = New System.Drawing.Point(29, 133)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(100, 30)
        Me.ButtonOK.TabIndex = 12
        Me.ButtonOK.Text = "(&O)OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'LabelRecScreenKey
        '
        Me.LabelRecScreenKey.AutoSize = True
        Me.LabelRecScreenKey.Location = New System.Drawing.Point(202, 43)
        Me.LabelRecScreenKey.Name = "LabelRecScreenKey"
        Me.LabelRecScreenKey.Size = New System.Drawing.Size(28, 13)
        Me.LabelRecScreenKey.TabIndex = 17
        Me.LabelRecScreenKey.Text = "Key:"
        '
        'ComboBoxRecScreenKey
        '
        Me.ComboBoxRecScreenKey.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxRecScreenKey.Enabled = False
        Me.ComboBoxRecScreenKey.FormattingEnabled = True
        Me.ComboBoxRecScreenKey.Location = New System.Drawing.Point(236, 35)
        Me.ComboBoxRecScreenKey.Name = "ComboBoxRecScreenKey"
        Me.ComboBoxRecScreenKey.Size = New System.Drawing.Size(70, 21)
        Me.ComboBoxRecScreenKey.TabIndex = 16
        '
        'CheckBoxRecScreen
        '
        Me.CheckBoxRecScreen.AutoSize = True
        Me.CheckBoxRecScreen.BackColor = System.Drawing.Color.LimeGreen
        Me.CheckBoxRecScreen.Location = New System.Drawing.Point(60, 12)
        Me.CheckBoxRecScreen.Name = "CheckBoxRecScreen"
        Me.CheckBoxRecScreen.Size = New System.Drawing.Size(213, 17)
        Me.CheckBoxRecScreen.TabIndex = 15
        Me.CheckBoxRecScreen.Text = "For Rec Screen, Enable Key Sequence"
        Me.CheckBoxRecScreen.UseVisualStyleBackColor = False
        '
        'ComboBoxRecScreenModifiers
        '
        Me.ComboBoxRecScreenModifiers.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxRecScreenModifiers.Enabled = False
        Me.ComboBoxRecScreenModifiers.FormattingEnabled = True
        Me.ComboBoxRecScreenModifiers.Location = New System.Drawing.Point(60, 35)
        Me.ComboBoxRecScreenModifiers.Name = "ComboBoxRecScreenModifiers"
        Me.ComboBoxRecScreenModifiers.Size = New System.Drawing.Size(128, 21)
        Me.ComboBoxRecScreenModifiers.TabIndex = 14
        '
        'ButtonApply
        '
        Me.ButtonApply.Enabled = False
        Me.ButtonApply.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonApply.Location = New System.Drawing.Point(282, 133)
        Me.ButtonApply.Name = "ButtonApply"
        Me.ButtonApply.Size = New System.Drawing.Size(100, 30)
        Me.ButtonApply.TabIndex = 27
        Me.ButtonApply.Text = "(&A)Apply"
        Me.ButtonApply.UseVisualStyleBackColor = True
        '
        'SystemWideHotkeyForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(394, 175)
        Me.Controls.Add(Me.ButtonApply)
        Me.Controls.Add(Me.LabelRecScreenKey)
        Me.Controls.Add(Me.ComboBoxRecScreenKey)
        Me.Controls.Add(Me.CheckBoxRecScreen)
        Me.Controls.Add(Me.ComboBoxRecScreenModifiers)
        Me.Controls.Add(Me.ButtonClose)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.LabelRecVoiceKey)
        Me.Controls.Add(Me.ComboBoxRecVoiceKey)
        Me.Controls.Add(Me.CheckBoxRecVoice)
        Me.Controls.Add(Me.ComboBoxRecVoiceModifiers)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SystemWideHotkeyForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Define System Wide HotKey "
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ComboBoxRecVoiceModifiers As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBoxRecVoice As System.Windows.Forms.CheckBox
    Friend WithEvents ComboBoxRecVoiceKey As System.Windows.Forms.ComboBox
    Friend WithEvents LabelRecVoiceKey As System.Windows.Forms.Label
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents LabelRecScreenKey As System.Windows.Forms.Label
    Friend WithEvents ComboBoxRecScreenKey As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBoxRecScreen As System.Windows.Forms.CheckBox
    Friend WithEvents ComboBoxRecScreenModifiers As System.Windows.Forms.ComboBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ButtonApply As System.Windows.Forms.Button
End Class
