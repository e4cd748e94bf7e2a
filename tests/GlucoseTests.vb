''' <summary>
''' The glucose panel: BGDataList with BGDataCondition, SlotComboBox and BGResultEditForm.
''' </summary>
Public Class GlucoseTests
    Inherits UiTest

    ''' <summary>
    ''' MySettings.Default is shared, so the SBGUnit changes below affect every later BGDataList and
    ''' edit form in the same test.
    ''' </summary>
    Private ReadOnly Settings As Global.Teldalor.My.MySettings = Global.Teldalor.My.MySettings.Default

    Public Sub New()
        NewUser("u1", "Ann")
    End Sub

    ''' <summary>
    ''' Each argument is set on its control before BT_Save is clicked. The slot is chosen by value,
    ''' not by text.
    ''' </summary>
    Private Shared Sub Fill(ByVal dlg As BGResultEditForm, ByVal day As Date, ByVal hour As Integer, ByVal slot As Integer, ByVal value As String, ByVal note As String)
        dlg.DTP_Date.Value = day
        dlg.DTP_Time.Value = day.AddHours(hour)
        dlg.SlotComboBox1.ComboBox1.SelectedValue = slot
        dlg.TB_Value.Text = value
        dlg.TB_Note.Text = note
        Click(dlg.BT_Save)
    End Sub

    <Fact>
    Public Sub ListShowsReadingsNewestFirstInTheUserUnit()
        AddBG("u1", Today.AddDays(-1), 7, 2, 95, "fasting")
        AddBG("u1", Today, 13, 5, 160.4F, "lunch")
        AddBG("u1", Today, 8, 3, 101)
        AddBG("u2", Today, 9, 3, 300)
        Dim list As BGDataList = Host(New BGDataList("u1"))
        ' 160.4 displays as 160, and u2's 300 is absent.
        Assert.Equal({"160", "101", "95"}, Cells(list.BGDataGridView1, "MR_Value1"))
        Assert.Equal({"13:00", "08:00", "07:00"}, Cells(list.BGDataGridView1, "MR_Time"))
        Assert.Equal({Today.ToShortDateString, Today.ToShortDateString, Today.AddDays(-1).ToShortDateString}, Cells(list.BGDataGridView1, "MR_Date"))
        Assert.Equal({"After lunch", "After breakfast", "Before breakfast"}, Cells(list.BGDataGridView1, "LI_Context"))
        Assert.Equal({"lunch", "", "fasting"}, Cells(list.BGDataGridView1, "MR_Note"))
        Assert.False(list.BGDataGridView1.Columns("MR_AutoID").Visible)

        Settings.SBGUnit = 2
        ' Unit 2 shows each value at about one eighteenth, to one decimal: 160.4 → 8.9, 101 → 5.6,
        ' 95 → 5.3.
        Assert.Equal({"8.9", "5.6", "5.3"}, Cells(Host(New BGDataList("u1")).BGDataGridView1, "MR_Value1"))
    End Sub

    <Fact>
    Public Sub QueryNarrowsByPeriodDatesAndSlot()
        AddBG("u1", Today, 8, 3, 100)
        AddBG("u1", Today.AddDays(-6), 8, 2, 106)
        AddBG("u1", Today.AddDays(-7), 8, 3, 107)
        AddBG("u1", Today.AddDays(-40), 8, 3, 140)
        Dim list As BGDataList = Host(New BGDataList("u1"))
        Dim condition As BGDataCondition = list.BgDataCondition1
        ' With no condition applied, the list holds all four readings, including the one 40 days
        ' old.
        Assert.Equal({"100", "106", "107", "140"}, Cells(list.BGDataGridView1, "MR_Value1"))
        ' The condition's slot list starts with All before the first real slot.
        Assert.Equal({"All", "Night"}, Column(CType(condition.SlotComboBox1.ComboBox1.DataSource, DataTable), "LI_Context").Take(2))

        ' A period spans the days up to today, both ends included.
        condition.ComboBox1.SelectedValue = 1
        Assert.Equal({Today.AddDays(-6), Today}, {condition.DTP_BGFrom.Value.Date, condition.DTP_BGTo.Value.Date})
        Click(list.PB_OK)
        ' 107, seven days back, falls just outside the seven-day period.
        Assert.Equal({"100", "106"}, Cells(list.BGDataGridView1, "MR_Value1"))
        condition.ComboBox1.SelectedValue = 4
        ' Period 4 reaches back 89 days, which covers 90 days including today.
        Assert.Equal(Today.AddDays(-89), condition.DTP_BGFrom.Value.Date)
        condition.SlotComboBox1.ComboBox1.SelectedValue = 3
        Click(list.PB_OK)
        ' Slot 3 within 90 days drops 106, which is slot 2.
        Assert.Equal({"100", "107", "140"}, Cells(list.BGDataGridView1, "MR_Value1"))

        ' All data keeps the dates of the last period but does not use them.
        condition.ComboBox1.SelectedValue = 5
        Assert.Equal(Today.AddDays(-89), condition.DTP_BGFrom.Value.Date)
        condition.SlotComboBox1.ComboBox1.SelectedValue = 0
        Click(list.PB_OK)
        Assert.Equal(4, list.BGDataGridView1.RowCount)

        ' RadioButton2 switches to the explicit dates, and both end days are kept: 106 and 107.
        condition.RadioButton2.Checked = True
        condition.DTP_BGFrom.Value = Today.AddDays(-7)
        condition.DTP_BGTo.Value = Today.AddDays(-6)
        Click(list.PB_OK)
        Assert.Equal({"106", "107"}, Cells(list.BGDataGridView1, "MR_Value1"))
    End Sub

    <Fact>
    Public Sub DoubleClickEditsSlotAndNoteAndKeepsTheValue()
        AddBG("u1", Today, 13, 5, 160, "lunch")
        Settings.SBGUnit = 2
        Dim list As BGDataList = Host(New BGDataList("u1"))
        Dim shown As String() = Nothing
        ' An empty result means the edit showed no message.
        Assert.Empty(Answer(Sub() Raise(list.BGDataGridView1, "OnCellDoubleClick", New DataGridViewCellEventArgs(0, 0)),
                            Sub(f)
                                Dim dlg As BGResultEditForm = CType(f, BGResultEditForm)
                                shown = {dlg.TB_Value.Text, dlg.TB_Value.ReadOnly.ToString, dlg.SlotComboBox1.ComboBox1.Text, dlg.TB_Note.Text, FormatTime(dlg.DTP_Time.Value),
                                         Column(CType(dlg.SlotComboBox1.ComboBox1.DataSource, DataTable), "LI_Context")(0)}
                                ' Although the text can still be set, the read-only value is not
                                ' saved: the list keeps 8.9.
                                dlg.TB_Value.Text = "1.0"
                                Fill(dlg, Today.AddDays(-1), 19, 6, "1.0", "pasta")
                            End Sub))
        Assert.Equal({"8.9", "True", "After lunch", "lunch", "13:00", "Night"}, shown)
        Assert.Equal({"8.9"}, Cells(list.BGDataGridView1, "MR_Value1"))
        Assert.Equal({"Before dinner"}, Cells(list.BGDataGridView1, "LI_Context"))
        Assert.Equal({"pasta"}, Cells(list.BGDataGridView1, "MR_Note"))
        Assert.Equal({"19:00"}, Cells(list.BGDataGridView1, "MR_Time"))
        Assert.Equal({Today.AddDays(-1).ToShortDateString}, Cells(list.BGDataGridView1, "MR_Date"))
    End Sub

    <Fact>
    Public Sub AddAndDeletePathsStoreAndRemoveReadings()
        Settings.SBGUnit = 2
        Dim list As BGDataList = Host(New BGDataList("u1"))
        Dim add = Sub(day As Date, hour As Integer, value As String)
                      Answer(Sub() Click(list.PB_AddNew), Sub(f) Fill(CType(f, BGResultEditForm), day, hour, 2, value, "n" & hour))
                  End Sub
        add(Today.AddDays(-1), 7, "5.5")
        add(Today, 7, "6.1")
        add(Today, 12, "7.0")
        Assert.Equal({"7.0", "6.1", "5.5"}, Cells(list.BGDataGridView1, "MR_Value1"))
        Assert.Equal({"n12", "n7", "n7"}, Cells(list.BGDataGridView1, "MR_Note"))
        ' The oldest of today's-and-all rows is 5.5 entered in unit 2. It is stored as 99, about
        ' 18 times the entry.
        Assert.Equal("99", Column(New GetData("u1").getBGData(Today, Today, 0, "en", True), "MR_Value1")(2))

        Dim refused As List(Of String) = Answer(Sub() Click(list.PB_AddNew), Sub(f)
                                                                                   Fill(CType(f, BGResultEditForm), Today, 9, 2, "abc", "")
                                                                                   ' The same dialog stays open after each refusal, so
                                                                                   ' the next Fill reuses it. "abc" raises MSG_Numeric
                                                                                   ' and "1000" raises MSG_Value_0To999.
                                                                                   Fill(CType(f, BGResultEditForm), Today, 9, 2, "1000", "")
                                                                                   Click(CType(f, BGResultEditForm).BT_Cancel)
                                                                               End Sub)
        Assert.Equal({Text("MSG_Numeric"), Text("MSG_Value_0To999")}, refused)
        Assert.Equal(3, list.BGDataGridView1.RowCount)

        ' Row 1 holds 6.1, so deleting it leaves 7.0 and 5.5.
        list.BGDataGridView1.CurrentCell = list.BGDataGridView1.Rows(1).Cells("MR_Date")
        Assert.Equal({"OK!"}, Answer(Sub() Click(list.PB_Del)))
        Assert.Equal({"7.0", "5.5"}, Cells(list.BGDataGridView1, "MR_Value1"))
    End Sub
End Class
