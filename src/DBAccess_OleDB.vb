Imports System.Data.OleDb

''' <summary>
''' Runs SQL text unchanged against the data file given to it, each call on its own connection.
''' Errors are raised to the caller, which shows them.
''' </summary>
Public Class DBAccess_OleDB
    Private connStr As String

    Public Sub New(ByVal DataDb As String)
        connStr = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DataDb & ";Persist Security Info=True;Jet OLEDB:Database Password=<database-password>"
    End Sub

    Public Function GetDataTable(ByVal sql As String) As DataTable
        Dim dt As New DataTable
        Dim mycn As New OleDbConnection(connStr)
        Dim mydata As New OleDbDataAdapter(sql, mycn)
        mydata.Fill(dt)
        mycn.Dispose()
        Return dt
    End Function

    Public Function ExecuteCmd(ByVal sql As String) As Integer
        Return ExecuteCmd(sql, New OleDbCommand().Parameters)
    End Function

    ''' <summary>
    ''' Returns the number of rows affected.
    ''' </summary>
    Public Function ExecuteCmd(ByVal sql As String, ByVal Para As OleDbParameterCollection) As Integer
        Using mycn As New OleDbConnection(connStr)
            mycn.Open()
            Return getCommand(sql, Para, mycn).ExecuteNonQuery()
        End Using
    End Function

    Public Function ExecuteCmdPar(ByVal sql As String) As OleDbDataReader
        Return ExecuteCmdPar(sql, New OleDbCommand().Parameters)
    End Function

    ''' <summary>
    ''' The reader closes its connection when it is closed.
    ''' </summary>
    Public Function ExecuteCmdPar(ByVal sql As String, ByVal Para As OleDbParameterCollection) As OleDbDataReader
        Dim mycn As New OleDbConnection(connStr)
        mycn.Open()
        Return getCommand(sql, Para, mycn).ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' An OleDbParameter belongs to one collection only, so the caller's values are copied into
    ''' new parameters, in their order: OLE DB binds them by position.
    ''' </summary>
    Private Function getCommand(ByVal sql As String, ByVal Para As OleDbParameterCollection, ByVal mycn As OleDbConnection) As OleDbCommand
        Dim cmd As New OleDbCommand(sql, mycn)
        For Each p As OleDbParameter In Para
            cmd.Parameters.AddWithValue(p.ParameterName, p.Value)
        Next
        Return cmd
    End Function
End Class
