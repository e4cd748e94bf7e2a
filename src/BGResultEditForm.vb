Imports System.Data.OleDb

''' <summary>
''' Adds a glucose reading for a user, or edits the reading of a BGDataList row. The value is
''' typed in the user's unit and stored in mg/dL; an edit keeps it, as EditBGData does.
''' </summary>
Public Class BGResultEditForm
    ''' <summary>
    ''' Set only by the add constructor. A form built from a row leaves it Nothing, and its edit
    ''' save identifies the reading by AutoID alone.
    ''' </summary>
    Private UserID As String
    ''' <summary>
    ''' The reading edited; 0 adds a new one.
    ''' </summary>
    Private AutoID As Integer
    ''' <summary>
    ''' The row's slot code, held until Load has filled the slot list, because a SelectedValue set
    ''' before the list has its data source selects nothing. It is Nothing on add, so the list keeps
    ''' its first item.
    ''' </summary>
    Private Slot As Object

    Public Sub New(ByVal UserID As String)
        InitializeComponent()
        Me.UserID = UserID
    End Sub

    ''' <summary>
    ''' On an edit the value box shows the cell's formatted text and is read-only. The edit save
    ''' never sends MR_Value1, so the stored mg/dL reading stays as it is and the shown text is
    ''' never converted back.
    ''' </summary>
    Public Sub New(ByVal row As DataGridViewRow)
        InitializeComponent()
        AutoID = Convert.ToInt32(row.Cells("MR_AutoID").Value)
        Slot = row.Cells("MR_Slot").Value
        Me.DTP_Date.Value = CDate(row.Cells("MR_Date").Value)
        Me.DTP_Time.Value = CDate(row.Cells("MR_Time").Value)
        Me.TB_Value.Text = Convert.ToString(row.Cells("MR_Value1").FormattedValue)
        Me.TB_Value.ReadOnly = True
        Me.TB_Note.Text = Convert.ToString(row.Cells("MR_Note").Value)
    End Sub

    Private Sub BGResultEditForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = MainForm.rm.GetString("FormTitle")
        Me.Label_Date.Text = MainForm.rm.GetString("BGDataList_DataGridView_Date")
        Me.Label_Time.Text = MainForm.rm.GetString("BGDataList_DataGridView_Time")
        Me.Label_Slot.Text = MainForm.rm.GetString("BGDataList_DataGridView_Slot")
        Me.Label_Value.Text = MainForm.rm.GetString("BGDataList_DataGridView_Value")
        Me.Label_Unit.Text = getGroupContext("en", "BGUnit", My.Settings.SBGUnit)
        Me.Label_Note.Text = MainForm.rm.GetString("Note")
        Me.BT_Save.Text = MainForm.rm.GetString("Button_Save")
        Me.BT_Cancel.Text = MainForm.rm.GetString("Button_Cancel")
        Me.SlotComboBox1.addSlotData()
        If Slot IsNot Nothing Then Me.SlotComboBox1.ComboBox1.SelectedValue = Slot
    End Sub

    Private Sub BT_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_Save.Click
        ' The range check applies only to a new reading, because on an edit the value is neither
        ' editable nor stored.
        If AutoID = 0 AndAlso Not CheckReading(Me.TB_Value.Text) Then Exit Sub
        ' Parameters by position, in the order of the statement's placeholders.
        Dim cmd As New OleDbCommand
        ' Date, time and slot lead both statements. ReadingTime puts the time on Jet's day zero to
        ' the minute, so any seconds in the picker are dropped.
        cmd.Parameters.AddWithValue("MR_Date", Me.DTP_Date.Value.Date)
        cmd.Parameters.AddWithValue("MR_Time", ReadingTime(Me.DTP_Time.Value))
        cmd.Parameters.AddWithValue("MR_Slot", Me.SlotComboBox1.ComboBox1.SelectedValue)
        Dim res As Integer
        If AutoID = 0 Then
            Dim value As Single = ReadingValue(Me.TB_Value.Text)
            ' Unit 2 is mmol/L, so a typed 5.5 is stored as 5.5 × 18 = 99 mg/dL. Other units are
            ' stored as typed.
            If My.Settings.SBGUnit = 2 Then value = BGValue2(value)
            cmd.Parameters.AddWithValue("MR_Value1", value)
            cmd.Parameters.AddWithValue("MR_Note", Me.TB_Note.Text)
            res = New GetData(UserID).AddBGData(UserID, cmd.Parameters)
        Else
            ' An edit sends four parameters: date, time, slot and note, with no value.
            cmd.Parameters.AddWithValue("MR_Note", Me.TB_Note.Text)
            res = New GetData().EditBGData(AutoID, cmd.Parameters)
        End If
        ' A result of 0 or less keeps the form open with what was typed.
        If res > 0 Then Me.Close()
    End Sub

    Private Sub BT_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_Cancel.Click
        Me.Close()
    End Sub
End Class
