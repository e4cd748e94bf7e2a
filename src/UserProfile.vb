' Shows a form for adding or editing one user's profile: name, birthday, sex, height, weight,
' blood glucose and blood pressure target ranges, and eight daily time slots. The constructor
' records the user id and mode, and Load then hides or moves controls for the current display
' type, sets localized captions and unit labels, and fills the fields from the stored row (Edit)
' or from fixed slot defaults (AddNew). Per-field Validated handlers put back fallback values
' after bad entries, and slot Validating keeps slot boundaries in order while moving the next
' slot's start. Saving runs every check in a fixed order before getParameters builds the OleDb
' parameters for GetData's add or edit call.
Imports System.Data.OleDb
Imports System.Windows.Forms.DateTimePicker
Public Class UserProfile
    ''' <summary>
    ''' Key passed to getUserDataTable in Edit mode; the constructor sets it before Load runs.
    ''' </summary>
    Private UserID As String
    ''' <summary>
    ''' Set once at construction. Load reads it to choose between the stored row and default slot
    ''' times, PB_Save_Click reads it to choose between EditUser and AddUser, and getParameters
    ''' reads it to decide whether UP_AutoID is appended.
    ''' </summary>
    Private WType As UserProfileType
    Private Lang As String = getGroupContext("en", "Language", My.Settings.SLang)
    ''' <summary>
    ''' Row key read from UP_AutoID in Edit mode and sent back as the last parameter on save; it
    ''' stays 0 in AddNew, where it is never sent.
    ''' </summary>
    Private AutoID As Integer
    ''' <summary>
    ''' Display type returned by GetData.getShowType and stored by AdjustObj. "BG" and "BP" each
    ''' hide the other measurement's target controls, and any other value leaves both sets shown.
    ''' </summary>
    Private ShowType As String

    ''' <summary>
    ''' Edit loads an existing row and leaves TB_UserID as the designer set it. AddNew starts from
    ''' default slot times and makes TB_UserID editable.
    ''' </summary>
    Public Enum UserProfileType
        Edit = 0
        AddNew = 1
    End Enum

    ''' <summary>
    ''' Only stores the id and the mode; all loading waits for UserProfile_Load, so both values must
    ''' be supplied here before the form is shown.
    ''' </summary>
    Public Sub New(ByVal uid As String, ByVal WT As UserProfileType)
        MyBase.New()
        ' 此為設計工具所需的呼叫。
        InitializeComponent()
        ' 在 InitializeComponent() 呼叫之後加入任何初始設定。
        Me.UserID = uid
        Me.WType = WT
    End Sub

    ''' <summary>
    ''' Runs AdjustObj first so the layout for the display type is settled. It then sets captions
    ''' from MainForm.rm and unit labels from the current settings, fills the fields according to
    ''' WType, and sets the tooltips last.
    ''' </summary>
    Private Sub UserProfile_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AdjustObj()
        Me.Label1.Text = MainForm.rm.GetString("UserProfile_UserID")
        Me.Label2.Text = MainForm.rm.GetString("UserProfile_Name")
        Me.Label3.Text = MainForm.rm.GetString("UserProfile_Birthday")
        Me.Label4.Text = MainForm.rm.GetString("UserProfile_Sex")
        Me.Label5.Text = MainForm.rm.GetString("UserProfile_Height")
        Me.Label6.Text = MainForm.rm.GetString("UserProfile_Weight")
        Me.Label7.Text = MainForm.rm.GetString("UserProfile_BG_Target")
        Me.Label8.Text = MainForm.rm.GetString("UserProfile_BP_Sys_Target")
        Me.Label20.Text = MainForm.rm.GetString("UserProfile_BP_Dia_Target")
        Me.Label9.Text = MainForm.rm.GetString("UserProfile_Time1")
        Me.Label10.Text = MainForm.rm.GetString("UserProfile_Time2")
        Me.Label11.Text = MainForm.rm.GetString("UserProfile_Time3")
        Me.Label12.Text = MainForm.rm.GetString("UserProfile_Time4")
        Me.Label13.Text = MainForm.rm.GetString("UserProfile_Time5")
        Me.Label14.Text = MainForm.rm.GetString("UserProfile_Time6")
        Me.Label15.Text = MainForm.rm.GetString("UserProfile_Time7")
        Me.Label16.Text = MainForm.rm.GetString("UserProfile_Time8")
        Me.RB_Male.Text = MainForm.rm.GetString("Sex_M")
        Me.RB_Female.Text = MainForm.rm.GetString("Sex_F")
        Me.TabPage1.Text = MainForm.rm.GetString("UserData")
        Me.TabPage2.Text = MainForm.rm.GetString("Slot")

        ' Unit 1 uses a single height box whose unit label comes from getGroupContext. Unit 2
        ' shows a second box and labels the pair ft. and in., so height is entered as feet plus
        ' inches. Any other setting leaves these controls as the designer set them.
        Select Case My.Settings.SHeightUnit
            Case 1
                Me.TB_Height1.Visible = False
                Me.Label22.Visible = False
                Me.Label21.Text = getGroupContext("en", "HeightUnit", My.Settings.SHeightUnit)
            Case 2
                Me.TB_Height1.Visible = True
                Me.Label22.Visible = True
                Me.Label21.Text = "ft."
                Me.Label22.Text = "in."
        End Select

        Me.Label23.Text = getGroupContext("en", "WeightUnit", My.Settings.SWeightUnit)
        Me.Label24.Text = getGroupContext("en", "BGUnit", My.Settings.SBGUnit)
        Me.Label25.Text = getGroupContext("en", "BPUnit", My.Settings.SBPUnit)
        ' Systolic and diastolic targets share one pressure unit, so both labels read the same
        ' setting.
        Me.Label26.Text = getGroupContext("en", "BPUnit", My.Settings.SBPUnit)

        Select Case Me.WType
            Case UserProfileType.Edit
                Dim g As New GetData
                ' Only row 0 is read; if the table has no rows, indexing Rows(0) throws before any
                ' field is filled.
                Dim dt As DataTable = g.getUserDataTable(Me.UserID)
                AutoID = Convert.ToInt32(dt.Rows(0)("UP_AutoID"))
                Me.TB_UserID.Text = dt.Rows(0)("UP_UserID").ToString
                Me.TB_UserName.Text = dt.Rows(0)("UP_Name").ToString
                Me.DTP_Birthday.Value = CDate(dt.Rows(0)("UP_Birthdat"))
                ' UP_Sex 0 checks Male and 1 checks Female; any other value leaves both radio
                ' buttons as the designer set them.
                If Convert.ToInt32(dt.Rows(0)("UP_Sex")) = 0 Then
                    Me.RB_Male.Checked = True
                    Me.RB_Female.Checked = False
                ElseIf Convert.ToInt32(dt.Rows(0)("UP_Sex")) = 1 Then
                    Me.RB_Male.Checked = False
                    Me.RB_Female.Checked = True
                End If
                ' Unit 1 shows UP_Height floored to a whole number (172.6 becomes 172) and puts 0
                ' in the hidden inch box. Unit 2 fills the two boxes from UP_Height1 and
                ' UP_Height2.
                If My.Settings.SHeightUnit = 1 Then
                    Me.TB_Height.Text = Convert.ToString(Math.Floor(Convert.ToSingle(dt.Rows(0)("UP_Height"))))
                    Me.TB_Height1.Text = "0"
                ElseIf My.Settings.SHeightUnit = 2 Then
                    Me.TB_Height.Text = Convert.ToString(dt.Rows(0)("UP_Height1"))
                    Me.TB_Height1.Text = Convert.ToString(dt.Rows(0)("UP_Height2"))
                End If
                Me.TB_Weight.Text = chFormValue_Weight(Convert.ToSingle(dt.Rows(0)("UP_Weight"))).ToString
                ' Both sets of glucose columns exist in the row. Unit 1 shows
                ' UP_TargetU/UP_TargetL, and any other unit shows UP_TargetU1/UP_TargetL1;
                ' getParameters writes both sets on every save.
                If My.Settings.SBGUnit = 1 Then
                    Me.TB_TargetU.Text = Convert.ToString(dt.Rows(0)("UP_TargetU"))
                    Me.TB_TargetL.Text = Convert.ToString(dt.Rows(0)("UP_TargetL"))
                Else
                    Me.TB_TargetU.Text = Convert.ToString(dt.Rows(0)("UP_TargetU1"))
                    Me.TB_TargetL.Text = Convert.ToString(dt.Rows(0)("UP_TargetL1"))
                End If
                ' Unit 1 sends pressures through Convert.ToInt32 before chFormValue_BP, so a
                ' stored 119.6 arrives as 120 (Convert rounds to the nearest even integer on .5).
                ' Other units keep the fraction through Convert.ToSingle.
                If My.Settings.SBPUnit = 1 Then
                    Me.TB_Sys_TargetL.Text = chFormValue_BP(Convert.ToInt32(dt.Rows(0)("UP_Sys_TargetL"))).ToString
                    Me.TB_Sys_TargetU.Text = chFormValue_BP(Convert.ToInt32(dt.Rows(0)("UP_Sys_TargetU"))).ToString
                    Me.TB_Dia_TargetL.Text = chFormValue_BP(Convert.ToInt32(dt.Rows(0)("UP_Dia_TargetL"))).ToString
                    Me.TB_Dia_TargetU.Text = chFormValue_BP(Convert.ToInt32(dt.Rows(0)("UP_Dia_TargetU"))).ToString
                Else
                    Me.TB_Sys_TargetL.Text = chFormValue_BP(Convert.ToSingle(dt.Rows(0)("UP_Sys_TargetL"))).ToString
                    Me.TB_Sys_TargetU.Text = chFormValue_BP(Convert.ToSingle(dt.Rows(0)("UP_Sys_TargetU"))).ToString
                    Me.TB_Dia_TargetL.Text = chFormValue_BP(Convert.ToSingle(dt.Rows(0)("UP_Dia_TargetL"))).ToString
                    Me.TB_Dia_TargetU.Text = chFormValue_BP(Convert.ToSingle(dt.Rows(0)("UP_Dia_TargetU"))).ToString
                End If

                ' Each slot runs from its _B picker to its end picker. Slot 1 always starts at
                ' 00:00 and slot 8 always ends at 23:59 on the same fixed date, and every start in
                ' between is the previous end plus one minute; for example, UP_Time1 of 06:00
                ' gives DTP_Time2_B 06:01.
                Me.DTP_Time1_B.Value = Convert.ToDateTime("2006/10/20 00:00")
                Me.DTP_Time1.Value = CDate(dt.Rows(0)("UP_Time1"))
                Me.DTP_Time2_B.Value = DateAdd(DateInterval.Minute, 1, Convert.ToDateTime(dt.Rows(0)("UP_Time1")))
                Me.DTP_Time2.Value = CDate(dt.Rows(0)("UP_Time2"))
                Me.DTP_Time3_B.Value = DateAdd(DateInterval.Minute, 1, Convert.ToDateTime(dt.Rows(0)("UP_Time2")))
                Me.DTP_Time3.Value = CDate(dt.Rows(0)("UP_Time3"))
                Me.DTP_Time4_B.Value = DateAdd(DateInterval.Minute, 1, Convert.ToDateTime(dt.Rows(0)("UP_Time3")))
                Me.DTP_Time4.Value = CDate(dt.Rows(0)("UP_Time4"))
                Me.DTP_Time5_B.Value = DateAdd(DateInterval.Minute, 1, Convert.ToDateTime(dt.Rows(0)("UP_Time4")))
                Me.DTP_Time5.Value = CDate(dt.Rows(0)("UP_Time5"))
                Me.DTP_Time6_B.Value = DateAdd(DateInterval.Minute, 1, Convert.ToDateTime(dt.Rows(0)("UP_Time5")))
                Me.DTP_Time6.Value = CDate(dt.Rows(0)("UP_Time6"))
                Me.DTP_Time7_B.Value = DateAdd(DateInterval.Minute, 1, Convert.ToDateTime(dt.Rows(0)("UP_Time6")))
                Me.DTP_Time7.Value = CDate(dt.Rows(0)("UP_Time7"))
                Me.DTP_Time8_B.Value = DateAdd(DateInterval.Minute, 1, Convert.ToDateTime(dt.Rows(0)("UP_Time7")))
                ' Only the ends of slots 1 to 7 are stored, so the end of slot 8 is set here
                ' rather than read.
                Me.DTP_Time8.Value = Convert.ToDateTime("2006/10/20 23:59")
            Case UserProfileType.AddNew
                ' A new profile needs an id typed in, so the id box is unlocked only in this mode.
                Me.TB_UserID.ReadOnly = False
                ' Default boundaries fall at 06:00, 08:00, 10:00, 12:00, 14:00, 18:00 and 20:00,
                ' and each start is one minute after the previous end. PB_Default_Click restores
                ' the same times.
                Me.DTP_Time1_B.Value = Convert.ToDateTime("2006/10/20 00:00")
                Me.DTP_Time1.Value = Convert.ToDateTime("2006/10/20 06:00")
                Me.DTP_Time2_B.Value = Convert.ToDateTime("2006/10/20 06:01")
                Me.DTP_Time2.Value = Convert.ToDateTime("2006/10/20 08:00")
                Me.DTP_Time3_B.Value = Convert.ToDateTime("2006/10/20 08:01")
                Me.DTP_Time3.Value = Convert.ToDateTime("2006/10/20 10:00")
                Me.DTP_Time4_B.Value = Convert.ToDateTime("2006/10/20 10:01")
                Me.DTP_Time4.Value = Convert.ToDateTime("2006/10/20 12:00")
                Me.DTP_Time5_B.Value = Convert.ToDateTime("2006/10/20 12:01")
                Me.DTP_Time5.Value = Convert.ToDateTime("2006/10/20 14:00")
                Me.DTP_Time6_B.Value = Convert.ToDateTime("2006/10/20 14:01")
                Me.DTP_Time6.Value = Convert.ToDateTime("2006/10/20 18:00")
                Me.DTP_Time7_B.Value = Convert.ToDateTime("2006/10/20 18:01")
                Me.DTP_Time7.Value = Convert.ToDateTime("2006/10/20 20:00")
                Me.DTP_Time8_B.Value = Convert.ToDateTime("2006/10/20 20:01")
                Me.DTP_Time8.Value = Convert.ToDateTime("2006/10/20 23:59")
        End Select
        setToolTip()
    End Sub

    Private Sub setToolTip()
        Me.TT_UserProfile.SetToolTip(PB_Save, MainForm.rm.GetString("Button_Save"))
        Me.TT_UserProfile.SetToolTip(PB_Default, MainForm.rm.GetString("Button_Default"))
    End Sub

    ''' <summary>
    ''' "BG" hides all six pressure labels and the four pressure boxes. "BP" hides the glucose
    ''' label, its unit label, Label17 and both glucose boxes, then moves the pressure controls to
    ''' fixed rows. Any other type changes nothing.
    ''' </summary>
    Private Sub AdjustObj()
        Dim g As New GetData
        ShowType = g.getShowType

        If ShowType = "BG" Then
            Me.Label8.Visible = False
            Me.Label20.Visible = False
            Me.Label25.Visible = False
            Me.Label26.Visible = False
            Me.Label18.Visible = False
            Me.Label19.Visible = False
            Me.TB_Sys_TargetL.Visible = False
            Me.TB_Sys_TargetU.Visible = False
            Me.TB_Dia_TargetL.Visible = False
            Me.TB_Dia_TargetU.Visible = False
        ElseIf ShowType = "BP" Then
            Me.Label7.Visible = False
            Me.Label24.Visible = False
            Me.Label17.Visible = False
            Me.TB_TargetL.Visible = False
            Me.TB_TargetU.Visible = False
            ' These are fixed pixel positions, independent of the designer layout, so moving
            ' controls in the designer means revising these points to match.
            Me.Label8.Location = New Point(17, 201)
            Me.Label20.Location = New Point(17, 231)
            Me.Label25.Location = New Point(519, 198)
            Me.Label26.Location = New Point(519, 231)
            Me.Label18.Location = New Point(404, 201)
            Me.Label19.Location = New Point(404, 231)
            Me.TB_Sys_TargetL.Location = New Point(312, 198)
            Me.TB_Sys_TargetU.Location = New Point(437, 198)
            Me.TB_Dia_TargetL.Location = New Point(312, 228)
            Me.TB_Dia_TargetU.Location = New Point(437, 228)
        End If

    End Sub

    ''' <summary>
    ''' One handler serves slots 1 to 7 and finds the related pickers from the sender's name. Slot
    ''' 8's end is not handled, because its end is fixed at 23:59. Setting e.Cancel keeps focus on
    ''' the picker until the value is accepted.
    ''' </summary>
    Private Sub DTP_Time1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles DTP_Time2.Validating, DTP_Time3.Validating, DTP_Time1.Validating, DTP_Time4.Validating, DTP_Time5.Validating, DTP_Time6.Validating, DTP_Time7.Validating
        Dim dtp_name1 As String = CType(sender, DateTimePicker).Name
        ' The name slicing requires names of the form DTP_TimeN with a single-digit N. For
        ' DTP_Time3, Substring(0, 9) plus "_B" gives DTP_Time3_B, and the digit 3 plus one gives
        ' DTP_Time4. Both lookups search TableLayoutPanel2, so every slot picker must sit in that
        ' panel.
        Dim control_B As DateTimePicker = GetFormControlByName(Me.TableLayoutPanel2, dtp_name1.Substring(0, 9) + "_B")
        Dim control_N As DateTimePicker = GetFormControlByName(Me.TableLayoutPanel2, dtp_name1.Substring(0, 8) + Convert.ToString(Convert.ToInt32(dtp_name1.Substring(8, 1)) + 1))

        ' Accepts a value only if it is strictly after this slot's start and strictly before the
        ' next slot's end minus one minute, comparing FormatTime results. Example: for slot 3 with
        ' start 08:01 and DTP_Time4 at 12:00, both 08:01 and 11:59 are rejected while 10:00
        ' passes. This leaves room for the next slot's start at this end plus one minute.
        If (FormatTime(CType(sender, DateTimePicker).Value) <= FormatTime(control_B.Value) Or FormatTime(CType(sender, DateTimePicker).Value) >= FormatTime(DateAdd(DateInterval.Minute, -1, control_N.Value))) Then
            MsgBox(MainForm.rm.GetString("Msg_SetSlotErr"), MsgBoxStyle.OkOnly, MainForm.rm.GetString("FormTitle"))
            e.Cancel = True
        Else
            Dim control_N_B As DateTimePicker = GetFormControlByName(Me.TableLayoutPanel2, dtp_name1.Substring(0, 8) + Convert.ToString(Convert.ToInt32(dtp_name1.Substring(8, 1)) + 1) + "_B")
            ' On success the next slot's start is set one minute after this end, so the slots stay
            ' back to back with no gaps.
            control_N_B.Value = DateAdd(DateInterval.Minute, 1, CType(sender, DateTimePicker).Value)
        End If

    End Sub

    ''' <summary>
    ''' Builds the parameters on a throwaway OleDbCommand and returns that command's collection.
    ''' OleDb binds parameters by position, not by name, so the order added here is the order the
    ''' add or edit statement receives. UP_AutoID goes last and only in Edit mode. The
    ''' Convert.ToSingle calls expect numeric text, which PB_Save_Click checks before calling this.
    ''' </summary>
    Private Function getParameters() As OleDbParameterCollection
        Dim cmd As New OleDbCommand

        cmd.Parameters.AddWithValue("UP_UserID", Me.TB_UserID.Text.Trim)
        cmd.Parameters.AddWithValue("UP_Name", Me.TB_UserName.Text.Trim)
        cmd.Parameters.AddWithValue("UP_Birthdat", Me.DTP_Birthday.Value.Date)
        ' Male stores 0. Anything else stores 1, including the case where neither button is
        ' checked.
        cmd.Parameters.AddWithValue("UP_Sex", If(Me.RB_Male.Checked = True, 0, 1))
        ' Only the columns for the active height unit carry data, and the other unit's columns are
        ' written as 0. For example, unit 2 with 5 ft 9 in stores UP_Height 0, UP_Height1 5 and
        ' UP_Height2 9. Any setting other than 1 takes the Else branch.
        If My.Settings.SHeightUnit = 1 Then
            cmd.Parameters.AddWithValue("UP_Height", Convert.ToSingle(Me.TB_Height.Text))
            cmd.Parameters.AddWithValue("UP_Height1", 0)
            cmd.Parameters.AddWithValue("UP_Height2", 0)
        Else
            cmd.Parameters.AddWithValue("UP_Height", 0)
            cmd.Parameters.AddWithValue("UP_Height1", Convert.ToSingle(Me.TB_Height.Text))
            cmd.Parameters.AddWithValue("UP_Height2", Convert.ToSingle(Me.TB_Height1.Text))
        End If
        cmd.Parameters.AddWithValue("UP_Weight", chDBValue_Weight(Convert.ToSingle(Me.TB_Weight.Text)))
        ' Both glucose columns are written on every save. The typed value goes to the column read
        ' back for the current unit, and the other column gets it through BGValue1 (unit 1) or
        ' BGValue2 (any other unit), which keeps the two in step when the unit setting changes.
        If My.Settings.SBGUnit = 1 Then
            cmd.Parameters.AddWithValue("UP_TargetU", Convert.ToSingle(Me.TB_TargetU.Text))
            cmd.Parameters.AddWithValue("UP_TargetU1", BGValue1(Convert.ToSingle(Me.TB_TargetU.Text)))
            cmd.Parameters.AddWithValue("UP_TargetL", Convert.ToSingle(Me.TB_TargetL.Text))
            cmd.Parameters.AddWithValue("UP_TargetL1", BGValue1(Convert.ToSingle(Me.TB_TargetL.Text)))
        Else
            cmd.Parameters.AddWithValue("UP_TargetU", BGValue2(Convert.ToSingle(Me.TB_TargetU.Text)))
            cmd.Parameters.AddWithValue("UP_TargetU1", Convert.ToSingle(Me.TB_TargetU.Text))
            cmd.Parameters.AddWithValue("UP_TargetL", BGValue2(Convert.ToSingle(Me.TB_TargetL.Text)))
            cmd.Parameters.AddWithValue("UP_TargetL1", Convert.ToSingle(Me.TB_TargetL.Text))
        End If
        ' Only the ends of slots 1 to 7 are saved. Load rebuilds every start from the previous
        ' end, and slot 8's end is fixed.
        cmd.Parameters.AddWithValue("UP_Time1", FormatTime(Me.DTP_Time1.Value))
        cmd.Parameters.AddWithValue("UP_Time2", FormatTime(Me.DTP_Time2.Value))
        cmd.Parameters.AddWithValue("UP_Time3", FormatTime(Me.DTP_Time3.Value))
        cmd.Parameters.AddWithValue("UP_Time4", FormatTime(Me.DTP_Time4.Value))
        cmd.Parameters.AddWithValue("UP_Time5", FormatTime(Me.DTP_Time5.Value))
        cmd.Parameters.AddWithValue("UP_Time6", FormatTime(Me.DTP_Time6.Value))
        cmd.Parameters.AddWithValue("UP_Time7", FormatTime(Me.DTP_Time7.Value))
        ' Pressures always pass through chDBValue_BP whatever the unit; Load reverses this with
        ' chFormValue_BP.
        cmd.Parameters.AddWithValue("UP_Sys_TargetU", chDBValue_BP(Convert.ToSingle(Me.TB_Sys_TargetU.Text)))
        cmd.Parameters.AddWithValue("UP_Sys_TargetL", chDBValue_BP(Convert.ToSingle(Me.TB_Sys_TargetL.Text)))
        cmd.Parameters.AddWithValue("UP_Dia_TargetU", chDBValue_BP(Convert.ToSingle(Me.TB_Dia_TargetU.Text)))
        cmd.Parameters.AddWithValue("UP_Dia_TargetL", chDBValue_BP(Convert.ToSingle(Me.TB_Dia_TargetL.Text)))

        If Me.WType = UserProfileType.Edit Then
            cmd.Parameters.AddWithValue("UP_AutoID", Me.AutoID)
        End If

        Return cmd.Parameters
    End Function

    Private Sub TabPage1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage1.Click

    End Sub

    ''' <summary>
    ''' The save button swaps between three images for hover, press and normal. Releasing the mouse
    ''' returns to the hover image because the pointer is still over the button.
    ''' </summary>
    Private Sub PB_Save_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PB_Save.MouseEnter
        Me.PB_Save.Image = My.Resources.Button_Save_Move
    End Sub

    Private Sub PB_Save_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PB_Save.MouseDown
        Me.PB_Save.Image = My.Resources.Button_Save_Enter
    End Sub

    Private Sub PB_Save_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PB_Save.MouseUp
        Me.PB_Save.Image = My.Resources.Button_Save_Move
    End Sub

    Private Sub PB_Save_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PB_Save.MouseLeave
        Me.PB_Save.Image = My.Resources.Button_Save
    End Sub

    ''' <summary>
    ''' The checks run in a fixed order and stop at the first failure, each showing its own message.
    ''' All of them must pass before getParameters runs, because its numeric conversions would throw
    ''' on the text these checks reject.
    ''' </summary>
    Private Sub PB_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PB_Save.Click

        If Me.TB_UserName.Text.Trim = "" Then
            MsgBox(MainForm.rm.GetString("Msg_NotEmpty"), MsgBoxStyle.OkOnly, MainForm.rm.GetString("FormTitle"))
            Exit Sub
        End If

        'Check Height
        If Not Check_Height() Then
            Exit Sub
        End If

        ' Inches are checked only when height is entered as feet plus inches; in unit 1 the inch
        ' box is hidden and not validated.
        If My.Settings.SHeightUnit = 2 Then
            'Check Inch
            If Not Check_Inch() Then
                Exit Sub
            End If
        End If

        'Check Weight
        If Not Check_Weight() Then
            Exit Sub
        End If

        'Check Blood Glucose
        If Not Check_Glucose_Low() Then
            Exit Sub
        End If
        If Not Check_Glucose_High() Then
            Exit Sub
        End If
        Dim tr As String
        ' Runs only after both glucose boxes have passed their checks, so both strings convert. A
        ' non-empty result is the localized lower-above-upper message.
        tr = Compare2Num(Me.TB_TargetL.Text, Me.TB_TargetU.Text)
        If tr <> "" Then
            MsgBox(tr, MsgBoxStyle.OkOnly, MainForm.rm.GetString("FormTitle"))
            Exit Sub
        End If

        'Check Blood Pressure:Sys
        If Not Check_SysBlood_Low() Then
            Exit Sub
        End If
        If Not Check_SysBlood_High() Then
            Exit Sub
        End If
        tr = Compare2Num(Me.TB_Sys_TargetL.Text, Me.TB_Sys_TargetU.Text)
        If tr <> "" Then
            MsgBox(tr, MsgBoxStyle.OkOnly, MainForm.rm.GetString("FormTitle"))
            Exit Sub
        End If

        'Check Blood Pressure:Dia
        If Not Check_DiaBlood_Low() Then
            Exit Sub
        End If
        If Not Check_DiaBlood_High() Then
            Exit Sub
        End If
        tr = Compare2Num(Me.TB_Dia_TargetL.Text, Me.TB_Dia_TargetU.Text)
        If tr <> "" Then
            MsgBox(tr, MsgBoxStyle.OkOnly, MainForm.rm.GetString("FormTitle"))
            Exit Sub
        End If

        ' res stays 0 when WType is neither mode, and that shows Error. A positive result from
        ' EditUser or AddUser counts as success and makes MainForm reload its combo.
        Dim gd As New GetData
        Dim res As Int16 = 0
        If Me.WType = UserProfileType.Edit Then
            res = Convert.ToInt16(gd.EditUser(Me.getParameters))
        ElseIf Me.WType = UserProfileType.AddNew Then
            res = Convert.ToInt16(gd.AddUser(Me.getParameters))
        End If
        If res > 0 Then
            MsgBox("OK!", MsgBoxStyle.OkOnly, MainForm.rm.GetString("FormTitle"))
            MainForm.REflashCombo()
        Else
            MsgBox("Error", MsgBoxStyle.OkOnly, MainForm.rm.GetString("FormTitle"))
        End If
    End Sub

    ''' <summary>
    ''' The brush covers the whole client area while only the clip rectangle is filled, so partial
    ''' repaints continue the same gradient. Painting this tab also hides PB_Default, and
    ''' TabPage2_Paint shows it again, so the button stays visible only while the slot tab is the
    ''' one being drawn.
    ''' </summary>
    Private Sub TabPage1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles TabPage1.Paint
        Dim brsh As New Drawing.Drawing2D.LinearGradientBrush(TabPage1.ClientRectangle, Color.White, Color.SteelBlue, Drawing.Drawing2D.LinearGradientMode.Vertical)
        e.Graphics.FillRectangle(brsh, e.ClipRectangle)
        brsh.Dispose()
        PB_Default.Visible = False
    End Sub

    ''' <summary>
    ''' Same gradient as TabPage1. Showing PB_Default here offers the slot defaults only on the slot
    ''' tab.
    ''' </summary>
    Private Sub TabPage2_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles TabPage2.Paint
        Dim brsh As New Drawing.Drawing2D.LinearGradientBrush(TabPage2.ClientRectangle, Color.White, Color.SteelBlue, Drawing.Drawing2D.LinearGradientMode.Vertical)
        e.Graphics.FillRectangle(brsh, e.ClipRectangle)
        brsh.Dispose()
        PB_Default.Visible = True
    End Sub

    ''' <summary>
    ''' After Check_Weight shows its own message, the box is reset to 0 and focus is sent back to
    ''' it.
    ''' </summary>
    Private Sub TB_Weight_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TB_Weight.Validated
        If Not Me.Check_Weight Then
            Me.TB_Weight.Text = "0"
            Me.TB_Weight.Focus()
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Compares the two values as Single. Equal values pass, so 80 and 80 returns empty text. Both
    ''' strings must parse, and each caller in PB_Save_Click checks both boxes first.
    ''' </summary>
    Private Function Compare2Num(ByVal low As String, ByVal high As String) As String
        If Convert.ToSingle(low) > Convert.ToSingle(high) Then
            Return MainForm.rm.GetString("MSG_Upper_Lower")
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' The integer parse comes first for both units, so "170.5" fails with MSG_Integer before any
    ''' range check. NumberStyles.Integer still accepts surrounding spaces and a leading sign, and
    ''' the InvariantInfo format means no culture-specific symbols are expected.
    ''' </summary>
    Private Function Check_Height() As Boolean
        Dim height As Double
        If Double.TryParse(Me.TB_Height.Text, Globalization.NumberStyles.Integer, Globalization.NumberFormatInfo.InvariantInfo, height) = False Then
            MsgBox(MainForm.rm.GetString("MSG_Integer"), MsgBoxStyle.OkOnly, MainForm.rm.GetString("FormTitle"))
            Return False
        End If

        ' Unit 2 (feet) passes bounds 0 and 99 to CheckTypeAndRange2, and unit 1 passes 0 and 999.
        ' Any other setting skips the range check and returns True.
        Select Case My.Settings.SHeightUnit
            Case 2
                If CheckTypeAndRange2(Me.TB_Height.Text, 0, 99) = False Then
                    MsgBox(MainForm.rm.GetString("MSG_Value_0To99"), MsgBoxStyle.OkOnly, MainForm.rm.GetString("FormTitle"))
                    Return False
                End If
            Case 1
                If CheckTypeAndRange2(Me.TB_Height.Text, 0, 999) = False Then
                    MsgBox(MainForm.rm.GetString("MSG_Value_0To999"), MsgBoxStyle.OkOnly, MainForm.rm.GetString("FormTitle"))
                    Return False
                End If
        End Select
        Return True
    End Function

    ''' <summary>
    ''' Applies the same two-step check to the inch box with bounds 0 and 11; only PB_Save_Click in
    ''' unit 2 and the box's own Validated handler call it.
    ''' </summary>
    Private Function Check_Inch() As Boolean
        Dim inch As Double
        If Double.TryParse(Me.TB_Height1.Text, Globalization.NumberStyles.Integer, Globalization.NumberFormatInfo.InvariantInfo, inch) = False Then
            MsgBox(MainForm.rm.GetString("MSG_Integer"), MsgBoxStyle.OkOnly, MainForm.rm.GetString("FormTitle"))
            Return False
        End If

        If CheckTypeAndRange2(Me.TB_Height1.Text, 0, 11) = False Then
            MsgBox(MainForm.rm.GetString("MSG_Value_0To11"), MsgBoxStyle.OkOnly, MainForm.rm.GetString("FormTitle"))
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Weight must be integer text and is then given bounds 0 and 999, whichever weight unit is
    ''' set.
    ''' </summary>
    Private Function Check_Weight() As Boolean
        '體重
        Dim weight As Double
        If Double.TryParse(Me.TB_Weight.Text, Globalization.NumberStyles.Integer, Globalization.NumberFormatInfo.InvariantInfo, weight) = False Then
            MsgBox(MainForm.rm.GetString("MSG_Integer"), MsgBoxStyle.OkOnly, MainForm.rm.GetString("FormTitle"))
            Return False
        End If

        If CheckTypeAndRange2(Me.TB_Weight.Text, 0, 999) = False Then
            MsgBox(MainForm.rm.GetString("MSG_Value_0To999"), MsgBoxStyle.OkOnly, MainForm.rm.GetString("FormTitle"))
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Unit 1 demands integer text. Other units use NumberStyles.Any with the invariant format, so
    ''' decimals such as "4.4" parse with a dot but not with a comma used as the decimal mark. In
    ''' both cases the text then goes to CheckTypeAndRange2 with bounds 0 and 999.
    ''' </summary>
    Private Function Check_Glucose_Low() As Boolean
        Dim Glucose As Double
        If My.Settings.SBGUnit = 1 Then
            If Double.TryParse(Me.TB_TargetL.Text, Globalization.NumberStyles.Integer, Globalization.NumberFormatInfo.InvariantInfo, Glucose) = False Then
                MsgBox(MainForm.rm.GetString("MSG_Integer"), MsgBoxStyle.OkOnly, MainForm.rm.GetString("FormTitle"))
                Return False
            End If
        Else
            If Double.TryParse(Me.TB_TargetL.Text, Globalization.NumberStyles.Any, Globalization.NumberFormatInfo.InvariantInfo, Glucose) = False Then
                MsgBox(MainForm.rm.GetString("MSG_Numeric"), MsgBoxStyle.OkOnly, MainForm.rm.GetString("FormTitle"))
                Return False
            End If
        End If

        If CheckTypeAndRange2(Me.TB_TargetL.Text, 0, 999) = False Then
            MsgBox(MainForm.rm.GetString("MSG_Value_0To999"), MsgBoxStyle.OkOnly, MainForm.rm.GetString("FormTitle"))
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Applies to the upper glucose box the same unit-dependent parse and 0 to 999 bounds as
    ''' Check_Glucose_Low.
    ''' </summary>
    Private Function Check_Glucose_High() As Boolean
        Dim Glucose As Double
        If My.Settings.SBGUnit = 1 Then
            If Double.TryParse(Me.TB_TargetU.Text, Globalization.NumberStyles.Integer, Globalization.NumberFormatInfo.InvariantInfo, Glucose) = False Then
                MsgBox(MainForm.rm.GetString("MSG_Integer"), MsgBoxStyle.OkOnly, MainForm.rm.GetString("FormTitle"))
                Return False
            End If
        Else
            If Double.TryParse(Me.TB_TargetU.Text, Globalization.NumberStyles.Any, Globalization.NumberFormatInfo.InvariantInfo, Glucose) = False Then
                MsgBox(MainForm.rm.GetString("MSG_Numeric"), MsgBoxStyle.OkOnly, MainForm.rm.GetString("FormTitle"))
                Return False
            End If
        End If

        If CheckTypeAndRange2(Me.TB_TargetU.Text, 0, 999) = False Then
            MsgBox(MainForm.rm.GetString("MSG_Value_0To999"), MsgBoxStyle.OkOnly, MainForm.rm.GetString("FormTitle"))
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' The pressure boxes follow the glucose pattern, keyed on the pressure unit instead: integer
    ''' text for unit 1, any numeric text for other units, then bounds 0 and 999.
    ''' </summary>
    Private Function Check_SysBlood_Low() As Boolean
        '血壓收縮壓
        Dim Pressure As Double
        If My.Settings.SBPUnit = 1 Then
            If Double.TryParse(Me.TB_Sys_TargetL.Text, Globalization.NumberStyles.Integer, Globalization.NumberFormatInfo.InvariantInfo, Pressure) = False Then
                MsgBox(MainForm.rm.GetString("MSG_Integer"), MsgBoxStyle.OkOnly, MainForm.rm.GetString("FormTitle"))
                Return False
            End If
        Else
            If Double.TryParse(Me.TB_Sys_TargetL.Text, Globalization.NumberStyles.Any, Globalization.NumberFormatInfo.InvariantInfo, Pressure) = False Then
                MsgBox(MainForm.rm.GetString("MSG_Numeric"), MsgBoxStyle.OkOnly, MainForm.rm.GetString("FormTitle"))
                Return False
            End If
        End If

        If CheckTypeAndRange2(Me.TB_Sys_TargetL.Text, 0, 999) = False Then
            MsgBox(MainForm.rm.GetString("MSG_Value_0To999"), MsgBoxStyle.OkOnly, MainForm.rm.GetString("FormTitle"))
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Applies to the upper systolic box the same checks as Check_SysBlood_Low.
    ''' </summary>
    Private Function Check_SysBlood_High() As Boolean
        '血壓收縮壓
        Dim Pressure As Double
        If My.Settings.SBPUnit = 1 Then
            If Double.TryParse(Me.TB_Sys_TargetU.Text, Globalization.NumberStyles.Integer, Globalization.NumberFormatInfo.InvariantInfo, Pressure) = False Then
                MsgBox(MainForm.rm.GetString("MSG_Integer"), MsgBoxStyle.OkOnly, MainForm.rm.GetString("FormTitle"))
                Return False
            End If
        Else
            If Double.TryParse(Me.TB_Sys_TargetU.Text, Globalization.NumberStyles.Any, Globalization.NumberFormatInfo.InvariantInfo, Pressure) = False Then
                MsgBox(MainForm.rm.GetString("MSG_Numeric"), MsgBoxStyle.OkOnly, MainForm.rm.GetString("FormTitle"))
                Return False
            End If
        End If

        If CheckTypeAndRange2(Me.TB_Sys_TargetU.Text, 0, 999) = False Then
            MsgBox(MainForm.rm.GetString("MSG_Value_0To999"), MsgBoxStyle.OkOnly, MainForm.rm.GetString("FormTitle"))
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Applies to the lower diastolic box the same pressure-unit parse and 0 to 999 bounds.
    ''' </summary>
    Private Function Check_DiaBlood_Low() As Boolean
        '血壓舒張壓
        Dim Pressure As Double
        If My.Settings.SBPUnit = 1 Then
            If Double.TryParse(Me.TB_Dia_TargetL.Text, Globalization.NumberStyles.Integer, Globalization.NumberFormatInfo.InvariantInfo, Pressure) = False Then
                MsgBox(MainForm.rm.GetString("MSG_Integer"), MsgBoxStyle.OkOnly, MainForm.rm.GetString("FormTitle"))
                Return False
            End If
        Else
            If Double.TryParse(Me.TB_Dia_TargetL.Text, Globalization.NumberStyles.Any, Globalization.NumberFormatInfo.InvariantInfo, Pressure) = False Then
                MsgBox(MainForm.rm.GetString("MSG_Numeric"), MsgBoxStyle.OkOnly, MainForm.rm.GetString("FormTitle"))
                Return False
            End If
        End If

        If CheckTypeAndRange2(Me.TB_Dia_TargetL.Text, 0, 999) = False Then
            MsgBox(MainForm.rm.GetString("MSG_Value_0To999"), MsgBoxStyle.OkOnly, MainForm.rm.GetString("FormTitle"))
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Applies to the upper diastolic box the same checks as Check_DiaBlood_Low.
    ''' </summary>
    Private Function Check_DiaBlood_High() As Boolean
        '血壓舒張壓
        Dim Pressure As Double
        If My.Settings.SBPUnit = 1 Then
            If Double.TryParse(Me.TB_Dia_TargetU.Text, Globalization.NumberStyles.Integer, Globalization.NumberFormatInfo.InvariantInfo, Pressure) = False Then
                MsgBox(MainForm.rm.GetString("MSG_Integer"), MsgBoxStyle.OkOnly, MainForm.rm.GetString("FormTitle"))
                Return False
            End If
        Else
            If Double.TryParse(Me.TB_Dia_TargetU.Text, Globalization.NumberStyles.Any, Globalization.NumberFormatInfo.InvariantInfo, Pressure) = False Then
                MsgBox(MainForm.rm.GetString("MSG_Numeric"), MsgBoxStyle.OkOnly, MainForm.rm.GetString("FormTitle"))
                Return False
            End If
        End If

        If CheckTypeAndRange2(Me.TB_Dia_TargetU.Text, 0, 999) = False Then
            MsgBox(MainForm.rm.GetString("MSG_Value_0To999"), MsgBoxStyle.OkOnly, MainForm.rm.GetString("FormTitle"))
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' A failed height check resets the box to 0 and sends focus back to it; the message comes from
    ''' Check_Height.
    ''' </summary>
    Private Sub TB_Height_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TB_Height.Validated
        If Not Me.Check_Height Then
            Me.TB_Height.Text = "0"
            Me.TB_Height.Focus()
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' A failed inch check resets the inch box to 0 and sends focus back to it.
    ''' </summary>
    Private Sub TB_Height1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TB_Height1.Validated
        If Not Me.Check_Inch Then
            Me.TB_Height1.Text = "0"
            Me.TB_Height1.Focus()
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' If the check fails, or the lower bound is above the upper, the box is reset to 80 in unit 1
    ''' or to chFormValue_BG(80) otherwise, and focus returns to it. The comparison also converts
    ''' the upper box, so it relies on that box holding numeric text, which the upper box's own
    ''' Validated handler puts back when needed.
    ''' </summary>
    Private Sub TB_TargetL_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TB_TargetL.Validated
        Dim wrongValue As Boolean = False
        If Me.Check_Glucose_Low Then
            If Convert.ToSingle(Me.TB_TargetL.Text) > Convert.ToSingle(Me.TB_TargetU.Text) Then
                MsgBox(MainForm.rm.GetString("MSG_Upper_Lower"), MsgBoxStyle.OkOnly, MainForm.rm.GetString("FormTitle"))
                wrongValue = True
            End If
        Else
            wrongValue = True
        End If

        ' The fallback is given in unit-1 terms and converted for display in other units, so every
        ' unit gets the same target.
        If wrongValue Then
            If My.Settings.SBGUnit = 1 Then
                Me.TB_TargetL.Text = "80"
            Else
                Me.TB_TargetL.Text = Convert.ToString(chFormValue_BG(80))
            End If

            Me.TB_TargetL.Focus()
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as the lower glucose handler, with fallback 90 for the lower systolic target,
    ''' passed through chFormValue_BP in units other than 1.
    ''' </summary>
    Private Sub TB_Sys_TargetL_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TB_Sys_TargetL.Validated
        Dim wrongValue As Boolean = False
        If Me.Check_SysBlood_Low Then
            If Convert.ToSingle(Me.TB_Sys_TargetL.Text) > Convert.ToSingle(Me.TB_Sys_TargetU.Text) Then
                MsgBox(MainForm.rm.GetString("MSG_Upper_Lower"), MsgBoxStyle.OkOnly, MainForm.rm.GetString("FormTitle"))
                wrongValue = True
            End If
        Else
            wrongValue = True
        End If

        If wrongValue Then
            If My.Settings.SBPUnit = 1 Then
                Me.TB_Sys_TargetL.Text = "90"
            Else
                Me.TB_Sys_TargetL.Text = Convert.ToString(chFormValue_BP(90))
            End If

            Me.TB_Sys_TargetL.Focus()
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for the lower diastolic target, with fallback 60.
    ''' </summary>
    Private Sub TB_Dia_TargetL_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TB_Dia_TargetL.Validated
        Dim wrongvalue As Boolean = False
        If Me.Check_DiaBlood_Low Then
            If Convert.ToSingle(Me.TB_Dia_TargetL.Text) > Convert.ToSingle(Me.TB_Dia_TargetU.Text) Then
                MsgBox(MainForm.rm.GetString("MSG_Upper_Lower"), MsgBoxStyle.OkOnly, MainForm.rm.GetString("FormTitle"))
                wrongvalue = True
            End If
        Else
            wrongvalue = True
        End If

        If wrongvalue Then
            If My.Settings.SBPUnit = 1 Then
                Me.TB_Dia_TargetL.Text = "60"
            Else
                Me.TB_Dia_TargetL.Text = Convert.ToString(chFormValue_BP(60))
            End If

            Me.TB_Dia_TargetL.Focus()
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Makes the same lower-above-upper comparison, but here the upper box is the one reset, to 140
    ''' or to chFormValue_BG(140), so an upper value typed below the lower is replaced rather than
    ''' the lower.
    ''' </summary>
    Private Sub TB_TargetU_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TB_TargetU.Validated
        Dim wrongValue As Boolean = False
        If Me.Check_Glucose_High Then
            If Convert.ToSingle(Me.TB_TargetL.Text) > Convert.ToSingle(Me.TB_TargetU.Text) Then
                MsgBox(MainForm.rm.GetString("MSG_Upper_Lower"), MsgBoxStyle.OkOnly, MainForm.rm.GetString("FormTitle"))
                wrongValue = True
            End If
        Else
            wrongValue = True
        End If

        If wrongValue Then
            If My.Settings.SBGUnit = 1 Then
                Me.TB_TargetU.Text = "140"
            Else
                Me.TB_TargetU.Text = Convert.ToString(chFormValue_BG(140))
            End If

            Me.TB_TargetU.Focus()
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Upper systolic target with fallback 120. A value below the lower systolic target resets this
    ''' box.
    ''' </summary>
    Private Sub TB_Sys_TargetU_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TB_Sys_TargetU.Validated
        Dim wrongvalue As Boolean = False
        If Me.Check_SysBlood_High Then
            If Convert.ToSingle(Me.TB_Sys_TargetL.Text) > Convert.ToSingle(Me.TB_Sys_TargetU.Text) Then
                MsgBox(MainForm.rm.GetString("MSG_Upper_Lower"), MsgBoxStyle.OkOnly, MainForm.rm.GetString("FormTitle"))
                wrongvalue = True
            End If
        Else
            wrongvalue = True
        End If
        If wrongvalue Then
            If My.Settings.SBPUnit = 1 Then
                Me.TB_Sys_TargetU.Text = "120"
            Else
                Me.TB_Sys_TargetU.Text = Convert.ToString(chFormValue_BP(120))
            End If

            Me.TB_Sys_TargetU.Focus()
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Upper diastolic target with fallback 90.
    ''' </summary>
    Private Sub TB_Dia_TargetU_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TB_Dia_TargetU.Validated
        Dim wrongvalue As Boolean = False
        If Me.Check_DiaBlood_High Then
            If Convert.ToSingle(Me.TB_Dia_TargetL.Text) > Convert.ToSingle(Me.TB_Dia_TargetU.Text) Then
                MsgBox(MainForm.rm.GetString("MSG_Upper_Lower"), MsgBoxStyle.OkOnly, MainForm.rm.GetString("FormTitle"))
                wrongvalue = True
            End If
        Else
            wrongvalue = True
        End If
        If wrongvalue Then
            If My.Settings.SBPUnit = 1 Then
                Me.TB_Dia_TargetU.Text = "90"
            Else
                Me.TB_Dia_TargetU.Text = Convert.ToString(chFormValue_BP(90))
            End If

            Me.TB_Dia_TargetU.Focus()
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Only warns about an empty name. Unlike the numeric fields, the text is kept and focus moves
    ''' on, and PB_Save_Click repeats the check before saving.
    ''' </summary>
    Private Sub TB_UserName_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TB_UserName.Validated
        If Me.TB_UserName.Text.Trim = "" Then
            MsgBox(MainForm.rm.GetString("Msg_NotEmpty"), MsgBoxStyle.OkOnly, MainForm.rm.GetString("FormTitle"))
        End If
    End Sub

    ''' <summary>
    ''' Swaps the default-slots button between three images, like the save button: hover, press and
    ''' normal.
    ''' </summary>
    Private Sub PB_Default_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PB_Default.MouseEnter
        Me.PB_Default.Image = My.Resources.Button_AddNew_Move
    End Sub

    Private Sub PB_Default_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PB_Default.MouseDown
        Me.PB_Default.Image = My.Resources.Button_AddNew_Enter
    End Sub

    Private Sub PB_Default_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PB_Default.MouseLeave
        Me.PB_Default.Image = My.Resources.Button_AddNew
    End Sub

    Private Sub PB_Default_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PB_Default.MouseUp
        Me.PB_Default.Image = My.Resources.Button_AddNew_Move
    End Sub

    ''' <summary>
    ''' Restores the AddNew slot boundaries without touching any other field. Time-only strings such
    ''' as "06:00" parse onto the current date, while the first start and the last end keep the
    ''' fixed date used in Load.
    ''' </summary>
    Private Sub PB_Default_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PB_Default.Click
        Me.DTP_Time1_B.Value = Convert.ToDateTime("2006/10/20 00:00")
        Me.DTP_Time1.Value = Convert.ToDateTime("06:00")
        Me.DTP_Time2_B.Value = Convert.ToDateTime("06:01")
        Me.DTP_Time2.Value = Convert.ToDateTime("08:00")
        Me.DTP_Time3_B.Value = Convert.ToDateTime("08:01")
        Me.DTP_Time3.Value = Convert.ToDateTime("10:00")
        Me.DTP_Time4_B.Value = Convert.ToDateTime("10:01")
        Me.DTP_Time4.Value = Convert.ToDateTime("12:00")
        Me.DTP_Time5_B.Value = Convert.ToDateTime("12:01")
        Me.DTP_Time5.Value = Convert.ToDateTime("14:00")
        Me.DTP_Time6_B.Value = Convert.ToDateTime("14:01")
        Me.DTP_Time6.Value = Convert.ToDateTime("18:00")
        Me.DTP_Time7_B.Value = Convert.ToDateTime("18:01")
        Me.DTP_Time7.Value = Convert.ToDateTime("20:00")
        Me.DTP_Time8_B.Value = Convert.ToDateTime("20:01")
        Me.DTP_Time8.Value = Convert.ToDateTime("2006/10/20 23:59")
    End Sub

End Class
