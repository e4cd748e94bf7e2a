Imports System.IO
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What the tests share: a fresh copy of the data file as working directory, the settings of a new
''' user, clicks on the program's controls, and message boxes read and closed.
''' </summary>
Public Module Helpers
    Private ReadOnly Shipped As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "TeldalorData", "Result.teldalor")

    ''' <summary>
    ''' A new working directory holding a copy of the shipped data file; settings and strings as
    ''' for a new user (English, unit 1).
    ''' </summary>
    Public Sub Fresh()
        Dim dir As String = Path.Combine(Path.GetTempPath(), "teldalor-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(Path.Combine(dir, "TeldalorData"))
        File.Copy(Shipped, Path.Combine(dir, "TeldalorData", "Result.teldalor"))
        Environment.CurrentDirectory = dir
        With Global.Teldalor.My.MySettings.Default
            .SUserID = ""
            .SUserName = ""
            .SLang = 1
            .SBGUnit = 1
            .SBPUnit = 1
            .SHeightUnit = 1
            .SWeightUnit = 1
            .SMeter = 1
            .SCom = 1
        End With
        MainForm.Default.P_Panel = 0
        MainForm.Default.setLocalResource("en")
    End Sub

    ''' <summary>
    ''' Raises the control's Click, as a mouse click does.
    ''' </summary>
    Public Sub Click(ByVal c As Control)
        Raise(c, "OnClick", EventArgs.Empty)
    End Sub

    Public Sub Raise(ByVal c As Object, ByVal method As String, ByVal e As EventArgs)
        c.GetType().GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public, Nothing, {e.GetType()}, Nothing).Invoke(c, {e})
    End Sub

    ''' <summary>
    ''' Runs the action while a timer reads and closes each message box it shows, and hands each
    ''' other new window to the handler. Returns the messages in order.
    ''' </summary>
    Public Function Answer(ByVal action As Action, Optional ByVal handler As Action(Of Form) = Nothing) As List(Of String)
        Dim messages As New List(Of String)
        Dim seen As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form))
        Dim failure As Exception = Nothing
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                       If f.GetType().Name = "MessageBoxForm" Then
                                           messages.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f)))
                                           f.Close()
                                       ElseIf Not TypeOf f Is MainForm AndAlso seen.Add(f) AndAlso handler IsNot Nothing Then
                                           ' Posted, so that the timer goes on closing the message
                                           ' boxes that the handler's clicks show.
                                           f.BeginInvoke(Sub()
                                                             Try
                                                                 handler(f)
                                                             Catch ex As Exception
                                                                 failure = If(failure, ex)
                                                                 f.Close()
                                                             End Try
                                                         End Sub)
                                       End If
                                   Next
                               End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Stop()
            timer.Dispose()
        End Try
        If failure IsNot Nothing Then Throw New Exception("A window's handler failed", failure)
        Return messages
    End Function

    Public Function Text(ByVal key As String) As String
        Return MainForm.Default.rm.GetString(key)
    End Function

    ''' <summary>
    ''' Shows the control on a form of its own, so its Load runs.
    ''' </summary>
    Public Function Host(Of T As Control)(ByVal c As T) As T
        Dim f As New Form With {.Size = New Size(760, 680)}
        f.Controls.Add(c)
        f.Show()
        Application.DoEvents()
        Return c
    End Function
End Module

''' <summary>
''' Data the tests store through the program's own GetData calls.
''' </summary>
Public Module Store
    ''' <summary>
    ''' An OleDb parameter collection of the program's, its values in order (the OleDb names are
    ''' the program's own and System.Data's both, so they are reached late-bound).
    ''' </summary>
    Public Function Params(ByVal ParamArray values() As Object) As Object
        Dim cmd As Object = Activator.CreateInstance(GetType(GetData).Assembly.GetType("System.Data.OleDb.OleDbCommand"))
        For i As Integer = 0 To values.Length - 1
            cmd.Parameters.AddWithValue("p" & i, values(i))
        Next
        Return cmd.Parameters
    End Function

    ''' <summary>
    ''' Runs a GetData call; a message box, which GetData shows for any error, fails the test.
    ''' </summary>
    Public Function Quiet(Of T)(ByVal f As Func(Of T)) As T
        Dim result As T
        Assert.Empty(Answer(Sub() result = f()))
        Return result
    End Function

    Public Sub NewUser(ByVal uid As String, ByVal name As String, Optional ByVal lang As Integer = 1, Optional ByVal bgUnit As Integer = 1, Optional ByVal bpUnit As Integer = 1)
        Dim gd As New GetData
        Assert.Equal(1, Quiet(Function() gd.AddUser(Params(uid, name, #1/2/1980#, 0, 170, 0, 0, 70, 140, 7.8, 80, 4.4,
            "06:00", "08:00", "10:00", "12:00", "14:00", "18:00", "20:00", 120, 90, 80, 60))))
        Assert.Equal(1, Quiet(Function() gd.AddUserSystemSet(Params(uid, lang, bgUnit, 2, 3, bpUnit, 1, 1))))
    End Sub

    ''' <summary>
    ''' A glucose reading in mg/dL at the hour of the day given.
    ''' </summary>
    Public Sub AddBG(ByVal uid As String, ByVal day As Date, ByVal hour As Integer, ByVal slot As Integer, ByVal value As Single, Optional ByVal note As String = "")
        Assert.Equal(1, Quiet(Function() New GetData(uid).AddBGData(uid, Params(day, ReadingTime(day.AddHours(hour)), slot, value, note))))
    End Sub

    ''' <summary>
    ''' A blood pressure reading in mmHg at the hour of the day given.
    ''' </summary>
    Public Sub AddBP(ByVal uid As String, ByVal day As Date, ByVal hour As Integer, ByVal sys As Single, ByVal dia As Single, ByVal pulse As Single, Optional ByVal note As String = "")
        Assert.Equal(1, Quiet(Function() New GetData(uid).AddBPData(Params(uid, day, ReadingTime(day.AddHours(hour)), 2, sys, dia, pulse, note))))
    End Sub

    ''' <summary>
    ''' A grid column's cells as the user sees them.
    ''' </summary>
    Public Function Cells(ByVal grid As DataGridView, ByVal name As String) As String()
        Return grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) Convert.ToString(r.Cells(name).FormattedValue)).ToArray()
    End Function

    Public Function Column(ByVal dt As DataTable, ByVal name As String) As String()
        Return dt.Rows.Cast(Of DataRow).Select(Function(r) Convert.ToString(r(name))).ToArray()
    End Function
End Module

''' <summary>
''' A test that opens windows: it starts on a fresh data file and closes every window it leaves
''' (Mono checks each box of a closing form, which may show messages).
''' </summary>
Public MustInherit Class UiTest
    Implements IDisposable

    Public Sub New()
        Fresh()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Answer(Sub()
                   For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                       f.Close()
                       f.Dispose()
                   Next
               End Sub)
    End Sub

    ''' <summary>
    ''' The messages shown while the main window started.
    ''' </summary>
    Protected StartMessages As List(Of String)

    ''' <summary>
    ''' The main window as the program starts it, shown.
    ''' </summary>
    Protected Function Start(Optional ByVal handler As Action(Of Form) = Nothing) As MainForm
        Dim main As MainForm = MainForm.Default
        StartMessages = Answer(Sub() main.Show(), handler)
        Return main
    End Function

    ''' <summary>
    ''' Fills the add-user dialog as a user would: settings, Next, ID and name, Save.
    ''' </summary>
    Protected Shared Sub FillNewUser(ByVal dlg As AddNewUser, ByVal uid As String, ByVal name As String, Optional ByVal lang As Integer = 1, Optional ByVal bgUnit As Integer = 1)
        dlg.SoftwareSet1.CB_Language.SelectedValue = lang
        dlg.SoftwareSet1.CB_BGUnit.SelectedValue = bgUnit
        Click(dlg.BT_Next)
        Dim profile As UserProfile = dlg.Controls.OfType(Of UserProfile)().Single()
        profile.TB_UserID.Text = uid
        profile.TB_UserName.Text = name
        Click(dlg.BT_Save)
    End Sub
End Class
