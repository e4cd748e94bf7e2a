Imports System.Data.OleDb

''' <summary>
''' Adds a user in two steps: the settings first, since their units decide how the profile shows
''' its values, then the profile, which UserProfile's own save checks and stores.
''' </summary>
Public Class AddNewUser
    ''' <summary>
    ''' InitialApp: no user exists yet, and the program cannot go on without one.
    ''' </summary>
    Public Enum FType
        InitialApp = 0
        AddNew
    End Enum

    Private WType As FType
    Private UserProfile1 As UserProfile
    ''' <summary>
    ''' The settings chosen in the first step, stored for the new user ID.
    ''' </summary>
    Private UserSettings As OleDbParameterCollection
    Private UserAdded As Boolean

    Public Sub New(ByVal WorkType As FType)
        InitializeComponent()
        WType = WorkType
    End Sub

    Private Sub AddNewUser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        setText()
    End Sub

    Private Sub setText()
        Me.Text = MainForm.rm.GetString("MainForm_AddUser")
        Me.BT_Next.Text = MainForm.rm.GetString("Button_Next")
        Me.BT_Save.Text = MainForm.rm.GetString("Button_Save")
        Me.BT_Cancel.Text = MainForm.rm.GetString("Button_Cancel")
    End Sub

    ''' <summary>
    ''' The chosen units and language apply at once, so the profile shows its values in them.
    ''' </summary>
    Private Sub BT_Next_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_Next.Click
        If Not CheckTypeAndRange2(Me.SoftwareSet1.TB_COM.Text, 0, 16) Then
            MsgBox(MainForm.rm.GetString("Msg_ComportNum"), MsgBoxStyle.OkOnly, MainForm.rm.GetString("FormTitle"))
            Exit Sub
        End If
        UserSettings = Me.SoftwareSet1.getParameters
        My.Settings.SLang = Convert.ToInt32(UserSettings("US_Lang").Value)
        My.Settings.SBGUnit = Convert.ToInt32(UserSettings("US_BGUnit").Value)
        My.Settings.SBPUnit = Convert.ToInt32(UserSettings("US_BPUnit").Value)
        My.Settings.SHeightUnit = Convert.ToInt32(UserSettings("US_HeightUnit").Value)
        My.Settings.SWeightUnit = Convert.ToInt32(UserSettings("US_WeightUnit").Value)
        MainForm.setLocalResource(getGroupContext("en", "Language", My.Settings.SLang))
        setText()

        UserProfile1 = New UserProfile("", UserProfile.UserProfileType.AddNew)
        UserProfile1.Location = Me.SoftwareSet1.Location
        ' The ID is typed here; this dialog's own save checks it before the profile is stored.
        UserProfile1.Label1.Visible = True
        UserProfile1.TB_UserID.Visible = True
        UserProfile1.PB_Save.Visible = False
        ' Each box is checked when it is left, and every box when the dialog closes: the numbers
        ' start with the values the profile's own checks fall back to, targets checked in pairs.
        UserProfile1.TB_Height.Text = "0"
        UserProfile1.TB_Height1.Text = "0"
        UserProfile1.TB_Weight.Text = "0"
        UserProfile1.TB_TargetL.Text = Convert.ToString(chFormValue_BG(80))
        UserProfile1.TB_TargetU.Text = Convert.ToString(chFormValue_BG(140))
        UserProfile1.TB_Sys_TargetL.Text = Convert.ToString(chFormValue_BP(90))
        UserProfile1.TB_Sys_TargetU.Text = Convert.ToString(chFormValue_BP(120))
        UserProfile1.TB_Dia_TargetL.Text = Convert.ToString(chFormValue_BP(60))
        UserProfile1.TB_Dia_TargetU.Text = Convert.ToString(chFormValue_BP(90))
        Me.SoftwareSet1.Visible = False
        Me.Controls.Add(UserProfile1)
        Me.BT_Next.Visible = False
        Me.BT_Save.Visible = True
    End Sub

    ''' <summary>
    ''' An empty or known ID is refused before anything is stored. The settings row is stored
    ''' only once the profile's own save has stored the profile.
    ''' </summary>
    Private Sub BT_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_Save.Click
        Dim uid As String = UserProfile1.TB_UserID.Text.Trim
        Dim gd As New GetData
        If uid = "" Then
            MsgBox(MainForm.rm.GetString("Msg_NotEmpty"), MsgBoxStyle.OkOnly, MainForm.rm.GetString("FormTitle"))
            Exit Sub
        ElseIf gd.ifUserIDExist(uid) Then
            MsgBox(MainForm.rm.GetString("Msg_UserIDExist"), MsgBoxStyle.OkOnly, MainForm.rm.GetString("FormTitle"))
            Exit Sub
        End If
        Me.InvokeOnClick(UserProfile1.PB_Save, EventArgs.Empty)
        If Not gd.ifUserIDExist(uid) Then Exit Sub

        UserSettings("US_UserID").Value = uid
        gd.AddUserSystemSet(UserSettings)
        UserAdded = True
        MainForm.P_Panel = 0
        MainForm.ShowUser(uid)
        Me.Close()
    End Sub

    Private Sub BT_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_Cancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Closed without a new user: with no user at all the program ends at once, from whatever
    ''' dialogs are open; otherwise the current user's settings and language come back.
    ''' </summary>
    Private Sub AddNewUser_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If UserAdded Then Exit Sub
        If WType = FType.InitialApp Then
            End
        Else
            MainForm.setMySetting()
            MainForm.setLocalResource(getGroupContext("en", "Language", My.Settings.SLang))
        End If
    End Sub
End Class
