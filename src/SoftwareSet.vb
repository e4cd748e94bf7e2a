' Implements a settings form where a user picks a language, glucose and pressure units, height and
' weight units, a meter model and a COM port, either to create a settings record or to edit an
' existing one. The constructor records the mode and, for editing, the user ID. Load localizes the
' labels, hides unit controls through AdjustObj, binds the combo boxes in getComboData, and in
' Edit mode fills them from the stored row. Saving validates the port, builds parameters through
' getParameters, calls GetData's add or edit method, copies the choices into My.Settings on
' success, and then reapplies the language resources.
Imports System.Data.OleDb

Public Class SoftwareSet
    Private UserID As String
    ''' <summary>
    ''' Runs before the constructor body; it looks up the language context for the stored SLang
    ''' code, and AddNew mode converts it back to a code to preselect the language combo.
    ''' </summary>
    Private Lang As String = getGroupContext("en", "Language", My.Settings.SLang)
    Private WType As SoftwareSetType
    Public Enum SoftwareSetType
        Edit = 0
        AddNew
    End Enum
    ''' <summary>
    ''' Key of the loaded settings row, filled only in Edit mode and sent as the last parameter by
    ''' getParameters.
    ''' </summary>
    Dim AutoID As Integer
    ''' <summary>
    ''' Set by AdjustObj; "BG" hides the pressure unit, "BP" hides the glucose unit, and any other
    ''' value leaves both visible.
    ''' </summary>
    Dim ShowType As String

    ''' <summary>
    ''' Used for Edit mode; Uid selects the row to load and is also sent as US_UserID.
    ''' </summary>
    Sub New(ByVal Uid As String, ByVal WorkType As SoftwareSetType)

        ' 設計工具需要此方法呼叫。
        InitializeComponent()

        ' 在 InitializeComponent() 呼叫之後加入任何初始設定。
        UserID = Uid
        WType = WorkType

    End Sub
    ''' <summary>
    ''' UserID stays Nothing here, and that is the value getParameters passes as US_UserID.
    ''' </summary>
    Sub New(ByVal WorkType As SoftwareSetType)

        ' 設計工具需要此方法呼叫。
        InitializeComponent()

        ' 在 InitializeComponent() 呼叫之後加入任何初始設定。
        WType = WorkType

    End Sub

    Private Sub SoftwareSet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Label1.Text = MainForm.rm.GetString("SoftwareSet_Lang")
        Label2.Text = MainForm.rm.GetString("BGUnit")
        Label7.Text = MainForm.rm.GetString("BPUnit")
        Label5.Text = MainForm.rm.GetString("HeightUnit")
        Label6.Text = MainForm.rm.GetString("WeightUnit")
        Label3.Text = MainForm.rm.GetString("DownLoad_Step2_Meter")
        Label4.Text = MainForm.rm.GetString("DownLoad_Step2_Comport")
        CB_Auto.Text = MainForm.rm.GetString("DownLoad_Step2_AutoLink")
        '----判斷單位-----
        AdjustObj()

        '放入ComboBox資料
        getComboData()
        Select Case WType
            Case SoftwareSetType.AddNew
                ' The save button is hidden in this mode; getParameters is public and returns the
                ' same values without the US_AutoID entry.
                PB_Save.Visible = False
                CB_Language.SelectedValue = getGroupCde("en", "Language", Lang)
                Try
                    ' The picture file is named after the meter's display text in the relative
                    ' image folder; any load failure leaves a blank, tinted box.
                    PB_MeterPicture.Image = Image.FromFile("image\" + CB_Meter.Text + ".jpg")
                Catch
                    PB_MeterPicture.Image = Nothing
                    PB_MeterPicture.BackColor = Color.LightSteelBlue
                End Try
            Case SoftwareSetType.Edit
                '編輯時得到的USID會不同
                Dim gd As New GetData
                Dim dtUserSet As DataTable = gd.getUserSystemSetTable(UserID)
                ' Only the first row is read, so an empty table throws here.
                AutoID = Convert.ToInt32(dtUserSet.Rows(0).Item("US_AutoID"))
                CB_Language.SelectedValue = dtUserSet.Rows(0).Item("US_Lang")
                CB_BGUnit.SelectedValue = dtUserSet.Rows(0).Item("US_BGUnit")
                CB_Meter.SelectedValue = dtUserSet.Rows(0).Item("US_Meter")
                CB_BPUnit.SelectedValue = dtUserSet.Rows(0).Item("US_BPUnit")
                CB_HeightUnit.SelectedValue = dtUserSet.Rows(0).Item("US_HeightUnit")
                CB_WeightUnit.SelectedValue = dtUserSet.Rows(0).Item("US_WeightUnit")
                ' Height and weight units can be chosen only when the record is created, not when
                ' it is edited.
                CB_HeightUnit.Enabled = False
                CB_WeightUnit.Enabled = False
                Try
                    PB_MeterPicture.Image = Image.FromFile("image\" + CB_Meter.Text + ".jpg")
                Catch
                    PB_MeterPicture.Image = Nothing
                    PB_MeterPicture.BackColor = Color.LightSteelBlue
                End Try
                PB_MeterPicture.BackgroundImageLayout = ImageLayout.Stretch
                ' A stored port of 0 means automatic linking. Changing Checked can make
                ' CB_Auto_CheckedChanged write its default 0 or 1, so each branch then writes the
                ' stored value over it.
                If Convert.ToInt32(dtUserSet.Rows(0).Item("US_COM")) = 0 Then
                    CB_Auto.Checked = True
                    TB_COM.Enabled = False
                    TB_COM.Text = dtUserSet.Rows(0).Item("US_COM").ToString
                Else
                    CB_Auto.Checked = False
                    TB_COM.Enabled = True
                    TB_COM.Text = dtUserSet.Rows(0).Item("US_COM").ToString
                End If
        End Select
        '加入提示訊息
        setToolTip()
    End Sub

    Private Sub AdjustObj()
        Dim gd As New GetData
        ShowType = gd.getShowType()
        If ShowType = "BG" Then
            Label7.Visible = False
            CB_BPUnit.Visible = False
        ElseIf ShowType = "BP" Then
            Label2.Visible = False
            CB_BGUnit.Visible = False
            ' With the glucose controls hidden, the pressure label and combo move into the freed
            ' position.
            Label7.Location = New Point(361, 18)
            CB_BPUnit.Location = New Point(508, 16)
        End If
    End Sub
    Private Sub setToolTip()
        TT_SoftwareSet.SetToolTip(PB_Save, MainForm.rm.GetString("Button_Save"))
    End Sub

    ''' <summary>
    ''' Every unit list is fetched with "en", whatever language is selected; meters are keyed by
    ''' OrderNo rather than by name.
    ''' </summary>
    Private Sub getComboData()
        Dim gd As New GetData

        CB_Language.DataSource = gd.getLanguageInfo()
        CB_Language.DisplayMember = "LanguageName"
        CB_Language.ValueMember = "LI_Cde"
        '根據語言項次得到的單位
        CB_BGUnit.DataSource = gd.getLanguageItem("BGUnit", "en")
        CB_BGUnit.DisplayMember = "LI_Context"
        CB_BGUnit.ValueMember = "LI_Cde"

        CB_Meter.DataSource = gd.getMeterInfo()
        CB_Meter.DisplayMember = "MeterName"
        CB_Meter.ValueMember = "OrderNo"

        CB_BPUnit.DataSource = gd.getLanguageItem("BPUnit", "en")
        CB_BPUnit.DisplayMember = "LI_Context"
        CB_BPUnit.ValueMember = "LI_Cde"

        CB_HeightUnit.DataSource = gd.getLanguageItem("HeightUnit", "en")
        CB_HeightUnit.DisplayMember = "LI_Context"
        CB_HeightUnit.ValueMember = "LI_Cde"

        CB_WeightUnit.DataSource = gd.getLanguageItem("WeightUnit", "en")
        CB_WeightUnit.DisplayMember = "LI_Context"
        CB_WeightUnit.ValueMember = "LI_Cde"
    End Sub

    Private Sub CB_Meter_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' The previous image is disposed first because Image.FromFile keeps its file open
            ' until the image is disposed.
            If PB_MeterPicture.Image IsNot Nothing Then PB_MeterPicture.Image.Dispose()
            PB_MeterPicture.Image = Image.FromFile("image\" + CB_Meter.Text + ".jpg")
        Catch
            PB_MeterPicture.Image = Nothing
            PB_MeterPicture.BackColor = Color.LightSteelBlue
        End Try
    End Sub

    Private Sub CB_Auto_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Checked means automatic, port 0; unchecking starts the port at 1 so it passes the save
        ' check.
        If CB_Auto.Checked Then
            TB_COM.Enabled = False
            TB_COM.Text = "0"
        Else
            TB_COM.Enabled = True
            TB_COM.Text = "1"
        End If
    End Sub

    ''' <summary>
    ''' OleDb binds parameters by position, not by name, so the add and edit statements must use
    ''' this order; in Edit mode AutoID comes last. The command only collects values and is never
    ''' executed.
    ''' </summary>
    Function getParameters() As OleDbParameterCollection
        Dim cmd As OleDbCommand = New OleDbCommand
        cmd.Parameters.AddWithValue("US_UserID", UserID)
        cmd.Parameters.AddWithValue("US_Lang", CB_Language.SelectedValue)
        cmd.Parameters.AddWithValue("US_BGUnit", CB_BGUnit.SelectedValue)
        cmd.Parameters.AddWithValue("US_Meter", CB_Meter.SelectedValue)
        cmd.Parameters.AddWithValue("US_COM", If(CB_Auto.Checked = True, 0, Convert.ToInt32(TB_COM.Text)))
        cmd.Parameters.AddWithValue("US_BPUnit", CB_BPUnit.SelectedValue)
        cmd.Parameters.AddWithValue("US_HeightUnit", CB_HeightUnit.SelectedValue)
        cmd.Parameters.AddWithValue("US_WeightUnit", CB_WeightUnit.SelectedValue)
        If WType = SoftwareSetType.Edit Then
            cmd.Parameters.AddWithValue("US_AutoID", AutoID)
        End If
        Return cmd.Parameters
    End Function

    Private Sub PB_Save_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        PB_Save.Image = My.Resources.Button_Save_Move
    End Sub

    Private Sub PB_Save_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        PB_Save.Image = My.Resources.Button_Save_Enter
    End Sub

    Private Sub PB_Save_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        PB_Save.Image = My.Resources.Button_Save_Move
    End Sub

    Private Sub PB_Save_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        PB_Save.Image = My.Resources.Button_Save
    End Sub

    Private Sub PB_Save_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Blank text is rejected first, then values outside 0 to 16 inclusive. For example, "17"
        ' shows the port message, while "0" and "16" pass. KeyPress already limits typing to
        ' digits.
        If TB_COM.Text.Trim = "" Then
            MsgBox(MainForm.rm.GetString("Msg_NotEmpty"), MsgBoxStyle.OkOnly, MainForm.rm.GetString("FormTitle"))
        ElseIf Convert.ToInt32(TB_COM.Text) < 0 OrElse Convert.ToInt32(TB_COM.Text) > 16 Then
            MsgBox(MainForm.rm.GetString("Msg_ComportNum"), MsgBoxStyle.OkOnly, MainForm.rm.GetString("FormTitle"))
        Else
            Dim gd As New GetData
            ' Stays 0 if neither mode matches; any positive result from GetData counts as success.
            Dim res As Int16 = 0
            If WType = SoftwareSetType.AddNew Then
                res = Convert.ToInt16(gd.AddUserSystemSet(getParameters))
            ElseIf WType = SoftwareSetType.Edit Then
                res = Convert.ToInt16(gd.EditUserSystemSet(getParameters))
            End If
            If res > 0 Then
                MsgBox("OK!", MsgBoxStyle.OkOnly, MainForm.rm.GetString("FormTitle"))
                ' The saved codes are also kept in the application settings, so later sessions
                ' start with them.
                My.Settings.SLang = Convert.ToInt32(CB_Language.SelectedValue)
                My.Settings.SBGUnit = Convert.ToInt32(CB_BGUnit.SelectedValue)
                My.Settings.SBPUnit = Convert.ToInt32(CB_BPUnit.SelectedValue)
                My.Settings.SHeightUnit = Convert.ToInt32(CB_HeightUnit.SelectedValue)
                My.Settings.SWeightUnit = Convert.ToInt32(CB_WeightUnit.SelectedValue)
                My.Settings.SMeter = Convert.ToInt32(CB_Meter.SelectedValue)
                My.Settings.SCom = Convert.ToInt32(TB_COM.Text)
                My.Settings.Save()
            Else
                MsgBox("Error", MsgBoxStyle.OkOnly, MainForm.rm.GetString("FormTitle"))
            End If
            '語言切換
            getGroupContext("en", "Language", Convert.ToInt32(CB_Language.SelectedValue))
            MainForm.setLocalResource(getGroupContext("en", "Language", Convert.ToInt32(CB_Language.SelectedValue)))
            Label1.Text = MainForm.rm.GetString("SoftwareSet_Lang")
            Label2.Text = MainForm.rm.GetString("BGUnit")
            Label7.Text = MainForm.rm.GetString("BPUnit")
            Label5.Text = MainForm.rm.GetString("HeightUnit")
            Label6.Text = MainForm.rm.GetString("WeightUnit")
            Label3.Text = MainForm.rm.GetString("DownLoad_Step2_Meter")
            Label4.Text = MainForm.rm.GetString("DownLoad_Step2_Comport")
            CB_Auto.Text = MainForm.rm.GetString("DownLoad_Step2_AutoLink")
        End If
        ' Runs after every click, including clicks that fail validation.
        MainForm.AdjustObj()
    End Sub

    Private Sub TB_COM_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Only digits and backspace reach the box, so typed text parses as a non-negative integer
        ' unless it is empty. For example, pressing "a" is swallowed.
        If e.KeyChar < "0"c OrElse e.KeyChar > "9"c Then
            If e.KeyChar <> Convert.ToChar(vbBack) Then
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reloads the picture in the same way as DropDownClosed, so both a selection from the list and
    ''' a closed drop-down update the image.
    ''' </summary>
    Private Sub CB_Meter_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If PB_MeterPicture.Image IsNot Nothing Then PB_MeterPicture.Image.Dispose()
            PB_MeterPicture.Image = Image.FromFile("image\" + CB_Meter.Text + ".jpg")
        Catch
            PB_MeterPicture.Image = Nothing
            PB_MeterPicture.BackColor = Color.LightSteelBlue
        End Try
    End Sub

End Class
