<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AddNewUser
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
        Me.SoftwareSet1 = New Teldalor.SoftwareSet(Teldalor.SoftwareSet.SoftwareSetType.AddNew)
        Me.BT_Next = New System.Windows.Forms.Button
        Me.BT_Save = New System.Windows.Forms.Button
        Me.BT_Cancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'SoftwareSet1
        '
        Me.SoftwareSet1.Location = New System.Drawing.Point(11, 10)
        Me.SoftwareSet1.Name = "SoftwareSet1"
        Me.SoftwareSet1.Size = New System.Drawing.Size(718, 570)
        Me.SoftwareSet1.TabIndex = 0
        '
        'BT_Next
        '
        Me.BT_Next.Location = New System.Drawing.Point(489, 604)
        Me.BT_Next.Name = "BT_Next"
        Me.BT_Next.Size = New System.Drawing.Size(116, 32)
        Me.BT_Next.TabIndex = 1
        Me.BT_Next.Text = "BT_Next"
        Me.BT_Next.UseVisualStyleBackColor = True
        '
        'BT_Save
        '
        Me.BT_Save.Location = New System.Drawing.Point(489, 604)
        Me.BT_Save.Name = "BT_Save"
        Me.BT_Save.Size = New System.Drawing.Size(116, 32)
        Me.BT_Save.TabIndex = 2
        Me.BT_Save.Text = "BT_Save"
        Me.BT_Save.UseVisualStyleBackColor = True
        Me.BT_Save.Visible = False
        '
        'BT_Cancel
        '
        Me.BT_Cancel.Location = New System.Drawing.Point(613, 604)
        Me.BT_Cancel.Name = "BT_Cancel"
        Me.BT_Cancel.Size = New System.Drawing.Size(116, 32)
        Me.BT_Cancel.TabIndex = 3
        Me.BT_Cancel.Text = "BT_Cancel"
        Me.BT_Cancel.UseVisualStyleBackColor = True
        '
        'AddNewUser
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.SteelBlue
        Me.ClientSize = New System.Drawing.Size(740, 648)
        Me.Controls.Add(Me.BT_Cancel)
        Me.Controls.Add(Me.BT_Save)
        Me.Controls.Add(Me.BT_Next)
        Me.Controls.Add(Me.SoftwareSet1)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AddNewUser"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "AddNewUser"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SoftwareSet1 As Teldalor.SoftwareSet
    Friend WithEvents BT_Next As System.Windows.Forms.Button
    Friend WithEvents BT_Save As System.Windows.Forms.Button
    Friend WithEvents BT_Cancel As System.Windows.Forms.Button

End Class
