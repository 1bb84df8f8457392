' Lists the account name rows (項１, 項) of the 同一通帳管理 table for the current year in DgvEx1, lets the
' user edit and add them, and saves them back. On load, sub会計名表示 reads the rows through clsDB into
' wTable and binds the grid to it. F12 or Button12 saves wTable through the same clsDB instance,
' copies each 項 into matching 会計科目マスタ rows, then closes the form. The cell validation handlers
' check that codes are two-digit and unique and keep each row's year in line with the current
' year.
Imports System.Data.OleDb
Imports System.Windows.Forms
Public Class frmKaikeiMeiM
    Private sqlstr As String
    ''' <summary>
    ''' Filled on load and edited in place through grid binding; Button12 saves this same table, so
    ''' unsaved grid edits are exactly its changed rows.
    ''' </summary>
    Dim wTable As New DataTable
    ''' <summary>
    ''' Button12 reuses the instance created on load for update(), so the form must have loaded
    ''' before a save.
    ''' </summary>
    Dim wdb As clsDB

    ''' <summary>
    ''' F1 closes through Button1's handler; F12 saves only while Button12 is enabled, and selecting
    ''' it first moves focus out of the grid.
    ''' </summary>
    Private Sub frmKaikeiMeiM_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.F1
                Button1_Click(Me, Nothing)
            Case Keys.F12
                If Button12.Enabled Then
                    Button12.Select()
                    Button12_Click(Me, Nothing)
                End If
        End Select

    End Sub

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        sub会計名表示()
    End Sub

    Private Sub sub会計名表示()
        Using con As New OleDb.OleDbConnection()
            con.ConnectionString = mdl_conn
            sqlstr = ("select 項１,項, 同一通帳管理,年度 from 同一通帳管理")
            ' + binds tighter than &, so the two module values are combined before being appended
            ' to the where clause; the same year expression is used in every query and update
            ' here.
            sqlstr += (" where 年度=" & mdl_nendo + mdl_西暦開始年)
            sqlstr += (" order by 項１")
            wdb = New clsDB(sqlstr)
            wdb.pConn = con
            wdb.read()
            wTable = wdb.pTable
            'データソースの列とDataGridView1の列との結び付け
            For i = 0 To DgvEx1.Columns.Count - 1
                ' Binding is by position: grid column i takes the name of query column i, so the
                ' grid must not have more columns than the four selected, or wTable.Columns(i)
                ' throws.
                DgvEx1.Columns(i).DataPropertyName = wTable.Columns(i).ColumnName
                DgvEx1.Columns.Item(i).DefaultCellStyle.Font = New Font("ＭＳ ゴシック", 11)
            Next
            DgvEx1.RowHeadersWidth = 30
            DgvEx1.DataSource = wTable
        End Using
    End Sub

    Private Sub DgvEx1_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DgvEx1.CellEnter
        '左クリックでセルの編集モードになるようにする
        Select Case e.ColumnIndex
            ' Column 1 turns the IME on; column 2 enters edit mode as soon as the cell is entered
            ' and keeps whatever IME mode was last set.
            Case 1
                DgvEx1.ImeMode = ImeMode.On

                DgvEx1.EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
            Case 2
                DgvEx1.EditMode = DataGridViewEditMode.EditOnEnter
            Case Else
                DgvEx1.EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
                DgvEx1.ImeMode = ImeMode.Disable
        End Select

        ' While adding is allowed, Rows.Count includes the blank new row, so adding stops once 99
        ' data rows plus that row are shown.
        If DgvEx1.Rows.Count > 99 Then
            DgvEx1.AllowUserToAddRows = False
        End If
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
        Using con As New OleDbConnection
            Using cmd As New OleDbCommand
                con.ConnectionString = mdl_conn
                con.Open()
                cmd.Connection = con
                wdb.pConn = con
                For i = 0 To wTable.Rows.Count - 1
                    ' Only rows added in the grid get the default 同一通帳管理 value and the year;
                    ' loaded rows keep their own values.
                    If wTable.Rows(i).RowState = DataRowState.Added Then
                        wTable.Rows(i).Item("同一通帳管理") = "しない"
                        wTable.Rows(i).Item("年度") = (mdl_nendo + mdl_西暦開始年)
                    End If
                Next
                wdb.pTable = wTable
                wdb.update()
                ' Rereads the saved rows so the loop below works from what the table now holds,
                ' not from the grid.
                sqlstr = "select 項１,項 from 同一通帳管理 where 年度=" & mdl_nendo + mdl_西暦開始年
                sqlstr += " order by 項１"
                wdb = New clsDB(sqlstr)
                wdb.pConn = con
                wdb.read()
                For i = 0 To wdb.pTable.Rows.Count - 1
                    sqlstr = "update 会計科目マスタ set 項=?,"
                    sqlstr += "会計名=?"
                    sqlstr += " where 項１=? and 年度=" & mdl_nendo + mdl_西暦開始年
                    cmd.CommandText = sqlstr
                    cmd.Parameters.Clear()
                    ' OleDb fills ? placeholders by order, not name, so these three must be added
                    ' as 項, 会計名, 項１; both 項 and 会計名 receive the row's 項 text.
                    cmd.Parameters.AddWithValue("@項", wdb.pTable.Rows(i).Item("項").ToString)
                    cmd.Parameters.AddWithValue("@会計名", wdb.pTable.Rows(i).Item("項").ToString)
                    cmd.Parameters.AddWithValue("@項１", wdb.pTable.Rows(i).Item("項１").ToString)
                    cmd.ExecuteNonQuery()
                Next
            End Using
        End Using
        Me.Close()
    End Sub

    Private Sub DgvEx1_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles DgvEx1.CellValidating
        Try
            ' Validation is skipped with no active control, on the blank new row, or when Button1
            ' has focus, so closing is never blocked by a bad cell.
            If Me.ActiveControl Is Nothing Then Exit Sub
            If DgvEx1.CurrentRow.IsNewRow Then Exit Sub
            If Me.ActiveControl.Name = "Button1" Then Exit Sub
            ' Commits the edit so CurrentCell.Value holds the typed text; the checks below read it
            ' rather than e.FormattedValue.
            DgvEx1.EndEdit()

            Select Case e.ColumnIndex
                Case 0
                    If DgvEx1.CurrentCell.Value Is Nothing OrElse Not IsNumeric(DgvEx1.CurrentCell.Value) Then
                        e.Cancel = True
                        MessageBox.Show("２ケタの数字を指定してください(0)", "エラー")
                        Exit Sub
                    End If
                    If Not IsNumeric(DgvEx1.CurrentCell.Value) Then
                        e.Cancel = True
                        MessageBox.Show("２ケタの数字を指定してください(2)", "エラー")
                        Exit Sub
                    End If
                    ' Length is counted on the text, so "7" and "123" are rejected and "07"
                    ' passes.
                    If Not DgvEx1.CurrentCell.Value.ToString.Length = 2 Then
                        e.Cancel = True
                        MessageBox.Show("２ケタの数字を指定してください(2)", "エラー")
                        Exit Sub
                    End If
                    Dim fsalir = False
                    Dim wstr = ""
                    For i = 0 To DgvEx1.Rows.Count - 1
                        ' Compares the trimmed code with every other row's gコード; the first match
                        ' cancels leaving the cell.
                        If Not DgvEx1.CurrentRow.Index = i And DgvEx1.Rows(i).Cells("gコード").Value IsNot Nothing Then
                            If DgvEx1.Rows(i).Cells("gコード").Value.ToString.Trim = DgvEx1.CurrentCell.Value.ToString.Trim Then
                                MessageBox.Show("登録済のコードです。別のコードを入力してください。", "コードエラー")
                                fsalir = True
                                e.Cancel = True
                                Exit For
                            End If
                        End If
                    Next
                Case 1
            End Select
        Catch ex As Exception
            ' Any exception is shown rather than raised; e.Cancel keeps whatever value it had
            ' already been given.
            MessageBox.Show(ex.Message, "DgvEx1_CellValidatingでエラー")
        End Try
    End Sub

    Private Sub DgvEx1_CellValidated(sender As Object, e As DataGridViewCellEventArgs) Handles DgvEx1.CellValidated
        If e.ColumnIndex = 0 Then
            ' Convert.ToString turns an empty cell into "", so rows without a code are left alone.
            If Convert.ToString(DgvEx1.Rows(e.RowIndex).Cells("gコード").Value) <> "" Then
                If IsDBNull(DgvEx1.Rows(e.RowIndex).Cells("g年度").Value) Then
                    DgvEx1.Rows(e.RowIndex).Cells("g年度").Value = mdl_西暦開始年 + mdl_nendo
                End If
                ' Sets g年度 to the current year whenever it is DBNull or differs, so every coded
                ' row carries this form's year.
                If Not DgvEx1.Rows(e.RowIndex).Cells("g年度").Value.ToString = mdl_西暦開始年 + mdl_nendo Then
                    DgvEx1.Rows(e.RowIndex).Cells("g年度").Value = mdl_西暦開始年 + mdl_nendo
                End If
            End If
        End If

    End Sub

End Class
