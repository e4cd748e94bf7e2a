' Reads and writes the readings, user profile, user settings, language and meter tables of one OLE
' DB database. Each method builds its SQL as a string and runs it on a new DBAccess_OleDB opened
' on DataDb. It returns a DataTable, a single value read through a data reader, or the count from
' ExecuteCmd. Text is embedded through SqlStr and dates through GT; inserts and updates take a
' parameter collection filled by the caller. Reading queries filter on the UserID field, so the
' one-argument constructor must come first. Apart from GetLiveUpdateRemotePath, each database
' method catches errors, shows a message box and returns Nothing, "", 0 or False.
Imports System.Data.OleDb

''' <summary>
''' Holds no connection between calls: every method opens its own DBAccess_OleDB, so instances can
''' be kept or discarded freely and calls do not depend on each other's order.
''' </summary>
Public Class GetData
    ''' <summary>
    ''' Filters every reading, chart and report query on MR_UserID. Only the one-argument
    ''' constructor sets it. Methods that declare their own UserID parameter (getTarget,
    ''' getUserDataTable, getUSSMeterID, getUserSystemSetTable) shadow this field and use the
    ''' argument instead.
    ''' </summary>
    Private UserID As String
    ''' <summary>
    ''' Passed unchanged to each DBAccess_OleDB this class creates, so all methods work on the same
    ''' database file.
    ''' </summary>
    Private DataDb As String = "TeldalorData\Result.teldalor"

    ''' <summary>
    ''' Picks the X axis for the chart queries: the reading date, the hour of the reading time, the
    ''' weekday name, or the slot name. The names in the last two come from LanguageItem in the
    ''' requested language.
    ''' </summary>
    Public Enum ChartGroup
        MDate = 0
        MTime = 1
        MWeek = 2
        MSlot = 3
    End Enum

    ''' <summary>
    ''' Use this constructor before calling any method that filters readings by user, because those
    ''' queries embed the UserID field.
    ''' </summary>
    Sub New(ByVal DataUser As String)
        UserID = DataUser
    End Sub
    ''' <summary>
    ''' Leaves UserID unset; suits only the methods that take their own user argument or read whole
    ''' tables, such as getUserNum, getLanguageInfo or AddUser.
    ''' </summary>
    Sub New()
    End Sub

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a quoted SQL literal. For example, a'b
    ''' becomes a''b, which the engine reads back as a'b. Numbers and dates are not passed through
    ''' here; they are embedded directly or through GT.
    ''' </summary>
    Private Function SqlStr(ByVal value As String) As String
        Return Replace(value, "'", "''")
    End Function

    ''' <summary>
    ''' Deletes every profile row whose UP_Name equals UserName. It returns 1 once ExecuteCmd
    ''' finishes, even if no row matched, and returns 0 only when an exception is caught. Readings
    ''' and system settings of that user are left in place.
    ''' </summary>
    Public Function DeleteUsers(ByVal UserName As String) As Integer
        Try
            Dim DataAcc As New DBAccess_OleDB(DataDb)
            Dim sql As String
            sql = "Delete from UserProfile where UP_Name = '" + SqlStr(UserName) + "'"
            DataAcc.ExecuteCmd(sql)
            Return 1
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return 0
        End Try
    End Function

#Region "Get Blood Gulcose Data"
    ''' <summary>
    ''' Returns one user's type 1 readings, each with the slot label in language Lang. The WHERE
    ''' join on MR_Slot = LI_Cde drops any reading whose slot has no 'slot' LanguageItem row in that
    ''' language. MR_Value1 is converted with CSng so the column comes back as a single-precision
    ''' number.
    ''' </summary>
    Public Function getBGData(ByVal strDate As Date, ByVal endDate As Date, ByVal slot As Short, ByVal Lang As String, ByVal ifAll As Boolean) As DataTable
        Dim dt As New DataTable
        Try
            Dim DataAcc As New DBAccess_OleDB(DataDb)
            Dim sql As String
            sql = "select MR_AutoID,MR_Date,MR_Time,MR_Slot,CSng(MR_Value1) as MR_Value1,LI_Context,MR_Note " & _
                "   from MResult,LanguageItem " & _
                " where MR_UserID = '" & SqlStr(UserID) & "'" & _
                "       and MR_Type = 1 " & _
                "     and  LI_Type = 'slot' " & _
                "   and LI_Language = '" & SqlStr(Lang) & "'" & _
                "       and MR_Slot =  LI_Cde  "
            ' ifAll True ignores both dates. Otherwise both bounds are inclusive and use only the
            ' date part of the arguments, so any time of day in strDate or endDate has no effect.
            If Not ifAll Then
                sql = sql & " and MR_Date >= #" & GT(strDate.Date) & "#  and MR_Date <= #" & GT(endDate.Date) & " #"
            End If
            ' A slot of 0 means every slot; any other value keeps only readings with that MR_Slot.
            If slot <> 0 Then
                sql = sql & " and MR_Slot =" & slot
            End If
            ' Newest first: by date, then by time within the same date.
            sql = sql & " Order by MR_Date Desc,MR_Time Desc"
            dt = DataAcc.GetDataTable(sql)
            Return dt
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns the user's type 2 readings with three values and the note. Values 1 and 2 are
    ''' converted with CSng; MR_Value3 is returned as stored. The date filter works as in getBGData.
    ''' </summary>
    Public Function getBPData(ByVal strDate As Date, ByVal endDate As Date, ByVal strTime As Date, ByVal endTime As Date, ByVal ifAllDate As Boolean, ByVal ifAllTime As Boolean) As DataTable
        Dim dt As New DataTable
        Try
            Dim DataAcc As New DBAccess_OleDB(DataDb)
            Dim sql As String
            sql = "select MR_AutoID,MR_UserID,MR_Date,MR_Time,CSng(MR_Value1) as MR_Value1,CSng(MR_Value2) as MR_Value2,MR_Value3,MR_Note " & _
                "   from MResult" & _
                "  where MR_UserID = '" & SqlStr(UserID) & "'" & _
                "       and MR_Type = 2 "
            If Not ifAllDate Then
                sql = sql & " and MR_Date >= #" & GT(strDate.Date) & "#  and MR_Date <= #" & GT(endDate.Date) & "# "
            End If
            If Not ifAllTime Then
                ' Compares whole hours only, both ends inclusive. For example, strTime 08:45 and
                ' endTime 10:05 give hours 8 and 10, which keeps readings from 08:00 through
                ' 10:59. If the start hour is above the end hour, no reading can match.
                sql = sql & " and hour(MR_Time) >= " & strTime.Hour & "  and hour(MR_Time) <= " & endTime.Hour & " "
            End If
            sql = sql & " Order by MR_Date Desc,MR_Time Desc"
            dt = DataAcc.GetDataTable(sql)
            Return dt
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Deletes the reading with this MR_AutoID whatever its MR_Type or owner, so it serves blood
    ''' pressure rows as well. It returns what ExecuteCmd reports, or 0 after an error.
    ''' </summary>
    Public Function delBGData(ByVal delID As Integer) As Integer
        Try
            Dim DataAcc As New DBAccess_OleDB(DataDb)
            Dim sql As String
            sql = "delete from MResult where MR_AutoID = " & delID
            Return DataAcc.ExecuteCmd(sql)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return 0
        End Try
    End Function


    ''' <summary>
    ''' Inserts one type 1 reading. The user id is embedded as text, not taken from Para. The OLE DB
    ''' provider binds parameters by position, so Para must hold MR_Date, MR_Time, MR_Slot,
    ''' MR_Value1 and MR_Note in that order.
    ''' </summary>
    Function AddBGData(ByVal MR_UserID As String, ByVal Para As OleDbParameterCollection) As Integer
        Try
            Dim DataAcc As New DBAccess_OleDB(DataDb)
            ' MR_UploadDate is Date.Now turned into text with the current culture and quoted, so
            ' its stored form depends on the regional settings of the machine.
            Dim sql As String = "Insert into MResult " & _
                                "        (MR_UserID,MR_Date,MR_Time,MR_Slot,MR_Type,MR_Value1,MR_Note,MR_UploadDate) values " & _
                                "('" & SqlStr(MR_UserID) & "',@MR_Date,@MR_Time,@MR_Slot,1,@MR_Value1,@MR_Note,'" & Date.Now & "') "
            Dim ct As Integer = DataAcc.ExecuteCmd(sql, Para)
            Return ct
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Inserts one reading whose MR_Type comes from Para. MR_Slot is not listed, so it receives
    ''' whatever default the table defines. Upload time is stamped the same way as in AddBGData.
    ''' </summary>
    Function AddBPData(ByVal Para As OleDbParameterCollection) As Integer
        Try
            Dim DataAcc As New DBAccess_OleDB(DataDb)
            ' Para must list all eight placeholders in this order, MR_UserID through MR_Note.
            ' MR_Type comes from the caller here, not fixed as in AddBGData.
            Dim sql As String = "Insert into MResult " & _
                                "        (MR_UserID,MR_Date,MR_Time,MR_Type,MR_Value1,MR_Value2,MR_Value3,MR_Note,MR_UploadDate) values " & _
                                "(@MR_UserID,@MR_Date,@MR_Time,@MR_Type,@MR_Value1,@MR_Value2,@MR_Value3,@MR_Note,'" & Date.Now & "') "
            Dim ct As Integer = DataAcc.ExecuteCmd(sql, Para)
            Return ct
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Rewrites every listed column of the row named by MR_AutoID, including its owner and type.
    ''' Parameters bind by position, so Para needs the eight SET values in order followed by
    ''' MR_AutoID last.
    ''' </summary>
    Function EditBPData(ByVal Para As OleDbParameterCollection) As Integer
        'version slot =0
        Try
            Dim DataAcc As New DBAccess_OleDB(DataDb)
            Dim sql As String = "Update MResult  " & _
                                "  Set MR_UserID = @MR_UserID, " & _
                                "      MR_Date   = @MR_Date, " & _
                                "      MR_Time   = @MR_Time, " & _
                                "      MR_Type   = @MR_Type, " & _
                                "      MR_Value1 = @MR_Value1, " & _
                                "      MR_Value2 = @MR_Value2, " & _
                                "      MR_Value3 = @MR_Value3, " & _
                                "      MR_Note   = @MR_Note " & _
                                "  Where MR_AutoID = @MR_AutoID"
            Dim ct As Integer = DataAcc.ExecuteCmd(sql, Para)
            Return ct
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Changes date, time, slot and note of the reading with this autoid; MR_Value1 and MR_Type are
    ''' left as stored. autoid is embedded as a number, so Para holds only the four SET values in
    ''' order.
    ''' </summary>
    Function EditBGData(ByVal autoid As Integer, ByVal Para As OleDbParameterCollection) As Integer
        Try
            Dim DataAcc As New DBAccess_OleDB(DataDb)
            Dim sql As String = "Update MResult  " & _
                                "  Set MR_Date = @MR_Date," & _
                                " MR_Time = @MR_Time,  " & _
                                "     MR_Slot = @MR_Slot," & _
                                " MR_Note = @MR_Note " & _
                                " Where MR_AutoID = " & autoid
            Dim ct As Integer = DataAcc.ExecuteCmd(sql, Para)
            Return ct
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return 0
        End Try
    End Function
