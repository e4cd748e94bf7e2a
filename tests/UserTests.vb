''' <summary>
''' The start and the users: MainForm, AddNewUser, and the profile, settings and delete jobs.
''' </summary>
Public Class UserTests
    Inherits UiTest

    ''' <summary>
    ''' A GetData made without a user ID, used here for the user-wide queries.
    ''' </summary>
    Private ReadOnly gd As New GetData
    Private ReadOnly Settings As Global.Teldalor.My.MySettings = Global.Teldalor.My.MySettings.Default

    <Fact>
    Public Sub FirstStartAsksForTheFirstUserThenShowsTheirGlucose()
        Dim asked As Boolean
        ' The fresh data file has no user, so starting opens AddNewUser. The handler fills it, the
        ' save reports OK!, and the new user becomes the current one with the glucose list open.
        Dim main As MainForm = Start(Sub(f)
                                         asked = TypeOf f Is AddNewUser
                                         FillNewUser(CType(f, AddNewUser), "u1", "Ann")
                                     End Sub)
        Assert.True(asked)
        Assert.Equal({"OK!"}, StartMessages)
        Assert.Equal("u1", Settings.SUserID)
        Assert.Equal("Ann", main.CB_User.Text)
        Assert.IsType(Of BGDataList)(main.PanelMain.Controls(0))
        Assert.Equal(1, gd.getUserSystemSetTable("u1").Rows.Count)
    End Sub

    <Fact>
    Public Sub StartShowsTheSavedUserOrElseTheFirstByNameAndFollowsTheShowType()
        NewUser("u1", "Bob")
        NewUser("u2", "Ann")
        ' The saved ID "gone" matches no user, so start falls back to the first by name: Ann, who
        ' is u2, before Bob.
        Settings.SUserID = "gone"
        Dim main As MainForm = Start()
        Assert.Equal({"u2", "Ann"}, {Settings.SUserID, main.CB_User.Text})
        Assert.True(main.BT_BG.Visible And main.BT_BP.Visible)
        ' The relative path works because Fresh made the temporary copy's folder the working
        ' directory.
        Dim db As New DBAccess_OleDB("TeldalorData\Result.teldalor")
        ' The ShowType row of LanguageItem decides which of the two buttons show. AdjustObj reads
        ' it again, so the change takes effect without a restart.
        db.ExecuteCmd("update LanguageItem set LI_Context = 'BG' where LI_Type = 'ShowType'")
        main.AdjustObj()
        Assert.Equal({True, False}, {main.BT_BG.Visible, main.BT_BP.Visible})
        db.ExecuteCmd("update LanguageItem set LI_Context = 'BP' where LI_Type = 'ShowType'")
        main.AdjustObj()
        Assert.Equal({False, True}, {main.BT_BG.Visible, main.BT_BP.Visible})
    End Sub

    <Fact>
    Public Sub NewUserDialogRefusesAnEmptyOrKnownIDAndCancelKeepsTheCurrentUser()
        NewUser("u1", "Ann")
        Dim main As MainForm = Start()
        ' In the dialog, the first Save has no ID and is refused as empty. " U1 " is refused as
        ' known, so IDs match after trimming and regardless of case. Cancel then adds nothing and
        ' keeps u1 and its unit.
        Dim messages = Answer(Sub() Click(main.BT_AddUser), Sub(f)
                                                                Dim dlg As AddNewUser = CType(f, AddNewUser)
                                                                dlg.SoftwareSet1.CB_BGUnit.SelectedValue = 2
                                                                Click(dlg.BT_Next)
                                                                Dim profile As UserProfile = dlg.Controls.OfType(Of UserProfile)().Single()
                                                                ' The glucose unit picked on the first page (2)
                                                                ' already shows in the profile's targets, which read
                                                                ' in mmol/L.
                                                                Assert.Equal("7.8", profile.TB_TargetU.Text)
                                                                profile.TB_UserName.Text = "Bob"
                                                                Click(dlg.BT_Save)
                                                                profile.TB_UserID.Text = " U1 "
                                                                Click(dlg.BT_Save)
                                                                Click(dlg.BT_Cancel)
                                                            End Sub)
        Assert.Equal({Text("Msg_NotEmpty"), Text("Msg_UserIDExist")}, messages)
        Assert.Equal(1S, gd.getUserNum())
        Assert.Equal({"u1", "1"}, {Settings.SUserID, Settings.SBGUnit.ToString})
    End Sub

    <Fact>
    Public Sub SecondUserJoinsTheComboAndSwitchingSwitchesDataAndSettings()
        NewUser("u1", "Ann")
        AddBG("u1", #12/1/2026#, 8, 2, 144)
        Dim main As MainForm = Start()
        ' Bob is saved with language 2 and unit 2, and becomes current at once: the title switches
        ' to language 2, and his empty glucose list shows.
        Assert.Equal({"OK!"}, Answer(Sub() Click(main.BT_AddUser), Sub(f) FillNewUser(CType(f, AddNewUser), "u2", "Bob", 2, 2)))
        Assert.Equal({"Ann", "Bob"}, Column(CType(main.CB_User.DataSource, DataTable), "UP_Name"))
        Assert.Equal("Bob", main.CB_User.Text)
        Assert.Equal("Teldalor 血糖血壓記錄", main.Text)
        Assert.Equal(0, CType(main.PanelMain.Controls(0), BGDataList).BGDataGridView1.RowCount)

        main.CB_User.SelectedIndex = 0
        ' Setting SelectedIndex alone does not raise SelectionChangeCommitted, so it is raised
        ' here as a user's pick would. u1's stored settings then come back: language 1, and 144
        ' shown in mg/dL.
        Raise(main.CB_User, "OnSelectionChangeCommitted", EventArgs.Empty)
        Assert.Equal({"u1", "1", "1"}, {Settings.SUserID, Settings.SLang.ToString, Settings.SBGUnit.ToString})
        Assert.Equal("Teldalor Glucose and Blood Pressure Diary", main.Text)
        Dim grid As DataGridView = CType(main.PanelMain.Controls(0), BGDataList).BGDataGridView1
        Assert.Equal("144", grid.Rows(0).Cells("MR_Value1").FormattedValue)
    End Sub

    <Fact>
    Public Sub ProfileSavesNameAndTargetsAndRefusesBadOnes()
        NewUser("u1", "Ann")
        Dim main As MainForm = Start()
        ' Panel 2 is the user's profile.
        main.OpenPanel(2)
        Dim profile As UserProfile = CType(main.PanelMain.Controls(0), UserProfile)
        profile.TB_UserName.Text = ""
        Assert.Equal({Text("Msg_NotEmpty")}, Answer(Sub() Click(profile.PB_Save)))
        profile.TB_UserName.Text = "Ann B"
        ' A lower target above the upper one is refused, and the name typed with it is not stored
        ' either.
        profile.TB_TargetL.Text = "150"
        profile.TB_TargetU.Text = "145"
        Assert.Equal({Text("MSG_Upper_Lower")}, Answer(Sub() Click(profile.PB_Save)))
        Assert.Equal("Ann", Convert.ToString(gd.getUserDataTable("u1").Rows(0)("UP_Name")))
        profile.TB_TargetL.Text = "90"
        profile.TB_TargetU.Text = "150"
        Assert.Equal({"OK!"}, Answer(Sub() Click(profile.PB_Save)))

        main.OpenPanel(2)
        profile = CType(main.PanelMain.Controls(0), UserProfile)
        Assert.Equal({"Ann B", "90", "150"}, {profile.TB_UserName.Text, profile.TB_TargetL.Text, profile.TB_TargetU.Text})
        ' The upper target is stored a second time in mmol/L: 150/18 ≈ 8.33, giving 8.3. The user
        ' combo takes the new name.
        Assert.Equal("8.3", Convert.ToString(gd.getTarget("u1").Rows(0)("UP_TargetU1")))
        Assert.Equal("Ann B", main.CB_User.Text)
    End Sub

    <Fact>
    Public Sub SettingsSwitchLanguageAndUnitAndRefuseBadPorts()
        NewUser("u1", "Ann")
        AddBG("u1", #12/1/2026#, 8, 2, 144)
        Dim main As MainForm = Start()
        ' Panel 3 holds the settings. An empty port and port 17 are each refused, and the stored
        ' port stays at the 3 that NewUser wrote.
        main.OpenPanel(3)
        Dim settingsPanel As SoftwareSet = CType(main.PanelMain.Controls(0), SoftwareSet)
        settingsPanel.TB_COM.Text = ""
        Assert.Equal({Text("Msg_NotEmpty")}, Answer(Sub() Click(settingsPanel.PB_Save)))
        settingsPanel.TB_COM.Text = "17"
        Assert.Equal({Text("Msg_ComportNum")}, Answer(Sub() Click(settingsPanel.PB_Save)))
        Assert.Equal(3, Convert.ToInt32(gd.getUserSystemSetTable("u1").Rows(0)("US_COM")))

        settingsPanel.TB_COM.Text = "16"
        settingsPanel.CB_Language.SelectedValue = 2
        settingsPanel.CB_BGUnit.SelectedValue = 2
        ' Saving language 2 relabels the window and this panel at once.
        Assert.Equal({"OK!"}, Answer(Sub() Click(settingsPanel.PB_Save)))
        Assert.Equal("Teldalor 血糖血壓記錄", main.Text)
        Assert.Equal("語言", settingsPanel.Label1.Text)
        main.OpenPanel(0)
        Dim grid As DataGridView = CType(main.PanelMain.Controls(0), BGDataList).BGDataGridView1
        ' In mmol/L, the stored 144 shows as 8.0 (144/18), and slot 2 shows its label in language
        ' 2.
        Assert.Equal("8.0", grid.Rows(0).Cells("MR_Value1").FormattedValue)
        Assert.Equal("早餐前", grid.Rows(0).Cells("LI_Context").FormattedValue)
        Assert.Equal({2, 2, 16}, {Settings.SLang, Settings.SBGUnit, Settings.SCom})
    End Sub

    <Fact>
    Public Sub DeletingUsersRemovesTheirDataAndTheLastAsksForANewOne()
        NewUser("u1", "Ann")
        NewUser("u2", "Bob")
        AddBG("u1", #12/1/2026#, 8, 2, 144)
        AddBG("u2", #12/1/2026#, 8, 2, 99)
        Settings.SUserID = "u1"
        Dim main As MainForm = Start()
        ' Raises a content click on column 0 of the named user's row, then clicks PB_Delete.
        Dim tick = Sub(dlg As DeleteUser, name As String)
                       Dim row As DataGridViewRow = dlg.gvUserID.Rows.Cast(Of DataGridViewRow).Single(Function(r) Convert.ToString(r.Cells("UP_Name").Value) = name)
                       Raise(dlg.gvUserID, "OnCellContentClick", New DataGridViewCellEventArgs(0, row.Index))
                       Click(dlg.PB_Delete)
                   End Sub
        ' Deleting Ann takes her settings and readings with her, while Bob's reading stays. The
        ' current user moves to u2, and the combo lists only Bob.
        Answer(Sub() Click(main.BT_DeleteUser), Sub(f)
                                                     tick(CType(f, DeleteUser), "Ann")
                                                     Click(CType(f, DeleteUser).PB_Cancel)
                                                 End Sub)
        Assert.False(gd.ifUserIDExist("u1"))
        Assert.Equal(0, gd.getUserSystemSetTable("u1").Rows.Count)
        Assert.Equal(0, New GetData("u1").getBGData(Today, Today, 0, "en", True).Rows.Count)
        Assert.Equal({"99"}, Column(New GetData("u2").getBGData(Today, Today, 0, "en", True), "MR_Value1"))
        Assert.Equal("u2", Settings.SUserID)
        Assert.Equal({"Bob"}, Column(CType(main.CB_User.DataSource, DataTable), "UP_Name"))

        Dim asked As Boolean
        ' Deleting the last user opens AddNewUser, so the handler is handed both windows in turn
        ' and tells them apart by type. u3 is then the only user left, and it becomes the current
        ' one.
        Answer(Sub() Click(main.BT_DeleteUser), Sub(f)
                                                     If TypeOf f Is DeleteUser Then tick(CType(f, DeleteUser), "Bob")
                                                     If TypeOf f Is AddNewUser Then
                                                         asked = True
                                                         FillNewUser(CType(f, AddNewUser), "u3", "Cy")
                                                     End If
                                                 End Sub)
        Assert.True(asked)
        Assert.Equal({"u3"}, Column(gd.getUserID(), "UP_UserID"))
        Assert.Equal("u3", Settings.SUserID)
    End Sub
End Class
