' Stand-in for the Jet OLE DB provider: what Jet itself would do with the SQL the program sends,
' done for SQLite. Date literals, placeholders, Jet's functions and Jet's date values.
Imports System.Globalization
Imports System.Text
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Friend Module JetSql
        ' Jet keeps a time of day without a date on this day.
        Private ReadOnly DayZero As New Date(1899, 12, 30)
        Private Registered As Boolean

        ''' <summary>
        ''' Dates are stored as this text, so dates compare in order, and #...# literals become it.
        ''' </summary>
        Private Function DateText(ByVal value As Date) As String
            Return value.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
        End Function

        ''' <summary>
        ''' Reads stored date text back as a Date; a time alone falls on Jet's day zero.
        ''' </summary>
        Friend Function ToDate(ByVal value As Object) As Object
            If TypeOf value Is Date Then Return value
            Dim d As Date
            Dim text As String = Convert.ToString(value, CultureInfo.InvariantCulture).Trim
            ' Jet reads a #...# literal in US month-day order or ISO form, whatever the locale.
            ' When the invariant parse fails, this stub also tries the current culture, so it can
            ' accept a literal that Jet would read differently or reject.
            If Date.TryParse(text, CultureInfo.InvariantCulture, DateTimeStyles.NoCurrentDateDefault, d) OrElse
               Date.TryParse(text, CultureInfo.CurrentCulture, DateTimeStyles.NoCurrentDateDefault, d) Then
                Return If(d.Date = Date.MinValue, DayZero.Add(d.TimeOfDay), d)
            End If
            Return value
        End Function

        Friend Sub RegisterFunctions()
            If Registered Then Return
            For Each f As Type In {GetType(JetHour), GetType(JetWeekDay), GetType(JetCSng), GetType(JetIsNull), GetType(JetStDev)}
                SqliteFunction.RegisterFunction(f)
            Next
            Registered = True
        End Sub

        ''' <summary>
        ''' Builds the SQLite command: outside quoted text, #date# becomes stored date text, each @Name
        ''' or ? takes the next parameter by position, and IsNull gets a name SQLite can parse.
        ''' </summary>
        Friend Function Prepare(ByVal command As OleDbCommand) As SqliteCommand
            Dim sql As String = command.CommandText
            Dim text As New StringBuilder
            Dim used As Integer = 0
            Dim i As Integer = 0
            While i < sql.Length
                Dim c As Char = sql(i)
                Dim j As Integer = i + 1
                If c = "'"c Then
                    j = sql.IndexOf("'"c, j)
                    While j + 1 < sql.Length AndAlso sql(j + 1) = "'"c
                        j = sql.IndexOf("'"c, j + 2)
                    End While
                    j += 1
                    text.Append(sql, i, j - i)
                ElseIf c = "#"c Then
                    j = sql.IndexOf("#"c, j) + 1
                    text.Append("'" & DateText(CDate(ToDate(sql.Substring(i + 1, j - i - 2)))) & "'")
                ElseIf c = "?"c OrElse c = "@"c Then
                    While c = "@"c AndAlso j < sql.Length AndAlso (Char.IsLetterOrDigit(sql(j)) OrElse sql(j) = "_"c)
                        j += 1
                    End While
                    text.Append("@p" & used)
                    used += 1
                ElseIf Char.IsLetter(c) Then
                    While j < sql.Length AndAlso (Char.IsLetterOrDigit(sql(j)) OrElse sql(j) = "_"c)
                        j += 1
                    End While
                    Dim word As String = sql.Substring(i, j - i)
                    text.Append(If(word.Equals("IsNull", StringComparison.OrdinalIgnoreCase), "JetIsNull", word))
                Else
                    text.Append(c)
                End If
                i = j
            End While
            If used > command.Parameters.Count Then
                Throw New InvalidOperationException("No value given for one or more required parameters.")
            End If
            Dim cmd As New SqliteCommand(text.ToString, command.Connection.Sqlite)
            For k As Integer = 0 To used - 1
                Dim value As Object = command.Parameters(k).Value
                If value Is Nothing Then value = DBNull.Value
                If TypeOf value Is Date Then value = DateText(CDate(value))
                cmd.Parameters.AddWithValue("@p" & k, value)
            Next
            Return cmd
        End Function

        ''' <summary>
        ''' Appends the rows to the table and adds the columns it lacks. Columns declared as dates
        ''' give Dates; a column takes the type of its values, or Object when they differ.
        ''' </summary>
        Friend Function Load(ByVal reader As SqliteDataReader, ByVal table As DataTable) As Integer
            Dim rows As New List(Of Object())
            While reader.Read()
                Dim values(reader.FieldCount - 1) As Object
                For k As Integer = 0 To reader.FieldCount - 1
                    If reader.IsDBNull(k) Then
                        values(k) = DBNull.Value
                    ElseIf reader.GetDataTypeName(k).ToUpperInvariant.Contains("DATE") Then
                        values(k) = ToDate(reader.GetString(k))
                    Else
                        values(k) = reader.GetValue(k)
                    End If
                Next
                rows.Add(values)
            End While
            For k As Integer = 0 To reader.FieldCount - 1
                If Not table.Columns.Contains(reader.GetName(k)) Then
                    Dim columnType As Type = Nothing
                    For Each values As Object() In rows
                        If values(k) IsNot DBNull.Value Then
                            ' Column types come from the values read, unlike Jet, which gives each
                            ' column its declared type. Here a column holding only Nulls becomes
                            ' String, and one holding values of different types becomes Object.
                            columnType = If(columnType Is Nothing OrElse columnType Is values(k).GetType, values(k).GetType, GetType(Object))
                        End If
                    Next
                    table.Columns.Add(reader.GetName(k), If(columnType, GetType(String)))
                End If
            Next
            For Each values As Object() In rows
                Dim row As DataRow = table.NewRow()
                For k As Integer = 0 To reader.FieldCount - 1
                    row(reader.GetName(k)) = values(k)
                Next
                table.Rows.Add(row)
            Next
            Return rows.Count
        End Function
    End Module

    <SqliteFunction(Name:="Hour", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class JetHour
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            If IsDBNull(args(0)) Then Return DBNull.Value
            Return CDate(ToDate(args(0))).Hour
        End Function
    End Class

    ''' <summary>
    ''' Sunday is 1, Saturday 7.
    ''' </summary>
    <SqliteFunction(Name:="WeekDay", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class JetWeekDay
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            If IsDBNull(args(0)) Then Return DBNull.Value
            Return CInt(CDate(ToDate(args(0))).DayOfWeek) + 1
        End Function
    End Class

    <SqliteFunction(Name:="CSng", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class JetCSng
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            If IsDBNull(args(0)) Then Return DBNull.Value
            Return CSng(Convert.ToDouble(args(0), CultureInfo.InvariantCulture))
        End Function
    End Class

    <SqliteFunction(Name:="JetIsNull", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class JetIsNull
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            Return If(IsDBNull(args(0)), -1, 0)
        End Function
    End Class

    ''' <summary>
    ''' The sample standard deviation; Null under two values.
    ''' </summary>
    <SqliteFunction(Name:="StDev", Arguments:=1, FuncType:=FunctionType.Aggregate)>
    Friend Class JetStDev
        Inherits SqliteFunction
        Public Overrides Sub [Step](ByVal args() As Object, ByVal stepNumber As Integer, ByRef contextData As Object)
            If IsDBNull(args(0)) Then Return
            If contextData Is Nothing Then contextData = New List(Of Double)
            CType(contextData, List(Of Double)).Add(Convert.ToDouble(args(0), CultureInfo.InvariantCulture))
        End Sub

        Public Overrides Function Final(ByVal contextData As Object) As Object
            Dim values As List(Of Double) = TryCast(contextData, List(Of Double))
            If values Is Nothing OrElse values.Count < 2 Then Return DBNull.Value
            Dim mean As Double = values.Average()
            Return Math.Sqrt(values.Sum(Function(v) (v - mean) ^ 2) / (values.Count - 1))
        End Function
    End Class

End Namespace