#End Region

#Region "Others"
    ''' <summary>
    ''' Lists slot codes and their labels in one language, in code order, for filling a selection
    ''' list.
    ''' </summary>
    Public Function getSlotItem(ByVal lang As String, ByVal CBType As Integer) As DataTable
        Dim dt As New DataTable
        Try
            Dim DataAcc As New DBAccess_OleDB(DataDb)
            Dim sql As String
            sql = "select LI_Cde, LI_Context from LanguageItem "
            sql = sql & " where LI_Type = " & " 'slot' "
            sql = sql & " and LI_Language = '" & SqlStr(lang) & "'"
            ' CBType 2 leaves out the row with code 0; any other CBType keeps it.
            If CBType = 2 Then
                sql = sql & " and LI_Cde <> 0"
            End If
            sql = sql & " order by LI_Cde"
            dt = DataAcc.GetDataTable(sql)
            Return dt
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Both branches alias their text column as LI_Context next to LI_Cde, so callers can read the
    ''' result the same way whichever branch ran.
    ''' </summary>
    Public Function getLanguageItem(ByVal LIType As String, ByVal Lang As String) As DataTable
        'edit at 2007/04/21
        Dim dt As New DataTable
        Try
            Dim DataAcc As New DBAccess_OleDB(DataDb)
            Dim sql As String
            ' LIType is upper-cased only for this test. LANGUAGENAME reads the LanguageName table,
            ' visible rows only, in OrderNo, whatever Lang is. Any other type reads LanguageItem in
            ' code order, as getLanguageItem2 does.
            Select Case LIType.ToUpper
                Case "LANGUAGENAME"
                    sql = "select LI_Cde, LanguageName as LI_Context from LanguageName "
                    sql = sql & " where Visible = '1' order by OrderNo"
                Case Else
                    sql = "select LI_Cde, LI_Context from LanguageItem "
                    sql = sql & " where LI_Type = '" & SqlStr(LIType) & "' "
                    sql = sql & "  And LI_Language = '" & SqlStr(Lang) & "' "
                    sql = sql & " order by LI_Cde"
            End Select
            dt = DataAcc.GetDataTable(sql)
            Return dt
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Looks up LanguageItem only, with no LanguageName special case, so a LIType of "LanguageName"
    ''' here just searches LanguageItem for that type.
    ''' </summary>
    Public Function getLanguageItem2(ByVal LIType As String, ByVal Lang As String) As DataTable
        Dim dt As New DataTable
        Try
            Dim DataAcc As New DBAccess_OleDB(DataDb)
            Dim sql As String
            sql = "select LI_Cde, LI_Context from LanguageItem "
            sql = sql & " where LI_Type = '" & SqlStr(LIType) & "' "
            sql = sql & "  And LI_Language = '" & SqlStr(Lang) & "'"
            sql = sql & " order by LI_Cde"
            dt = DataAcc.GetDataTable(sql)
            Return dt
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return Nothing
        End Try
    End Function


    ''' <summary>
    ''' Returns the visible languages in OrderNo order. Columns come as LanguageName, then LI_Cde,
    ''' which is the reverse of getLanguageItem's layout for the same table.
    ''' </summary>
    Public Function getLanguageInfo() As DataTable
        '00 'new Language code
        Dim dt As New DataTable
        Try
            Dim DataAcc As New DBAccess_OleDB(DataDb)
            Dim sql As String
            sql = "Select LanguageName,LI_Cde from LanguageName "
            sql = sql & "where Visible='1' order by OrderNo"
            dt = DataAcc.GetDataTable(sql)
            Return dt
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns the visible meters in OrderNo order. OrderNo is included because US_Meter stores it
    ''' and the OrderNo-based lookups below need it.
    ''' </summary>
    Public Function getMeterInfo() As DataTable
        '00 'new meter code
        Dim dt As New DataTable
        Try
            Dim DataAcc As New DBAccess_OleDB(DataDb)
            Dim sql As String
            sql = "Select MeterName,MeterID,OrderNo from MeterInfo "
            sql = sql & "where Visible='1' order by OrderNo"
            dt = DataAcc.GetDataTable(sql)
            Return dt
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns the MeterID of the first visible meter with this name, or "" when none matches. A
    ''' null MeterID makes GetString throw, which the catch also turns into "".
    ''' </summary>
    Public Function getMeterID(ByVal MeterName As String) As String
        '00 'new meter code
        Dim strMeterID As String
        Try
            Dim DataAcc As New DBAccess_OleDB(DataDb)
            Dim sql As String
            sql = "Select MeterID from MeterInfo where Visible = '1' and MeterName='" & SqlStr(MeterName) & "'"
            Dim dr As OleDbDataReader = DataAcc.ExecuteCmdPar(sql)
            strMeterID = ""
            ' Only the first row is read; any further matches are ignored, and the reader is
            ' closed before the method returns.
            If dr.Read Then
                strMeterID = dr.GetString(0)
            End If
            dr.Close()
            Return strMeterID
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' US_Meter stores this OrderNo, as the join in getUSSMeterID shows.
    ''' </summary>
    Public Function getMeterID(ByVal OrderNo As Integer) As String
        '00 'new meter code
        Dim strMeterID As String
        Try
            Dim DataAcc As New DBAccess_OleDB(DataDb)
            Dim sql As String
            ' OrderNo is embedded as a number; a hidden meter or an unknown OrderNo yields "".
            sql = "Select MeterID from MeterInfo where Visible = '1' and OrderNo=" & OrderNo & ""
            Dim dr As OleDbDataReader = DataAcc.ExecuteCmdPar(sql)
            strMeterID = ""
            If dr.Read Then
                strMeterID = dr.GetString(0)
            End If
            dr.Close()
            Return strMeterID
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return ""
        End Try
    End Function


    ''' <summary>
    ''' Same lookup as getMeterID by OrderNo but returns MeterName, or "" when no visible meter has
    ''' that OrderNo.
    ''' </summary>
    Public Function getMeterName(ByVal OrderNo As Integer) As String
        '00 'new meter code
        Dim strMeterName As String
        Try
            Dim DataAcc As New DBAccess_OleDB(DataDb)
            Dim sql As String
            sql = "Select MeterName from MeterInfo where Visible = '1' and OrderNo=" & OrderNo & ""
            Dim dr As OleDbDataReader = DataAcc.ExecuteCmdPar(sql)
            strMeterName = ""
            If dr.Read Then
                strMeterName = dr.GetString(0)
            End If
            dr.Close()
            Return strMeterName
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Returns the MeterID of the meter whose OrderNo is stored in the user's US_Meter. Unlike
    ''' the getMeterID overloads there is no Visible filter, so hidden meters are found too.
    ''' </summary>
    Public Function getUSSMeterID(ByVal UserID As String) As String
        '00 'new meter code
        Dim strMeterID As String
        Try
            Dim DataAcc As New DBAccess_OleDB(DataDb)
            Dim sql As String
            ' The comma join with M.OrderNO = U.US_Meter is an inner join, so a user without a
            ' settings row, or with a US_Meter that matches no meter, yields "".
            sql = "select MeterID from MeterInfo M, UserSystemSet U where M.OrderNO=U.US_Meter and U.US_UserID='" & SqlStr(UserID) & "'"

            Dim dr As OleDbDataReader = DataAcc.ExecuteCmdPar(sql)
            strMeterID = ""
            If dr.Read Then
                strMeterID = dr.GetString(0)
            End If
            dr.Close()
            Return strMeterID
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Always reads code 1 of type ShowType in language 'en', whatever language the user has
    ''' chosen, and returns its text or "".
    ''' </summary>
    Public Function getShowType() As String
        '00 'new meter code
        Dim strShowType As String
        Try
            Dim DataAcc As New DBAccess_OleDB(DataDb)
            Dim sql As String
            sql = "Select LI_Context from LanguageItem where LI_Type='ShowType' and LI_Cde=1 and LI_Language='en' "
            Dim dr As OleDbDataReader = DataAcc.ExecuteCmdPar(sql)
            strShowType = ""
            If dr.Read Then
                strShowType = dr.GetString(0)
            End If
            dr.Close()
            Return strShowType
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Returns each type 1 reading between the two dates, both inclusive, labelled with an XAis
    ''' value chosen by GroupStr. Rows are sorted so that readings sharing an X value sit together,
    ''' ready for scatter or box plots. Slot is not filtered here; getBGChartScatterData1 adds that
    ''' and an all-dates switch.
    ''' </summary>
    Public Function getBGChartScatterData(ByVal GroupStr As ChartGroup, ByVal strDate As Date, ByVal endDate As Date, ByVal Lang As String) As DataTable
        'for Chart of the scatter and boxplot
        Dim dt As New DataTable
        Try
            Dim DataAcc As New DBAccess_OleDB(DataDb)
            Dim sql As String
            sql = ""
            ' A GroupStr outside the four enum values matches no branch, so sql stays as set
            ' above.
            Select Case GroupStr
                Case ChartGroup.MDate
                    sql = "Select MR_Date as XAis,MR_Date,MR_Time,MR_Value1 " & _
                        "  From MResult " & _
                        "Where MR_Type = 1 " & _
                        "   And MR_UserID = '" & SqlStr(UserID) & "'" & _
                        "   And MR_Date >= #" & GT(strDate.Date) & "#" & _
                        "    And MR_Date <= #" & GT(endDate.Date) & "#" & _
                        "  Order By MR_Date,MR_Time"
                Case ChartGroup.MTime
                    ' XAis is the hour of MR_Time, 0 to 23, so each reading falls into one of at
                    ' most 24 columns.
                    sql = "Select Hour(MR_Time) as XAis,MR_Date,MR_Time,MR_Value1 " & _
                        "  From MResult " & _
                        "Where MR_Type = 1 " & _
                        "   And MR_UserID = '" & SqlStr(UserID) & "'" & _
                        "   And MR_Date >= #" & GT(strDate.Date) & "#" & _
                        "    And MR_Date <= #" & GT(endDate.Date) & "#" & _
                        "  Order By Hour(MR_Time),MR_Date,MR_Time"
                Case ChartGroup.MWeek
                    ' WeekDay with default settings numbers Sunday as 1 through Saturday as 7.
                    ' Readings are matched to the 'WeekDayName' LanguageItem with that code, and
                    ' ordering by the number keeps days in week order rather than alphabetical
                    ' order of their names.
                    sql = "Select LI_Context as XAis,MR_Date,MR_Time,MR_Value1 " & _
                        "  From MResult,LanguageItem" & _
                        " Where MR_Type = 1 " & _
                        "   And MR_UserID = '" & SqlStr(UserID) & "'" & _
                        "   And MR_Date >= #" & GT(strDate.Date) & "#" & _
                        "    And MR_Date <= #" & GT(endDate.Date) & "#" & _
                        "    And LI_Type = 'WeekDayName'" & _
                        "    And LI_Language = '" & SqlStr(Lang) & "'" & _
                        "   And WeekDay(MR_Date) = LI_Cde" & _
                        " Order By WeekDay(MR_Date),MR_Date,MR_Time"
                Case ChartGroup.MSlot
                    sql = "Select LI_Context as XAis,MR_Date,MR_Time,MR_Value1 " & _
                        "  From MResult,LanguageItem" & _
                        " Where MR_Type = 1 " & _
                        "   And MR_UserID = '" & SqlStr(UserID) & "'" & _
                        "   And MR_Date >= #" & GT(strDate.Date) & "#" & _
                        "    And MR_Date <= #" & GT(endDate.Date) & "#" & _
                        "    And LI_Type = 'slot'" & _
                        "    And LI_Language = '" & SqlStr(Lang) & "'" & _
                        "   And MR_Slot = LI_Cde" & _
                        " Order By MR_Slot,MR_Date,MR_Time"
            End Select
            dt = DataAcc.GetDataTable(sql)
            Return dt
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns one row per X group with the average of MR_Value1 as MR_Avg, using the same groups
    ''' and filters as getBGChartScatterData.
    ''' </summary>
    Public Function getBGChartScatterAVGData(ByVal GroupStr As ChartGroup, ByVal strDate As Date, ByVal endDate As Date, ByVal Lang As String) As DataTable
        'for Chart of the AVG
        Dim dt As New DataTable
        Try
            Dim DataAcc As New DBAccess_OleDB(DataDb)
            Dim sql As String
            sql = ""
            Select Case GroupStr
                Case ChartGroup.MDate
                    ' This branch and the hour branch have no Order By, so their row order is left
                    ' to the database engine.
                    sql = "Select MR_Date as XAis,AVG(MR_Value1) as MR_Avg " & _
                        "  From MResult " & _
                        "Where MR_Type = 1 " & _
                        "   And MR_UserID = '" & SqlStr(UserID) & "'" & _
                        "   And MR_Date >= #" & GT(strDate.Date) & "#" & _
                        "    And MR_Date <= #" & GT(endDate.Date) & "#" & _
                        "  Group By MR_Date "
                Case ChartGroup.MTime
                    sql = "Select Hour(MR_Time) as XAis,AVG(MR_Value1) as MR_Avg " & _
                        "  From MResult " & _
                        "Where MR_Type = 1 " & _
                        "   And MR_UserID = '" & SqlStr(UserID) & "'" & _
                        "   And MR_Date >= #" & GT(strDate.Date) & "#" & _
                        "    And MR_Date <= #" & GT(endDate.Date) & "#" & _
                        "  Group By Hour(MR_Time)"
                Case ChartGroup.MWeek
                    ' Groups on both the label and WeekDay so that the weekday number may appear
                    ' in Order By. Because each code has one label per language, this still yields
                    ' one row per weekday.
                    sql = "Select LI_Context as XAis,AVG(MR_Value1) as MR_Avg " & _
                        "  From MResult,LanguageItem" & _
                        " Where MR_Type = 1 " & _
                        "   And MR_UserID = '" & SqlStr(UserID) & "'" & _
                        "   And MR_Date >= #" & GT(strDate.Date) & "#" & _
                        "    And MR_Date <= #" & GT(endDate.Date) & "#" & _
                        "    And LI_Type = 'WeekDayName'" & _
                        "    And LI_Language = '" & SqlStr(Lang) & "'" & _
                        "   And WeekDay(MR_Date) = LI_Cde" & _
                        " Group By LI_Context,WeekDay(MR_Date) " & _
                        " Order By WeekDay(MR_Date)"
                Case ChartGroup.MSlot
                    sql = "Select LI_Context as XAis,AVG(MR_Value1) as MR_Avg " & _
                        "  From MResult,LanguageItem" & _
                        " Where MR_Type = 1 " & _
                        "   And MR_UserID = '" & SqlStr(UserID) & "'" & _
                        "   And MR_Date >= #" & GT(strDate.Date) & "#" & _
                        "    And MR_Date <= #" & GT(endDate.Date) & "#" & _
                        "    And LI_Type = 'slot' " & _
                        "    And LI_Language = '" & SqlStr(Lang) & "'" & _
                        "   And MR_Slot = LI_Cde" & _
                        " Group By LI_Context,MR_Slot Order By MR_Slot"
            End Select
            dt = DataAcc.GetDataTable(sql)
            Return dt
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Reverse lookup from label text to code within one type and language. It can return several
    ''' rows if the same text is stored under more than one code, and none if the text is absent.
    ''' </summary>
    Public Function getCDE(ByVal Lang As String, ByVal LIType As String, ByVal Context As String) As DataTable
        Dim dt As New DataTable
        Try
            Dim DataAcc As New DBAccess_OleDB(DataDb)
            Dim sql As String
            sql = "select LI_Cde " & _
                    "   from LanguageItem " & _
                    " where LI_Type = '" & SqlStr(LIType) & "'" & _
                    "       and LI_Language = '" & SqlStr(Lang) & "'" & _
                    "       and LI_Context = '" & SqlStr(Context) & "'"
            dt = DataAcc.GetDataTable(sql)
            Return dt
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Returns the label for one code, type and language as a one-column table; it is empty when no
    ''' row matches.
    ''' </summary>
    Public Function getContext(ByVal Lang As String, ByVal LIType As String, ByVal Cde As Integer) As DataTable
        Dim dt As New DataTable
        Try
            Dim DataAcc As New DBAccess_OleDB(DataDb)
            Dim sql As String
            sql = "select LI_Context " & _
                    "   from LanguageItem " & _
                    " where LI_Type =  " & "'" & SqlStr(LIType) & "'" & _
                    "       and LI_Language = '" & SqlStr(Lang) & "'" & _
                    "       and LI_Cde = " & Cde
            dt = DataAcc.GetDataTable(sql)
            Return dt
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Same filters and order as getBGData, but without MR_AutoID and with MR_Value1 returned as
    ''' stored rather than through CSng.
    ''' </summary>
    Public Function getBGReportData(ByVal strDate As Date, ByVal endDate As Date, ByVal slot As Short, ByVal Lang As String, ByVal ifAll As Boolean) As DataTable
        Dim dt As New DataTable
        Try
            Dim DataAcc As New DBAccess_OleDB(DataDb)
            Dim sql As String
            sql = "select MR_Date,MR_Time,MR_Slot,MR_Value1,LI_Context,MR_Note " & _
                "   from MResult,LanguageItem " & _
                " where MR_UserID =     '" & SqlStr(UserID) & "'" & _
                " and MR_Type = 1" & _
                "       and  LI_Type = " & " 'slot' " & _
                "     and LI_Language = " & " '" & SqlStr(Lang) & "'" & _
                "       and MR_Slot = LI_Cde"

            If Not ifAll Then
                sql = sql & " and MR_Date >= #" & GT(strDate.Date) & "#  and MR_Date <= # " & GT(endDate.Date) & "# "
            End If
            If slot <> 0 Then
                sql = sql & " and MR_Slot =" & slot
            End If
            sql = sql & " Order by MR_Date Desc,MR_Time Desc"
            dt = DataAcc.GetDataTable(sql)
            Return dt
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Same filters and order as getBPData, without MR_AutoID and MR_UserID, and with all three
    ''' values returned as stored.
    ''' </summary>
    Public Function getBPReportData(ByVal strDate As Date, ByVal endDate As Date, ByVal strTime As Date, ByVal endTime As Date, ByVal ifAllDate As Boolean, ByVal ifAllTime As Boolean) As DataTable
        Dim dt As New DataTable
        Try
            Dim DataAcc As New DBAccess_OleDB(DataDb)
            Dim sql As String
            sql = "select MR_Date,MR_Time,MR_Value1,MR_Value2,MR_Value3,MR_Note " & _
                "   from MResult" & _
                "  where MR_UserID = '" & SqlStr(UserID) & "'" & _
                "       and MR_Type = 2 "

            If Not ifAllDate Then
                sql = sql & " and MR_Date >= #" & GT(strDate.Date) & "#  and MR_Date <= #" & GT(endDate.Date) & "# "
            End If
            If Not ifAllTime Then
                sql = sql & " and hour(MR_Time) >= " & strTime.Hour & "  and hour(MR_Time) <= " & endTime.Hour & " "
            End If
            sql = sql & " Order by MR_Date Desc,MR_Time Desc"
            dt = DataAcc.GetDataTable(sql)
            Return dt
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Extends getBGChartScatterData with ifAll, which skips the date range, and slot, where 0
    ''' keeps every slot. Each branch appends both filters after its join conditions and before its
    ''' Order By, which must come last.
    ''' </summary>
    Public Function getBGChartScatterData1(ByVal GroupStr As ChartGroup, ByVal strDate As Date, ByVal endDate As Date, ByVal Lang As String, ByVal slot As Short, ByVal ifAll As Boolean) As DataTable
        'for Chart of the scatter and boxplot
        'edit at 2007/10/09
        Dim dt As New DataTable
        Try
            Dim DataAcc As New DBAccess_OleDB(DataDb)
            Dim sql As String
            sql = ""
            Select Case GroupStr
                Case ChartGroup.MDate
                    sql = "Select MR_Date as XAis,MR_Date,MR_Time,MR_Value1 " & _
                        "  From MResult " & _
                        "Where MR_Type = 1 " & _
                        "   And MR_UserID = '" & SqlStr(UserID) & "'"
                    If Not ifAll Then
                        sql = sql & " and MR_Date >= #" & _
                        GT(strDate.Date) & "#  and MR_Date <= #" & _
                        GT(endDate.Date) & "# "
                    End If
                    ' In the MSlot branch below, a non-zero slot leaves a single X category.
                    If slot <> 0 Then
                        sql = sql & " and MR_Slot =" & _
                        slot
                    End If
                    sql = sql & " Order By MR_Date,MR_Time"
                Case ChartGroup.MTime
                    sql = "Select Hour(MR_Time) as XAis,MR_Date,MR_Time,MR_Value1 " & _
                        "  From MResult " & _
                        "Where MR_Type = 1 " & _
                        "   And MR_UserID = '" & SqlStr(UserID) & "'"
                    If Not ifAll Then
                        sql = sql & " and MR_Date >= #" & _
                        GT(strDate.Date) & "#  and MR_Date <= #" & _
                        GT(endDate.Date) & "# "
                    End If
                    If slot <> 0 Then
                        sql = sql & " and MR_Slot =" & _
                        slot
                    End If
                    sql = sql & " Order By Hour(MR_Time),MR_Date,MR_Time"
                Case ChartGroup.MWeek
                    sql = "Select LI_Context as XAis,MR_Date,MR_Time,MR_Value1 " & _
                        "  From MResult,LanguageItem" & _
                        " Where MR_Type = 1 " & _
                        "   And MR_UserID = '" & SqlStr(UserID) & "'" & _
                        "   And LI_Type = 'WeekDayName'" & _
                        "    And LI_Language = '" & SqlStr(Lang) & "'" & _
                        "   And WeekDay(MR_Date) = LI_Cde "
                    If Not ifAll Then
                        sql = sql & " and MR_Date >= #" & _
                        GT(strDate.Date) & "#  and MR_Date <= #" & _
                        GT(endDate.Date) & "# "
                    End If
                    If slot <> 0 Then
                        sql = sql & " and MR_Slot =" & _
                        slot
                    End If
                    sql = sql & " Order By WeekDay(MR_Date),MR_Date,MR_Time"
                Case ChartGroup.MSlot
                    ' Readings whose slot has no 'slot' label in Lang are dropped by the join, so
                    ' counts here can be lower than in the date or hour groupings.
                    sql = "Select LI_Context as XAis,MR_Date,MR_Time,MR_Value1 " & _
                        "  From MResult,LanguageItem" & _
                        " Where MR_Type = 1 " & _
                        "   And MR_UserID = '" & SqlStr(UserID) & "'" & _
                        "   And LI_Type =  'slot' " & _
                        "    And LI_Language = '" & SqlStr(Lang) & "'" & _
                        "   And MR_Slot = LI_Cde "
                    If Not ifAll Then
                        sql = sql & " and MR_Date >= #" & _
                        GT(strDate.Date) & "#  and MR_Date <= #" & _
                        GT(endDate.Date) & "# "
                    End If
                    If slot <> 0 Then
                        sql = sql & " and MR_Slot =" & _
                        slot
                    End If
                    sql = sql & " Order By MR_Slot,MR_Date,MR_Time"
            End Select
            dt = DataAcc.GetDataTable(sql)
            Return dt
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Averaging counterpart of getBGChartScatterData1 with the same filters. Unlike
    ''' getBGChartScatterAVGData, every branch has an Order By, so rows come back in X order.
    ''' </summary>
    Public Function getBGChartScatterAVGData1(ByVal GroupStr As ChartGroup, ByVal strDate As Date, ByVal endDate As Date, ByVal Lang As String, ByVal slot As Short, ByVal ifAll As Boolean) As DataTable
        'edit at 2007/10/09
        'for Chart of the AVG
        Dim dt As New DataTable
        Try
            Dim DataAcc As New DBAccess_OleDB(DataDb)
            Dim sql As String
            sql = ""
            Select Case GroupStr
                Case ChartGroup.MDate
                    sql = "Select MR_Date as XAis,AVG(MR_Value1) as MR_Avg " & _
                        "  From MResult " & _
                        "Where MR_Type = 1 " & _
                        "   And MR_UserID = '" & SqlStr(UserID) & "'"
                    If Not ifAll Then
                        sql = sql & " and MR_Date >= #" & _
                        GT(strDate.Date) & "#  and MR_Date <= #" & _
                        GT(endDate.Date) & "# "
                    End If
                    If slot <> 0 Then
                        sql = sql & " and MR_Slot =" & _
                        slot
                    End If
                    ' Group By must come after all WHERE conditions, so it is appended only once
                    ' both optional filters have been added.
                    sql = sql & " Group By MR_Date " & _
                    " Order By MR_Date "
                Case ChartGroup.MTime
                    sql = "Select Hour(MR_Time) as XAis,AVG(MR_Value1) as MR_Avg " & _
                        "  From MResult " & _
                        "Where MR_Type = 1 " & _
                        "   And MR_UserID = '" & SqlStr(UserID) & "'"
                    If Not ifAll Then
                        sql = sql & " and MR_Date >= #" & _
                        GT(strDate.Date) & "#  and MR_Date <= #" & _
                        GT(endDate.Date) & "# "
                    End If
                    If slot <> 0 Then
                        sql = sql & " and MR_Slot =" & _
                        slot
                    End If
                    sql = sql & " Group By Hour(MR_Time) " & _
                    " Order By Hour(MR_Time)"
                Case ChartGroup.MWeek
                    sql = "Select LI_Context as XAis,AVG(MR_Value1) as MR_Avg " & _
                        "  From MResult,LanguageItem" & _
                        " Where MR_Type = 1 " & _
                        "   And MR_UserID = '" & SqlStr(UserID) & "'" & _
                        "   And LI_Type = 'WeekDayName'" & _
                        "    And LI_Language = '" & SqlStr(Lang) & "'" & _
                        "   And WeekDay(MR_Date) = LI_Cde "
                    If Not ifAll Then
                        sql = sql & " and MR_Date >= #" & _
                        GT(strDate.Date) & "#  and MR_Date <= #" & _
                        GT(endDate.Date) & "# "
                    End If
                    If slot <> 0 Then
                        sql = sql & " and MR_Slot =" & _
                        slot
                    End If
                    sql = sql & " Group By LI_Context,WeekDay(MR_Date) " & _
                    " Order By WeekDay(MR_Date)"
                Case ChartGroup.MSlot
                    sql = "Select LI_Context as XAis,AVG(MR_Value1) as MR_Avg " & _
                        "  From MResult,LanguageItem" & _
                        " Where MR_Type = 1 " & _
                        "   And MR_UserID = '" & SqlStr(UserID) & "'" & _
                        "   And LI_Type =  'slot' " & _
                        "    And LI_Language = '" & SqlStr(Lang) & "'" & _
                        "   And MR_Slot = LI_Cde "
                    If Not ifAll Then
                        sql = sql & " and MR_Date >= #" & _
                        GT(strDate.Date) & "#  and MR_Date <= #" & _
                        GT(endDate.Date) & "# "
                    End If
                    If slot <> 0 Then
                        sql = sql & " and MR_Slot =" & _
                        slot
                    End If
                    sql = sql & " Group By LI_Context,MR_Slot" & _
                    " Order By MR_Slot"
            End Select
            dt = DataAcc.GetDataTable(sql)
            Return dt
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Scatter data for type 2 readings, returning MR_Value1 and MR_Value2 per row. Dates and hours
    ''' are filtered as in getBPData, and rows are sorted by X group. There is no MSlot branch, and
    ''' Lang is used only in the weekday branch.
    ''' </summary>
    Public Function getBPChartScatterData1(ByVal GroupStr As ChartGroup, ByVal Lang As String, ByVal strDate As Date, ByVal endDate As Date, ByVal strTime As Date, ByVal endTime As Date, ByVal ifAllDate As Boolean, ByVal ifAllTime As Boolean) As DataTable
        'for Chart of the scatter and boxplot
        'edit at 2007/10/09
        Dim dt As New DataTable
        Try
            Dim DataAcc As New DBAccess_OleDB(DataDb)
            Dim sql As String
            sql = ""
            ' GroupStr MSlot, or any other value outside the three branches, leaves sql as set
            ' above.
            Select Case GroupStr
                Case ChartGroup.MDate
                    sql = "select MR_Date as XAis,MR_Date,MR_Time,MR_Value1,MR_Value2 " & _
                        "   from MResult" & _
                        "  where MR_UserID = '" & SqlStr(UserID) & "'" & _
                        "       and MR_Type = 2 "
                    If Not ifAllDate Then
                        sql = sql & " and MR_Date >= #" & _
                        GT(strDate.Date) & "#  and MR_Date <= #" & _
                        GT(endDate.Date) & "# "
                    End If
                    If Not ifAllTime Then
                        sql = sql & " and hour(MR_Time) >= " & _
                        strTime.Hour & "  and hour(MR_Time) <= " & _
                        endTime.Hour & " "
                    End If
                    sql = sql & " Order By MR_Date,MR_Time"
                Case ChartGroup.MTime
                    sql = "select Hour(MR_Time) as XAis,MR_Date,MR_Time,MR_Value1,MR_Value2 " & _
                        "   from MResult" & _
                        "  where MR_UserID = '" & SqlStr(UserID) & "'" & _
                        "       and MR_Type = 2 "
                    If Not ifAllDate Then
                        sql = sql & " and MR_Date >= #" & _
                        GT(strDate.Date) & "#  and MR_Date <= #" & _
                        GT(endDate.Date) & "# "
                    End If
                    If Not ifAllTime Then
                        sql = sql & " and hour(MR_Time) >= " & _
                        strTime.Hour & "  and hour(MR_Time) <= " & _
                        endTime.Hour & " "
                    End If
                    sql = sql & " Order By Hour(MR_Time),MR_Date,MR_Time"
                Case ChartGroup.MWeek
                    sql = "select LI_Context as XAis,MR_Date,MR_Time,MR_Value1,MR_Value2 " & _
                        "   from MResult,LanguageItem " & _
                        " where MR_UserID = '" & SqlStr(UserID) & "'" & _
                        "   And MR_Type = 2 " & _
                        "   And LI_Type = 'WeekDayName'" & _
                        "    And LI_Language = '" & SqlStr(Lang) & "'" & _
                        "   And WeekDay(MR_Date) = LI_Cde "
                    If Not ifAllDate Then
                        sql = sql & " and MR_Date >= #" & _
                        GT(strDate.Date) & "#  and MR_Date <= #" & _
                        GT(endDate.Date) & "# "
                    End If
                    If Not ifAllTime Then
                        sql = sql & " and hour(MR_Time) >= " & _
                        strTime.Hour & "  and hour(MR_Time) <= " & _
                        endTime.Hour & " "
                    End If
                    sql = sql & " Order By WeekDay(MR_Date),MR_Date,MR_Time"
            End Select
            dt = DataAcc.GetDataTable(sql)
            Return dt
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Per-group averages of type 2 readings: MR_Avg averages MR_Value1 and MR_Avg2 averages
    ''' MR_Value2. The filters match getBPChartScatterData1, and every branch orders by its X value.
    ''' </summary>
    Public Function getBPChartScatterAVGData1(ByVal GroupStr As ChartGroup, ByVal Lang As String, ByVal strDate As Date, ByVal endDate As Date, ByVal strTime As Date, ByVal endTime As Date, ByVal ifAllDate As Boolean, ByVal ifAllTime As Boolean) As DataTable
        '2007/10/09
        'for Chart of the AVG
        Dim dt As New DataTable
        Try
            Dim DataAcc As New DBAccess_OleDB(DataDb)
            Dim sql As String
            sql = ""
            Select Case GroupStr
                Case ChartGroup.MDate
                    sql = "select MR_Date as XAis,AVG(MR_Value1) as MR_Avg ,AVG(MR_Value2) as MR_Avg2 " & _
                        "  from MResult" & _
                        "  where MR_UserID = '" & SqlStr(UserID) & "'" & _
                        "       and MR_Type = 2 "
                    If Not ifAllDate Then
                        sql = sql & " and MR_Date >= #" & _
                        GT(strDate.Date) & "#  and MR_Date <= #" & _
                        GT(endDate.Date) & "# "
                    End If
                    If Not ifAllTime Then
                        sql = sql & " and hour(MR_Time) >= " & _
                        strTime.Hour & "  and hour(MR_Time) <= " & _
                        endTime.Hour & " "
                    End If
                    sql = sql & " Group By MR_Date " & _
                    " Order By MR_Date "
                Case ChartGroup.MTime
                    sql = "select Hour(MR_Time) as XAis,AVG(MR_Value1) as MR_Avg,AVG(MR_Value2) as MR_Avg2 " & _
                        "   from MResult" & _
                        "  where MR_UserID = '" & SqlStr(UserID) & "'" & _
                        "       and MR_Type = 2 "
                    If Not ifAllDate Then
                        sql = sql & " and MR_Date >= #" & _
                        GT(strDate.Date) & "#  and MR_Date <= #" & _
                        GT(endDate.Date) & "# "
                    End If
                    If Not ifAllTime Then
                        sql = sql & " and hour(MR_Time) >= " & _
                        strTime.Hour & "  and hour(MR_Time) <= " & _
                        endTime.Hour & " "
                    End If
                    sql = sql & " Group By Hour(MR_Time) " & _
                    " Order By Hour(MR_Time) "
                Case ChartGroup.MWeek
                    sql = "select LI_Context as XAis,AVG(MR_Value1) as MR_Avg,AVG(MR_Value2) as MR_Avg2 " & _
                        "   from MResult,LanguageItem " & _
                        " where MR_UserID = '" & SqlStr(UserID) & "'" & _
                        "   And MR_Type = 2 " & _
                        "   And LI_Type = 'WeekDayName'" & _
                        "    And LI_Language = '" & SqlStr(Lang) & "'" & _
                        "   And WeekDay(MR_Date) = LI_Cde "
                    If Not ifAllDate Then
                        sql = sql & " and MR_Date >= #" & _
                        GT(strDate.Date) & "#  and MR_Date <= #" & _
                        GT(endDate.Date) & "# "
                    End If
                    If Not ifAllTime Then
                        sql = sql & " and hour(MR_Time) >= " & _
                        strTime.Hour & "  and hour(MR_Time) <= " & _
                        endTime.Hour & " "
                    End If
                    sql = sql & " Group By LI_Context,WeekDay(MR_Date) " & _
                    " Order By WeekDay(MR_Date)"
            End Select
            dt = DataAcc.GetDataTable(sql)
            Return dt
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return Nothing
        End Try
    End Function

#End Region

#Region "Target"
    ''' <summary>
    ''' The UserID parameter overrides the field. It returns the four glucose bounds and the
    ''' systolic and diastolic bounds from the profile with this UP_UserID, as a table that is empty
    ''' when no profile matches.
    ''' </summary>
    Function getTarget(ByVal UserID As String) As DataTable
        'edit at 2007/08/29 add 3 fields
        'edit at 2007/02/08 add "UP_Dia_TargetU,UP_Dia_TargetL "
        Dim dt As New DataTable
        Try
            Dim DataAcc As New DBAccess_OleDB(DataDb)
            Dim sql As String
            sql = "select UP_TargetU,UP_TargetU1,UP_TargetL,UP_TargetL1,UP_Sys_TargetU,UP_Sys_TargetL,UP_Dia_TargetU,UP_Dia_TargetL " & _
                "   from UserProfile " & _
                " where UP_UserID = '" & SqlStr(UserID) & "'"
            dt = DataAcc.GetDataTable(sql)
            Return dt
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return Nothing
        End Try
    End Function


