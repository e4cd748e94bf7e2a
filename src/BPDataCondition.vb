''' <summary>
''' The query conditions of the blood pressure list: a reading period (code 5 = all dates) or
''' dates of the user's choice, and a time of day (code 0 = all day) or hours of the user's choice.
''' </summary>
Public Class BPDataCondition
    Public Enum DataConditionType
        DataList = 0
    End Enum

    Public Property ConditionType As DataConditionType

    ''' <summary>
    ''' Fills both lists in the user's language; all dates and all day are chosen first.
    ''' </summary>
    Public Sub addComboBoxData()
        Me.RadioButton1.Text = MainForm.rm.GetString("Condition_Period")
        Me.RadioButton2.Text = MainForm.rm.GetString("Condition_Dates")
        Me.RadioButton3.Text = MainForm.rm.GetString("Condition_TimeOfDay")
        Me.RadioButton4.Text = MainForm.rm.GetString("Condition_Hours")
        BGDataCondition.addPeriodData(Me.ComboBox1)
        Me.ComboBox2.DataSource = New GetData().getLanguageItem("DayTime", getGroupContext("en", "Language", My.Settings.SLang))
        Me.ComboBox2.DisplayMember = "LI_Context"
        Me.ComboBox2.ValueMember = "LI_Cde"
        Me.ComboBox2.SelectedValue = 0
    End Sub

    Private Sub ComboBox1_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedValueChanged
        BGDataCondition.setPeriod(Me.ComboBox1.SelectedValue, Me.DTP_BGFrom, Me.DTP_BGTo)
    End Sub

    ''' <summary>
    ''' Sets the two pickers to the first and last hour of a time of day. Code 0, all day, leaves
    ''' them as they are.
    ''' </summary>
    Private Sub ComboBox2_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedValueChanged
        Dim fromHour As Integer
        Select Case Convert.ToInt32(If(TypeOf Me.ComboBox2.SelectedValue Is Integer, Me.ComboBox2.SelectedValue, 0))
            Case 1
                fromHour = 6
            Case 2
                fromHour = 12
            Case 3
                fromHour = 18
            Case 4
                fromHour = 0
            Case Else
                Exit Sub
        End Select
        Me.DateTimePicker1.Value = Date.Today.AddHours(fromHour)
        Me.DateTimePicker2.Value = Date.Today.AddHours(fromHour + 5).AddMinutes(59)
    End Sub
End Class
