''' <summary>
''' Shows one user's readings in a grid, filtered by a date range and a slot chosen in the
''' BgDataCondition1 control. On load, the condition combo boxes are filled first. Apply_Data then
''' queries GetData, hides the key columns, sets formats and localized headers, and rewrites every
''' MR_Value1 cell through BGValueTransfer. The add, edit, double-click and delete actions all end
''' by calling Apply_Data so the grid matches the stored data. UserID and BGData are set once in the
''' constructor and shared by every handler; the picture boxes act as buttons by swapping images on
''' mouse events.
''' </summary>
Public Class BGDataList
    Dim UserID As String
    Dim BGData As GetData
    ''' <summary>
    ''' Language code passed to getBGData on every query; it is read before InitializeComponent so
    ''' it is ready before the form loads.
    ''' </summary>
    Dim Lang As String

    Public Sub New(ByVal user As String)

        ' 此為設計工具所需的呼叫。
        Lang = getGroupContext("en", "Language", My.Settings.SLang)
        InitializeComponent()

        ' 在 InitializeComponent() 呼叫之後加入任何初始設定。
        UserID = user
        ' Created after UserID is assigned, so every query and delete made through BGData is bound
        ' to this user.
        BGData = New GetData(UserID)

    End Sub

    Private Sub BGDataList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Must run before Apply_Data, which reads SelectedValue from ComboBox1 and SlotComboBox1
        ' and converts it to Integer.
        BgDataCondition1.addComboBoxData()
        Apply_Data()
        setToolTip()
    End Sub

    Private Sub setToolTip()
        ' Tooltip texts come from the shared resource manager on MainForm.Default, so they follow
        ' the loaded language resources.
        Me.TT_BGDataList.SetToolTip(Me.PB_AddNew, MainForm.Default.rm.GetString("Button_AddNew"))
        Me.TT_BGDataList.SetToolTip(Me.PB_Del, MainForm.Default.rm.GetString("Button_Delete"))
        Me.TT_BGDataList.SetToolTip(Me.PB_Edit, MainForm.Default.rm.GetString("Button_Edit"))
        Me.TT_BGDataList.SetToolTip(Me.PB_OK, MainForm.Default.rm.GetString("Button_Query"))
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from scratch using the current filter, then restores the cursor; it is the
    ''' single refresh point used by every action on this form.
    ''' </summary>
    Private Sub Apply_Data()
        Me.Cursor = Cursors.WaitCursor

        Dim sl As Integer
        Dim ifAll As Boolean

        ' This separate GetData is built without a user and is used only for the meter ID lookup.
        Dim MeterData As New GetData

        ' ifAll is True only when RadioButton1 is checked and ComboBox1's value is 5; any other
        ' value, or the radio button being off, gives False.
        If BgDataCondition1.RadioButton1.Checked = True AndAlso CType(BgDataCondition1.ComboBox1.SelectedValue, Integer) = 5 Then
            ifAll = True
        Else
            ifAll = False
        End If

        Dim ifnoky As Boolean
        Dim usMeterID As String
        Dim iu As Short

        ' .Date drops the time part, so the range is passed as the midnight of each picked day.
        Dim BDate As Date = BgDataCondition1.DTP_BGFrom.Value.Date
        Dim EDate As Date = BgDataCondition1.DTP_BGTo.Value.Date
        sl = CType(BgDataCondition1.SlotComboBox1.ComboBox1.SelectedValue, Integer)

        ' Assigning a new DataSource regenerates the columns, so the hiding, formatting and header
        ' settings below have to be reapplied on every call.
        BGDataGridView1.DataSource = BGData.getBGData(BDate, EDate, CShort(sl), Lang, ifAll)

        BGDataGridView1.Columns.Item("MR_AutoID").Visible = False
        BGDataGridView1.Columns.Item("MR_Slot").Visible = False
        ' "d" and "t" are the short date and short time patterns of the current culture.
        BGDataGridView1.Columns.Item("MR_Date").DefaultCellStyle.Format = "d"
        BGDataGridView1.Columns.Item("MR_Time").DefaultCellStyle.Format = "t"
        ' With unit 1, a value such as 5.6 is shown as "6"; with unit 2 it is shown as "5.6"; any
        ' other setting leaves the column's default format.
        If My.Settings.SBGUnit = 1 Then
            BGDataGridView1.Columns.Item("MR_Value1").DefaultCellStyle.Format = "0"
        ElseIf My.Settings.SBGUnit = 2 Then
            BGDataGridView1.Columns.Item("MR_Value1").DefaultCellStyle.Format = "0.0"
        End If
        BGDataGridView1.Columns.Item("MR_Date").HeaderText = MainForm.Default.rm.GetString("BGDataList_DataGridView_Date")
        BGDataGridView1.Columns.Item("MR_Time").HeaderText = MainForm.Default.rm.GetString("BGDataList_DataGridView_Time")
        BGDataGridView1.Columns.Item("MR_Value1").HeaderText = MainForm.Default.rm.GetString("BGDataList_DataGridView_Value")
        BGDataGridView1.Columns.Item("LI_Context").HeaderText = MainForm.Default.rm.GetString("BGDataList_DataGridView_Slot")
        BGDataGridView1.Columns.Item("MR_Note").HeaderText = MainForm.Default.rm.GetString("Note")

        ' The meter ID belongs to this user, although it is fetched through the user-less GetData
        ' built above.
        usMeterID = MeterData.getUSSMeterID(UserID)
        ' Only the first four characters of the meter ID decide the flag passed to BGValueTransfer.
        If usMeterID.Substring(0, 4) = "TD42" Then
            ifnoky = False
        Else
            ifnoky = True
        End If

        ' Runs after binding, so each displayed cell is replaced by its converted value; the cell
        ' is read as Single before conversion.
        For iu = 0 To BGDataGridView1.RowCount - 1
            BGDataGridView1.Rows.Item(iu).Cells("MR_Value1").Value = BGValueTransfer(CSng(BGDataGridView1.Rows.Item(iu).Cells("MR_Value1").Value), ifnoky)
        Next

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub BGDataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles BGDataGridView1.CellDoubleClick
        ' RowIndex is -1 for the header row, so only data rows open the editor; the grid is
        ' refreshed either way.
        If e.RowIndex >= 0 Then
            Dim BGEdit As New BGResultEditForm(BGDataGridView1.Rows(e.RowIndex))
            BGEdit.ShowDialog()
            ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
            ' explicitly.
            BGEdit.Dispose()
        End If
        Apply_Data()
    End Sub

#Region "按鈕狀態控制"

    ''' <summary>
    ''' The four mouse handlers of each button follow one pattern: hover and release show the Move
    ''' image, press shows the Enter image, and leaving restores the plain image.
    ''' </summary>
    Private Sub PB_AddNew_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PB_AddNew.MouseEnter
        PB_AddNew.Image = My.Resources.Button_AddNew_Move
    End Sub

    Private Sub PB_AddNew_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PB_AddNew.MouseDown
        PB_AddNew.Image = My.Resources.Button_AddNew_Enter
    End Sub

    Private Sub PB_AddNew_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PB_AddNew.MouseUp
        PB_AddNew.Image = My.Resources.Button_AddNew_Move
    End Sub

    Private Sub PB_AddNew_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PB_AddNew.MouseLeave
        PB_AddNew.Image = My.Resources.Button_AddNew
    End Sub


    Private Sub PB_AddNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PB_AddNew.Click
        ' The editor is built from UserID rather than from a grid row, which puts it in the
        ' add-new case.
        Dim BGEdit As New BGResultEditForm(UserID)
        BGEdit.ShowDialog()
        BGEdit.Dispose()
        Apply_Data()
    End Sub

    Private Sub PB_Edit_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PB_Edit.MouseEnter
        PB_Edit.Image = My.Resources.Button_Edit_Move
    End Sub

    Private Sub PB_Edit_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PB_Edit.MouseDown
        PB_Edit.Image = My.Resources.Button_Edit_Enter
    End Sub

    Private Sub PB_Edit_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PB_Edit.MouseUp
        PB_Edit.Image = My.Resources.Button_Edit_Move
    End Sub

    Private Sub PB_Edit_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PB_Edit.MouseLeave
        PB_Edit.Image = My.Resources.Button_Edit
    End Sub

    Private Sub PB_Edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PB_Edit.Click
        ' Edits the first selected row; if no row is selected, only the refresh runs.
        If BGDataGridView1.SelectedRows.Count > 0 Then
            Dim BGEdit As New BGResultEditForm(BGDataGridView1.SelectedRows(0))
            BGEdit.ShowDialog()
            BGEdit.Dispose()
        End If
        Apply_Data()
    End Sub

    Private Sub PB_Del_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PB_Del.MouseEnter
        PB_Del.Image = My.Resources.Button_Del_Move
    End Sub

    Private Sub PB_Del_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PB_Del.MouseDown
        PB_Del.Image = My.Resources.Button_Del_Enter
    End Sub

    Private Sub PB_Del_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PB_Del.MouseUp
        PB_Del.Image = My.Resources.Button_Del_Move
    End Sub

    Private Sub PB_Del_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PB_Del.MouseLeave
        PB_Del.Image = My.Resources.Button_Del
    End Sub

    Private Sub PB_Del_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PB_Del.Click
        Dim res As Integer
        ' MR_AutoID is hidden in the grid but still present in the row, and it identifies the
        ' record to delete; a result greater than 0 is reported as success.
        res = BGData.delBGData(CInt(BGDataGridView1.SelectedRows(0).Cells("MR_AutoID").Value))
        If res > 0 Then
            MsgBox("OK!", MsgBoxStyle.OkOnly, MainForm.Default.rm.GetString("FormTitle"))
        Else
            MsgBox("Something Error!", MsgBoxStyle.OkOnly, MainForm.Default.rm.GetString("FormTitle"))
        End If
        Apply_Data()
    End Sub

    Private Sub PB_OK_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PB_OK.MouseEnter
        PB_OK.Image = My.Resources.Button_OK_Move
    End Sub

    Private Sub PB_OK_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PB_OK.MouseDown
        PB_OK.Image = My.Resources.Button_OK_Enter
    End Sub

    Private Sub PB_OK_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PB_OK.MouseUp
        PB_OK.Image = My.Resources.Button_OK_Move
    End Sub

    Private Sub PB_OK_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PB_OK.MouseLeave
        PB_OK.Image = My.Resources.Button_OK
    End Sub

    Private Sub PB_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PB_OK.Click
        ' Re-runs the query with the conditions currently set in BgDataCondition1.
        Apply_Data()
    End Sub

    Private Sub BGDataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles BGDataGridView1.CellContentClick

    End Sub
#End Region

End Class