#End Region

#Region "User Profile "
    ''' <summary>
    ''' Returns every column of the matching profile; the UserID argument, not the field, picks the
    ''' row.
    ''' </summary>
    Public Function getUserDataTable(ByVal UserID As String) As DataTable
        Dim dt As New DataTable
        Try
            Dim DataAcc As New DBAccess_OleDB(DataDb)
            Dim sql As String
            sql = "select *" & _
                "    from UserProfile " & _
                " where UP_UserID = '" & SqlStr(UserID) & "'"
            dt = DataAcc.GetDataTable(sql)
            Return dt
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return Nothing
        End Try
    End Function
#End Region

#Region "Report Statistics"
    ''' <summary>
    ''' Returns one row of statistics for the user's type 1 readings: count, average, maximum,
    ''' minimum and standard deviation of MR_Value1. The date and slot filters work as in getBGData.
    ''' </summary>
    Function getBGReportSTData(ByVal strDate As Date, ByVal endDate As Date, ByVal slot As Short, ByVal ifAll As Boolean, ByVal T1 As Integer, ByVal T2 As Integer) As DataTable
        Dim dt As New DataTable
        'edit at 2007/12/06 when value is NULL
        Try
            Dim DataAcc As New DBAccess_OleDB(DataDb)
            Dim sql As String
            ' Aggregates over no rows give Null, and StDev gives Null with fewer than two rows.
            ' IIF turns each Null into 0, so the row always has numbers. For example, a single
            ' reading of 120 gives VCOU 1, VAVG 120, VMAX 120, VMIN 120 and VSD 0.
            sql = "select count(*) as VCOU, " & _
                "      IIF(IsNull(Avg(MR_Value1)),0,Avg(MR_Value1)) as VAVG, " & _
                "      IIF(IsNull(Max(MR_Value1)),0,Max(MR_Value1)) as VMAX, " & _
                "      IIF(IsNull(Min(MR_Value1)),0,Min(MR_Value1)) as VMIN, " & _
                "      IIF(IsNull(StDev(MR_Value1)),0,StDev(MR_Value1)) as VSD  " & _
                "   from MResult " & _
                " where MR_UserID = '" & SqlStr(UserID) & "'" & _
                "       and MR_Type = 1"
            If Not ifAll Then
                sql = sql & " and MR_Date >= #" & GT(strDate.Date) & "#  and MR_Date <= #" & GT(endDate.Date) & "# "
            End If
            If slot <> 0 Then
                sql = sql & " and MR_Slot =" & slot
            End If
            ' A zero T1 or T2 means no bound on that side. T1 alone keeps values strictly above
            ' T1, and T2 alone keeps values strictly below T2.
            If T1 <> 0 AndAlso T2 = 0 Then
                sql = sql & " and MR_Value1 > " & T1
            ElseIf T1 = 0 AndAlso T2 <> 0 Then
                sql = sql & " and MR_Value1 < " & T2
            ElseIf T1 <> 0 AndAlso T2 <> 0 Then
                sql = sql & " and MR_Value1 <= " & T1 & " and MR_Value1 >= " & T2
            End If
            dt = DataAcc.GetDataTable(sql)
            Return dt
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Same statistics for type 2 readings, over the value that QType selects: 1 for MR_Value1, 2
    ''' for MR_Value2, 3 for MR_Value3. Date and hour filters work as in getBPData.
    ''' </summary>
    Function getBPReportSTData(ByVal strDate As Date, ByVal endDate As Date, ByVal strTime As Date, ByVal endTime As Date, ByVal ifAllDate As Boolean, ByVal ifAllTime As Boolean, ByVal T1 As Integer, ByVal T2 As Integer, ByVal QType As Short) As DataTable
        'edit at 2007/12/06 when value is NULL
        Dim dt As New DataTable
        Try
            Dim DataAcc As New DBAccess_OleDB(DataDb)
            Dim sql As String
            sql = ""
            ' A QType other than 1, 2 or 3 matches no branch, so sql stays as set above.
            Select Case QType
                Case 1
                    sql = "select count(*) as VCOU, " & _
                        "       IIF(IsNull(Avg(MR_Value1)),0,Avg(MR_Value1)) as VAVG, " & _
                        "       IIF(IsNull(Max(MR_Value1)),0,Max(MR_Value1)) as VMAX, " & _
                        "       IIF(IsNull(Min(MR_Value1)),0,Min(MR_Value1)) as VMIN, " & _
                        "       IIF(IsNull(StDev(MR_Value1)),0,StDev(MR_Value1)) as VSD " & _
                        "   from MResult" & _
                        "  where MR_UserID = '" & SqlStr(UserID) & "'" & _
                        "       and MR_Type = 2 "
                    If Not ifAllDate Then
                        sql = sql & " and MR_Date >= #" & GT(strDate.Date) & "#  and MR_Date <= #" & GT(endDate.Date) & "# "
                    End If
                    If Not ifAllTime Then
                        sql = sql & " and hour(MR_Time) >= " & strTime.Hour & "  and hour(MR_Time) <= " & endTime.Hour & " "
                    End If
                    ' T1 and T2 bound MR_Value1 in this branch and MR_Value2 in the next, with 0
                    ' meaning no bound as in getBGReportSTData.
                    If T1 <> 0 AndAlso T2 = 0 Then
                        sql = sql & " and MR_Value1 > " & T1
                    ElseIf T1 = 0 AndAlso T2 <> 0 Then
                        sql = sql & " and MR_Value1 < " & T2
                    ElseIf T1 <> 0 AndAlso T2 <> 0 Then
                        sql = sql & " and MR_Value1 <= " & T1 & " and MR_Value1 >= " & T2
                    End If
                Case 2
                    sql = "select count(*) as VCOU, " & _
                        "       IIF(IsNull(Avg(MR_Value2)),0,Avg(MR_Value2)) as VAVG, " & _
                        "       IIF(IsNull(Max(MR_Value2)),0,Max(MR_Value2)) as VMAX, " & _
                        "       IIF(IsNull(Min(MR_Value2)),0,Min(MR_Value2)) as VMIN, " & _
                        "       IIF(IsNull(StDev(MR_Value2)),0,StDev(MR_Value2)) as VSD " & _
                        "   from MResult" & _
                        "  where MR_UserID = '" & SqlStr(UserID) & "'" & _
                        "       and MR_Type = 2 "
                    If Not ifAllDate Then
                        sql = sql & " and MR_Date >= #" & GT(strDate.Date) & "#  and MR_Date <= #" & GT(endDate.Date) & "# "
                    End If
                    If Not ifAllTime Then
                        sql = sql & " and hour(MR_Time) >= " & strTime.Hour & "  and hour(MR_Time) <= " & endTime.Hour & " "
                    End If
                    If T1 <> 0 AndAlso T2 = 0 Then
                        sql = sql & " and MR_Value2 > " & T1
                    ElseIf T1 = 0 AndAlso T2 <> 0 Then
                        sql = sql & " and MR_Value2 < " & T2
                    ElseIf T1 <> 0 AndAlso T2 <> 0 Then
                        sql = sql & " and MR_Value2 <= " & T1 & " and MR_Value2 >= " & T2
                    End If
                Case 3
                    sql = "select count(*) as VCOU, " & _
                        "       IIF(IsNull(Avg(MR_Value3)),0,Avg(MR_Value3)) as VAVG, " & _
                        "       IIF(IsNull(Max(MR_Value3)),0,Max(MR_Value3)) as VMAX, " & _
                        "       IIF(IsNull(Min(MR_Value3)),0,Min(MR_Value3)) as VMIN, " & _
                        "       IIF(IsNull(StDev(MR_Value3)),0,StDev(MR_Value3)) as VSD " & _
                        "   from MResult" & _
                        "  where MR_UserID = '" & SqlStr(UserID) & "'" & _
                        "       and MR_Type = 2 "
                    If Not ifAllDate Then
                        sql = sql & " and MR_Date >= #" & GT(strDate.Date) & "#  and MR_Date <= #" & GT(endDate.Date) & "# "
                    End If
                    If Not ifAllTime Then
                        sql = sql & " and hour(MR_Time) >= " & strTime.Hour & "  and hour(MR_Time) <= " & endTime.Hour & " "
                    End If
            End Select
            dt = DataAcc.GetDataTable(sql)
            Return dt
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return Nothing
        End Try
    End Function
