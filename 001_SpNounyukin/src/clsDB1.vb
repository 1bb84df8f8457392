' Follows the same pattern as clsDB but over a SQL Server connection. It holds one SQL text, a
' connection set through pConn, and a DataTable that read or newrow fills and update saves. Each
' call builds its own command and adapter from the stored text, so the order is: set pConn, read
' or newrow, edit through Item, then update. read's command is created without a transaction.
Imports System.Data.SqlClient
Public Class clsDB1
    Private _con As sqlConnection
    Private _table As New DataTable
    Private _sqlcmd As String
    '
    Public Sub New(ByVal SQLcmd As String)
        _sqlcmd = SQLcmd
    End Sub
    Public Property pConn() As SqlConnection
        Get
            Return _con
        End Get
        Set(ByVal value As SqlConnection)
            _con = value
        End Set
    End Property
    Public Property pTable() As DataTable
        Get
            Return _table
        End Get
        Set(ByVal value As DataTable)
            _table = value
        End Set
    End Property
    Public ReadOnly Property Row() As DataRow
        Get
            If _table.Rows.Count > 0 Then
                Return _table.Rows(0)
            Else
                Return Nothing
            End If
        End Get
    End Property
    ''' <summary>
    ''' Acts on the first row only; on an empty table both the getter and the setter throw.
    ''' </summary>
    Default Public Property Item(ByVal name As String) As Object
        Get
            Return _table.Rows(0)(name)
        End Get
        Set(ByVal value As Object)
            Row(name) = value
        End Set
    End Property
    '
    Public Function read() As DataTable
        Dim com As New SqlCommand(_sqlcmd, _con)
        Dim da As New SqlDataAdapter(com)

        ' Adds the query's rows to pTable, which may already hold rows from an earlier read or
        ' newrow.
        da.Fill(_table)
        com.Dispose()
        da.Dispose()
        Return _table
    End Function
    Public Sub update()
        Dim com As New SqlCommand(_sqlcmd, _con)
        Dim da As New SqlDataAdapter(com)
        ' SqlCommandBuilder builds the write commands from the SELECT's metadata, so the result
        ' must include a key column for update and delete commands.
        Dim cb As New SqlCommandBuilder(da)

        Try
            da.InsertCommand = cb.GetInsertCommand()
            da.UpdateCommand = cb.GetUpdateCommand()
            da.DeleteCommand = cb.GetDeleteCommand()

            da.Update(_table)
        Catch ex As Exception
            ' Failures show a message box and are then passed on to the caller.
            MessageBox.Show(ex.Message)
            Throw
        Finally
            com.Dispose()
            da.Dispose()
            cb.Dispose()
        End Try
    End Sub
    ''
    Public Sub newrow()
        Dim com As New SqlCommand(_sqlcmd, _con)
        Dim da As New SqlDataAdapter(com)
        Dim table As New DataTable

        ' Loads only the column schema into _table so NewRow gets matching columns; the row
        ' reaches the database only when update is called.
        da.FillSchema(_table, SchemaType.Mapped)

        Dim r As DataRow

        r = _table.NewRow
        ' Column 0 gets 1 and the rest stay at their defaults.
        r(0) = 1
        _table.Rows.Add(r)

        com.Dispose()
        da.Dispose()
    End Sub
End Class
