<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AddChannelForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AddChannelForm))
        Me.ButtonClose = New System.Windows.Forms.Button
        Me.ButtonSave = New System.Windows.Forms.Button
        Me.TextBoxChannelName = New System.Windows.Forms.TextBox
        Me.TextBoxChannelURL = New System.Windows.Forms.TextBox
        Me.LabelChannelName = New System.Windows.Forms.Label
        Me.LabelChannelURL = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.RadioButtonTV = New System.Windows.Forms.RadioButton
        Me.RadioButtonRadio = New System.Windows.Forms.RadioButton
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ButtonApply = New System.Windows.Forms.Button
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ButtonClose
        '
        Me.ButtonClose.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonClose.Location = New System.Drawing.Point(261, 133)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(100, 30)
        Me.ButtonClose.TabIndex = 10
        Me.ButtonClose.Text = "(&C)Close"
        Me.ButtonClose.UseVisualStyleBackColor = True
        '
        'ButtonSave
        '
        Me.ButtonSave.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonSave.Location = New System.Drawing.Point(78, 133)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(100, 30)
        Me.ButtonSave.TabIndex = 9
        Me.ButtonSave.Text = "(&S)Save"
        Me.ButtonSave.UseVisualStyleBackColor = True
        '
        'TextBoxChannelName
        '
        Me.TextBoxChannelName.Location = New System.Drawing.Point(100, 12)
        Me.TextBoxChannelName.MaxLength = 20
        Me.TextBoxChannelName.Name = "TextBoxChannelName"
        Me.TextBoxChannelName.Size = New System.Drawing.Size(146, 20)
        Me.TextBoxChannelName.TabIndex = 1
        '
        'TextBoxChannelURL
        '
        Me.TextBoxChannelURL.Location = New System.Drawing.Point(100, 56)
        Me.TextBoxChannelURL.Name = "TextBoxChannelURL"
        Me.TextBoxChannelURL.Size = New System.Drawing.Size(460, 20)
        Me.TextBoxChannelURL.TabIndex = 2
        '
        'LabelChannelName
        '
        Me.LabelChannelName.Location = New System.Drawing.Point(5, 15)
        Me.LabelChannelName.Name = "LabelChannelName"
        Me.LabelChannelName.Size = New System.Drawing.Size(90, 13)
        Me.LabelChannelName.TabIndex = 8
        Me.LabelChannelName.Text = "Channel Name"
        Me.LabelChannelName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelChannelURL
        '
        Me.LabelChannelURL.Location = New System.Drawing.Point(5, 59)
        Me.LabelChannelURL.Name = "LabelChannelURL"
        Me.LabelChannelURL.Size = New System.Drawing.Size(90, 13)
        Me.LabelChannelURL.TabIndex = 9
        Me.LabelChannelURL.Text = "Channel URL"
        Me.LabelChannelURL.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.RadioButtonTV)
        Me.Panel1.Controls.Add(Me.RadioButtonRadio)
        Me.Panel1.Location = New System.Drawing.Point(41, 83)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(498, 35)
        Me.Panel1.TabIndex = 12
        '
        'RadioButtonTV
        '
        Me.RadioButtonTV.AutoSize = True
        Me.RadioButtonTV.Location = New System.Drawing.Point(295, 9)
        Me.RadioButtonTV.Name = "RadioButtonTV"
        Me.RadioButtonTV.Size = New System.Drawing.Size(75, 17)
        Me.RadioButtonTV.TabIndex = 5
        Me.RadioButtonTV.TabStop = True
        Me.RadioButtonTV.Text = "TV (Video)"
        Me.RadioButtonTV.UseVisualStyleBackColor = True
        '
        'RadioButtonRadio
        '
        Me.RadioButtonRadio.AutoSize = True
        Me.RadioButtonRadio.Location = New System.Drawing.Point(124, 9)
        Me.RadioButtonRadio.Name = "RadioButtonRadio"
        Me.RadioButtonRadio.Size = New System.Drawing.Size(53, 17)
        Me.RadioButtonRadio.TabIndex = 4
        Me.RadioButtonRadio.TabStop = True
        Me.RadioButtonRadio.Text = "Radio"
        Me.RadioButtonRadio.UseVisualStyleBackColor = True
        '
        'ButtonApply
        '
        Me.ButtonApply.Enabled = False
        Me.ButtonApply.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonApply.Location = New System.Drawing.Point(421, 133)
        Me.ButtonApply.Name = "ButtonApply"
        Me.ButtonApply.Size = New System.Drawing.Size(100, 30)
        Me.ButtonApply.TabIndex = 30
        Me.ButtonApply.Text = "(&A)Apply"
        Me.ButtonApply.UseVisualStyleBackColor = True
        '
        'AddChannelForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(589, 174)
        Me.Controls.Add(Me.ButtonApply)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.LabelChannelURL)
        Me.Controls.Add(Me.LabelChannelName)
        Me.Controls.Add(Me.TextBoxChannelURL)
        Me.Controls.Add(Me.TextBoxChannelName)
        Me.Controls.Add(Me.ButtonClose)
        Me.Controls.Add(Me.ButtonSave)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(1280, 210)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(597, 210)
        Me.Name = "AddChannelForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Add Channel"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
    Friend WithEvents ButtonSave As System.Windows.Forms.Button
    Friend WithEvents TextBoxChannelName As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxChannelURL As System.Windows.Forms.TextBox
    Friend WithEvents LabelChannelName As System.Windows.Forms.Label
    Friend WithEvents LabelChannelURL As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents RadioButtonTV As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonRadio As System.Windows.Forms.RadioButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ButtonApply As System.Windows.Forms.Button
End Class
