''' <summary>
''' The query conditions of the glucose list: a reading period (code 5 = all data) or dates of the
''' user's choice, and a slot (0 = all).
''' </summary>
Public Class BGDataCondition
    Public Enum DataConditionType
        DataList = 0
    End Enum

    Public Property ConditionType As DataConditionType

    ''' <summary>
    ''' Fills the period and slot lists in the user's language; "all data" is chosen first.
    ''' </summary>
    Public Sub addComboBoxData()
        Me.RadioButton1.Text = MainForm.rm.GetString("Condition_Period")
        Me.RadioButton2.Text = MainForm.rm.GetString("Condition_Dates")
        Me.Label_Slot.Text = MainForm.rm.GetString("Slot")
        addPeriodData(Me.ComboBox1)
        Me.SlotComboBox1.addSlotData()
    End Sub

    Friend Shared Sub addPeriodData(ByVal cb As ComboBox)
        Dim Lang As String = getGroupContext("en", "Language", My.Settings.SLang)
        cb.DataSource = New GetData().getLanguageItem("DataPeriod", Lang)
        cb.DisplayMember = "LI_Context"
        cb.ValueMember = "LI_Cde"
        cb.SelectedValue = 5
    End Sub

    ''' <summary>
    ''' Sets the two pickers to the span of a reading period, ending today. Code 5, all data,
    ''' leaves them as they are.
    ''' </summary>
    Friend Shared Sub setPeriod(ByVal code As Object, ByVal DTP_From As DateTimePicker, ByVal DTP_To As DateTimePicker)
        Dim days As Integer
        Select Case Convert.ToInt32(If(TypeOf code Is Integer, code, 0))
            Case 1
                days = 7
            Case 2
                days = 14
            Case 3
                days = 30
            Case 4
                days = 90
            Case Else
                Exit Sub
        End Select
        DTP_To.Value = Date.Today
        DTP_From.Value = Date.Today.AddDays(1 - days)
    End Sub

    Private Sub ComboBox1_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedValueChanged
        setPeriod(Me.ComboBox1.SelectedValue, Me.DTP_BGFrom, Me.DTP_BGTo)
    End Sub
End Class
