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
        Dim seen As New HashSet(Of Form)
        For Each f As Form In Application.OpenForms
            seen.Add(f)
        Next
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                       If f.GetType().Name = "MessageBoxForm" Then
                                           messages.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f)))
                                           f.Close()
                                       ElseIf seen.Add(f) AndAlso handler IsNot Nothing Then
                                           handler(f)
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
