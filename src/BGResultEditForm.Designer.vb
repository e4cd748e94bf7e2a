<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BGResultEditForm
    Inherits System.Windows.Forms.Form

    'Form overrides Dispose to clean up the component list.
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
        Me.Label_Date = New System.Windows.Forms.Label
        Me.DTP_Date = New System.Windows.Forms.DateTimePicker
        Me.Label_Time = New System.Windows.Forms.Label
        Me.DTP_Time = New System.Windows.Forms.DateTimePicker
        Me.Label_Slot = New System.Windows.Forms.Label
        Me.SlotComboBox1 = New Teldalor.SlotComboBox
        Me.Label_Value = New System.Windows.Forms.Label
        Me.TB_Value = New System.Windows.Forms.TextBox
        Me.Label_Unit = New System.Windows.Forms.Label
        Me.Label_Note = New System.Windows.Forms.Label
        Me.TB_Note = New System.Windows.Forms.TextBox
        Me.BT_Save = New System.Windows.Forms.Button
        Me.BT_Cancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label_Date
        '
        Me.Label_Date.Location = New System.Drawing.Point(15, 15)
        Me.Label_Date.Name = "Label_Date"
        Me.Label_Date.Size = New System.Drawing.Size(120, 23)
        Me.Label_Date.TabIndex = 0
        Me.Label_Date.Text = "Label_Date"
        Me.Label_Date.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DTP_Date
        '
        Me.DTP_Date.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTP_Date.Size = New System.Drawing.Size(120, 22)
        Me.DTP_Date.Location = New System.Drawing.Point(140, 15)
        Me.DTP_Date.Name = "DTP_Date"
        Me.DTP_Date.TabIndex = 1
        '
        'Label_Time
        '
        Me.Label_Time.Location = New System.Drawing.Point(15, 49)
        Me.Label_Time.Name = "Label_Time"
        Me.Label_Time.Size = New System.Drawing.Size(120, 23)
        Me.Label_Time.TabIndex = 3
        Me.Label_Time.Text = "Label_Time"
        Me.Label_Time.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DTP_Time
        '
        Me.DTP_Time.CustomFormat = "HH:mm"
        Me.DTP_Time.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTP_Time.ShowUpDown = True
        Me.DTP_Time.Size = New System.Drawing.Size(100, 22)
        Me.DTP_Time.Location = New System.Drawing.Point(140, 49)
        Me.DTP_Time.Name = "DTP_Time"
        Me.DTP_Time.TabIndex = 4
        '
        'Label_Slot
        '
        Me.Label_Slot.Location = New System.Drawing.Point(15, 83)
        Me.Label_Slot.Name = "Label_Slot"
        Me.Label_Slot.Size = New System.Drawing.Size(120, 23)
        Me.Label_Slot.TabIndex = 6
        Me.Label_Slot.Text = "Label_Slot"
        Me.Label_Slot.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SlotComboBox1
        '
        Me.SlotComboBox1.CBType = 2
        Me.SlotComboBox1.Size = New System.Drawing.Size(180, 27)
        Me.SlotComboBox1.Location = New System.Drawing.Point(140, 83)
        Me.SlotComboBox1.Name = "SlotComboBox1"
        Me.SlotComboBox1.TabIndex = 7
        '
        'Label_Value
        '
        Me.Label_Value.Location = New System.Drawing.Point(15, 117)
        Me.Label_Value.Name = "Label_Value"
        Me.Label_Value.Size = New System.Drawing.Size(120, 23)
        Me.Label_Value.TabIndex = 9
        Me.Label_Value.Text = "Label_Value"
        Me.Label_Value.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TB_Value
        '
        Me.TB_Value.Size = New System.Drawing.Size(100, 22)
        Me.TB_Value.Location = New System.Drawing.Point(140, 117)
        Me.TB_Value.Name = "TB_Value"
        Me.TB_Value.TabIndex = 10
        '
        'Label_Unit
        '
        Me.Label_Unit.Location = New System.Drawing.Point(250, 117)
        Me.Label_Unit.Name = "Label_Unit"
        Me.Label_Unit.Size = New System.Drawing.Size(80, 23)
        Me.Label_Unit.TabIndex = 11
        Me.Label_Unit.Text = "Label_Unit"
        Me.Label_Unit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_Note
        '
        Me.Label_Note.Location = New System.Drawing.Point(15, 151)
        Me.Label_Note.Name = "Label_Note"
        Me.Label_Note.Size = New System.Drawing.Size(120, 23)
        Me.Label_Note.TabIndex = 12
        Me.Label_Note.Text = "Label_Note"
        Me.Label_Note.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TB_Note
        '
        Me.TB_Note.Size = New System.Drawing.Size(240, 22)
        Me.TB_Note.Location = New System.Drawing.Point(140, 151)
        Me.TB_Note.Name = "TB_Note"
        Me.TB_Note.TabIndex = 13
        '
        'BT_Save
        '
        Me.BT_Save.Location = New System.Drawing.Point(140, 195)
        Me.BT_Save.Name = "BT_Save"
        Me.BT_Save.Size = New System.Drawing.Size(110, 30)
        Me.BT_Save.TabIndex = 15
        Me.BT_Save.Text = "BT_Save"
        Me.BT_Save.UseVisualStyleBackColor = True
        '
        'BT_Cancel
        '
        Me.BT_Cancel.Location = New System.Drawing.Point(260, 195)
        Me.BT_Cancel.Name = "BT_Cancel"
        Me.BT_Cancel.Size = New System.Drawing.Size(110, 30)
        Me.BT_Cancel.TabIndex = 16
        Me.BT_Cancel.Text = "BT_Cancel"
        Me.BT_Cancel.UseVisualStyleBackColor = True
        '
        'BGResultEditForm
        '
        Me.AcceptButton = Me.BT_Save
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BT_Cancel
        Me.ClientSize = New System.Drawing.Size(400, 240)
        Me.Controls.Add(Me.BT_Cancel)
        Me.Controls.Add(Me.BT_Save)
        Me.Controls.Add(Me.TB_Note)
        Me.Controls.Add(Me.Label_Note)
        Me.Controls.Add(Me.Label_Unit)
        Me.Controls.Add(Me.TB_Value)
        Me.Controls.Add(Me.Label_Value)
        Me.Controls.Add(Me.SlotComboBox1)
        Me.Controls.Add(Me.Label_Slot)
        Me.Controls.Add(Me.DTP_Time)
        Me.Controls.Add(Me.Label_Time)
        Me.Controls.Add(Me.DTP_Date)
        Me.Controls.Add(Me.Label_Date)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "BGResultEditForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "BGResultEditForm"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label_Date As System.Windows.Forms.Label
    Friend WithEvents DTP_Date As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label_Time As System.Windows.Forms.Label
    Friend WithEvents DTP_Time As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label_Slot As System.Windows.Forms.Label
    Friend WithEvents SlotComboBox1 As Teldalor.SlotComboBox
    Friend WithEvents Label_Value As System.Windows.Forms.Label
    Friend WithEvents TB_Value As System.Windows.Forms.TextBox
    Friend WithEvents Label_Unit As System.Windows.Forms.Label
    Friend WithEvents Label_Note As System.Windows.Forms.Label
    Friend WithEvents TB_Note As System.Windows.Forms.TextBox
    Friend WithEvents BT_Save As System.Windows.Forms.Button
    Friend WithEvents BT_Cancel As System.Windows.Forms.Button

End Class
