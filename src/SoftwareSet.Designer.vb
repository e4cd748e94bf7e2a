<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SoftwareSet
    Inherits System.Windows.Forms.UserControl

    'UserControl 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.CB_Language = New System.Windows.Forms.ComboBox
        Me.CB_BGUnit = New System.Windows.Forms.ComboBox
        Me.TB_COM = New System.Windows.Forms.TextBox
        Me.CB_Auto = New System.Windows.Forms.CheckBox
        Me.CB_Meter = New System.Windows.Forms.ComboBox
        Me.PB_MeterPicture = New System.Windows.Forms.PictureBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.PB_Save = New System.Windows.Forms.PictureBox
        Me.CB_BPUnit = New System.Windows.Forms.ComboBox
        Me.CB_HeightUnit = New System.Windows.Forms.ComboBox
        Me.CB_WeightUnit = New System.Windows.Forms.ComboBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.TT_SoftwareSet = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.PB_MeterPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Save, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'CB_Language
        '
        Me.CB_Language.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_Language.FormattingEnabled = True
        Me.CB_Language.Location = New System.Drawing.Point(171, 16)
        Me.CB_Language.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CB_Language.Name = "CB_Language"
        Me.CB_Language.Size = New System.Drawing.Size(162, 23)
        Me.CB_Language.TabIndex = 0
        '
        'CB_BGUnit
        '
        Me.CB_BGUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_BGUnit.FormattingEnabled = True
        Me.CB_BGUnit.Location = New System.Drawing.Point(508, 16)
        Me.CB_BGUnit.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CB_BGUnit.Name = "CB_BGUnit"
        Me.CB_BGUnit.Size = New System.Drawing.Size(162, 23)
        Me.CB_BGUnit.TabIndex = 1
        '
        'TB_COM
        '
        Me.TB_COM.Location = New System.Drawing.Point(499, 78)
        Me.TB_COM.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TB_COM.Name = "TB_COM"
        Me.TB_COM.Size = New System.Drawing.Size(46, 21)
        Me.TB_COM.TabIndex = 2
        Me.TB_COM.Text = "1"
        AddHandler Me.TB_COM.KeyPress, AddressOf Me.TB_COM_KeyPress
        '
        'CB_Auto
        '
        Me.CB_Auto.AutoSize = True
        Me.CB_Auto.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Auto.ForeColor = System.Drawing.Color.White
        Me.CB_Auto.Location = New System.Drawing.Point(499, 116)
        Me.CB_Auto.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CB_Auto.Name = "CB_Auto"
        Me.CB_Auto.Size = New System.Drawing.Size(108, 22)
        Me.CB_Auto.TabIndex = 3
        Me.CB_Auto.Text = "CheckBox1"
        Me.CB_Auto.UseVisualStyleBackColor = True
        AddHandler Me.CB_Auto.CheckedChanged, AddressOf Me.CB_Auto_CheckedChanged
        '
        'CB_Meter
        '
        Me.CB_Meter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_Meter.FormattingEnabled = True
        Me.CB_Meter.Location = New System.Drawing.Point(499, 29)
        Me.CB_Meter.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CB_Meter.Name = "CB_Meter"
        Me.CB_Meter.Size = New System.Drawing.Size(140, 23)
        Me.CB_Meter.TabIndex = 4
        AddHandler Me.CB_Meter.SelectionChangeCommitted, AddressOf Me.CB_Meter_SelectionChangeCommitted
        AddHandler Me.CB_Meter.DropDownClosed, AddressOf Me.CB_Meter_DropDownClosed
        '
        'PB_MeterPicture
        '
        Me.PB_MeterPicture.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_MeterPicture.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_MeterPicture.Location = New System.Drawing.Point(15, 18)
        Me.PB_MeterPicture.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PB_MeterPicture.Name = "PB_MeterPicture"
        Me.PB_MeterPicture.Size = New System.Drawing.Size(300, 300)
        Me.PB_MeterPicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PB_MeterPicture.TabIndex = 5
        Me.PB_MeterPicture.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(22, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 16)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Label1"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(361, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(46, 16)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Label2"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(341, 31)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(46, 16)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Label3"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(341, 80)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(142, 58)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Label4"
        '
        'PB_Save
        '
        Me.PB_Save.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PB_Save.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_Save.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_Save.Image = Global.Teldalor.My.Resources.Resources.Button_Save
        Me.PB_Save.Location = New System.Drawing.Point(609, 500)
        Me.PB_Save.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PB_Save.Name = "PB_Save"
        Me.PB_Save.Size = New System.Drawing.Size(106, 59)
        Me.PB_Save.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PB_Save.TabIndex = 13
        Me.PB_Save.TabStop = False
        AddHandler Me.PB_Save.MouseLeave, AddressOf Me.PB_Save_MouseLeave
        AddHandler Me.PB_Save.Click, AddressOf Me.PB_Save_Click
        AddHandler Me.PB_Save.MouseDown, AddressOf Me.PB_Save_MouseDown
        AddHandler Me.PB_Save.MouseUp, AddressOf Me.PB_Save_MouseUp
        AddHandler Me.PB_Save.MouseEnter, AddressOf Me.PB_Save_MouseEnter
        '
        'CB_BPUnit
        '
        Me.CB_BPUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_BPUnit.FormattingEnabled = True
        Me.CB_BPUnit.Location = New System.Drawing.Point(508, 52)
        Me.CB_BPUnit.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CB_BPUnit.Name = "CB_BPUnit"
        Me.CB_BPUnit.Size = New System.Drawing.Size(162, 23)
        Me.CB_BPUnit.TabIndex = 14
        '
        'CB_HeightUnit
        '
        Me.CB_HeightUnit.BackColor = System.Drawing.SystemColors.Window
        Me.CB_HeightUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_HeightUnit.FormattingEnabled = True
        Me.CB_HeightUnit.Location = New System.Drawing.Point(171, 52)
        Me.CB_HeightUnit.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CB_HeightUnit.Name = "CB_HeightUnit"
        Me.CB_HeightUnit.Size = New System.Drawing.Size(162, 23)
        Me.CB_HeightUnit.TabIndex = 15
        '
        'CB_WeightUnit
        '
        Me.CB_WeightUnit.BackColor = System.Drawing.SystemColors.Window
        Me.CB_WeightUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_WeightUnit.FormattingEnabled = True
        Me.CB_WeightUnit.Location = New System.Drawing.Point(171, 88)
        Me.CB_WeightUnit.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CB_WeightUnit.Name = "CB_WeightUnit"
        Me.CB_WeightUnit.Size = New System.Drawing.Size(162, 23)
        Me.CB_WeightUnit.TabIndex = 16
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.PB_MeterPicture)
        Me.GroupBox1.Controls.Add(Me.CB_Meter)
        Me.GroupBox1.Controls.Add(Me.TB_COM)
        Me.GroupBox1.Controls.Add(Me.CB_Auto)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Location = New System.Drawing.Point(14, 134)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox1.Size = New System.Drawing.Size(688, 368)
        Me.GroupBox1.TabIndex = 17
        Me.GroupBox1.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.CB_Language)
        Me.GroupBox2.Controls.Add(Me.CB_BGUnit)
        Me.GroupBox2.Controls.Add(Me.CB_WeightUnit)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.CB_HeightUnit)
        Me.GroupBox2.Controls.Add(Me.CB_BPUnit)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Location = New System.Drawing.Point(14, 17)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox2.Size = New System.Drawing.Size(688, 123)
        Me.GroupBox2.TabIndex = 18
        Me.GroupBox2.TabStop = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(361, 54)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(46, 16)
        Me.Label7.TabIndex = 19
        Me.Label7.Text = "Label7"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(22, 90)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(46, 16)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "Label6"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(22, 54)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(46, 16)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "Label5"
        '
        'SoftwareSet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.PB_Save)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "SoftwareSet"
        Me.Size = New System.Drawing.Size(718, 570)
        AddHandler Me.Load, AddressOf Me.SoftwareSet_Load
        CType(Me.PB_MeterPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Save, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend CB_Language As System.Windows.Forms.ComboBox
    Friend CB_BGUnit As System.Windows.Forms.ComboBox
    Friend TB_COM As System.Windows.Forms.TextBox
    Friend CB_Auto As System.Windows.Forms.CheckBox
    Friend CB_Meter As System.Windows.Forms.ComboBox
    Friend PB_MeterPicture As System.Windows.Forms.PictureBox
    Friend Label1 As System.Windows.Forms.Label
    Friend Label2 As System.Windows.Forms.Label
    Friend Label3 As System.Windows.Forms.Label
    Friend Label4 As System.Windows.Forms.Label
    Friend PB_Save As System.Windows.Forms.PictureBox
    Friend CB_BPUnit As System.Windows.Forms.ComboBox
    Friend CB_HeightUnit As System.Windows.Forms.ComboBox
    Friend CB_WeightUnit As System.Windows.Forms.ComboBox
    Friend GroupBox1 As System.Windows.Forms.GroupBox
    Friend GroupBox2 As System.Windows.Forms.GroupBox
    Friend Label7 As System.Windows.Forms.Label
    Friend Label6 As System.Windows.Forms.Label
    Friend Label5 As System.Windows.Forms.Label
    Friend TT_SoftwareSet As System.Windows.Forms.ToolTip

End Class
