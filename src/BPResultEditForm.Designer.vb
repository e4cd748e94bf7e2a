<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BPResultEditForm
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
        Me.Label_Sys = New System.Windows.Forms.Label
        Me.TB_Sys = New System.Windows.Forms.TextBox
        Me.Label_SysUnit = New System.Windows.Forms.Label
        Me.Label_Dia = New System.Windows.Forms.Label
        Me.TB_Dia = New System.Windows.Forms.TextBox
        Me.Label_DiaUnit = New System.Windows.Forms.Label
        Me.Label_Pulse = New System.Windows.Forms.Label
        Me.TB_Pulse = New System.Windows.Forms.TextBox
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
        'Label_Sys
        '
        Me.Label_Sys.Location = New System.Drawing.Point(15, 83)
        Me.Label_Sys.Name = "Label_Sys"
        Me.Label_Sys.Size = New System.Drawing.Size(120, 23)
        Me.Label_Sys.TabIndex = 6
        Me.Label_Sys.Text = "Label_Sys"
        Me.Label_Sys.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TB_Sys
        '
        Me.TB_Sys.Size = New System.Drawing.Size(100, 22)
        Me.TB_Sys.Location = New System.Drawing.Point(140, 83)
        Me.TB_Sys.Name = "TB_Sys"
        Me.TB_Sys.TabIndex = 7
        '
        'Label_SysUnit
        '
        Me.Label_SysUnit.Location = New System.Drawing.Point(250, 83)
        Me.Label_SysUnit.Name = "Label_SysUnit"
        Me.Label_SysUnit.Size = New System.Drawing.Size(80, 23)
        Me.Label_SysUnit.TabIndex = 8
        Me.Label_SysUnit.Text = "Label_SysUnit"
        Me.Label_SysUnit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_Dia
        '
        Me.Label_Dia.Location = New System.Drawing.Point(15, 117)
        Me.Label_Dia.Name = "Label_Dia"
        Me.Label_Dia.Size = New System.Drawing.Size(120, 23)
        Me.Label_Dia.TabIndex = 9
        Me.Label_Dia.Text = "Label_Dia"
        Me.Label_Dia.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TB_Dia
        '
        Me.TB_Dia.Size = New System.Drawing.Size(100, 22)
        Me.TB_Dia.Location = New System.Drawing.Point(140, 117)
        Me.TB_Dia.Name = "TB_Dia"
        Me.TB_Dia.TabIndex = 10
        '
        'Label_DiaUnit
        '
        Me.Label_DiaUnit.Location = New System.Drawing.Point(250, 117)
        Me.Label_DiaUnit.Name = "Label_DiaUnit"
        Me.Label_DiaUnit.Size = New System.Drawing.Size(80, 23)
        Me.Label_DiaUnit.TabIndex = 11
        Me.Label_DiaUnit.Text = "Label_DiaUnit"
        Me.Label_DiaUnit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_Pulse
        '
        Me.Label_Pulse.Location = New System.Drawing.Point(15, 151)
        Me.Label_Pulse.Name = "Label_Pulse"
        Me.Label_Pulse.Size = New System.Drawing.Size(120, 23)
        Me.Label_Pulse.TabIndex = 12
        Me.Label_Pulse.Text = "Label_Pulse"
        Me.Label_Pulse.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TB_Pulse
        '
        Me.TB_Pulse.Size = New System.Drawing.Size(100, 22)
        Me.TB_Pulse.Location = New System.Drawing.Point(140, 151)
        Me.TB_Pulse.Name = "TB_Pulse"
        Me.TB_Pulse.TabIndex = 13
        '
        'Label_Note
        '
        Me.Label_Note.Location = New System.Drawing.Point(15, 185)
        Me.Label_Note.Name = "Label_Note"
        Me.Label_Note.Size = New System.Drawing.Size(120, 23)
        Me.Label_Note.TabIndex = 15
        Me.Label_Note.Text = "Label_Note"
        Me.Label_Note.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TB_Note
        '
        Me.TB_Note.Size = New System.Drawing.Size(240, 22)
        Me.TB_Note.Location = New System.Drawing.Point(140, 185)
        Me.TB_Note.Name = "TB_Note"
        Me.TB_Note.TabIndex = 16
        '
        'BT_Save
        '
        Me.BT_Save.Location = New System.Drawing.Point(140, 229)
        Me.BT_Save.Name = "BT_Save"
        Me.BT_Save.Size = New System.Drawing.Size(110, 30)
        Me.BT_Save.TabIndex = 18
        Me.BT_Save.Text = "BT_Save"
        Me.BT_Save.UseVisualStyleBackColor = True
        '
        'BT_Cancel
        '
        Me.BT_Cancel.Location = New System.Drawing.Point(260, 229)
        Me.BT_Cancel.Name = "BT_Cancel"
        Me.BT_Cancel.Size = New System.Drawing.Size(110, 30)
        Me.BT_Cancel.TabIndex = 19
        Me.BT_Cancel.Text = "BT_Cancel"
        Me.BT_Cancel.UseVisualStyleBackColor = True
        '
        'BPResultEditForm
        '
        Me.AcceptButton = Me.BT_Save
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BT_Cancel
        Me.ClientSize = New System.Drawing.Size(400, 274)
        Me.Controls.Add(Me.BT_Cancel)
        Me.Controls.Add(Me.BT_Save)
        Me.Controls.Add(Me.TB_Note)
        Me.Controls.Add(Me.Label_Note)
        Me.Controls.Add(Me.TB_Pulse)
        Me.Controls.Add(Me.Label_Pulse)
        Me.Controls.Add(Me.Label_DiaUnit)
        Me.Controls.Add(Me.TB_Dia)
        Me.Controls.Add(Me.Label_Dia)
        Me.Controls.Add(Me.Label_SysUnit)
        Me.Controls.Add(Me.TB_Sys)
        Me.Controls.Add(Me.Label_Sys)
        Me.Controls.Add(Me.DTP_Time)
        Me.Controls.Add(Me.Label_Time)
        Me.Controls.Add(Me.DTP_Date)
        Me.Controls.Add(Me.Label_Date)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "BPResultEditForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "BPResultEditForm"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label_Date As System.Windows.Forms.Label
    Friend WithEvents DTP_Date As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label_Time As System.Windows.Forms.Label
    Friend WithEvents DTP_Time As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label_Sys As System.Windows.Forms.Label
    Friend WithEvents TB_Sys As System.Windows.Forms.TextBox
    Friend WithEvents Label_SysUnit As System.Windows.Forms.Label
    Friend WithEvents Label_Dia As System.Windows.Forms.Label
    Friend WithEvents TB_Dia As System.Windows.Forms.TextBox
    Friend WithEvents Label_DiaUnit As System.Windows.Forms.Label
    Friend WithEvents Label_Pulse As System.Windows.Forms.Label
    Friend WithEvents TB_Pulse As System.Windows.Forms.TextBox
    Friend WithEvents Label_Note As System.Windows.Forms.Label
    Friend WithEvents TB_Note As System.Windows.Forms.TextBox
    Friend WithEvents BT_Save As System.Windows.Forms.Button
    Friend WithEvents BT_Cancel As System.Windows.Forms.Button

End Class
