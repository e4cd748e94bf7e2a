''' <summary>
''' The main window: the user combo, the four panels of the current user and the add and delete
''' user dialogs. MainForm.Default is the running window, the same as the default instance.
''' </summary>
Public Class MainForm
    ''' <summary>
    ''' The interface strings of the current language, set by setLocalResource.
    ''' </summary>
    Public rm As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Teldalor.Strings_en", GetType(MainForm).Assembly)
    ''' <summary>
    ''' The panel shown: 0 glucose readings, 1 blood pressure readings, 2 profile, 3 settings.
    ''' </summary>
    Public P_Panel As Integer

    Public Shared ReadOnly Property [Default]() As MainForm
        Get
            Return My.Forms.MainForm
        End Get
    End Property

    ''' <summary>
    ''' Without any user the first one is asked for; else the saved user, or the first by name
    ''' when that user is gone, is shown.
    ''' </summary>
    Private Sub MainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim gd As New GetData
        If gd.ifFirstLogin Then
            Dim frmNewUser As New AddNewUser(AddNewUser.FType.InitialApp)
            frmNewUser.ShowDialog()
        Else
            If Not gd.ifUserIDExist(My.Settings.SUserID) Then
                My.Settings.SUserID = Convert.ToString(gd.getUserID().Rows(0).Item("UP_UserID"))
            End If
            ShowUser(My.Settings.SUserID)
        End If
        AdjustObj()
    End Sub

    ''' <summary>
    ''' Makes the user current: saved, with that user's settings and language, in the combo and
    ''' in the panel shown.
    ''' </summary>
    Friend Sub ShowUser(ByVal uid As String)
        My.Settings.SUserID = uid
        My.Settings.SUserName = Convert.ToString(New GetData().getUserDataTable(uid).Rows(0).Item("UP_Name"))
        setMySetting()
        setLocalResource(getGroupContext("en", "Language", My.Settings.SLang))
        REflashCombo()
        OpenPanel(P_Panel)
    End Sub

    ''' <summary>
    ''' Copies the current user's UserSystemSet row into My.Settings and saves it.
    ''' </summary>
    Public Sub setMySetting()
        Dim dt As DataTable = New GetData().getUserSystemSetTable(My.Settings.SUserID)
        With dt.Rows(0)
            My.Settings.SLang = Convert.ToInt32(.Item("US_Lang"))
            My.Settings.SBGUnit = Convert.ToInt32(.Item("US_BGUnit"))
            My.Settings.SBPUnit = Convert.ToInt32(.Item("US_BPUnit"))
            My.Settings.SHeightUnit = Convert.ToInt32(.Item("US_HeightUnit"))
            My.Settings.SWeightUnit = Convert.ToInt32(.Item("US_WeightUnit"))
            My.Settings.SMeter = Convert.ToInt32(.Item("US_Meter"))
            My.Settings.SCom = Convert.ToInt32(.Item("US_COM"))
        End With
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Points rm at the strings of the language ("en", "zh-TW") and relabels the window.
    ''' </summary>
    Public Sub setLocalResource(ByVal lang As String)
        rm = New Global.System.Resources.ResourceManager("Teldalor.Strings_" & lang, GetType(MainForm).Assembly)
        Me.Text = rm.GetString("FormTitle")
        Me.Label_User.Text = rm.GetString("Delete_UserName")
        Me.BT_AddUser.Text = rm.GetString("MainForm_AddUser")
        Me.BT_DeleteUser.Text = rm.GetString("MainForm_DeleteUser")
        Me.BT_BG.Text = rm.GetString("MainForm_BG")
        Me.BT_BP.Text = rm.GetString("MainForm_BP")
        Me.BT_Profile.Text = rm.GetString("UserData")
        Me.BT_Settings.Text = rm.GetString("MainForm_Settings")
    End Sub

    ''' <summary>
    ''' Refills the user combo by name and selects the current user.
    ''' </summary>
    Public Sub REflashCombo()
        Dim gd As New GetData
        Me.CB_User.DataSource = gd.getUserName()
        Me.CB_User.DisplayMember = "UP_Name"
        Dim dt As DataTable = gd.getUserDataTable(My.Settings.SUserID)
        If dt.Rows.Count > 0 Then
            Me.CB_User.SelectedIndex = Me.CB_User.FindStringExact(Convert.ToString(dt.Rows(0).Item("UP_Name")))
        End If
    End Sub

    ''' <summary>
    ''' "BG" hides the blood pressure button, "BP" the glucose one; anything else shows both.
    ''' </summary>
    Public Sub AdjustObj()
        Dim ShowType As String = New GetData().getShowType()
        Me.BT_BP.Visible = ShowType <> "BG"
        Me.BT_BG.Visible = ShowType <> "BP"
    End Sub

    ''' <summary>
    ''' Shows a new control of panel n for the current user, so it holds the stored data.
    ''' </summary>
    Public Sub OpenPanel(ByVal n As Integer)
        P_Panel = n
        Dim uid As String = My.Settings.SUserID
        Dim panel As Control
        Select Case n
            Case 1
                panel = New BPDataList(uid)
            Case 2
                panel = New UserProfile(uid, UserProfile.UserProfileType.Edit)
            Case 3
                panel = New SoftwareSet(uid, SoftwareSet.SoftwareSetType.Edit)
            Case Else
                panel = New BGDataList(uid)
        End Select
        Do While Me.PanelMain.Controls.Count > 0
            Me.PanelMain.Controls(0).Dispose()
        Loop
        Me.PanelMain.Controls.Add(panel)
    End Sub

    ''' <summary>
    ''' Each panel button holds its panel number in Tag.
    ''' </summary>
    Private Sub BT_Panel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_BG.Click, BT_BP.Click, BT_Profile.Click, BT_Settings.Click
        OpenPanel(Convert.ToInt32(CType(sender, Button).Tag))
    End Sub

    Private Sub CB_User_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles CB_User.SelectionChangeCommitted
        ShowUser(New GetData().getUserID(Me.CB_User.GetItemText(Me.CB_User.SelectedItem)))
    End Sub

    Private Sub BT_AddUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_AddUser.Click
        Dim frmNewUser As New AddNewUser(AddNewUser.FType.AddNew)
        frmNewUser.ShowDialog()
    End Sub

    Private Sub BT_DeleteUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_DeleteUser.Click
        Dim frmDeleteUser As New DeleteUser(My.Settings.SUserID)
        frmDeleteUser.ShowDialog()
    End Sub
End Class
