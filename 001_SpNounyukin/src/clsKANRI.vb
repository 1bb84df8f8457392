' Uses the same wrapper pattern as clsDB but is fixed to the M_管理 table. read loads all of its
' rows into pTable, and newrow adds a blank row with column 0 set to 1. update writes pending
' changes back through commands built from the same SELECT.
Imports System.Data.OleDb
Public Class clsKANRI
    Private _con As OleDbConnection
    Private _table As New DataTable
    '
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
    ''' Unlike clsDB, the getter also goes through Row, so reading or writing a column throws when
    ''' the table is empty.
    ''' </summary>
    Default Public Property Item(ByVal name As String) As Object
        Get
            Return Row(name)
        End Get
        Set(ByVal value As Object)
            Row(name) = value
        End Set
    End Property
    '
    Public Function read() As DataTable
        '管理テーブルの読込み
        Dim com As New OleDbCommand("select * from M_管理", _con)
        Dim da As New OleDbDataAdapter(com)

        ' Adds the rows to whatever pTable holds; M_管理 is read whole, and Row then returns its
        ' first record.
        da.Fill(_table)
        com.Dispose()
        da.Dispose()
        Return _table
    End Function
    ''
    Public Sub update()
        Dim com As New OleDbCommand("select * from M_管理", _con)
        Dim da As New OleDbDataAdapter(com)
        Dim cb As New OleDbCommandBuilder(da)

        ' As in clsDB.update, command-building and update errors reach the caller.
        da.InsertCommand = cb.GetInsertCommand()
        da.UpdateCommand = cb.GetUpdateCommand()
        da.DeleteCommand = cb.GetDeleteCommand()

        da.Update(_table)
        com.Dispose()
        da.Dispose()
        cb.Dispose()
    End Sub
    ''
    Public Sub newrow()
        Dim com As New OleDbCommand("select * from M_管理", _con)
        Dim da As New OleDbDataAdapter(com)
        Dim table As New DataTable

        ' Only the schema is loaded, so when pTable starts empty the new row is its only row, and
        ' update inserts it.
        da.FillSchema(_table, SchemaType.Mapped)

        Dim r As DataRow

        r = _table.NewRow
        r(0) = 1
        _table.Rows.Add(r)

        com.Dispose()
        da.Dispose()
    End Sub
End Class