#End Region

#Region "For insert Mothly SYS DIA BP and Pulse meters"
    ''' <summary>
    ''' Reports whether a reading with the same user, date, time and values is already stored, so
    ''' callers can skip duplicates before inserting. ValCount sets how many value columns take part
    ''' in the comparison.
    ''' </summary>
    Function ifExist(ByVal ValCount As Integer, ByVal Para As OleDbParameterCollection) As Boolean
        Try
            Dim DataAcc As New DBAccess_OleDB(DataDb)
            Dim sql As String = "Select Count(*) " & _
                                "  From MResult " & _
                                " Where MR_UserID = @MR_UserID " & _
                                "   And MR_Date = @MR_Date " & _
                                "   And MR_Time = @MR_Time " & _
                                "   And MR_Value1 = @MR_Value1 "
            ' ValCount 1 compares MR_Value1 only, 2 adds MR_Value2, and 3 or more adds MR_Value3.
            If ValCount > 1 Then
                sql = sql & "   And MR_Value2 = @MR_Value2 "
            End If
            If ValCount > 2 Then
                sql = sql & "   And MR_Value3 = @MR_Value3 "
            End If
            ' Parameters bind by position, so Para must list MR_UserID, MR_Date, MR_Time,
            ' MR_Value1 and then as many further values as ValCount adds, in that order.
            Dim dr As OleDbDataReader = DataAcc.ExecuteCmdPar(sql, Para)
            Dim ct As Short = 0
            If dr.Read Then
                ct = Convert.ToInt16(dr.GetValue(0))
            End If
            dr.Close()
            ' Returns False both when no row matches and after an exception, so callers cannot
            ' tell the two apart.
            If ct > 0 Then Return True
            Return False
        Catch ex As Exception
            MessageBox.Show("aaa" & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The id is trimmed before the lookup, so leading or trailing spaces do not stop a match with
    ''' a stored id that has none.
    ''' </summary>
    Function ifUserIDExist(ByVal userid As String) As Boolean
        Try
            Dim DataAcc As New DBAccess_OleDB(DataDb)
            Dim sql As String = "Select Count(*) " & _
                                "  From UserProfile " & _
                                " Where UP_UserID = '" & SqlStr(userid.Trim) & "'"
            Dim dr As OleDbDataReader = DataAcc.ExecuteCmdPar(sql)
            Dim ct As Short = 0
            If dr.Read Then
                ct = Convert.ToInt16(dr.GetValue(0))
            End If
            dr.Close()
            If ct > 0 Then Return True
            Return False
        Catch ex As Exception
            MessageBox.Show("aaa" & ex.Message)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Returns True only when UserProfile has no rows. After an exception it returns False, the
    ''' same as when profiles exist.
    ''' </summary>
    Function ifFirstLogin() As Boolean
        Try
            Dim DataAcc As New DBAccess_OleDB(DataDb)
            Dim sql As String = "Select Count(*) " & _
                                "  From UserProfile "
            Dim dr As OleDbDataReader = DataAcc.ExecuteCmdPar(sql)
            Dim ct As Integer = 0
            If dr.Read Then
                ct = Convert.ToInt32(dr.GetValue(0))
            End If
            dr.Close()
            If ct > 0 Then Return False
            Return True
        Catch ex As Exception
            MessageBox.Show("aaa" & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns the number of profiles. Convert.ToInt16 throws above 32767, and the catch then
    ''' returns 0.
    ''' </summary>
    Function getUserNum() As Short
        Try
            Dim DataAcc As New DBAccess_OleDB(DataDb)
            Dim sql As String = "Select Count(*) " & _
                                "  From UserProfile "
            Dim dr As OleDbDataReader = DataAcc.ExecuteCmdPar(sql)
            Dim ct As Short = 0
            If dr.Read Then
                ct = Convert.ToInt16(dr.GetValue(0))
            End If
            dr.Close()
            Return ct
        Catch ex As Exception
            MessageBox.Show("aaa" & ex.Message)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Inserts one reading of any type with three values and a slot; MR_Note is not listed. Para
    ''' must hold the eight placeholders in order, MR_UserID through MR_Value3. Upload time is
    ''' stamped as in AddBGData.
    ''' </summary>
    Function AddResult(ByVal Para As OleDbParameterCollection) As Integer
        Try
            Dim DataAcc As New DBAccess_OleDB(DataDb)
            Dim sql As String = "Insert into MResult " & _
                                "        (MR_UserID,MR_Date,MR_Time,MR_Slot,MR_Type,MR_Value1,MR_Value2,MR_Value3,MR_UploadDate) values " & _
                                "(@MR_UserID,@MR_Date,@MR_Time,@MR_Slot,@MR_Type,@MR_Value1,@MR_Value2,@MR_Value3,'" & Date.Now & "') "
            Dim ct As Integer = DataAcc.ExecuteCmd(sql, Para)
            Return ct
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Inserts one profile. The 23 placeholders bind by position, so Para must list them in the
    ''' order of the column list, UP_UserID first and UP_Dia_TargetL last.
    ''' </summary>
    Function AddUser(ByVal Para As OleDbParameterCollection) As Integer
        Try

            Dim DataAcc As New DBAccess_OleDB(DataDb)
            Dim sql As String = "Insert into UserProfile " & _
                      "        (UP_UserID,UP_Name,UP_Birthdat,UP_Sex,UP_Height,UP_Height1,UP_Height2,UP_Weight,UP_TargetU,UP_TargetU1,UP_TargetL,UP_TargetL1, " & _
                      "        UP_Time1,UP_Time2,UP_Time3,UP_Time4,UP_Time5,UP_Time6,UP_Time7,UP_Sys_TargetU,UP_Sys_TargetL,UP_Dia_TargetU,UP_Dia_TargetL) values " & _
                      "(@UP_UserID,@UP_Name,@UP_Birthdat,@UP_Sex,@UP_Height,@UP_Height1,@UP_Height2,@UP_Weight,@UP_TargetU,@UP_TargetU1,@UP_TargetL,@UP_TargetL1, " & _
                      "        @UP_Time1,@UP_Time2,@UP_Time3,@UP_Time4,@UP_Time5,@UP_Time6,@UP_Time7,@UP_Sys_TargetU,@UP_Sys_TargetL,@UP_Dia_TargetU,@UP_Dia_TargetL) "
            Dim ct As Integer = DataAcc.ExecuteCmd(sql, Para)
            Return ct
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Updates the profile named by UP_AutoID, including UP_UserID. Para needs the 23 SET values in
    ''' AddUser's order, followed by UP_AutoID as the 24th parameter.
    ''' </summary>
    Function EditUser(ByVal Para As OleDbParameterCollection) As Integer
        'edit at 2007/02/08 add "UP_Dia_TargetU,UP_Dia_TargetL " 
        'edit at 2007/08/29 add 4 fields

        Try
            'edit at 2007/2/7 New added BP pause
            Dim DataAcc As New DBAccess_OleDB(DataDb)
            Dim sql As String = "Update UserProfile  " & _
                                "  Set UP_UserID   = @UP_UserID," & _
                                "      UP_Name     = @UP_Name, " & _
                                "      UP_Birthdat = @UP_Birthdat," & _
                                "      UP_Sex      = @UP_Sex," & _
                                "      UP_Height   = @UP_Height," & _
                                "      UP_Height1   = @UP_Height1," & _
                                "      UP_Height2   = @UP_Height2," & _
                                "      UP_Weight   = @UP_Weight," & _
                    "      UP_TargetU  = @UP_TargetU," & _
                    "      UP_TargetU1  = @UP_TargetU1," & _
                    "      UP_TargetL  = @UP_TargetL," & _
                    "      UP_TargetL1  = @UP_TargetL1," & _
                                "      UP_Time1    = @UP_Time1," & _
                                "      UP_Time2    = @UP_Time2," & _
                                "      UP_Time3    = @UP_Time3," & _
                                "      UP_Time4    = @UP_Time4," & _
                                "      UP_Time5    = @UP_Time5," & _
                                "      UP_Time6    = @UP_Time6," & _
                                "      UP_Time7    = @UP_Time7," & _
                                "      UP_Sys_TargetU = @UP_Sys_TargetU," & _
                                "      UP_Sys_TargetL = @UP_Sys_TargetL," & _
                                "      UP_Dia_TargetU = @UP_Dia_TargetU," & _
                                "      UP_Dia_TargetL = @UP_Dia_TargetL " & _
                                " Where UP_AutoID   = @UP_AutoID "
            Dim ct As Integer = DataAcc.ExecuteCmd(sql, Para)
            Return ct
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return 0
        End Try
    End Function

    'edit 20060925
    Function getUserID() As DataTable
        ' Returns only UP_UserID, sorted by UP_Name to match getUserName. Rows pair by index only
        ' when names are distinct, because rows that share a name have no set order.
        Dim dt As New DataTable

        Try
            Dim DataAcc As New DBAccess_OleDB(DataDb)
            Dim sql As String

            sql = "select UP_UserID "
            sql = sql & "from UserProfile "
            sql = sql & " order by UP_Name"

            dt = DataAcc.GetDataTable(sql)
            Return dt
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns the UP_UserID of the first profile with this name. When no profile matches, Rows(0)
    ''' throws; the catch shows the message and returns "".
    ''' </summary>
    Public Function getUserID(ByVal UserName As String) As String
        Dim dt As New DataTable
        Try
            Dim DataAcc As New DBAccess_OleDB(DataDb)
            Dim sql As String
            sql = "select UP_UserID from UserProfile where UP_Name ='" & SqlStr(UserName) & "'"

            dt = DataAcc.GetDataTable(sql)
            Return Convert.ToString(dt.Rows(0).Item("UP_UserID"))
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return ""
        End Try
    End Function


    'getUserName
    Function getUserName() As DataTable
        ' Names only, sorted alphabetically; pairs with getUserID() under the same ordering.
        Dim dt As New DataTable

        Try
            Dim DataAcc As New DBAccess_OleDB(DataDb)
            Dim sql As String

            sql = "select UP_Name "
            sql = sql & "from UserProfile "
            sql = sql & " order by UP_Name"

            dt = DataAcc.GetDataTable(sql)
            Return dt
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return Nothing
        End Try
    End Function

