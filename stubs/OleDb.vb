' Stand-in for the Jet OLE DB provider (System.Data.OleDb), which Mono does not implement and
' whose Jet engine does not exist here. It holds only the members the program calls, and hands
' the real work to SQLite through Mono.Data.Sqlite; JetSql.vb turns Jet's SQL into SQLite's.
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    ''' <summary>
    ''' Reads only Data Source from the connection string: a path written with backslashes,
    ''' relative to the working directory. A missing file fails, as it does in Jet.
    ''' </summary>
    Public Class OleDbConnection
        Implements IDisposable
        Private ReadOnly DataSource As String = ""
        Friend Sqlite As SqliteConnection

        Public Sub New(ByVal connectionString As String)
            For Each part As String In connectionString.Split(";"c)
                Dim pair() As String = part.Split(New Char() {"="c}, 2)
                If pair.Length = 2 AndAlso pair(0).Trim.Equals("Data Source", StringComparison.OrdinalIgnoreCase) Then
                    DataSource = pair(1).Trim.Replace("\"c, IO.Path.DirectorySeparatorChar)
                End If
            Next
        End Sub

        Public Sub Open()
            If Me.Sqlite Is Nothing Then
                JetSql.RegisterFunctions()
                Me.Sqlite = New SqliteConnection("Data Source=" & DataSource & ";FailIfMissing=True")
                Me.Sqlite.Open()
            End If
        End Sub

        Public Sub Close()
            If Me.Sqlite IsNot Nothing Then
                Me.Sqlite.Dispose()
                Me.Sqlite = Nothing
            End If
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Me.Close()
        End Sub
    End Class

    Public Class OleDbParameter
        Public Property ParameterName As String
        Public Property Value As Object
    End Class

    ''' <summary>
    ''' Parameters are bound by position, as OLE DB does; their names only find them here.
    ''' </summary>
    Public Class OleDbParameterCollection
        Inherits Collections.Generic.List(Of OleDbParameter)

        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As OleDbParameter
            Dim p As New OleDbParameter With {.ParameterName = parameterName, .Value = value}
            Me.Add(p)
            Return p
        End Function

        Default Public Overloads ReadOnly Property Item(ByVal parameterName As String) As OleDbParameter
            Get
                Return Me.Find(Function(p) p.ParameterName = parameterName)
            End Get
        End Property
    End Class

    Public Class OleDbCommand
        Public Property CommandText As String
        Public Property Connection As OleDbConnection
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            Me.CommandText = cmdText
            Me.Connection = connection
        End Sub

        Public Function ExecuteNonQuery() As Integer
            Using cmd As SqliteCommand = JetSql.Prepare(Me)
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        ''' <summary>
        ''' The rows are read at once, so the reader still works after the connection closes.
        ''' </summary>
        Public Function ExecuteReader(ByVal behavior As CommandBehavior) As OleDbDataReader
            Dim table As New DataTable
            Using cmd As SqliteCommand = JetSql.Prepare(Me), reader As SqliteDataReader = cmd.ExecuteReader()
                JetSql.Load(reader, table)
            End Using
            If behavior = CommandBehavior.CloseConnection Then Me.Connection.Close()
            Return New OleDbDataReader(table)
        End Function
    End Class

    Public Class OleDbDataReader
        Private ReadOnly Table As DataTable
        Private Row As Integer = -1

        Friend Sub New(ByVal table As DataTable)
            Me.Table = table
        End Sub

        Public Function Read() As Boolean
            Row += 1
            Return Row < Table.Rows.Count
        End Function

        Public Function GetValue(ByVal ordinal As Integer) As Object
            Return Table.Rows(Row)(ordinal)
        End Function

        Public Function GetString(ByVal ordinal As Integer) As String
            Return CStr(Me.GetValue(ordinal))
        End Function

        ''' <summary>
        ''' The connection closed when the rows were read, so this only ends the reading.
        ''' </summary>
        Public Sub Close()
            Row = Table.Rows.Count
        End Sub
    End Class

    ''' <summary>
    ''' Fill opens the connection when it is closed and closes it again afterwards. Columns the
    ''' table lacks are added; rows are appended.
    ''' </summary>
    Public Class OleDbDataAdapter
        Public ReadOnly Property SelectCommand As OleDbCommand

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            Me.SelectCommand = New OleDbCommand(selectCommandText, selectConnection)
        End Sub

        Public Function Fill(ByVal dataTable As DataTable) As Integer
            Dim connection As OleDbConnection = Me.SelectCommand.Connection
            Dim wasClosed As Boolean = connection.Sqlite Is Nothing
            connection.Open()
            Try
                Using cmd As SqliteCommand = JetSql.Prepare(Me.SelectCommand), reader As SqliteDataReader = cmd.ExecuteReader()
                    Return JetSql.Load(reader, dataTable)
                End Using
            Finally
                If wasClosed Then connection.Close()
            End Try
        End Function
    End Class

End Namespace
