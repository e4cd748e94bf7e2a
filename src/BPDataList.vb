''' <summary>
''' Shows one user's blood pressure readings in a grid, filtered by the date and time settings in
''' BpDataCondition1, and lets the user open, add, edit or delete records. Apply_Data is the central
''' refresh: it reads the condition controls, queries the GetData object created in the constructor,
''' then hides the ID columns, sets display formats and localized headers, and rewrites the two
''' pressure values in each row through PublicFunction.chFormValue_BP. The double-click, add, edit
''' and delete handlers each call Apply_Data afterward, so the grid shows any changes.
''' </summary>
Public Class BPDataList
    Dim UserID As String
    Dim Lang As String = "en"
    Dim BPData As GetData

    Public Sub New(ByVal user As String)
        ' 此為設計工具所需的呼叫。
        InitializeComponent()

        ' 在 InitializeComponent() 呼叫之後加入任何初始設定。
        UserID = user
        ' One GetData object, built with this form's UserID, serves every query and delete made
        ' from this form.
        BPData = New GetData(UserID)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Apply_Data()
    End Sub

    Private Sub BPDataList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The combo boxes are filled before Apply_Data first reads their SelectedValue, so the
        ' first query uses their initial selections rather than empty lists.
        BpDataCondition1.addComboBoxData()
        Apply_Data()
        setToolTip()
    End Sub

    Private Sub setToolTip()
        ' The tooltip text comes from MainForm's resource manager, so it follows the loaded
        ' language resources.
        TT_BPDataList.SetToolTip(PB_OK, MainForm.Default.rm.GetString("Button_Query"))
    End Sub
    Private Sub Apply_Data()

        ' The wait cursor covers both the query and the row loop, and is reset to the default at
        ' the end of this method.
        Cursor = Cursors.WaitCursor
        Dim ifAllDate As Boolean
        ' With nothing chosen in ComboBox1, the value converts to 0, so ifAllDate stays False.
        If (BpDataCondition1.RadioButton1.Checked = True) AndAlso (Convert.ToInt32(BpDataCondition1.ComboBox1.SelectedValue) = 5) Then
            ifAllDate = True
        Else
            ifAllDate = False
        End If


        ' .Date drops the time of day, so both ends of the date range fall at midnight; for
        ' example, a picker value of 14:30 on some day becomes 00:00 on that day.
        Dim Date1 As Date = BpDataCondition1.DTP_BGFrom.Value.Date
        Dim Date2 As Date = BpDataCondition1.DTP_BGTo.Value.Date

        Dim ifAllTime As Boolean
        ' Convert.ToInt32 returns 0 for a null SelectedValue, so with RadioButton3 checked and
        ' nothing chosen in ComboBox2, ifAllTime is True.
        If (BpDataCondition1.RadioButton3.Checked = True) AndAlso (Convert.ToInt32(BpDataCondition1.ComboBox2.SelectedValue) = 0) Then
            ifAllTime = True
        Else
            ifAllTime = False
        End If

        ' Unlike the date range, these keep the full picker values, including the time of day.
        Dim Time1 As Date = BpDataCondition1.DateTimePicker1.Value
        Dim Time2 As Date = BpDataCondition1.DateTimePicker2.Value

        ' The data source is replaced on each refresh, so every column setting below is applied
        ' again each time. Each column named below must exist in the returned data, because
        ' Columns(name) gives Nothing for a missing name.
        BPDataGridView1.DataSource = BPData.getBPData(Date1, Date2, Time1, Time2, ifAllDate, ifAllTime)

        BPDataGridView1.Columns("MR_AutoID").Visible = False
        BPDataGridView1.Columns("MR_UserID").Visible = False
        ' "d" and "t" are the short date and short time patterns of the current culture.
        BPDataGridView1.Columns("MR_Date").DefaultCellStyle.Format = "d"
        BPDataGridView1.Columns("MR_Time").DefaultCellStyle.Format = "t"

        ' Unit setting 1 shows whole numbers and 2 shows one decimal; for example, 120.46 displays
        ' as "120" or "120.5". Any other setting leaves these formats unchanged.
        If My.Settings.SBPUnit = 1 Then
            BPDataGridView1.Columns("MR_Value1").DefaultCellStyle.Format = "0"
            BPDataGridView1.Columns("MR_Value2").DefaultCellStyle.Format = "0"
        ElseIf My.Settings.SBPUnit = 2 Then
            BPDataGridView1.Columns("MR_Value1").DefaultCellStyle.Format = "0.0"
            BPDataGridView1.Columns("MR_Value2").DefaultCellStyle.Format = "0.0"
        End If

        BPDataGridView1.Columns("MR_Date").HeaderText = MainForm.Default.rm.GetString("BGDataList_DataGridView_Date")
        BPDataGridView1.Columns("MR_Time").HeaderText = MainForm.Default.rm.GetString("BGDataList_DataGridView_Time")
        BPDataGridView1.Columns("MR_Value1").HeaderText = MainForm.Default.rm.GetString("DataGridView_Sys")
        BPDataGridView1.Columns("MR_Value2").HeaderText = MainForm.Default.rm.GetString("DataGridView_Dia")
        BPDataGridView1.Columns("MR_Value3").HeaderText = MainForm.Default.rm.GetString("DataGridView_Pulse")
        BPDataGridView1.Columns("MR_Note").HeaderText = MainForm.Default.rm.GetString("Note")

        Dim index As Short
        ' Only the systolic and diastolic cells are converted to Single and passed through
        ' chFormValue_BP, and the result is written back to the same cell. The pulse column is
        ' left as it came from the query.
        For index = 0 To BPDataGridView1.RowCount - 1
            BPDataGridView1.Rows(index).Cells("MR_Value1").Value = PublicFunction.chFormValue_BP(Convert.ToSingle(BPDataGridView1.Rows(index).Cells("MR_Value1").Value))
            BPDataGridView1.Rows(index).Cells("MR_Value2").Value = PublicFunction.chFormValue_BP(Convert.ToSingle(BPDataGridView1.Rows(index).Cells("MR_Value2").Value))
        Next
        Cursor = Cursors.Default
    End Sub

    Private Sub BPDataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles BPDataGridView1.CellDoubleClick
        If e.RowIndex >= 0 Then
            ' A RowIndex of -1 means the header was double-clicked, so no edit form opens. A real
            ' row is passed to the edit form as it is.
            Dim BPEdit As New BPResultEditForm(BPDataGridView1.Rows(e.RowIndex))
            BPEdit.ShowDialog()
            ' A form shown with ShowDialog is hidden, not disposed, when it closes, so it is
            ' disposed here.
            BPEdit.Dispose()
        End If
        Apply_Data()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The edit form is built from the user ID here, not from a grid row.
        Dim BPEdit As New BPResultEditForm(UserID)
        BPEdit.ShowDialog()
        BPEdit.Dispose()
        Apply_Data()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Only the first selected row is edited, and nothing opens when no row is selected.
        If BPDataGridView1.SelectedRows.Count > 0 Then
            Dim BPEdit As New BPResultEditForm(BPDataGridView1.SelectedRows(0))
            BPEdit.ShowDialog()
            BPEdit.Dispose()
        End If
        Apply_Data()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' The record is deleted by the MR_AutoID of the first selected row. A positive result is
        ' reported as success, and zero or less as an error.
        Dim res As Integer = BPData.delBGData(Convert.ToInt32(BPDataGridView1.SelectedRows(0).Cells("MR_AutoID").Value))
        If res > 0 Then
            MsgBox("OK!", MsgBoxStyle.OkOnly, MainForm.Default.rm.GetString("FormTitle"))
        Else
            MsgBox("Something Error!", MsgBoxStyle.OkOnly, MainForm.Default.rm.GetString("FormTitle"))
        End If
        Apply_Data()
    End Sub

    Private Sub BpDataCondition1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BpDataCondition1.Load

    End Sub

    ''' <summary>
    ''' PB_OK is the query button (its tooltip uses "Button_Query"), so clicking it reruns the query
    ''' with the current conditions.
    ''' </summary>
    Private Sub PB_OK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PB_OK.Click
        Apply_Data()
    End Sub

    Private Sub PB_OK_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PB_OK.MouseEnter
        ' The four mouse handlers swap images: the hover image on enter, the pressed image on
        ' mouse down, the hover image again on release, and the normal image on leave.
        Me.PB_OK.Image = Global.Teldalor.My.Resources.Resources.Button_OK_Move
    End Sub

    Private Sub PB_OK_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PB_OK.MouseDown
        Me.PB_OK.Image = Global.Teldalor.My.Resources.Resources.Button_OK_Enter
    End Sub

    Private Sub PB_OK_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PB_OK.MouseUp
        Me.PB_OK.Image = Global.Teldalor.My.Resources.Resources.Button_OK_Move
    End Sub

    Private Sub PB_OK_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PB_OK.MouseLeave
        Me.PB_OK.Image = Global.Teldalor.My.Resources.Resources.Button_OK
    End Sub
End Class
