<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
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
        Me.Label_User = New System.Windows.Forms.Label
        Me.CB_User = New System.Windows.Forms.ComboBox
        Me.BT_AddUser = New System.Windows.Forms.Button
        Me.BT_DeleteUser = New System.Windows.Forms.Button
        Me.BT_BG = New System.Windows.Forms.Button
        Me.BT_BP = New System.Windows.Forms.Button
        Me.BT_Profile = New System.Windows.Forms.Button
        Me.BT_Settings = New System.Windows.Forms.Button
        Me.PanelMain = New System.Windows.Forms.Panel
        Me.SuspendLayout()
        '
        'Label_User
        '
        Me.Label_User.Location = New System.Drawing.Point(11, 12)
        Me.Label_User.Name = "Label_User"
        Me.Label_User.Size = New System.Drawing.Size(80, 23)
        Me.Label_User.TabIndex = 0
        Me.Label_User.Text = "Label_User"
        Me.Label_User.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CB_User
        '
        Me.CB_User.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_User.FormattingEnabled = True
        Me.CB_User.Location = New System.Drawing.Point(97, 12)
        Me.CB_User.Name = "CB_User"
        Me.CB_User.Size = New System.Drawing.Size(200, 23)
        Me.CB_User.TabIndex = 1
        '
        'BT_AddUser
        '
        Me.BT_AddUser.Location = New System.Drawing.Point(449, 9)
        Me.BT_AddUser.Name = "BT_AddUser"
        Me.BT_AddUser.Size = New System.Drawing.Size(136, 29)
        Me.BT_AddUser.TabIndex = 2
        Me.BT_AddUser.Text = "BT_AddUser"
        Me.BT_AddUser.UseVisualStyleBackColor = True
        '
        'BT_DeleteUser
        '
        Me.BT_DeleteUser.Location = New System.Drawing.Point(593, 9)
        Me.BT_DeleteUser.Name = "BT_DeleteUser"
        Me.BT_DeleteUser.Size = New System.Drawing.Size(136, 29)
        Me.BT_DeleteUser.TabIndex = 3
        Me.BT_DeleteUser.Text = "BT_DeleteUser"
        Me.BT_DeleteUser.UseVisualStyleBackColor = True
        '
        'BT_BG
        '
        Me.BT_BG.Location = New System.Drawing.Point(11, 46)
        Me.BT_BG.Name = "BT_BG"
        Me.BT_BG.Size = New System.Drawing.Size(176, 29)
        Me.BT_BG.TabIndex = 4
        Me.BT_BG.Tag = 0
        Me.BT_BG.Text = "BT_BG"
        Me.BT_BG.UseVisualStyleBackColor = True
        '
        'BT_BP
        '
        Me.BT_BP.Location = New System.Drawing.Point(191, 46)
        Me.BT_BP.Name = "BT_BP"
        Me.BT_BP.Size = New System.Drawing.Size(176, 29)
        Me.BT_BP.TabIndex = 5
        Me.BT_BP.Tag = 1
        Me.BT_BP.Text = "BT_BP"
        Me.BT_BP.UseVisualStyleBackColor = True
        '
        'BT_Profile
        '
        Me.BT_Profile.Location = New System.Drawing.Point(371, 46)
        Me.BT_Profile.Name = "BT_Profile"
        Me.BT_Profile.Size = New System.Drawing.Size(176, 29)
        Me.BT_Profile.TabIndex = 6
        Me.BT_Profile.Tag = 2
        Me.BT_Profile.Text = "BT_Profile"
        Me.BT_Profile.UseVisualStyleBackColor = True
        '
        'BT_Settings
        '
        Me.BT_Settings.Location = New System.Drawing.Point(551, 46)
        Me.BT_Settings.Name = "BT_Settings"
        Me.BT_Settings.Size = New System.Drawing.Size(176, 29)
        Me.BT_Settings.TabIndex = 7
        Me.BT_Settings.Tag = 3
        Me.BT_Settings.Text = "BT_Settings"
        Me.BT_Settings.UseVisualStyleBackColor = True
        '
        'PanelMain
        '
        Me.PanelMain.Location = New System.Drawing.Point(11, 83)
        Me.PanelMain.Name = "PanelMain"
        Me.PanelMain.Size = New System.Drawing.Size(718, 584)
        Me.PanelMain.TabIndex = 8
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.SteelBlue
        Me.ClientSize = New System.Drawing.Size(740, 678)
        Me.Controls.Add(Me.PanelMain)
        Me.Controls.Add(Me.BT_Settings)
        Me.Controls.Add(Me.BT_Profile)
        Me.Controls.Add(Me.BT_BP)
        Me.Controls.Add(Me.BT_BG)
        Me.Controls.Add(Me.BT_DeleteUser)
        Me.Controls.Add(Me.BT_AddUser)
        Me.Controls.Add(Me.CB_User)
        Me.Controls.Add(Me.Label_User)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "MainForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MainForm"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label_User As System.Windows.Forms.Label
    Friend WithEvents CB_User As System.Windows.Forms.ComboBox
    Friend WithEvents BT_AddUser As System.Windows.Forms.Button
    Friend WithEvents BT_DeleteUser As System.Windows.Forms.Button
    Friend WithEvents BT_BG As System.Windows.Forms.Button
    Friend WithEvents BT_BP As System.Windows.Forms.Button
    Friend WithEvents BT_Profile As System.Windows.Forms.Button
    Friend WithEvents BT_Settings As System.Windows.Forms.Button
    Friend WithEvents PanelMain As System.Windows.Forms.Panel

End Class
