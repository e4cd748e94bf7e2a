' Lists every user profile from the local Jet database with a checkbox column and tracks the
' checked user IDs in myCheck. The delete button removes those users' rows from UserSystemSet,
' MResult and UserProfile. Load sets the connection string before the first ShowUserID call, so
' every query depends on Load having run. After deleting, the grid is reloaded and the first
' remaining user by name becomes the saved current user. If no users remain, AddNewUser opens in
' initial-setup mode.
Imports System.Data.OleDb
Public Class DeleteUser
    ''' <summary>
    ''' Shared table: it holds the user list for the grid, but IsNoUser and DB_DeleteUser also clear
    ''' and refill it. Its contents therefore reflect whichever query ran last.
    ''' </summary>
    Private DT As New DataTable
    Private myGetData As New GetData
    Private UserID As String
    Private i As Integer
    Private connStr As String
    ''' <summary>
    ''' True only until the first ShowUserID call finishes, so the checkbox column is inserted once
    ''' and not again when the list is reloaded after a delete.
    ''' </summary>
    Private FirstTime As Boolean
    ''' <summary>
    ''' Maps each listed user ID to whether its row is checked; PB_Delete_Click deletes every key
    ''' whose value is True.
    ''' </summary>
    Private myCheck As Dictionary(Of String, Boolean)
    Public Sub New(ByVal uid As String)
        InitializeComponent()
        UserID = uid
        FirstTime = True
        myCheck = New Dictionary(Of String, Boolean)
        myCheck.Clear()
    End Sub

    Private Sub DeleteUser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        label1.Text = MainForm.Default.rm.GetString("Delete_MSG")
        ' Must be set before ShowUserID, because every query in this form opens its connection
        ' with this string.
        connStr = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=TeldalorData\Result.teldalor;Persist Security Info=True;Jet OLEDB:Database Password=<database-password>"
        Call ShowUserID()
        ' Cleared here so that later ShowUserID calls skip adding the checkbox column a second
        ' time.
        FirstTime = False
        Call setToolTip()
    End Sub

    Private Sub ShowUserID()
        Call GetUserInfo()
        Me.gvUserID.DataSource = DT
        Me.gvUserID.AutoGenerateColumns = False
        ' The column is inserted at index 0, which the read-only loop, the checkbox cast and the
        ' click handler all rely on.
        If FirstTime Then
            Dim NewColumn As New DataGridViewCheckBoxColumn
            NewColumn.HeaderText = MainForm.Default.rm.GetString("Delete_Choice")
            NewColumn.Name = "Choose"
            NewColumn.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            NewColumn.CellTemplate = New DataGridViewCheckBoxCell
            NewColumn.FlatStyle = FlatStyle.Standard
            NewColumn.Frozen = True
            NewColumn.DividerWidth = 1
            Me.gvUserID.Columns.Insert(0, NewColumn)
        End If
        gvUserID.Columns("UP_Name").Visible = True
        gvUserID.Columns("UP_UserID").Visible = False
        gvUserID.Columns("UP_Name").HeaderText = MainForm.Default.rm.GetString("Delete_UserName")
        gvUserID.Columns("UP_Name").Width = 50
        gvUserID.Columns("Choose").Width = 20
        ' Leaves only the checkbox column editable; the name and ID columns come from the bound
        ' table.
        For Each myColumn As DataGridViewColumn In gvUserID.Columns
            If myColumn.Index <> 0 Then
                myColumn.ReadOnly = True
            End If
        Next
        Dim uid As String
        ' Resets each shown user to unchecked in both the grid and myCheck, adding keys for users
        ' seen for the first time. A failure on one row is shown in a message box and the loop
        ' continues with the next row.
        For Each myRow As DataGridViewRow In gvUserID.Rows
            Try
                Dim myCheckBoxCell As DataGridViewCheckBoxCell = CType(myRow.Cells(0), DataGridViewCheckBoxCell)
                uid = myRow.Cells("UP_UserID").Value.ToString
                If Not myCheck.ContainsKey(uid) Then
                    myCheck.Add(uid, False)
                Else
                    myCheck(uid) = False
                End If
                myCheckBoxCell.Value = False
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        Next
        gvUserID.Invalidate()
        MainForm.Default.REflashCombo()
    End Sub

    ''' <summary>
    ''' Counts the rows in UserProfile, refilling DT with a single CountUser row, and returns True
    ''' only for a count of zero. On any error it shows the message and returns False, so the caller
    ''' treats users as still present.
    ''' </summary>
    Private Function IsNoUser() As Boolean
        Try
            Dim mycn As New OleDbConnection(connStr)
            Dim strSelect As String = "Select Count(*) as CountUser  From UserProfile "
            Dim mydata As New OleDbDataAdapter(strSelect, mycn)
            DT.Clear()
            mydata.Fill(DT)
            mycn.Close()
            mycn.Dispose()
            If Convert.ToInt32(DT.Rows(0).Item("CountUser")) > 0 Then
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            MsgBox("Error Message:" & ex.Message, MsgBoxStyle.Critical, MainForm.Default.rm.GetString("FormTitle"))
            Return False
        End Try
    End Function

    Private Sub GetUserInfo()
        Try
            Dim mycn As New OleDbConnection(connStr)
            Dim strSelect As String = "select UP_UserID,UP_Name from UserProfile order by UP_Name"
            Dim mydata As New OleDbDataAdapter(strSelect, mycn)
            DT.Clear()
            mydata.Fill(DT)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Function DB_DeleteUser(ByVal UserID As String) As Boolean
        Dim strDelete As String
        Dim mydata1 As OleDbDataAdapter
        Try
            Dim mycn As New OleDbConnection(connStr)
            ' With an empty ID the UserSystemSet and MResult rows are left alone, and only the
            ' UserProfile delete runs.
            If Not UserID = "" Then
                ' Each DELETE is set as the adapter's select command, so Fill executes it. The ?
                ' placeholder takes the single added parameter by position, keeping the ID out of
                ' the SQL text. The UserSystemSet and MResult rows are deleted before the
                ' UserProfile row.
                strDelete = "Delete from UserSystemSet where US_UserID = ?"
                mydata1 = New OleDbDataAdapter(strDelete, mycn)
                mydata1.SelectCommand.Parameters.AddWithValue("US_UserID", UserID)
                DT.Clear()
                mydata1.Fill(DT)

                strDelete = "Delete from MResult where MR_UserID = ?"
                mydata1 = New OleDbDataAdapter(strDelete, mycn)
                mydata1.SelectCommand.Parameters.AddWithValue("MR_UserID", UserID)
                DT.Clear()
                mydata1.Fill(DT)
            End If
            strDelete = "Delete from UserProfile where UP_UserID = ?"
            mydata1 = New OleDbDataAdapter(strDelete, mycn)
            mydata1.SelectCommand.Parameters.AddWithValue("UP_UserID", UserID)
            DT.Clear()
            mydata1.Fill(DT)
            mycn.Close()
            mycn.Dispose()
            ' Returns True once all statements have run; any exception shows a message box and
            ' returns False.
            Return True
        Catch ex As Exception
            MsgBox("Error Message:" & ex.Message, MsgBoxStyle.Critical, MainForm.Default.rm.GetString("FormTitle"))
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Refreshes MainForm's combo before closing so it reflects any deletions made while this form
    ''' was open.
    ''' </summary>
    Private Sub PB_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PB_Cancel.Click
        MainForm.Default.REflashCombo()
        Me.Close()
    End Sub

    ''' <summary>
    ''' The Cancel button swaps its image for the hover, press, release and leave states.
    ''' </summary>
    Private Sub PB_Cancel_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PB_Cancel.MouseEnter
        Me.PB_Cancel.Image = My.Resources.Resources.Button_Cancel_Move_W
    End Sub

    Private Sub PB_Cancel_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PB_Cancel.MouseDown
        Me.PB_Cancel.Image = My.Resources.Resources.Button_Cancel_Enter_W
    End Sub

    Private Sub PB_Cancel_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PB_Cancel.MouseUp
        Me.PB_Cancel.Image = My.Resources.Resources.Button_Cancel_Move_W
    End Sub

    Private Sub PB_Cancel_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PB_Cancel.MouseLeave
        Me.PB_Cancel.Image = My.Resources.Resources.Button_Cancel_W
    End Sub

    ''' <summary>
    ''' Deletes every checked user, then reloads the list, which also resets every check to False.
    ''' </summary>
    Private Sub PB_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PB_Delete.Click
        For Each item As KeyValuePair(Of String, Boolean) In myCheck
            If item.Value Then
                Call DB_DeleteUser(item.Key)
            End If
        Next
        Call ShowUserID()
        ' DT now holds the reloaded list sorted by UP_Name, so row 0 is the alphabetically first
        ' user. For example, with Amy and Ben left, Amy's ID and name are saved as the current
        ' user. MainForm then reloads its settings, language resources and combo and opens panel
        ' 0.
        If DT.Rows.Count > 0 Then
            With My.Settings
                .SUserID = Convert.ToString(DT.Rows(0).Item("UP_UserID"))
                .SUserName = Convert.ToString(DT.Rows(0).Item("UP_Name"))
                .Save()
            End With
            MainForm.Default.setMySetting()
            MainForm.Default.setLocalResource(PublicFunction.getGroupContext("en", "Language", My.Settings.SLang))
            MainForm.Default.REflashCombo()
            MainForm.Default.P_Panel = 0
            MainForm.Default.OpenPanel(MainForm.Default.P_Panel)
        Else
            ' With no rows left, the count query confirms the table is empty before asking for a
            ' new first user. This form closes only after that modal dialog has closed.
            If IsNoUser() Then
                Dim frmNewUser As New AddNewUser(AddNewUser.FType.InitialApp)
                frmNewUser.ShowDialog()
                Me.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Delete button images: the pressed and released states use the same image.
    ''' </summary>
    Private Sub PB_Delete_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PB_Delete.MouseEnter
        Me.PB_Delete.Image = My.Resources.Resources.Button_Del_Enter
    End Sub

    Private Sub PB_Delete_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PB_Delete.MouseDown
        Me.PB_Delete.Image = My.Resources.Resources.Button_Del_Move
    End Sub

    Private Sub PB_Delete_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PB_Delete.MouseUp
        Me.PB_Delete.Image = My.Resources.Resources.Button_Del_Move
    End Sub

    Private Sub PB_Delete_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PB_Delete.MouseLeave
        Me.PB_Delete.Image = My.Resources.Resources.Button_Del
    End Sub
    Private Sub setToolTip()
        TT_DeleteUser.SetToolTip(Me.PB_Cancel, MainForm.Default.rm.GetString("Button_Cancel"))
        TT_DeleteUser.SetToolTip(Me.PB_Delete, MainForm.Default.rm.GetString("Button_Delete"))
    End Sub

    Private Sub GB1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Only clicks in the checkbox column of a data row count. The pending edit is committed, then
    ''' the opposite of the edited value is written back to the cell and stored in myCheck under
    ''' that row's user ID. For example, a cell reading False becomes True and marks that user for
    ''' deletion.
    ''' </summary>
    Private Sub gvUserID_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gvUserID.CellContentClick
        If e.ColumnIndex = 0 AndAlso e.RowIndex >= 0 Then
            gvUserID.CommitEdit(DataGridViewDataErrorContexts.Commit)
            Dim myCheckBoxCell As DataGridViewCheckBoxCell = CType(gvUserID.Rows(e.RowIndex).Cells(0), DataGridViewCheckBoxCell)
            Dim bChecked As Boolean = Not CBool(myCheckBoxCell.EditedFormattedValue)
            gvUserID.Rows(e.RowIndex).Cells(0).Value = bChecked
            Dim uid As String = gvUserID.Rows(e.RowIndex).Cells("UP_UserID").Value.ToString
            gvUserID.Invalidate()
            If bChecked Then
                myCheck(uid) = True
            Else
                myCheck(uid) = False
            End If
        End If
    End Sub

    Private Sub gvUserID_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gvUserID.KeyDown

    End Sub

    ''' <summary>
    ''' Commits a checkbox toggle immediately so its value is applied without the user leaving the
    ''' cell.
    ''' </summary>
    Private Sub gvUserID_CurrentCellDirtyStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gvUserID.CurrentCellDirtyStateChanged
        If gvUserID.IsCurrentCellDirty Then
            gvUserID.CommitEdit(DataGridViewDataErrorContexts.Commit)
        End If
    End Sub

End Class
