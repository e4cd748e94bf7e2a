''' <summary>
''' The blood pressure panel: BPDataList with BPDataCondition and BPResultEditForm.
''' </summary>
Public Class PressureTests
    Inherits UiTest

    ''' <summary>
    ''' The shared default settings object. UiTest's constructor has already run Fresh, so every
    ''' unit starts at 1 and any unit a test changes here lasts only until the next test's Fresh.
    ''' </summary>
    Private ReadOnly Settings As Global.Teldalor.My.MySettings = Global.Teldalor.My.MySettings.Default

    Public Sub New()
        ' Every test starts with the single user u1 on a fresh data file, stored with blood
        ' pressure unit 1 (mmHg).
        NewUser("u1", "Ann")
    End Sub

    ''' <summary>
    ''' Types the values as text, as a user would, so the dialog's own checks run on Save. The date
    ''' and the time pickers are set apart, the time being the day plus the given hours.
    ''' </summary>
    Private Shared Sub Fill(ByVal dlg As BPResultEditForm, ByVal day As Date, ByVal hour As Integer, ByVal sys As String, ByVal dia As String, ByVal pulse As String, ByVal note As String)
        dlg.DTP_Date.Value = day
        dlg.DTP_Time.Value = day.AddHours(hour)
        dlg.TB_Sys.Text = sys
        dlg.TB_Dia.Text = dia
        dlg.TB_Pulse.Text = pulse
        dlg.TB_Note.Text = note
        Click(dlg.BT_Save)
    End Sub

    <Fact>
    Public Sub ListShowsReadingsNewestFirstInTheUserUnit()
        ' The u2 reading and the glucose reading must not show, and the rows must run newest
        ' first: today 07:00 before yesterday 20:00.
        AddBP("u1", Today.AddDays(-1), 20, 118, 79, 66, "evening")
        AddBP("u1", Today, 7, 120, 80, 70, "morning")
        AddBP("u2", Today, 8, 150, 95, 80)
        AddBG("u1", Today, 9, 2, 100)
        Dim list As BPDataList = Host(New BPDataList("u1"))
        Assert.Equal({"120", "118"}, Cells(list.BPDataGridView1, "MR_Value1"))
        Assert.Equal({"80", "79"}, Cells(list.BPDataGridView1, "MR_Value2"))
        Assert.Equal({"70", "66"}, Cells(list.BPDataGridView1, "MR_Value3"))
        Assert.Equal({"07:00", "20:00"}, Cells(list.BPDataGridView1, "MR_Time"))
        Assert.Equal({Today.ToShortDateString, Today.AddDays(-1).ToShortDateString}, Cells(list.BPDataGridView1, "MR_Date"))
        Assert.Equal({"morning", "evening"}, Cells(list.BPDataGridView1, "MR_Note"))

        ' A new list is hosted, so the changed unit is read when it loads. In kPa (1 mmHg ≈ 0.1333
        ' kPa), 120 shows as 16.0, 118 as 15.7, 80 as 10.7 and 79 as 10.5.
        Settings.SBPUnit = 2
        list = Host(New BPDataList("u1"))
        Assert.Equal({"16.0", "15.7"}, Cells(list.BPDataGridView1, "MR_Value1"))
        Assert.Equal({"10.7", "10.5"}, Cells(list.BPDataGridView1, "MR_Value2"))
    End Sub

    <Fact>
    Public Sub QueryNarrowsByDatesAndHours()
        AddBP("u1", Today, 7, 107, 70, 60)
        AddBP("u1", Today, 12, 112, 70, 60)
        AddBP("u1", Today.AddDays(-6), 18, 118, 70, 60)
        AddBP("u1", Today.AddDays(-7), 11, 111, 70, 60)
        Dim list As BPDataList = Host(New BPDataList("u1"))
        Dim condition As BPDataCondition = list.BpDataCondition1
        ' With no condition applied, all four readings show: today's two, newest first, then six
        ' and seven days back.
        Assert.Equal({"112", "107", "118", "111"}, Cells(list.BPDataGridView1, "MR_Value1"))

        ' Value 1 of the first combo keeps the reading six days back but drops the one seven days
        ' back.
        condition.ComboBox1.SelectedValue = 1
        Click(list.PB_OK)
        Assert.Equal({"112", "107", "118"}, Cells(list.BPDataGridView1, "MR_Value1"))

        ' A time of day keeps its whole hours, 06:00 to 11:59 for the morning.
        condition.ComboBox1.SelectedValue = 5
        ' With the first combo at 5, the reading seven days back is in range again, so the morning
        ' hours keep 07:00 today and 11:00 that day.
        condition.ComboBox2.SelectedValue = 1
        Assert.Equal({"06:00", "11:59"}, {FormatTime(condition.DateTimePicker1.Value), FormatTime(condition.DateTimePicker2.Value)})
        Click(list.PB_OK)
        Assert.Equal({"107", "111"}, Cells(list.BPDataGridView1, "MR_Value1"))

        ' Custom hours of 12:30 to 18:00 are expected to keep the 12:00 reading, as bounds go by
        ' whole hours, and the 18:00 one, so the upper bound is inclusive.
        condition.RadioButton4.Checked = True
        condition.DateTimePicker1.Value = Today.AddHours(12).AddMinutes(30)
        condition.DateTimePicker2.Value = Today.AddHours(18)
        Click(list.PB_OK)
        Assert.Equal({"112", "118"}, Cells(list.BPDataGridView1, "MR_Value1"))

        ' Custom dates from seven to six days back, with the second combo at 0, keep both readings
        ' of those days at any hour and drop today's.
        condition.RadioButton2.Checked = True
        condition.DTP_BGFrom.Value = Today.AddDays(-7)
        condition.DTP_BGTo.Value = Today.AddDays(-6)
        condition.RadioButton3.Checked = True
        condition.ComboBox2.SelectedValue = 0
        Click(list.PB_OK)
        Assert.Equal({"118", "111"}, Cells(list.BPDataGridView1, "MR_Value1"))
    End Sub

    <Fact>
    Public Sub AddEditAndDeleteReadingsInTheUserUnit()
        ' The whole test works in kPa, so the boxes take kPa text and the grid shows kPa.
        Settings.SBPUnit = 2
        Dim list As BPDataList = Host(New BPDataList("u1"))
        Dim add = Sub(day As Date, hour As Integer, sys As String)
                      ' Button2 opens the edit dialog, which the handler fills and saves. The note
                      ' is "n" plus the hour, so rows can be told apart later.
                      Answer(Sub() Click(list.Button2), Sub(f) Fill(CType(f, BPResultEditForm), day, hour, sys, "10.7", "70", "n" & hour))
                  End Sub
        add(Today.AddDays(-1), 7, "16.0")
        add(Today, 7, "16.5")
        add(Today, 12, "17.0")
        Assert.Equal({"17.0", "16.5", "16.0"}, Cells(list.BPDataGridView1, "MR_Value1"))
        Dim stored As DataTable = New GetData("u1").getBPData(Today, Today, Today, Today, True, True)
        ' Readings are stored in mmHg. 17.0 kPa is stored as 127.5, 16.5 as 123.8 and 16.0 as 120,
        ' rounded here to one place. The call returns all three rows, yesterday's included.
        Assert.Equal({"127.5", "123.8", "120"}, Column(stored, "MR_Value1").Select(Function(v) Math.Round(Double.Parse(v), 1).ToString).ToArray())

        ' Row 1 is today's 07:00 reading. Button3 opens it for editing, and the dialog shows the
        ' stored values back in kPa.
        list.BPDataGridView1.CurrentCell = list.BPDataGridView1.Rows(1).Cells("MR_Date")
        Dim shown As String = Nothing
        Assert.Empty(Answer(Sub() Click(list.Button3), Sub(f)
                                                           Dim dlg As BPResultEditForm = CType(f, BPResultEditForm)
                                                           shown = dlg.TB_Sys.Text & " " & dlg.TB_Dia.Text & " " & dlg.TB_Pulse.Text & " " & dlg.TB_Note.Text
                                                           Fill(dlg, Today, 9, "15.0", "10.0", "66", "edited")
                                                       End Sub))
        Assert.Equal("16.5 10.7 70 n7", shown)
        ' Moving the edited reading to 09:00 keeps it between 12:00 today and yesterday's reading.
        Assert.Equal({"17.0", "15.0", "16.0"}, Cells(list.BPDataGridView1, "MR_Value1"))
        Assert.Equal({"n12", "edited", "n7"}, Cells(list.BPDataGridView1, "MR_Note"))
        Assert.Equal({"12:00", "09:00", "07:00"}, Cells(list.BPDataGridView1, "MR_Time"))

        ' A double click on a row also opens the dialog. Each refused Save leaves it open, so the
        ' second Fill and the Cancel act on the same window, and nothing is stored.
        Dim refused As List(Of String) = Answer(Sub() Raise(list.BPDataGridView1, "OnCellDoubleClick", New DataGridViewCellEventArgs(0, 0)),
                                                Sub(f)
                                                    Fill(CType(f, BPResultEditForm), Today, 9, "15.0", "x", "66", "")
                                                    Fill(CType(f, BPResultEditForm), Today, 9, "15.0", "10", "1000", "")
                                                    Click(CType(f, BPResultEditForm).BT_Cancel)
                                                End Sub)
        Assert.Equal({Text("MSG_Numeric"), Text("MSG_Value_0To999")}, refused)
        Assert.Equal({"17.0", "15.0", "16.0"}, Cells(list.BPDataGridView1, "MR_Value1"))

        ' Row 0, the 12:00 reading, is deleted through Button4, which reports OK! once.
        list.BPDataGridView1.CurrentCell = list.BPDataGridView1.Rows(0).Cells("MR_Date")
        Assert.Equal({"OK!"}, Answer(Sub() Click(list.Button4)))
        Assert.Equal({"15.0", "16.0"}, Cells(list.BPDataGridView1, "MR_Value1"))
    End Sub
End Class
