' Wraps one SQL text given at construction and an OLE DB connection set through pConn, and keeps a
' DataTable that read fills and update or delete write back. The usual order is: set pConn (and
' pTran if a transaction is open), call read or newrow to put rows into pTable, change values
' through the default Item property, then call update. Each method builds a fresh command and
' adapter from the same SQL text. The table's columns must therefore match what that SELECT
' returns for the built insert, update and delete commands to apply.
Imports System.Data.OleDb
Public Class clsDB
    Private _con As OleDbConnection
    Private _table As New DataTable
    Private _sqlcmd As String
    '
    Public Sub New(ByVal SQLcmd As String)
        _sqlcmd = SQLcmd
    End Sub
    Public Property pConn() As OleDbConnection
        Get
            Return _con
        End Get
        Set(ByVal value As OleDbConnection)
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
    ''' <summary>A transaction pending on pConn, which read's command must then name.</summary>
    Public Property pTran As OleDbTransaction
    ''' <summary>
    ''' Gives the first row, or Nothing when the table is empty, so callers can test for a missing
    ''' record before using Item.
    ''' </summary>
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
    ''' Reads and writes a column of the first row by name only; on an empty table the getter throws
    ''' on index 0 and the setter fails on the Nothing row.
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
        Dim com As New OleDbCommand(_sqlcmd, _con, pTran)
        Dim da As New OleDbDataAdapter(com)

        ' Fill adds the query's rows to whatever pTable already holds, so a second read without
        ' clearing the table can hold rows from both calls.
        da.Fill(_table)
        com.Dispose()
        da.Dispose()
        Return _table
    End Function
    Public Sub update()
        Dim com As New OleDbCommand(_sqlcmd, _con)
        Dim da As New OleDbDataAdapter(com)
        ' The command builder derives insert, update and delete SQL from the SELECT, which needs a
        ' primary or unique key column in its result for the update and delete commands to be
        ' built.
        Dim cb As New OleDbCommandBuilder(da)

        Try
            da.InsertCommand = cb.GetInsertCommand()
            da.UpdateCommand = cb.GetUpdateCommand()
            da.DeleteCommand = cb.GetDeleteCommand()

            ' Only rows whose RowState changed are sent. Errors are shown in a dialog and then
            ' rethrown, so the caller can tell that the update failed.
            da.Update(_table)
        Catch ex As Exception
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
        Dim com As New OleDbCommand(_sqlcmd, _con)
        Dim da As New OleDbDataAdapter(com)
        Dim table As New DataTable

        ' FillSchema gives _table the columns, types and key of the SELECT's result without
        ' reading any rows, so NewRow below has the right shape.
        da.FillSchema(_table, SchemaType.Mapped)

        Dim r As DataRow

        r = _table.NewRow
        ' Column 0 is preset to 1; the other columns keep their defaults or DBNull until set
        ' through Item, and nothing is stored until update runs.
        r(0) = 1
        _table.Rows.Add(r)

        com.Dispose()
        da.Dispose()
    End Sub
    ''
    Public Sub delete()
        ' Works like update: rows already marked deleted in pTable are removed from the database,
        ' and any pending inserts or edits are sent in the same Update call.
        Dim com As New OleDbCommand(_sqlcmd, _con)
        Dim da As New OleDbDataAdapter(com)
        Dim cb As New OleDbCommandBuilder(da)

        Try
            da.InsertCommand = cb.GetInsertCommand()
            da.UpdateCommand = cb.GetUpdateCommand()
            da.DeleteCommand = cb.GetDeleteCommand()

            da.Update(_table)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Throw
        Finally
            com.Dispose()
            da.Dispose()
            cb.Dispose()
        End Try
    End Sub
End Class
