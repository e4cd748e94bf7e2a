''' <summary>
''' Lookups, unit conversions and checks shared by the screens. Stored values are mg/dL for
''' glucose, mmHg for blood pressure and kg for weight; My.Settings holds the user's units.
''' </summary>
Public Module PublicFunction
    Private Const MgPerMmol As Single = 18
    Private Const KPaPerMmHg As Single = 0.133322
    Private Const LbPerKg As Single = 2.20462

    ''' <summary>
    ''' The label of a LanguageItem code, or "" when it has none in that language.
    ''' </summary>
    Public Function getGroupContext(ByVal lang As String, ByVal LIType As String, ByVal Cde As Integer) As String
        Dim dt As DataTable = New GetData().getContext(lang, LIType, Cde)
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then Return ""
        Return Convert.ToString(dt.Rows(0).Item("LI_Context"))
    End Function

    ''' <summary>
    ''' The code of a LanguageItem label, or 0 when there is none.
    ''' </summary>
    Public Function getGroupCde(ByVal lang As String, ByVal LIType As String, ByVal Context As String) As Integer
        Dim dt As DataTable = New GetData().getCDE(lang, LIType, Context)
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then Return 0
        Return Convert.ToInt32(dt.Rows(0).Item("LI_Cde"))
    End Function

    ''' <summary>
    ''' mg/dL to mmol/L, one decimal.
    ''' </summary>
    Public Function BGValue1(ByVal value As Single) As Single
        Return CSng(Math.Round(value / MgPerMmol, 1))
    End Function

    ''' <summary>
    ''' mmol/L to mg/dL.
    ''' </summary>
    Public Function BGValue2(ByVal value As Single) As Single
        Return value * MgPerMmol
    End Function

    Public Function chFormValue_BG(ByVal value As Single) As Single
        If My.Settings.SBGUnit = 2 Then Return BGValue1(value)
        Return value
    End Function

    ''' <summary>
    ''' A stored reading in the user's glucose unit. ifnoky is False for meters whose ID begins
    ''' with TD42; nothing tells what those meters would need otherwise, so it changes nothing.
    ''' </summary>
    Public Function BGValueTransfer(ByVal value As Single, ByVal ifnoky As Boolean) As Single
        Return chFormValue_BG(value)
    End Function

    ''' <summary>
    ''' mmHg to the user's unit; kPa has one decimal.
    ''' </summary>
    Public Function chFormValue_BP(ByVal value As Single) As Single
        If My.Settings.SBPUnit = 2 Then Return CSng(Math.Round(value * KPaPerMmHg, 1))
        Return value
    End Function

    Public Function chDBValue_BP(ByVal value As Single) As Single
        If My.Settings.SBPUnit = 2 Then Return value / KPaPerMmHg
        Return value
    End Function

    ''' <summary>
    ''' kg to the user's unit, as a whole number.
    ''' </summary>
    Public Function chFormValue_Weight(ByVal value As Single) As Single
        If My.Settings.SWeightUnit = 2 Then value *= LbPerKg
        Return CSng(Math.Round(value))
    End Function

    Public Function chDBValue_Weight(ByVal value As Single) As Single
        If My.Settings.SWeightUnit = 2 Then Return value / LbPerKg
        Return value
    End Function

    ''' <summary>
    ''' True when the text is a number from min to max.
    ''' </summary>
    Public Function CheckTypeAndRange2(ByVal text As String, ByVal min As Double, ByVal max As Double) As Boolean
        Dim value As Double
        Return Double.TryParse(text, Globalization.NumberStyles.Float, Globalization.NumberFormatInfo.InvariantInfo, value) AndAlso value >= min AndAlso value <= max
    End Function

    ''' <summary>
    ''' Checks an entered reading: a number from 0 to 999, else the message says what is wrong.
    ''' </summary>
    Public Function CheckReading(ByVal text As String) As Boolean
        Dim value As Double
        If Not Double.TryParse(text, Globalization.NumberStyles.Float, Globalization.NumberFormatInfo.InvariantInfo, value) Then
            MsgBox(MainForm.rm.GetString("MSG_Numeric"), MsgBoxStyle.OkOnly, MainForm.rm.GetString("FormTitle"))
            Return False
        ElseIf Not CheckTypeAndRange2(text, 0, 999) Then
            MsgBox(MainForm.rm.GetString("MSG_Value_0To999"), MsgBoxStyle.OkOnly, MainForm.rm.GetString("FormTitle"))
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' An entered reading that CheckReading passed.
    ''' </summary>
    Public Function ReadingValue(ByVal text As String) As Single
        Return Single.Parse(text, Globalization.NumberStyles.Float, Globalization.NumberFormatInfo.InvariantInfo)
    End Function

    ''' <summary>
    ''' A reading's time of day as Jet keeps a time: to the minute, on its day zero, 1899-12-30.
    ''' </summary>
    Public Function ReadingTime(ByVal value As Date) As Date
        Return New Date(1899, 12, 30, value.Hour, value.Minute, 0)
    End Function

    ''' <summary>
    ''' 24-hour "HH:mm", so times compare in order as text.
    ''' </summary>
    Public Function FormatTime(ByVal value As Date) As String
        Return value.ToString("HH:mm", Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' The control of that name anywhere inside the container, or Nothing.
    ''' </summary>
    Public Function GetFormControlByName(ByVal container As Control, ByVal name As String) As Control
        Dim found() As Control = container.Controls.Find(name, True)
        If found.Length = 0 Then Return Nothing
        Return found(0)
    End Function
End Module
