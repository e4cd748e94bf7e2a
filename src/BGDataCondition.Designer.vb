<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BGDataCondition
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides Dispose to clean up the component list.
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.DTP_BGFrom = New System.Windows.Forms.DateTimePicker
        Me.Label1 = New System.Windows.Forms.Label
        Me.DTP_BGTo = New System.Windows.Forms.DateTimePicker
        Me.Label_Slot = New System.Windows.Forms.Label
        Me.SlotComboBox1 = New Teldalor.SlotComboBox
        Me.SuspendLayout()
        '
        'RadioButton1
        '
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(3, 3)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(110, 24)
        Me.RadioButton1.TabIndex = 0
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "RadioButton1"
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(119, 3)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(180, 23)
        Me.ComboBox1.TabIndex = 1
        '
        'RadioButton2
        '
        Me.RadioButton2.Location = New System.Drawing.Point(3, 35)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(110, 24)
        Me.RadioButton2.TabIndex = 2
        Me.RadioButton2.Text = "RadioButton2"
        '
        'DTP_BGFrom
        '
        Me.DTP_BGFrom.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTP_BGFrom.Location = New System.Drawing.Point(119, 35)
        Me.DTP_BGFrom.Name = "DTP_BGFrom"
        Me.DTP_BGFrom.Size = New System.Drawing.Size(120, 22)
        Me.DTP_BGFrom.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(243, 35)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(16, 22)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "~"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DTP_BGTo
        '
        Me.DTP_BGTo.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTP_BGTo.Location = New System.Drawing.Point(263, 35)
        Me.DTP_BGTo.Name = "DTP_BGTo"
        Me.DTP_BGTo.Size = New System.Drawing.Size(120, 22)
        Me.DTP_BGTo.TabIndex = 5
        '
        'Label_Slot
        '
        Me.Label_Slot.Location = New System.Drawing.Point(3, 67)
        Me.Label_Slot.Name = "Label_Slot"
        Me.Label_Slot.Size = New System.Drawing.Size(110, 24)
        Me.Label_Slot.TabIndex = 6
        Me.Label_Slot.Text = "Label_Slot"
        Me.Label_Slot.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SlotComboBox1
        '
        Me.SlotComboBox1.CBType = 1
        Me.SlotComboBox1.Location = New System.Drawing.Point(119, 67)
        Me.SlotComboBox1.Name = "SlotComboBox1"
        Me.SlotComboBox1.Size = New System.Drawing.Size(180, 27)
        Me.SlotComboBox1.TabIndex = 7
        '
        'BGDataCondition
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.SlotComboBox1)
        Me.Controls.Add(Me.Label_Slot)
        Me.Controls.Add(Me.DTP_BGTo)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.DTP_BGFrom)
        Me.Controls.Add(Me.RadioButton2)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.RadioButton1)
        Me.Name = "BGDataCondition"
        Me.Size = New System.Drawing.Size(562, 97)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents DTP_BGFrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DTP_BGTo As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label_Slot As System.Windows.Forms.Label
    Friend WithEvents SlotComboBox1 As Teldalor.SlotComboBox

End Class
