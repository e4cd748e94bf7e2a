Imports System.Data.OleDb

''' <summary>
''' Adds a blood pressure reading for a user, or edits the reading of a BPDataList row. Systolic
''' and diastolic are typed in the user's unit and stored in mmHg.
''' </summary>
Public Class BPResultEditForm
    ''' <summary>
    ''' On an edit this comes from the row's MR_UserID, so the edit statement gets the same user
    ''' back as its first parameter.
    ''' </summary>
    Private UserID As String
    ''' <summary>
    ''' The reading edited; 0 adds a new one.
    ''' </summary>
    Private AutoID As Integer

    Public Sub New(ByVal UserID As String)
        InitializeComponent()
        Me.UserID = UserID
    End Sub

    ''' <summary>
    ''' Unlike the glucose form, all three readings stay editable. BT_Save converts the cells'
    ''' formatted text with chDBValue_BP, so that text is treated as already being in the user's
    ''' pressure unit.
    ''' </summary>
    Public Sub New(ByVal row As DataGridViewRow)
        InitializeComponent()
        AutoID = Convert.ToInt32(row.Cells("MR_AutoID").Value)
        UserID = Convert.ToString(row.Cells("MR_UserID").Value)
        Me.DTP_Date.Value = CDate(row.Cells("MR_Date").Value)
        Me.DTP_Time.Value = CDate(row.Cells("MR_Time").Value)
        Me.TB_Sys.Text = Convert.ToString(row.Cells("MR_Value1").FormattedValue)
        Me.TB_Dia.Text = Convert.ToString(row.Cells("MR_Value2").FormattedValue)
        Me.TB_Pulse.Text = Convert.ToString(row.Cells("MR_Value3").FormattedValue)
        Me.TB_Note.Text = Convert.ToString(row.Cells("MR_Note").Value)
    End Sub

    Private Sub BPResultEditForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = MainForm.rm.GetString("FormTitle")
        Me.Label_Date.Text = MainForm.rm.GetString("BGDataList_DataGridView_Date")
        Me.Label_Time.Text = MainForm.rm.GetString("BGDataList_DataGridView_Time")
        Me.Label_Sys.Text = MainForm.rm.GetString("DataGridView_Sys")
        Me.Label_Dia.Text = MainForm.rm.GetString("DataGridView_Dia")
        Me.Label_Pulse.Text = MainForm.rm.GetString("DataGridView_Pulse")
        Me.Label_SysUnit.Text = getGroupContext("en", "BPUnit", My.Settings.SBPUnit)
        Me.Label_DiaUnit.Text = Me.Label_SysUnit.Text
        Me.Label_Note.Text = MainForm.rm.GetString("Note")
        Me.BT_Save.Text = MainForm.rm.GetString("Button_Save")
        Me.BT_Cancel.Text = MainForm.rm.GetString("Button_Cancel")
    End Sub

    Private Sub BT_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_Save.Click
        ' Each box must hold a number from 0 to 999. The first one that fails shows its message,
        ' and nothing is saved.
        For Each tb As TextBox In New TextBox() {Me.TB_Sys, Me.TB_Dia, Me.TB_Pulse}
            If Not CheckReading(tb.Text) Then Exit Sub
        Next
        ' Parameters by position, in the order of the statement's placeholders; MR_AutoID last.
        Dim cmd As New OleDbCommand
        cmd.Parameters.AddWithValue("MR_UserID", UserID)
        cmd.Parameters.AddWithValue("MR_Date", Me.DTP_Date.Value.Date)
        cmd.Parameters.AddWithValue("MR_Time", ReadingTime(Me.DTP_Time.Value))
        cmd.Parameters.AddWithValue("MR_Type", 2)
        ' With unit 2, kPa, a typed 16 is stored as 16 / 0.133322 ≈ 120.0 mmHg. Pulse is stored as
        ' typed, with no conversion.
        cmd.Parameters.AddWithValue("MR_Value1", chDBValue_BP(ReadingValue(Me.TB_Sys.Text)))
        cmd.Parameters.AddWithValue("MR_Value2", chDBValue_BP(ReadingValue(Me.TB_Dia.Text)))
        cmd.Parameters.AddWithValue("MR_Value3", ReadingValue(Me.TB_Pulse.Text))
        cmd.Parameters.AddWithValue("MR_Note", Me.TB_Note.Text)
        Dim res As Integer
        ' Add sends eight parameters. An edit appends MR_AutoID as a ninth and last one, to match
        ' the placeholder that picks the row.
        If AutoID = 0 Then
            res = New GetData().AddBPData(cmd.Parameters)
        Else
            cmd.Parameters.AddWithValue("MR_AutoID", AutoID)
            res = New GetData().EditBPData(cmd.Parameters)
        End If
        ' A result of 0 or less leaves the form open.
        If res > 0 Then Me.Close()
    End Sub

    Private Sub BT_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_Cancel.Click
        Me.Close()
    End Sub
End Class
