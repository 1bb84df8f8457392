' Lets the user edit the 備考 text of wk決算書備考 rows for the current year and one 項 value, split into
' two grids by 収支. On load it first deletes work-table rows whose 会計名コード has no 会計科目マスタ entry for
' the year, unless the code starts with "z", and then fills DgvEx1 with 収支=1 and DgvEx2 with 収支=2.
' F12 or Button12 commits the grid edits and writes each row's 備考 back, then closes. F1 or Button1
' closes without writing. pr項１ and pr集計 must be set before the form loads, because the load
' filters on both.
Imports System.Data.OleDb
Public Class frmKessanBiko

  'フィールド領域
  Private wdb As clsDB
  Private sqlstr As String
  ''' <summary>
  ''' Bound to DgvEx1 as its DataSource, so cell edits land here, and Button12 reads 備考, 会計名, 項 and
  ''' 目 from these rows when saving 収支=1.
  ''' </summary>
  Private wTable1 As New DataTable
  ''' <summary>
  ''' Same role as wTable1, but for DgvEx2 and 収支=2.
  ''' </summary>
  Private wTable2 As New DataTable
  ''' <summary>
  ''' Shown in lbl会計 and used as the 項 filter in sub会計名表示; a Nothing value is sent as an empty
  ''' string.
  ''' </summary>
  Private wKou1 As String
  ''' <summary>
  ''' When True, sub会計名表示 keeps only rows whose 会計名コード contains "z".
  ''' </summary>
  Private wFlgShukei As Boolean

  'プロパティー領域
  Public Property pr項１() As String
    Get
      Return wKou1
    End Get
    Set(value As String)
      wKou1 = value
    End Set
  End Property

  Public Property pr集計() As Boolean
    Get
      Return wFlgShukei
    End Get
    Set(value As Boolean)
      wFlgShukei = value
    End Set
  End Property

  ''' <summary>
  ''' F1 and F12 run the same handlers as the buttons. Selecting the button first moves focus out of
  ''' the grids, so a pending cell edit is validated before the handler runs.
  ''' </summary>
  Private Sub frmKessanBiko_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
    Select Case e.KeyCode
      Case Keys.F1
        Button1.Select()
        Button1_Click(Me, Nothing)
      Case Keys.F12
        Button12.Select()
        Button12_Click(Me, Nothing)
    End Select
  End Sub

  Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    ' This connection is never opened here. The data adapter in sub会計名表示 opens and closes it
    ' around Fill.
    mdl_connection = New OleDbConnection
    mdl_connection.ConnectionString = mdl_conn
    lbl会計.Text = wKou1
    Using wConn As New OleDbConnection
      wConn.ConnectionString = mdl_conn
      wConn.Open()
      Dim wTable As New DataTable
      Using wComm As New OleDbCommand
        wComm.Connection = wConn
        '
        sqlstr = "select 会計名コード,会計名 from wk決算書備考"
        ' Reads every code in the work table, for all years, into a copy. The loop below can then
        ' issue deletes on the same connection while it iterates.
        wdb = New clsDB(sqlstr)
        wdb.pConn = wConn
        wdb.read()
        wTable = wdb.pTable.Copy
        For i As Integer = 0 To wTable.Rows.Count - 1
          sqlstr = "select 会計名コード,項,目,節 from 会計科目マスタ"
          sqlstr &= " where 会計名コード=?"
          ' The master is matched on 年度, while the delete below uses 西暦年. Both take the same sum
          ' mdl_nendo + mdl_西暦開始年.
          sqlstr &= " and 年度=" & (mdl_nendo + mdl_西暦開始年)
          Dim wMaster As New DataTable
          wComm.CommandText = sqlstr
          wComm.Parameters.Clear()
          wComm.Parameters.AddWithValue("?", wTable.Rows(i).Item("会計名コード").ToString)
          Using wAdapter As New OleDbDataAdapter(wComm)
            wAdapter.Fill(wMaster)
          End Using
          ' Rows whose code begins with "z" are kept even with no master entry. Every other code
          ' with zero master rows for the year is removed from the work table.
          If wMaster.Rows.Count = 0 AndAlso wTable.Rows(i).Item("会計名コード").ToString.Substring(0, 1) <> "z" Then
            sqlstr = "delete from wk決算書備考"
            sqlstr &= " where 会計名コード=?"
            sqlstr &= " and 西暦年=" & (mdl_nendo + mdl_西暦開始年)
            wComm.CommandText = sqlstr
            wComm.Parameters.Clear()
            wComm.Parameters.AddWithValue("?", wTable.Rows(i).Item("会計名コード").ToString)
            wComm.ExecuteNonQuery()
          End If
        Next

      End Using
    End Using
    ' 1 selects the income grid DgvEx1; any other value fills DgvEx2.
    Call sub会計名表示(1)
    Call sub会計名表示(2)

  End Sub

  Private Sub sub会計名表示(ByVal pKbn As Integer)
    ' The column order fixes the grid layout: 0 目 and 1 会計名 are read-only, 2 備考 is editable, and 3
    ' 収支 and 4 項 are hidden. Button12 still needs 項 as an update key.
    sqlstr = "select 目,会計名,備考,収支,項 from wk決算書備考"
    sqlstr &= " where 西暦年=" & mdl_nendo + mdl_西暦開始年
    sqlstr &= " and 収支=" & pKbn & " and 項=?"
    If pr集計 = True Then
      ' The LIKE pattern matches "z" anywhere in the code, not only as the first character as the
      ' load purge checks.
      sqlstr &= " and 会計名コード like '%z%'"
    End If
    sqlstr &= " order by 収支,会計名コード"
    Dim wResult As New DataTable
    Using wComm As New OleDbCommand(sqlstr, mdl_connection)
      ' One positional parameter fills the 項=? placeholder.
      wComm.Parameters.AddWithValue("?", If(wKou1, String.Empty))
      Using wAdapter As New OleDbDataAdapter(wComm)
        wAdapter.Fill(wResult)
      End Using
    End Using
    If pKbn = 1 Then
      wTable1 = wResult
      DgvEx1.DataSource = wTable1
      For i As Integer = 0 To DgvEx1.Columns.Count - 1
        DgvEx1.Columns(i).DefaultCellStyle.Font = New Font("ＭＳ ゴシック", 11)
      Next

      DgvEx1.Columns(0).ReadOnly = True
      DgvEx1.Columns(0).Width = 170
      DgvEx1.Columns(1).ReadOnly = True
      DgvEx1.Columns(1).Width = 170
      DgvEx1.Columns(2).Width = 500
      DgvEx1.Columns(3).Visible = False
      DgvEx1.Columns(4).Visible = False
      DgvEx1.RowHeadersWidth = 30
    Else
      wTable2 = wResult
      DgvEx2.DataSource = wTable2
      For i As Integer = 0 To DgvEx2.Columns.Count - 1
        DgvEx2.Columns(i).DefaultCellStyle.Font = New Font("ＭＳ ゴシック", 11)
      Next
      DgvEx2.Columns(0).ReadOnly = True
      DgvEx2.Columns(0).Width = 170
      DgvEx2.Columns(1).ReadOnly = True
      DgvEx2.Columns(1).Width = 170
      DgvEx2.Columns(2).Width = 500
      DgvEx2.Columns(3).Visible = False
      DgvEx2.Columns(4).Visible = False
      DgvEx2.RowHeadersWidth = 30
    End If

  End Sub

  ''' <summary>
  ''' Japanese input is turned on only in the 備考 column and disabled in the read-only columns.
  ''' </summary>
  Private Sub DgvEx1_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvEx1.CellEnter
    Dim wCol As Integer = e.ColumnIndex
    Select Case wCol
      Case 2
        DgvEx1.ImeMode = Windows.Forms.ImeMode.On
      Case Else
        DgvEx1.ImeMode = Windows.Forms.ImeMode.Disable
    End Select
  End Sub

  Private Sub DgvEx2_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvEx2.CellEnter
    Dim wCol As Integer = e.ColumnIndex
    Select Case wCol
      Case 2
        DgvEx2.ImeMode = Windows.Forms.ImeMode.On
      Case Else
        DgvEx2.ImeMode = Windows.Forms.ImeMode.Disable
    End Select
  End Sub

  Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
    Me.Close()
  End Sub

  Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

  End Sub

  Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click

  End Sub

  Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click

  End Sub

  Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click

  End Sub

  Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click

  End Sub

  Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click

  End Sub

  Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click

  End Sub

  Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click

  End Sub

  Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click

  End Sub

  Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click

  End Sub

  Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Button12.Click
    Try
      ' EndEdit pushes any cell still being edited into wTable1 and wTable2 before they are read.
      DgvEx1.EndEdit()
      DgvEx2.EndEdit()
      Using wConn As New OleDbConnection
        wConn.ConnectionString = mdl_conn
        wConn.Open()
        Using wComm As New OleDbCommand
          wComm.Connection = wConn
          ' Each row is matched by 会計名, 項, 目, 収支 and year rather than by code. Rows sharing all of
          ' these receive the remark of the last such row written.
          For i As Integer = 0 To wTable1.Rows.Count - 1
            sqlstr = "update wk決算書備考 set 備考=?"
            sqlstr &= " where 会計名=?"
            sqlstr &= " and 項=?"
            sqlstr &= " and 目=?"
            sqlstr &= " and 収支=1"
            sqlstr &= " and 西暦年=" & (mdl_nendo + mdl_西暦開始年)
            wComm.CommandText = sqlstr
            wComm.Parameters.Clear()
            wComm.Parameters.AddWithValue("?", wTable1.Rows(i).Item("備考").ToString)
            wComm.Parameters.AddWithValue("?", wTable1.Rows(i).Item("会計名").ToString)
            wComm.Parameters.AddWithValue("?", wTable1.Rows(i).Item("項").ToString)
            wComm.Parameters.AddWithValue("?", wTable1.Rows(i).Item("目").ToString)
            wComm.ExecuteNonQuery()
          Next
          For i As Integer = 0 To wTable2.Rows.Count - 1
            sqlstr = "update wk決算書備考 set 備考=?"
            sqlstr &= " where 会計名=?"
            sqlstr &= " and 項=?"
            sqlstr &= " and 目=?"
            sqlstr &= " and 収支=2"
            sqlstr &= " and 西暦年=" & (mdl_nendo + mdl_西暦開始年)
            wComm.CommandText = sqlstr
            wComm.Parameters.Clear()
            wComm.Parameters.AddWithValue("?", wTable2.Rows(i).Item("備考").ToString)
            wComm.Parameters.AddWithValue("?", wTable2.Rows(i).Item("会計名").ToString)
            wComm.Parameters.AddWithValue("?", wTable2.Rows(i).Item("項").ToString)
            wComm.Parameters.AddWithValue("?", wTable2.Rows(i).Item("目").ToString)
            wComm.ExecuteNonQuery()
          Next
        End Using
      End Using
      ' The form closes only after every update succeeds. On an exception the message is shown and
      ' the form stays open, and rows already updated remain changed because no transaction wraps
      ' the loops.
      Me.Close()
    Catch ex As Exception
      MessageBox.Show(ex.Message, "F12登録でエラー")
    End Try

  End Sub

  Private Sub DgvEx1_CellValidated(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvEx1.CellValidated
    ' Only non-null 備考 cells are reformatted by fnc文字数で作成 and then trimmed. DgvEx1 passes 36 as
    ' the length argument.
    If e.ColumnIndex = 2 And IsDBNull(DgvEx1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) = False Then
      DgvEx1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = fnc文字数で作成(DgvEx1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString, 36).Trim
    End If
  End Sub

  Private Sub DgvEx2_CellValidated(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvEx2.CellValidated
    ' The expense grid passes 32, so the two grids apply different lengths to the same column.
    If e.ColumnIndex = 2 And IsDBNull(DgvEx2.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) = False Then
      DgvEx2.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = fnc文字数で作成(DgvEx2.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString, 32).Trim
    End If
  End Sub

  Private Sub DgvEx1_Validated(sender As Object, e As EventArgs)

  End Sub

  Private Sub DgvEx2_Validated(sender As Object, e As EventArgs)

  End Sub
End Class