#End Region

#Region "For User System Set"
    ''' <summary>
    ''' Inserts one settings row. Para must hold the eight values in column order, US_UserID first.
    ''' US_Meter is the meter OrderNo that getUSSMeterID joins on.
    ''' </summary>
    Function AddUserSystemSet(ByVal Para As OleDbParameterCollection) As Integer
        Try
            Dim DataAcc As New DBAccess_OleDB(DataDb)
            Dim sql As String = "Insert into UserSystemSet (US_UserID,US_Lang,US_BGUnit,US_Meter,US_COM,US_BPUnit,US_HeightUnit,US_WeightUnit) values " & _
                                "(@US_UserID,@US_Lang,@US_BGUnit,@US_Meter,@US_COM,@US_BPUnit,@US_HeightUnit,@US_WeightUnit) "
            Dim ct As Integer = DataAcc.ExecuteCmd(sql, Para)
            Return ct
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return 0

        End Try

    End Function

    ''' <summary>
    ''' Rewrites all settings columns of the row named by US_AutoID. Para needs the eight SET values
    ''' in order, with US_AutoID as the ninth.
    ''' </summary>
    Function EditUserSystemSet(ByVal Para As OleDbParameterCollection) As Integer
        Try
            Dim DataAcc As New DBAccess_OleDB(DataDb)
            Dim sql As String = "Update UserSystemSet  " & _
                                "  Set US_UserID   = @US_UserID," & _
                                "      US_Lang     = @US_Lang, " & _
                                "      US_BGUnit   = @US_BGUnit," & _
                                "      US_Meter    = @US_Meter," & _
                                "      US_COM      = @US_COM," & _
                                "      US_BPUnit   = @US_BPUnit," & _
                                "      US_HeightUnit  = @US_HeightUnit," & _
                                "      US_WeightUnit  = @US_WeightUnit " & _
                                " Where US_AutoID   = @US_AutoID "
            Dim ct As Integer = DataAcc.ExecuteCmd(sql, Para)
            Return ct
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Changes only meter and port for a user. It matches on US_UserID rather than US_AutoID, so
    ''' every settings row of that user is updated. Para order is US_Meter, US_COM, US_UserID.
    ''' </summary>
    Function EditUSSMeter(ByVal Para As OleDbParameterCollection) As Integer
        Try
            Dim DataAcc As New DBAccess_OleDB(DataDb)
            Dim sql As String = "Update UserSystemSet " & _
                                "Set  US_Meter    = @US_Meter,  " & _
                                " US_COM      = @US_COM " & _
                                " Where US_UserID   = @US_UserID "
            Dim ct As Integer = DataAcc.ExecuteCmd(sql, Para)
            Return ct
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return 0
        End Try

    End Function

    ''' <summary>
    ''' Returns every settings column for the user given as argument; the table is empty when no row
    ''' exists.
    ''' </summary>
    Function getUserSystemSetTable(ByVal UserID As String) As DataTable
        Dim dt As New DataTable
        Try
            Dim DataAcc As New DBAccess_OleDB(DataDb)
            Dim sql As String
            sql = "select *" & _
                  "    from UserSystemSet" & _
                  "  where US_UserID = '" & SqlStr(UserID) & "'"
            dt = DataAcc.GetDataTable(sql)
            Return dt
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return Nothing
        End Try
    End Function

