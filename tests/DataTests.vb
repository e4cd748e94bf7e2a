''' <summary>
''' GetData on the shipped data file, through DBAccess_OleDB and the Jet stand-in.
''' </summary>
Public Class DataTests
    ' 13 December 2026 is a Sunday.
    Private ReadOnly Sun As Date = #12/13/2026#, Mon As Date = #12/14/2026#, Tue As Date = #12/15/2026#, Wed As Date = #12/16/2026#
    ''' <summary>
    ''' Every query below runs as u1. u2's reading of 300 never appears in any expected result, so
    ''' each GetData query keeps only this user's rows.
    ''' </summary>
    Private ReadOnly gd As New GetData("u1")

    ''' <summary>
    ''' xUnit builds a new instance for each Fact, so every test starts from Fresh() with the single
    ''' user u1, Ann.
    ''' </summary>
    Public Sub New()
        Fresh()
        NewUser("u1", "Ann")
    End Sub

    ''' <summary>
    ''' u1 has 120 (Sunday, hour 8, slot 3), 160 (Sunday, 20, slot 7), 80 (Monday, 9, slot 4) and
    ''' 100 (Tuesday, 8, slot 3). The assertions show slot 3 as After breakfast, 4 as Before lunch
    ''' and 7 as After dinner.
    ''' </summary>
    Private Sub AddGlucose()
        AddBG("u1", Tue, 8, 3, 100)
        AddBG("u1", Sun, 20, 7, 160)
        AddBG("u1", Sun, 8, 3, 120)
        AddBG("u1", Mon, 9, 4, 80)
        AddBG("u2", Mon, 9, 4, 300)
    End Sub

    ''' <summary>
    ''' u1 has three pressure readings, at 7, 13 and 19 hours on Sunday to Tuesday. The extra
    ''' glucose reading of 99 at Monday 13:00 becomes the newest glucose row in the report test.
    ''' </summary>
    Private Sub AddPressure()
        AddBP("u1", Sun, 7, 120, 80, 70)
        AddBP("u1", Mon, 13, 140, 90, 75)
        AddBP("u1", Tue, 19, 130, 85, 72)
        AddBG("u1", Mon, 13, 3, 99)
    End Sub

    <Fact>
    Public Sub GlucoseDateRangeHoldsBothEndDaysAndSlotFilters()
        AddGlucose()
        AddBG("u1", Wed, 8, 3, 110)
        ' The range Monday to Tuesday with slot 0 keeps both end days, listed newest first as 100
        ' then 80. Wednesday's 110 falls outside the range.
        Dim dt As DataTable = Quiet(Function() gd.getBGData(Mon, Tue, 0, "en", False))
        Assert.Equal({"100", "80"}, Column(dt, "MR_Value1"))
        Assert.Equal({"After breakfast", "Before lunch"}, Column(dt, "LI_Context"))
        ' Slot 3 drops Monday's 80, which is slot 4.
        Assert.Equal({"100"}, Column(Quiet(Function() gd.getBGData(Mon, Tue, 3, "en", False)), "MR_Value1"))
        ' With the last flag True the Wednesday-only range is ignored, so Tuesday's and Sunday's
        ' slot-3 readings return newest first behind Wednesday's 110.
        dt = Quiet(Function() gd.getBGData(Wed, Wed, 3, "zh-TW", True))
        Assert.Equal({"110", "100", "120"}, Column(dt, "MR_Value1"))
        Assert.Equal("早餐後", Column(dt, "LI_Context")(0))
    End Sub

    <Fact>
    Public Sub ChartGroupsListTheirLabelsInTheUserLanguage()
        Dim cb As ChartGroupComboBox = Host(New ChartGroupComboBox)
        cb.addChartGroupData()
        Assert.Equal({"Date", "Hour", "Weekday", "Slot"}, Column(CType(cb.ComboBox1.DataSource, DataTable), "LI_Context"))
        ' SLang 2 switches the labels to Traditional Chinese, as the next assertion shows.
        Global.Teldalor.My.MySettings.Default.SLang = 2
        cb.addChartGroupData()
        cb.ComboBox1.SelectedValue = CInt(GetData.ChartGroup.MWeek)
        Assert.Equal("星期", cb.ComboBox1.Text)
        cb.FindForm().Close()
        ' Language names come back in the order English, then 繁體中文.
        Assert.Equal({"English", "繁體中文"}, Column(Quiet(Function() gd.getLanguageItem("LanguageName", "zh-TW")), "LI_Context"))
    End Sub

    <Fact>
    Public Sub GlucoseChartsGroupByDateHourWeekdayAndSlot()
        AddGlucose()
        ' Grouping by date orders the rows by day and then by hour, so Sunday's 8:00 reading of
        ' 120 comes before its 20:00 reading of 160.
        Assert.Equal({"120", "160", "80", "100"}, Column(Quiet(Function() gd.getBGChartScatterData(GetData.ChartGroup.MDate, Sun, Tue, "en")), "MR_Value1"))
        Assert.Equal({"8", "8", "9", "20"}, Column(Quiet(Function() gd.getBGChartScatterData(GetData.ChartGroup.MTime, Sun, Tue, "en")), "XAis"))
        Assert.Equal({"Sunday", "Sunday", "Monday", "Tuesday"}, Column(Quiet(Function() gd.getBGChartScatterData(GetData.ChartGroup.MWeek, Sun, Tue, "en")), "XAis"))
        ' Grouping by slot orders by slot number: two readings in 3, then one in 4, then one in 7.
        Assert.Equal({"After breakfast", "After breakfast", "Before lunch", "After dinner"}, Column(Quiet(Function() gd.getBGChartScatterData(GetData.ChartGroup.MSlot, Sun, Tue, "en")), "XAis"))
        ' Sunday averages (120 + 160) / 2 = 140. Monday and Tuesday each have one reading, so
        ' their averages are 80 and 100.
        Assert.Equal({"140", "80", "100"}, Column(Quiet(Function() gd.getBGChartScatterAVGData(GetData.ChartGroup.MDate, Sun, Tue, "en")), "MR_Avg"))
        ' Hour 8 averages (120 + 100) / 2 = 110, hour 9 is 80 and hour 20 is 160.
        Assert.Equal({"110", "80", "160"}, Column(Quiet(Function() gd.getBGChartScatterAVGData(GetData.ChartGroup.MTime, Sun, Tue, "en")), "MR_Avg"))
        Assert.Equal({"Sunday", "Monday", "Tuesday"}, Column(Quiet(Function() gd.getBGChartScatterAVGData(GetData.ChartGroup.MWeek, Sun, Tue, "en")), "XAis"))
        ' Wednesday has no glucose readings, so only Tuesday's 100 (slot 3) and Monday's 80 (slot
        ' 4) form groups.
        Dim dt As DataTable = Quiet(Function() gd.getBGChartScatterAVGData(GetData.ChartGroup.MSlot, Mon, Wed, "en"))
        Assert.Equal({"After breakfast", "Before lunch"}, Column(dt, "XAis"))
        Assert.Equal({"100", "80"}, Column(dt, "MR_Avg"))
    End Sub

    <Fact>
    Public Sub GlucoseChartsOneHonourAllDatesAndSlot()
        AddGlucose()
        ' Slot 3 within Sunday to Tuesday keeps 120 on Sunday and 100 on Tuesday.
        Assert.Equal({"120", "100"}, Column(Quiet(Function() gd.getBGChartScatterData1(GetData.ChartGroup.MDate, Sun, Tue, "en", 3, False)), "MR_Value1"))
        ' The True flag ignores the Wednesday-only range, so all four u1 readings appear.
        Assert.Equal({"Sunday", "Sunday", "Monday", "Tuesday"}, Column(Quiet(Function() gd.getBGChartScatterData1(GetData.ChartGroup.MWeek, Wed, Wed, "en", 0, True)), "XAis"))
        Assert.Equal({"8", "8"}, Column(Quiet(Function() gd.getBGChartScatterData1(GetData.ChartGroup.MTime, Wed, Wed, "en", 3, True)), "XAis"))
        Assert.Equal({"After dinner"}, Column(Quiet(Function() gd.getBGChartScatterData1(GetData.ChartGroup.MSlot, Sun, Sun, "en", 7, False)), "XAis"))
        ' With all dates, slot 3 averages (120 + 100) / 2 = 110.
        Assert.Equal({"110", "80", "160"}, Column(Quiet(Function() gd.getBGChartScatterAVGData1(GetData.ChartGroup.MSlot, Wed, Wed, "en", 0, True)), "MR_Avg"))
        Assert.Equal({"110"}, Column(Quiet(Function() gd.getBGChartScatterAVGData1(GetData.ChartGroup.MTime, Sun, Tue, "en", 3, False)), "MR_Avg"))
        Assert.Equal({"Sunday", "Tuesday"}, Column(Quiet(Function() gd.getBGChartScatterAVGData1(GetData.ChartGroup.MWeek, Sun, Tue, "en", 3, False)), "XAis"))
        ' Sunday alone averages (120 + 160) / 2 = 140.
        Assert.Equal({"140"}, Column(Quiet(Function() gd.getBGChartScatterAVGData1(GetData.ChartGroup.MDate, Sun, Sun, "en", 0, False)), "MR_Avg"))
    End Sub

    <Fact>
    Public Sub PressureChartsHonourDatesAndHours()
        AddPressure()
        ' Both bounds fall on Wednesday, a day with no readings. Monday's 13:00 reading still
        ' passes the 12:00 to 18:59 window, so only the time of day is compared.
        Dim noon As Date = Wed.AddHours(12), evening As Date = Wed.AddHours(18).AddMinutes(59)
        ' The seventh flag ignores the dates and the eighth (False) keeps the hour window, so only
        ' hour 13 remains.
        Assert.Equal({"13"}, Column(Quiet(Function() gd.getBPChartScatterData1(GetData.ChartGroup.MTime, "en", Sun, Tue, noon, evening, True, False)), "XAis"))
        Assert.Equal({"Sunday", "Monday", "Tuesday"}, Column(Quiet(Function() gd.getBPChartScatterData1(GetData.ChartGroup.MWeek, "en", Sun, Tue, noon, evening, False, True)), "XAis"))
        ' The eighth flag drops the hour window while the dates still apply, so Sunday's 120 is
        ' excluded.
        Assert.Equal({"140", "130"}, Column(Quiet(Function() gd.getBPChartScatterData1(GetData.ChartGroup.MDate, "en", Mon, Tue, noon, evening, False, True)), "MR_Value1"))
        ' With both flags True, every day keeps its single reading, so each average equals that
        ' day's first and second values.
        Dim dt As DataTable = Quiet(Function() gd.getBPChartScatterAVGData1(GetData.ChartGroup.MDate, "en", Sun, Tue, noon, evening, True, True))
        Assert.Equal({"120", "140", "130"}, Column(dt, "MR_Avg"))
        Assert.Equal({"80", "90", "85"}, Column(dt, "MR_Avg2"))
        ' On Tuesday alone, the 19:00 reading falls inside the window from 12:00 to 20:00.
        Assert.Equal({"19"}, Column(Quiet(Function() gd.getBPChartScatterAVGData1(GetData.ChartGroup.MTime, "en", Tue, Tue, noon, noon.AddHours(8), False, False)), "XAis"))
        Assert.Equal({"Monday"}, Column(Quiet(Function() gd.getBPChartScatterAVGData1(GetData.ChartGroup.MWeek, "en", Mon, Mon, noon, evening, False, True)), "XAis"))
    End Sub

    <Fact>
    Public Sub ReportsListReadingsNewestFirst()
        AddGlucose()
        AddPressure()
        Dim dt As DataTable = Quiet(Function() gd.getBGReportData(Sun, Mon, 0, "en", False))
        ' Sunday and Monday hold 120, 160, 80 and 99. Newest first this gives 99 (Monday 13:00),
        ' 80, 160, 120.
        Assert.Equal({"99", "80", "160", "120"}, Column(dt, "MR_Value1"))
        Assert.Equal("After dinner", Column(dt, "LI_Context")(2))
        ' Dates are ignored, and the window from 0:00 to 12:00 keeps only the 7:00 reading.
        Assert.Equal({"120"}, Column(Quiet(Function() gd.getBPReportData(Sun, Tue, Wed, Wed.AddHours(12), True, False)), "MR_Value1"))
        ' Dates Sunday to Tuesday with all hours, newest first: 72 on Tuesday, 75 on Monday, 70 on
        ' Sunday.
        Assert.Equal({"72", "75", "70"}, Column(Quiet(Function() gd.getBPReportData(Sun, Tue, Wed, Wed, False, True)), "MR_Value3"))
    End Sub

    <Fact>
    Public Sub GlucoseStatisticsHonourTheBounds()
        AddGlucose()
        Dim row As DataRow = Quiet(Function() gd.getBGReportSTData(Sun, Tue, 0, True, 0, 0)).Rows(0)
        ' The mean is (120 + 160 + 80 + 100) / 4 = 115.
        Assert.Equal({4.0, 115, 160, 80}, {row("VCOU"), row("VAVG"), row("VMAX"), row("VMIN")}.Select(Function(v) Convert.ToDouble(v)))
        ' The deviations 5, 45, −35 and −15 square to 3500. Dividing by n − 1 = 3 gives the sample
        ' standard deviation.
        Assert.Equal(Math.Sqrt(3500 / 3), Convert.ToDouble(row("VSD")), 6)
        ' T1 alone keeps values above it, T2 alone those below it; both keep T2 through T1.
        Assert.Equal(2, Convert.ToInt32(Quiet(Function() gd.getBGReportSTData(Sun, Tue, 0, True, 110, 0)).Rows(0)("VCOU")))
        ' Only 80 lies below 100, so the maximum is 80.
        Assert.Equal(80, Convert.ToDouble(Quiet(Function() gd.getBGReportSTData(Sun, Tue, 0, True, 0, 100)).Rows(0)("VMAX")))
        ' 120 and 100 both sit on the bounds and are kept, averaging 110.
        row = Quiet(Function() gd.getBGReportSTData(Sun, Tue, 0, True, 120, 100)).Rows(0)
        Assert.Equal({2.0, 110}, {row("VCOU"), row("VAVG")}.Select(Function(v) Convert.ToDouble(v)))
        ' One reading has no deviation; none gives zeros.
        Assert.Equal(0, Convert.ToDouble(Quiet(Function() gd.getBGReportSTData(Mon, Mon, 4, False, 0, 0)).Rows(0)("VSD")))
        ' Wednesday has no glucose readings.
        row = Quiet(Function() gd.getBGReportSTData(Wed, Wed, 0, False, 0, 0)).Rows(0)
        Assert.Equal({0.0, 0, 0, 0, 0}, {row("VCOU"), row("VAVG"), row("VMAX"), row("VMIN"), row("VSD")}.Select(Function(v) Convert.ToDouble(v)))
    End Sub

    <Fact>
    Public Sub PressureStatisticsTakeTheColumnOfTheirType()
        AddPressure()
        ' The last argument chooses which pressure value is summarised, and t1 is the upper bound.
        ' Both flags True ignore the dates and hours.
        Dim st = Function(q As Short, t1 As Integer) Quiet(Function() gd.getBPReportSTData(Sun, Tue, Wed, Wed, True, True, t1, 0, q)).Rows(0)
        ' For 120, 140 and 130 the mean is 130. The squared deviations 100 + 100 + 0, divided by
        ' 2, give a standard deviation of 10.
        Assert.Equal({3.0, 130, 140, 120, 10}, {"VCOU", "VAVG", "VMAX", "VMIN", "VSD"}.Select(Function(c) Math.Round(Convert.ToDouble(st(1, 0)(c)), 6)))
        ' For 80, 90 and 85 the mean is 85, and the standard deviation is √((25 + 25) / 2) = 5.
        Assert.Equal({85.0, 5}, {"VAVG", "VSD"}.Select(Function(c) Math.Round(Convert.ToDouble(st(2, 0)(c)), 6)))
        Assert.Equal({75.0, 70}, {"VMAX", "VMIN"}.Select(Function(c) Convert.ToDouble(st(3, 0)(c))))
        ' Only 140 and 130 exceed 125.
        Assert.Equal(2, Convert.ToInt32(st(1, 125)("VCOU")))
        ' With the third value chosen, all three readings count even though none of 70, 75 or 72
        ' exceeds 125.
        Assert.Equal(3, Convert.ToInt32(st(3, 125)("VCOU")))
        ' The hour window from 12:00 to 18:00 keeps only Monday's 13:00 reading.
        Assert.Equal(1, Convert.ToInt32(Quiet(Function() gd.getBPReportSTData(Sun, Tue, Wed.AddHours(12), Wed.AddHours(18), True, False, 0, 0, 2)).Rows(0)("VCOU")))
    End Sub

    <Fact>
    Public Sub MeterDownloadStorage()
        Assert.Equal({"Meter TD42A", "Meter BG100"}, Column(Quiet(Function() gd.getMeterInfo()), "MeterName"))
        Assert.Equal("BG100", Quiet(Function() gd.getMeterID("Meter BG100")))
        Assert.Equal("", Quiet(Function() gd.getMeterID("Meter XY")))
        ' Meters are also found by number: 1 gives TD42A and 2 gives Meter BG100.
        Assert.Equal("TD42A", Quiet(Function() gd.getMeterID(1)))
        Assert.Equal("Meter BG100", Quiet(Function() gd.getMeterName(2)))
        Assert.Equal("BG100", Quiet(Function() gd.getUSSMeterID("u1")))
        ' The parameters are a meter number, a COM value and the user. One row changes, and the
        ' next two assertions read back TD42A and 5.
        Assert.Equal(1, Quiet(Function() gd.EditUSSMeter(Params(1, 5, "u1"))))
        Assert.Equal("TD42A", Quiet(Function() gd.getUSSMeterID("u1")))
        Assert.Equal(5, Convert.ToInt32(Quiet(Function() gd.getUserSystemSetTable("u1")).Rows(0)("US_COM")))

        Dim at As Date = ReadingTime(Tue.AddHours(7.5))
        Assert.Equal(1, Quiet(Function() gd.AddResult(Params("u1", Tue, at, 0, 2, 120, 80, 70))))
        ' The first argument sets how many of the values must match: 1 checks only 120, and 3
        ' checks 120, 80 and 70.
        Assert.True(Quiet(Function() gd.ifExist(1, Params("u1", Tue, at, 120))))
        Assert.True(Quiet(Function() gd.ifExist(3, Params("u1", Tue, at, 120, 80, 70))))
        ' 81 differs from the stored second value of 80.
        Assert.False(Quiet(Function() gd.ifExist(2, Params("u1", Tue, at, 120, 81))))
        Assert.False(Quiet(Function() gd.ifExist(3, Params("u1", Tue, at, 120, 80, 71))))
        ' The same value at 8:00 instead of 7:30 is not found, so the time is part of the match.
        Assert.False(Quiet(Function() gd.ifExist(1, Params("u1", Tue, ReadingTime(Tue.AddHours(8)), 120))))
    End Sub

    <Fact>
    Public Sub UserLookups()
        NewUser("u2", "Bob")
        Assert.Equal({"u1", "u2"}, Column(Quiet(Function() gd.getUserID()), "UP_UserID"))
        ' The name matches regardless of case: "bob" finds Bob.
        Assert.Equal("u2", Quiet(Function() gd.getUserID("bob")))
        Assert.Equal({"Ann", "Bob"}, Column(Quiet(Function() gd.getUserName()), "UP_Name"))
        Assert.Equal(2S, Quiet(Function() gd.getUserNum()))
        ' The spaces around the ID are ignored.
        Assert.True(Quiet(Function() gd.ifUserIDExist(" u2 ")))
        Assert.False(Quiet(Function() gd.ifUserIDExist("u3")))
        Assert.Equal({"140", "80", "120", "60"}, {"UP_TargetU", "UP_TargetL", "UP_Sys_TargetU", "UP_Dia_TargetL"}.Select(Function(c) Convert.ToString(Quiet(Function() gd.getTarget("u1")).Rows(0)(c))))
        Assert.Equal("Bob", Convert.ToString(Quiet(Function() gd.getUserDataTable("u2")).Rows(0)("UP_Name")))
        ' ifFirstLogin stays False while any user exists and turns True once both are deleted.
        Assert.False(Quiet(Function() gd.ifFirstLogin()))
        Assert.Equal(1, Quiet(Function() gd.DeleteUsers("Bob")))
        Assert.Equal(1S, Quiet(Function() gd.getUserNum()))
        Quiet(Function() gd.DeleteUsers("Ann"))
        Assert.True(Quiet(Function() gd.ifFirstLogin()))
    End Sub

    <Fact>
    Public Sub LiveUpdateGivesTheFirstRemotePath()
        ' An empty LiveUpdate table gives Nothing.
        Assert.Null(Quiet(Function() gd.GetLiveUpdateRemotePath()))
        ' The stub replaces the backslash in this path with the platform's separator.
        Dim db As New DBAccess_OleDB("TeldalorData\Result.teldalor")
        db.ExecuteCmd("insert into LiveUpdate (UP_RemotePath) values ('updates/first')")
        db.ExecuteCmd("insert into LiveUpdate (UP_RemotePath) values ('updates/second')")
        Assert.Equal("updates/first", Quiet(Function() gd.GetLiveUpdateRemotePath()))
    End Sub
End Class
