<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UserProfile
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
        Me.TB_UserID = New System.Windows.Forms.TextBox
        Me.TB_UserName = New System.Windows.Forms.TextBox
        Me.TB_Height = New System.Windows.Forms.TextBox
        Me.DTP_Birthday = New System.Windows.Forms.DateTimePicker
        Me.RB_Male = New System.Windows.Forms.RadioButton
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.TB_Dia_TargetU = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.TB_Sys_TargetL = New System.Windows.Forms.TextBox
        Me.TB_Dia_TargetL = New System.Windows.Forms.TextBox
        Me.TB_TargetL = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.TB_Weight = New System.Windows.Forms.TextBox
        Me.TB_Sys_TargetU = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.TB_TargetU = New System.Windows.Forms.TextBox
        Me.TB_Height1 = New System.Windows.Forms.TextBox
        Me.RB_Female = New System.Windows.Forms.RadioButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.DTP_Time2_B = New System.Windows.Forms.DateTimePicker
        Me.DTP_Time2 = New System.Windows.Forms.DateTimePicker
        Me.DTP_Time3 = New System.Windows.Forms.DateTimePicker
        Me.DTP_Time1 = New System.Windows.Forms.DateTimePicker
        Me.DTP_Time4 = New System.Windows.Forms.DateTimePicker
        Me.DTP_Time5 = New System.Windows.Forms.DateTimePicker
        Me.DTP_Time6 = New System.Windows.Forms.DateTimePicker
        Me.DTP_Time7 = New System.Windows.Forms.DateTimePicker
        Me.DTP_Time8 = New System.Windows.Forms.DateTimePicker
        Me.DTP_Time1_B = New System.Windows.Forms.DateTimePicker
        Me.DTP_Time3_B = New System.Windows.Forms.DateTimePicker
        Me.DTP_Time4_B = New System.Windows.Forms.DateTimePicker
        Me.DTP_Time5_B = New System.Windows.Forms.DateTimePicker
        Me.DTP_Time6_B = New System.Windows.Forms.DateTimePicker
        Me.DTP_Time7_B = New System.Windows.Forms.DateTimePicker
        Me.DTP_Time8_B = New System.Windows.Forms.DateTimePicker
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.PB_Save = New System.Windows.Forms.PictureBox
        Me.TT_UserProfile = New System.Windows.Forms.ToolTip(Me.components)
        Me.PB_Default = New System.Windows.Forms.PictureBox
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.PB_Save, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Default, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TB_UserID
        '
        Me.TB_UserID.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_UserID.Location = New System.Drawing.Point(312, 18)
        Me.TB_UserID.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TB_UserID.Name = "TB_UserID"
        Me.TB_UserID.ReadOnly = True
        Me.TB_UserID.Size = New System.Drawing.Size(212, 22)
        Me.TB_UserID.TabIndex = 0
        Me.TB_UserID.Visible = False
        '
        'TB_UserName
        '
        Me.TB_UserName.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_UserName.Location = New System.Drawing.Point(312, 50)
        Me.TB_UserName.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TB_UserName.Name = "TB_UserName"
        Me.TB_UserName.Size = New System.Drawing.Size(212, 22)
        Me.TB_UserName.TabIndex = 1
        '
        'TB_Height
        '
        Me.TB_Height.BackColor = System.Drawing.SystemColors.Window
        Me.TB_Height.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Height.Location = New System.Drawing.Point(312, 135)
        Me.TB_Height.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TB_Height.Name = "TB_Height"
        Me.TB_Height.Size = New System.Drawing.Size(75, 22)
        Me.TB_Height.TabIndex = 4
        '
        'DTP_Birthday
        '
        Me.DTP_Birthday.CalendarFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DTP_Birthday.CustomFormat = "d"
        Me.DTP_Birthday.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DTP_Birthday.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTP_Birthday.Location = New System.Drawing.Point(312, 77)
        Me.DTP_Birthday.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DTP_Birthday.Name = "DTP_Birthday"
        Me.DTP_Birthday.Size = New System.Drawing.Size(212, 22)
        Me.DTP_Birthday.TabIndex = 1
        '
        'RB_Male
        '
        Me.RB_Male.AutoSize = True
        Me.RB_Male.Checked = True
        Me.RB_Male.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Male.Location = New System.Drawing.Point(312, 110)
        Me.RB_Male.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.RB_Male.Name = "RB_Male"
        Me.RB_Male.Size = New System.Drawing.Size(37, 20)
        Me.RB_Male.TabIndex = 2
        Me.RB_Male.TabStop = True
        Me.RB_Male.Text = "M"
        Me.RB_Male.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(3, 4)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(712, 483)
        Me.TabControl1.TabIndex = 3
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Label26)
        Me.TabPage1.Controls.Add(Me.Label25)
        Me.TabPage1.Controls.Add(Me.Label24)
        Me.TabPage1.Controls.Add(Me.Label23)
        Me.TabPage1.Controls.Add(Me.Label22)
        Me.TabPage1.Controls.Add(Me.Label21)
        Me.TabPage1.Controls.Add(Me.TB_Dia_TargetU)
        Me.TabPage1.Controls.Add(Me.Label19)
        Me.TabPage1.Controls.Add(Me.TB_Sys_TargetL)
        Me.TabPage1.Controls.Add(Me.TB_Dia_TargetL)
        Me.TabPage1.Controls.Add(Me.TB_TargetL)
        Me.TabPage1.Controls.Add(Me.Label18)
        Me.TabPage1.Controls.Add(Me.TB_Weight)
        Me.TabPage1.Controls.Add(Me.TB_Sys_TargetU)
        Me.TabPage1.Controls.Add(Me.Label17)
        Me.TabPage1.Controls.Add(Me.TB_Height)
        Me.TabPage1.Controls.Add(Me.TB_TargetU)
        Me.TabPage1.Controls.Add(Me.TB_Height1)
        Me.TabPage1.Controls.Add(Me.RB_Male)
        Me.TabPage1.Controls.Add(Me.RB_Female)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.DTP_Birthday)
        Me.TabPage1.Controls.Add(Me.TB_UserName)
        Me.TabPage1.Controls.Add(Me.TB_UserID)
        Me.TabPage1.Controls.Add(Me.Label20)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage1.Size = New System.Drawing.Size(704, 454)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Data"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(518, 267)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(53, 16)
        Me.Label26.TabIndex = 26
        Me.Label26.Text = "Label26"
        Me.Label26.UseWaitCursor = True
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(518, 231)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(53, 16)
        Me.Label25.TabIndex = 25
        Me.Label25.Text = "Label25"
        Me.Label25.UseWaitCursor = True
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(518, 198)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(53, 16)
        Me.Label24.TabIndex = 24
        Me.Label24.Text = "Label24"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(393, 168)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(53, 16)
        Me.Label23.TabIndex = 23
        Me.Label23.Text = "Label23"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(518, 141)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(53, 16)
        Me.Label22.TabIndex = 22
        Me.Label22.Text = "Label22"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(393, 138)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(53, 16)
        Me.Label21.TabIndex = 21
        Me.Label21.Text = "Label21"
        '
        'TB_Dia_TargetU
        '
        Me.TB_Dia_TargetU.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Dia_TargetU.Location = New System.Drawing.Point(437, 261)
        Me.TB_Dia_TargetU.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TB_Dia_TargetU.Name = "TB_Dia_TargetU"
        Me.TB_Dia_TargetU.Size = New System.Drawing.Size(75, 22)
        Me.TB_Dia_TargetU.TabIndex = 12
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.White
        Me.Label19.Location = New System.Drawing.Point(404, 261)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(12, 16)
        Me.Label19.TabIndex = 13
        Me.Label19.Text = "-"
        '
        'TB_Sys_TargetL
        '
        Me.TB_Sys_TargetL.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Sys_TargetL.Location = New System.Drawing.Point(312, 228)
        Me.TB_Sys_TargetL.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TB_Sys_TargetL.Name = "TB_Sys_TargetL"
        Me.TB_Sys_TargetL.Size = New System.Drawing.Size(75, 22)
        Me.TB_Sys_TargetL.TabIndex = 9
        '
        'TB_Dia_TargetL
        '
        Me.TB_Dia_TargetL.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Dia_TargetL.Location = New System.Drawing.Point(312, 261)
        Me.TB_Dia_TargetL.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TB_Dia_TargetL.Name = "TB_Dia_TargetL"
        Me.TB_Dia_TargetL.Size = New System.Drawing.Size(75, 22)
        Me.TB_Dia_TargetL.TabIndex = 11
        '
        'TB_TargetL
        '
        Me.TB_TargetL.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_TargetL.Location = New System.Drawing.Point(312, 198)
        Me.TB_TargetL.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TB_TargetL.Name = "TB_TargetL"
        Me.TB_TargetL.Size = New System.Drawing.Size(75, 22)
        Me.TB_TargetL.TabIndex = 7
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.White
        Me.Label18.Location = New System.Drawing.Point(404, 231)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(12, 16)
        Me.Label18.TabIndex = 12
        Me.Label18.Text = "-"
        Me.Label18.UseWaitCursor = True
        '
        'TB_Weight
        '
        Me.TB_Weight.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Weight.Location = New System.Drawing.Point(312, 165)
        Me.TB_Weight.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TB_Weight.Name = "TB_Weight"
        Me.TB_Weight.Size = New System.Drawing.Size(75, 22)
        Me.TB_Weight.TabIndex = 6
        '
        'TB_Sys_TargetU
        '
        Me.TB_Sys_TargetU.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Sys_TargetU.Location = New System.Drawing.Point(437, 228)
        Me.TB_Sys_TargetU.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TB_Sys_TargetU.Name = "TB_Sys_TargetU"
        Me.TB_Sys_TargetU.Size = New System.Drawing.Size(75, 22)
        Me.TB_Sys_TargetU.TabIndex = 10
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Location = New System.Drawing.Point(404, 201)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(12, 16)
        Me.Label17.TabIndex = 11
        Me.Label17.Text = "-"
        '
        'TB_TargetU
        '
        Me.TB_TargetU.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_TargetU.Location = New System.Drawing.Point(437, 198)
        Me.TB_TargetU.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TB_TargetU.Name = "TB_TargetU"
        Me.TB_TargetU.Size = New System.Drawing.Size(75, 22)
        Me.TB_TargetU.TabIndex = 8
        '
        'TB_Height1
        '
        Me.TB_Height1.BackColor = System.Drawing.SystemColors.Window
        Me.TB_Height1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Height1.Location = New System.Drawing.Point(437, 135)
        Me.TB_Height1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TB_Height1.Name = "TB_Height1"
        Me.TB_Height1.Size = New System.Drawing.Size(75, 22)
        Me.TB_Height1.TabIndex = 5
        '
        'RB_Female
        '
        Me.RB_Female.AutoSize = True
        Me.RB_Female.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Female.Location = New System.Drawing.Point(419, 110)
        Me.RB_Female.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.RB_Female.Name = "RB_Female"
        Me.RB_Female.Size = New System.Drawing.Size(34, 20)
        Me.RB_Female.TabIndex = 3
        Me.RB_Female.Text = "F"
        Me.RB_Female.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(17, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(54, 26)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Label1"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1.Visible = False
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(17, 261)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(53, 16)
        Me.Label20.TabIndex = 19
        Me.Label20.Text = "Label20"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(17, 231)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(46, 16)
        Me.Label8.TabIndex = 18
        Me.Label8.Text = "Label8"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label8.UseWaitCursor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(17, 53)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(46, 16)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Label2"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(17, 201)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(46, 16)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "Label7"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(17, 83)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(46, 16)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Label3"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(17, 171)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(46, 16)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "Label6"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(17, 112)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(46, 16)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "Label4"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(17, 141)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(46, 16)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "Label5"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.TableLayoutPanel2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage2.Size = New System.Drawing.Size(704, 454)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Slot"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.DTP_Time2_B, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.DTP_Time2, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.DTP_Time3, 2, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.DTP_Time1, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.DTP_Time4, 2, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.DTP_Time5, 2, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.DTP_Time6, 2, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.DTP_Time7, 2, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.DTP_Time8, 2, 7)
        Me.TableLayoutPanel2.Controls.Add(Me.DTP_Time1_B, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.DTP_Time3_B, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.DTP_Time4_B, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.DTP_Time5_B, 1, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.DTP_Time6_B, 1, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.DTP_Time7_B, 1, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.DTP_Time8_B, 1, 7)
        Me.TableLayoutPanel2.Controls.Add(Me.Label9, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label10, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label11, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Label12, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label13, 0, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.Label14, 0, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.Label15, 0, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.Label16, 0, 7)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(21, 34)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 8
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(637, 593)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'DTP_Time2_B
        '
        Me.DTP_Time2_B.CustomFormat = "HH:mm"
        Me.DTP_Time2_B.Enabled = False
        Me.DTP_Time2_B.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTP_Time2_B.Location = New System.Drawing.Point(257, 34)
        Me.DTP_Time2_B.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DTP_Time2_B.Name = "DTP_Time2_B"
        Me.DTP_Time2_B.ShowUpDown = True
        Me.DTP_Time2_B.Size = New System.Drawing.Size(136, 22)
        Me.DTP_Time2_B.TabIndex = 0
        '
        'DTP_Time2
        '
        Me.DTP_Time2.CustomFormat = "HH:mm"
        Me.DTP_Time2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTP_Time2.Location = New System.Drawing.Point(448, 34)
        Me.DTP_Time2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DTP_Time2.Name = "DTP_Time2"
        Me.DTP_Time2.ShowUpDown = True
        Me.DTP_Time2.Size = New System.Drawing.Size(136, 22)
        Me.DTP_Time2.TabIndex = 2
        '
        'DTP_Time3
        '
        Me.DTP_Time3.CustomFormat = "HH:mm"
        Me.DTP_Time3.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTP_Time3.Location = New System.Drawing.Point(448, 64)
        Me.DTP_Time3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DTP_Time3.Name = "DTP_Time3"
        Me.DTP_Time3.ShowUpDown = True
        Me.DTP_Time3.Size = New System.Drawing.Size(136, 22)
        Me.DTP_Time3.TabIndex = 1
        '
        'DTP_Time1
        '
        Me.DTP_Time1.CustomFormat = "HH:mm"
        Me.DTP_Time1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTP_Time1.Location = New System.Drawing.Point(448, 4)
        Me.DTP_Time1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DTP_Time1.Name = "DTP_Time1"
        Me.DTP_Time1.ShowUpDown = True
        Me.DTP_Time1.Size = New System.Drawing.Size(136, 22)
        Me.DTP_Time1.TabIndex = 3
        '
        'DTP_Time4
        '
        Me.DTP_Time4.CustomFormat = "HH:mm"
        Me.DTP_Time4.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTP_Time4.Location = New System.Drawing.Point(448, 94)
        Me.DTP_Time4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DTP_Time4.Name = "DTP_Time4"
        Me.DTP_Time4.ShowUpDown = True
        Me.DTP_Time4.Size = New System.Drawing.Size(136, 22)
        Me.DTP_Time4.TabIndex = 4
        '
        'DTP_Time5
        '
        Me.DTP_Time5.CustomFormat = "HH:mm"
        Me.DTP_Time5.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTP_Time5.Location = New System.Drawing.Point(448, 124)
        Me.DTP_Time5.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DTP_Time5.Name = "DTP_Time5"
        Me.DTP_Time5.ShowUpDown = True
        Me.DTP_Time5.Size = New System.Drawing.Size(136, 22)
        Me.DTP_Time5.TabIndex = 5
        '
        'DTP_Time6
        '
        Me.DTP_Time6.CustomFormat = "HH:mm"
        Me.DTP_Time6.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTP_Time6.Location = New System.Drawing.Point(448, 154)
        Me.DTP_Time6.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DTP_Time6.Name = "DTP_Time6"
        Me.DTP_Time6.ShowUpDown = True
        Me.DTP_Time6.Size = New System.Drawing.Size(136, 22)
        Me.DTP_Time6.TabIndex = 6
        '
        'DTP_Time7
        '
        Me.DTP_Time7.CustomFormat = "HH:mm"
        Me.DTP_Time7.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTP_Time7.Location = New System.Drawing.Point(448, 184)
        Me.DTP_Time7.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DTP_Time7.Name = "DTP_Time7"
        Me.DTP_Time7.ShowUpDown = True
        Me.DTP_Time7.Size = New System.Drawing.Size(136, 22)
        Me.DTP_Time7.TabIndex = 7
        '
        'DTP_Time8
        '
        Me.DTP_Time8.CustomFormat = "HH:mm"
        Me.DTP_Time8.Enabled = False
        Me.DTP_Time8.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTP_Time8.Location = New System.Drawing.Point(448, 214)
        Me.DTP_Time8.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DTP_Time8.Name = "DTP_Time8"
        Me.DTP_Time8.ShowUpDown = True
        Me.DTP_Time8.Size = New System.Drawing.Size(136, 22)
        Me.DTP_Time8.TabIndex = 8
        '
        'DTP_Time1_B
        '
        Me.DTP_Time1_B.CustomFormat = "HH:mm"
        Me.DTP_Time1_B.Enabled = False
        Me.DTP_Time1_B.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTP_Time1_B.Location = New System.Drawing.Point(257, 4)
        Me.DTP_Time1_B.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DTP_Time1_B.Name = "DTP_Time1_B"
        Me.DTP_Time1_B.ShowUpDown = True
        Me.DTP_Time1_B.Size = New System.Drawing.Size(136, 22)
        Me.DTP_Time1_B.TabIndex = 9
        '
        'DTP_Time3_B
        '
        Me.DTP_Time3_B.CustomFormat = "HH:mm"
        Me.DTP_Time3_B.Enabled = False
        Me.DTP_Time3_B.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTP_Time3_B.Location = New System.Drawing.Point(257, 64)
        Me.DTP_Time3_B.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DTP_Time3_B.Name = "DTP_Time3_B"
        Me.DTP_Time3_B.ShowUpDown = True
        Me.DTP_Time3_B.Size = New System.Drawing.Size(136, 22)
        Me.DTP_Time3_B.TabIndex = 10
        '
        'DTP_Time4_B
        '
        Me.DTP_Time4_B.CustomFormat = "HH:mm"
        Me.DTP_Time4_B.Enabled = False
        Me.DTP_Time4_B.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTP_Time4_B.Location = New System.Drawing.Point(257, 94)
        Me.DTP_Time4_B.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DTP_Time4_B.Name = "DTP_Time4_B"
        Me.DTP_Time4_B.ShowUpDown = True
        Me.DTP_Time4_B.Size = New System.Drawing.Size(136, 22)
        Me.DTP_Time4_B.TabIndex = 11
        '
        'DTP_Time5_B
        '
        Me.DTP_Time5_B.CustomFormat = "HH:mm"
        Me.DTP_Time5_B.Enabled = False
        Me.DTP_Time5_B.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTP_Time5_B.Location = New System.Drawing.Point(257, 124)
        Me.DTP_Time5_B.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DTP_Time5_B.Name = "DTP_Time5_B"
        Me.DTP_Time5_B.ShowUpDown = True
        Me.DTP_Time5_B.Size = New System.Drawing.Size(136, 22)
        Me.DTP_Time5_B.TabIndex = 12
        '
        'DTP_Time6_B
        '
        Me.DTP_Time6_B.CustomFormat = "HH:mm"
        Me.DTP_Time6_B.Enabled = False
        Me.DTP_Time6_B.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTP_Time6_B.Location = New System.Drawing.Point(257, 154)
        Me.DTP_Time6_B.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DTP_Time6_B.Name = "DTP_Time6_B"
        Me.DTP_Time6_B.ShowUpDown = True
        Me.DTP_Time6_B.Size = New System.Drawing.Size(136, 22)
        Me.DTP_Time6_B.TabIndex = 13
        '
        'DTP_Time7_B
        '
        Me.DTP_Time7_B.CustomFormat = "HH:mm"
        Me.DTP_Time7_B.Enabled = False
        Me.DTP_Time7_B.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTP_Time7_B.Location = New System.Drawing.Point(257, 184)
        Me.DTP_Time7_B.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DTP_Time7_B.Name = "DTP_Time7_B"
        Me.DTP_Time7_B.ShowUpDown = True
        Me.DTP_Time7_B.Size = New System.Drawing.Size(136, 22)
        Me.DTP_Time7_B.TabIndex = 14
        '
        'DTP_Time8_B
        '
        Me.DTP_Time8_B.CustomFormat = "HH:mm"
        Me.DTP_Time8_B.Enabled = False
        Me.DTP_Time8_B.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTP_Time8_B.Location = New System.Drawing.Point(257, 214)
        Me.DTP_Time8_B.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DTP_Time8_B.Name = "DTP_Time8_B"
        Me.DTP_Time8_B.ShowUpDown = True
        Me.DTP_Time8_B.Size = New System.Drawing.Size(136, 22)
        Me.DTP_Time8_B.TabIndex = 15
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(3, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(46, 16)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "Label9"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(3, 30)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(53, 16)
        Me.Label10.TabIndex = 17
        Me.Label10.Text = "Label10"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(3, 60)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(53, 16)
        Me.Label11.TabIndex = 18
        Me.Label11.Text = "Label11"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(3, 90)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(53, 16)
        Me.Label12.TabIndex = 19
        Me.Label12.Text = "Label12"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(3, 120)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(53, 16)
        Me.Label13.TabIndex = 20
        Me.Label13.Text = "Label13"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(3, 150)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(53, 16)
        Me.Label14.TabIndex = 21
        Me.Label14.Text = "Label14"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(3, 180)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(53, 16)
        Me.Label15.TabIndex = 22
        Me.Label15.Text = "Label15"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(3, 210)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(53, 16)
        Me.Label16.TabIndex = 23
        Me.Label16.Text = "Label16"
        '
        'PB_Save
        '
        Me.PB_Save.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PB_Save.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_Save.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_Save.Image = Global.Teldalor.My.Resources.Resources.Button_Save
        Me.PB_Save.Location = New System.Drawing.Point(605, 515)
        Me.PB_Save.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PB_Save.Name = "PB_Save"
        Me.PB_Save.Size = New System.Drawing.Size(106, 59)
        Me.PB_Save.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PB_Save.TabIndex = 6
        Me.PB_Save.TabStop = False
        '
        'PB_Default
        '
        Me.PB_Default.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PB_Default.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_Default.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_Default.Image = Global.Teldalor.My.Resources.Resources.Button_AddNew
        Me.PB_Default.Location = New System.Drawing.Point(493, 515)
        Me.PB_Default.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PB_Default.Name = "PB_Default"
        Me.PB_Default.Size = New System.Drawing.Size(106, 59)
        Me.PB_Default.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PB_Default.TabIndex = 7
        Me.PB_Default.TabStop = False
        Me.PB_Default.Visible = False
        '
        'UserProfile
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.PB_Default)
        Me.Controls.Add(Me.PB_Save)
        Me.Controls.Add(Me.TabControl1)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "UserProfile"
        Me.Size = New System.Drawing.Size(718, 584)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.PB_Save, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Default, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TB_UserID As System.Windows.Forms.TextBox
    Friend WithEvents TB_UserName As System.Windows.Forms.TextBox
    Friend WithEvents TB_Height As System.Windows.Forms.TextBox
    Friend WithEvents DTP_Birthday As System.Windows.Forms.DateTimePicker
    Friend WithEvents RB_Male As System.Windows.Forms.RadioButton
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents RB_Female As System.Windows.Forms.RadioButton
    Friend WithEvents TB_Weight As System.Windows.Forms.TextBox
    Friend WithEvents TB_TargetU As System.Windows.Forms.TextBox
    Friend WithEvents TB_TargetL As System.Windows.Forms.TextBox
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents DTP_Time2_B As System.Windows.Forms.DateTimePicker
    Friend WithEvents DTP_Time2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DTP_Time3 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DTP_Time1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DTP_Time4 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DTP_Time5 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DTP_Time6 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DTP_Time7 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DTP_Time8 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DTP_Time1_B As System.Windows.Forms.DateTimePicker
    Friend WithEvents DTP_Time3_B As System.Windows.Forms.DateTimePicker
    Friend WithEvents DTP_Time4_B As System.Windows.Forms.DateTimePicker
    Friend WithEvents DTP_Time5_B As System.Windows.Forms.DateTimePicker
    Friend WithEvents DTP_Time6_B As System.Windows.Forms.DateTimePicker
    Friend WithEvents DTP_Time7_B As System.Windows.Forms.DateTimePicker
    Friend WithEvents DTP_Time8_B As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents PB_Save As System.Windows.Forms.PictureBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TB_Sys_TargetL As System.Windows.Forms.TextBox
    Friend WithEvents TB_Sys_TargetU As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents TB_Dia_TargetU As System.Windows.Forms.TextBox
    Friend WithEvents TB_Dia_TargetL As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents TB_Height1 As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents TT_UserProfile As System.Windows.Forms.ToolTip
    Friend WithEvents PB_Default As System.Windows.Forms.PictureBox

End Class