#End Region

#Region "Date Time Convert"
    ''' <summary>
    ''' Builds year/month/day with no zero padding for use inside # date literals. For example,
    ''' month 3 and day 5 end in /3/5. Putting the year first and avoiding Date.ToString keeps the
    ''' text independent of the regional date format.
    ''' </summary>
    Public Function GT(ByVal dDate As Date) As String
        Return dDate.Year.ToString + "/" + dDate.Month.ToString + "/" + dDate.Day.ToString
    End Function

#End Region

    ''' <summary>
    ''' Returns UP_RemotePath from the LiveUpdate row with the lowest UP_AutoID.
    ''' </summary>
    Function GetLiveUpdateRemotePath() As String
        'edit at 2009-5-15
        Dim dt As New DataTable

        Try
            Dim DataAcc As New DBAccess_OleDB(DataDb)
            Dim sql As String

            sql = "select UP_RemotePath "
            sql = sql & "from LiveUpdate "
            sql = sql & " order by UP_AutoID"

            dt = DataAcc.GetDataTable(sql)
            ' An empty table makes Rows(0) throw; a null path gives "" through Convert.ToString.
            Return Convert.ToString(dt.Rows(0).Item("UP_RemotePath"))
        Catch ex As Exception
            ' Unlike the other database methods, this shows no message box and returns Nothing on
            ' any error.
            Return Nothing
        End Try
    End Function

End Class
