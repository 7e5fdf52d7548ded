<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GetPartOfForm
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GetPartOfForm))
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.LabelElapsedtimeText = New System.Windows.Forms.Label
        Me.LabelElapsedtime = New System.Windows.Forms.Label
        Me.ButtonStop = New System.Windows.Forms.Button
        Me.LabelStartPosition = New System.Windows.Forms.Label
        Me.LabelOutputFolderName = New System.Windows.Forms.Label
        Me.LabelOutputFolder = New System.Windows.Forms.Label
        Me.ButtonClose = New System.Windows.Forms.Button
        Me.LabelSplitSecond = New System.Windows.Forms.Label
        Me.LabelSplitMinute = New System.Windows.Forms.Label
        Me.LabelSplitHour = New System.Windows.Forms.Label
        Me.ComboBoxStartMinute = New System.Windows.Forms.ComboBox
        Me.ComboBoxStartHour = New System.Windows.Forms.ComboBox
        Me.ComboBoxStartSecond = New System.Windows.Forms.ComboBox
        Me.LabelSourceFileName = New System.Windows.Forms.Label
        Me.LabelSourceFile = New System.Windows.Forms.Label
        Me.LabelSplitState = New System.Windows.Forms.Label
        Me.ProgressBar = New System.Windows.Forms.ProgressBar
        Me.ButtonSplit = New System.Windows.Forms.Button
        Me.LabelEndPosition = New System.Windows.Forms.Label
        Me.ComboBoxEndMinute = New System.Windows.Forms.ComboBox
        Me.ComboBoxEndHour = New System.Windows.Forms.ComboBox
        Me.ComboBoxEndSecond = New System.Windows.Forms.ComboBox
        Me.SuspendLayout()
        '
        'Timer1
        '
        '
        'ToolTip1
        '
        '
        'LabelElapsedtimeText
        '
        Me.LabelElapsedtimeText.Location = New System.Drawing.Point(11, 200)
        Me.LabelElapsedtimeText.Name = "LabelElapsedtimeText"
        Me.LabelElapsedtimeText.Size = New System.Drawing.Size(88, 13)
        Me.LabelElapsedtimeText.TabIndex = 127
        Me.LabelElapsedtimeText.Text = "Elapsed time"
        Me.LabelElapsedtimeText.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelElapsedtime
        '
        Me.LabelElapsedtime.Location = New System.Drawing.Point(105, 200)
        Me.LabelElapsedtime.Name = "LabelElapsedtime"
        Me.LabelElapsedtime.Size = New System.Drawing.Size(212, 13)
        Me.LabelElapsedtime.TabIndex = 126
        Me.LabelElapsedtime.Text = "0"
        Me.LabelElapsedtime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButtonStop
        '
        Me.ButtonStop.Enabled = False
        Me.ButtonStop.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonStop.Location = New System.Drawing.Point(171, 225)
        Me.ButtonStop.Name = "ButtonStop"
        Me.ButtonStop.Size = New System.Drawing.Size(100, 30)
        Me.ButtonStop.TabIndex = 125
        Me.ButtonStop.Text = "(&S)Stop"
        Me.ButtonStop.UseVisualStyleBackColor = True
        '
        'LabelStartPosition
        '
        Me.LabelStartPosition.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.LabelStartPosition.Location = New System.Drawing.Point(0, 110)
        Me.LabelStartPosition.Name = "LabelStartPosition"
        Me.LabelStartPosition.Size = New System.Drawing.Size(105, 16)
        Me.LabelStartPosition.TabIndex = 124
        Me.LabelStartPosition.Text = "Start Position"
        Me.LabelStartPosition.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelOutputFolderName
        '
        Me.LabelOutputFolderName.AutoSize = True
        Me.LabelOutputFolderName.Location = New System.Drawing.Point(20, 62)
        Me.LabelOutputFolderName.Name = "LabelOutputFolderName"
        Me.LabelOutputFolderName.Size = New System.Drawing.Size(85, 13)
        Me.LabelOutputFolderName.TabIndex = 123
        Me.LabelOutputFolderName.Text = "SourceFileName"
        '
        'LabelOutputFolder
        '
        Me.LabelOutputFolder.AutoSize = True
        Me.LabelOutputFolder.Location = New System.Drawing.Point(20, 43)
        Me.LabelOutputFolder.Name = "LabelOutputFolder"
        Me.LabelOutputFolder.Size = New System.Drawing.Size(71, 13)
        Me.LabelOutputFolder.TabIndex = 122
        Me.LabelOutputFolder.Text = "OutputFolder:"
        '
        'ButtonClose
        '
        Me.ButtonClose.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonClose.Location = New System.Drawing.Point(308, 225)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(100, 30)
        Me.ButtonClose.TabIndex = 121
        Me.ButtonClose.Text = "(&C)Close"
        Me.ButtonClose.UseVisualStyleBackColor = True
        '
        'LabelSplitSecond
        '
        Me.LabelSplitSecond.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSplitSecond.Location = New System.Drawing.Point(289, 79)
        Me.LabelSplitSecond.Name = "LabelSplitSecond"
        Me.LabelSplitSecond.Size = New System.Drawing.Size(70, 17)
        Me.LabelSplitSecond.TabIndex = 120
        Me.LabelSplitSecond.Text = "Second"
        Me.LabelSplitSecond.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelSplitMinute
        '
        Me.LabelSplitMinute.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSplitMinute.Location = New System.Drawing.Point(199, 79)
        Me.LabelSplitMinute.Name = "LabelSplitMinute"
        Me.LabelSplitMinute.Size = New System.Drawing.Size(70, 17)
        Me.LabelSplitMinute.TabIndex = 119
        Me.LabelSplitMinute.Text = "Minute"
        Me.LabelSplitMinute.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelSplitHour
        '
        Me.LabelSplitHour.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSplitHour.Location = New System.Drawing.Point(113, 79)
        Me.LabelSplitHour.Name = "LabelSplitHour"
        Me.LabelSplitHour.Size = New System.Drawing.Size(70, 17)
        Me.LabelSplitHour.TabIndex = 118
        Me.LabelSplitHour.Text = "Hour"
        Me.LabelSplitHour.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ComboBoxStartMinute
        '
        Me.ComboBoxStartMinute.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxStartMinute.FormattingEnabled = True
        Me.ComboBoxStartMinute.Location = New System.Drawing.Point(199, 105)
        Me.ComboBoxStartMinute.Name = "ComboBoxStartMinute"
        Me.ComboBoxStartMinute.Size = New System.Drawing.Size(70, 21)
        Me.ComboBoxStartMinute.TabIndex = 117
        '
        'ComboBoxStartHour
        '
        Me.ComboBoxStartHour.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxStartHour.FormattingEnabled = True
        Me.ComboBoxStartHour.Location = New System.Drawing.Point(113, 105)
        Me.ComboBoxStartHour.Name = "ComboBoxStartHour"
        Me.ComboBoxStartHour.Size = New System.Drawing.Size(70, 21)
        Me.ComboBoxStartHour.TabIndex = 116
        '
        'ComboBoxStartSecond
        '
        Me.ComboBoxStartSecond.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxStartSecond.FormattingEnabled = True
        Me.ComboBoxStartSecond.Location = New System.Drawing.Point(289, 105)
        Me.ComboBoxStartSecond.Name = "ComboBoxStartSecond"
        Me.ComboBoxStartSecond.Size = New System.Drawing.Size(70, 21)
        Me.ComboBoxStartSecond.TabIndex = 115
        '
        'LabelSourceFileName
        '
        Me.LabelSourceFileName.AutoSize = True
        Me.LabelSourceFileName.Location = New System.Drawing.Point(20, 21)
        Me.LabelSourceFileName.Name = "LabelSourceFileName"
        Me.LabelSourceFileName.Size = New System.Drawing.Size(85, 13)
        Me.LabelSourceFileName.TabIndex = 114
        Me.LabelSourceFileName.Text = "SourceFileName"
        '
        'LabelSourceFile
        '
        Me.LabelSourceFile.AutoSize = True
        Me.LabelSourceFile.Location = New System.Drawing.Point(20, 6)
        Me.LabelSourceFile.Name = "LabelSourceFile"
        Me.LabelSourceFile.Size = New System.Drawing.Size(60, 13)
        Me.LabelSourceFile.TabIndex = 113
        Me.LabelSourceFile.Text = "SourceFile:"
        '
        'LabelSplitState
        '
        Me.LabelSplitState.Location = New System.Drawing.Point(11, 184)
        Me.LabelSplitState.Name = "LabelSplitState"
        Me.LabelSplitState.Size = New System.Drawing.Size(88, 13)
        Me.LabelSplitState.TabIndex = 112
        Me.LabelSplitState.Text = "SplitState"
        Me.LabelSplitState.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ProgressBar
        '
        Me.ProgressBar.Location = New System.Drawing.Point(123, 184)
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(212, 13)
        Me.ProgressBar.Step = 1
        Me.ProgressBar.TabIndex = 111
        '
        'ButtonSplit
        '
        Me.ButtonSplit.Location = New System.Drawing.Point(46, 225)
        Me.ButtonSplit.Name = "ButtonSplit"
        Me.ButtonSplit.Size = New System.Drawing.Size(100, 30)
        Me.ButtonSplit.TabIndex = 109
        Me.ButtonSplit.Text = "(&B)Split"
        Me.ButtonSplit.UseVisualStyleBackColor = True
        '
        'LabelEndPosition
        '
        Me.LabelEndPosition.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.LabelEndPosition.Location = New System.Drawing.Point(0, 147)
        Me.LabelEndPosition.Name = "LabelEndPosition"
        Me.LabelEndPosition.Size = New System.Drawing.Size(105, 16)
        Me.LabelEndPosition.TabIndex = 131
        Me.LabelEndPosition.Text = "End Position"
        Me.LabelEndPosition.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboBoxEndMinute
        '
        Me.ComboBoxEndMinute.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxEndMinute.FormattingEnabled = True
        Me.ComboBoxEndMinute.Location = New System.Drawing.Point(199, 142)
        Me.ComboBoxEndMinute.Name = "ComboBoxEndMinute"
        Me.ComboBoxEndMinute.Size = New System.Drawing.Size(70, 21)
        Me.ComboBoxEndMinute.TabIndex = 130
        '
        'ComboBoxEndHour
        '
        Me.ComboBoxEndHour.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxEndHour.FormattingEnabled = True
        Me.ComboBoxEndHour.Location = New System.Drawing.Point(113, 142)
        Me.ComboBoxEndHour.Name = "ComboBoxEndHour"
        Me.ComboBoxEndHour.Size = New System.Drawing.Size(70, 21)
        Me.ComboBoxEndHour.TabIndex = 129
        '
        'ComboBoxEndSecond
        '
        Me.ComboBoxEndSecond.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxEndSecond.FormattingEnabled = True
        Me.ComboBoxEndSecond.Location = New System.Drawing.Point(289, 142)
        Me.ComboBoxEndSecond.Name = "ComboBoxEndSecond"
        Me.ComboBoxEndSecond.Size = New System.Drawing.Size(70, 21)
        Me.ComboBoxEndSecond.TabIndex = 128
        '
        'GetPartOfForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(420, 267)
        Me.Controls.Add(Me.LabelEndPosition)
        Me.Controls.Add(Me.ComboBoxEndMinute)
        Me.Controls.Add(Me.ComboBoxEndHour)
        Me.Controls.Add(Me.ComboBoxEndSecond)
        Me.Controls.Add(Me.LabelElapsedtimeText)
        Me.Controls.Add(Me.LabelElapsedtime)
        Me.Controls.Add(Me.ButtonStop)
        Me.Controls.Add(Me.LabelStartPosition)
        Me.Controls.Add(Me.LabelOutputFolderName)
        Me.Controls.Add(Me.LabelOutputFolder)
        Me.Controls.Add(Me.ButtonClose)
        Me.Controls.Add(Me.LabelSplitSecond)
        Me.Controls.Add(Me.LabelSplitMinute)
        Me.Controls.Add(Me.LabelSplitHour)
        Me.Controls.Add(Me.ComboBoxStartMinute)
        Me.Controls.Add(Me.ComboBoxStartHour)
        Me.Controls.Add(Me.ComboBoxStartSecond)
        Me.Controls.Add(Me.LabelSourceFileName)
        Me.Controls.Add(Me.LabelSourceFile)
        Me.Controls.Add(Me.LabelSplitState)
        Me.Controls.Add(Me.ProgressBar)
        Me.Controls.Add(Me.ButtonSplit)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "GetPartOfForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Get Part of Media File"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents LabelElapsedtimeText As System.Windows.Forms.Label
    Friend WithEvents LabelElapsedtime As System.Windows.Forms.Label
    Friend WithEvents ButtonStop As System.Windows.Forms.Button
    Friend WithEvents LabelStartPosition As System.Windows.Forms.Label
    Friend WithEvents LabelOutputFolderName As System.Windows.Forms.Label
    Friend WithEvents LabelOutputFolder As System.Windows.Forms.Label
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
    Friend WithEvents LabelSplitSecond As System.Windows.Forms.Label
    Friend WithEvents LabelSplitMinute As System.Windows.Forms.Label
    Friend WithEvents LabelSplitHour As System.Windows.Forms.Label
    Friend WithEvents ComboBoxStartMinute As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxStartHour As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxStartSecond As System.Windows.Forms.ComboBox
    Friend WithEvents LabelSourceFileName As System.Windows.Forms.Label
    Friend WithEvents LabelSourceFile As System.Windows.Forms.Label
    Friend WithEvents LabelSplitState As System.Windows.Forms.Label
    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents ButtonSplit As System.Windows.Forms.Button
    Friend WithEvents LabelEndPosition As System.Windows.Forms.Label
    Friend WithEvents ComboBoxEndMinute As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxEndHour As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxEndSecond As System.Windows.Forms.ComboBox
End Class
