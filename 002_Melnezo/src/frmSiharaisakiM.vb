' Edits the payment-destination master in a grid and saves it back through clsDB. On load,
' sub支払先表示 reads the table, binds it to DgvEx1 and renumbers every code to its 1-based row
' position. RowEnter and the delete handler keep that numbering as rows are entered or removed.
' CellEnter records the current row in two labels, and the label change turns the delete button on
' or off. F12 commits pending edits, calls wdb.update on the same clsDB created at load, logs the
' change and closes the form.
Option Strict Off
Option Explicit On
Public Class frmSiharaisakiM
    ''' <summary>
    ''' Shared between load and save: wdb keeps the clsDB whose pTable is bound to the grid, so
    ''' update sees the grid's edits.
    ''' </summary>
    Dim sqlstr As String
    Dim wTable As New DataTable
    Dim wdb As clsDB
    Dim wRowNo As Integer
    ''' <summary>
    ''' F1 closes, F3 deletes the current row, and F12 saves; the buttons' click handlers are called
    ''' directly with no event arguments.
    ''' </summary>
    Private Sub frmSiharaisakiM_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        Select Case e.KeyCode
            Case Keys.F1
                Button1_Click(Me, Nothing)
            Case Keys.F3
                Button3_Click(Me, Nothing)
            Case Keys.F12
                Button12.Select()
                ' Focus moves to 登録 first so that CellValidating exits early and a half-typed cell
                ' cannot cancel the save. 登録 then commits the current row's pending edit before
                ' update runs.
                Button12_Click(Me, Nothing)
        End Select


    End Sub
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The module-level connection is rebuilt here before the read, so sub支払先表示 must not
            ' run before it.
            mdl_connection = New OleDb.OleDbConnection
            mdl_connection.ConnectionString = mdl_conn
            sub支払先表示()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Form1_Loadでエラー")
        End Try

    End Sub
    Private Sub sub支払先表示()

        sqlstr = "select 支払先コード,支払先 from 支払先マスタ order by 支払先コード"
        wdb = New clsDB(sqlstr)
        wdb.pConn = mdl_connection
        wdb.read()
        wTable = wdb.pTable

        For ii As Integer = 0 To DgvEx1.Columns.Count - 1
            ' Grid columns are matched to query columns by position. Column 0 is the code and
            ' column 1 is the name, and the grid needs no more columns than the query returns.
            DgvEx1.Columns(ii).DataPropertyName = wTable.Columns(ii).ColumnName
            DgvEx1.Columns(ii).DefaultCellStyle.Font = New System.Drawing.Font("ＭＳ ゴシック", 11)
        Next
        For ii As Integer = 0 To wTable.Rows.Count - 1
            ' Stored codes are replaced by positions, for example 5, 9 and 12 become 1, 2 and 3,
            ' so the table holds the renumbered codes.
            wTable.Rows(ii)("支払先コード") = ii + 1
        Next

        DgvEx1.RowHeadersWidth = 30
        DgvEx1.DataSource = wTable
    End Sub
    Private Sub DgvEx1_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvEx1.CellEnter
        Select Case e.ColumnIndex
            ' Only the name column allows Japanese input; every other column disables the IME.
            Case 1
                DgvEx1.ImeMode = Windows.Forms.ImeMode.On

            Case Else
                DgvEx1.ImeMode = Windows.Forms.ImeMode.Disable
        End Select
        ' Changing lbl新行 below fires its TextChanged handler, which reads this row number, so the
        ' number is set first.
        lbl行No.Text = e.RowIndex
        wRowNo = e.RowIndex

        If DgvEx1.Rows(e.RowIndex).IsNewRow Then
            lbl新行.Text = "新行"
        Else
            lbl新行.Text = ""
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Try
            If DgvEx1.CurrentRow Is Nothing Then
                DgvEx1.Select()
                Exit Sub
            End If
            If DgvEx1.CurrentRow.IsNewRow Then
                DgvEx1.Select()
                Exit Sub
            End If

            If MessageBox.Show("削除しますか？", "確認", MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
                DgvEx1.Rows.Remove(DgvEx1.CurrentRow)

                ' Later rows move up, so their codes are set again to match their positions.
                For i As Integer = 0 To DgvEx1.Rows.Count - 1
                    ' The grid's blank new row has no data row behind it and gets no code.
                    ' Deleting the 2nd of 4 rows gives the rest 1, 2 and 3.
                    If Not DgvEx1.Rows(i).IsNewRow Then
                        DgvEx1.Rows(i).Cells(0).Value = i + 1
                    End If
                Next
            End If
            DgvEx1.Select()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "F3削除でエラー")
        End Try

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click

    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click

    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click

    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click

    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click

    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click

    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click

    End Sub

    Private Sub sub現在行確定()
        ' Commits the bound DataRowView so a row still being edited reaches the DataTable; the
        ' grid's blank new row is skipped.
        If DgvEx1.CurrentRow Is Nothing OrElse DgvEx1.CurrentRow.IsNewRow Then Exit Sub
        Dim drv As DataRowView = TryCast(DgvEx1.CurrentRow.DataBoundItem, DataRowView)
        If drv IsNot Nothing Then drv.EndEdit()
    End Sub

    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        Try
            ' Grid edit first, then the row edit; update runs only on committed values.
            DgvEx1.EndEdit()
            sub現在行確定()
            wdb.update()
            Dim sS As String = ""
            sS = "更新しました"
            ' The change is logged with the form's title, and the form closes only if update and
            ' logging both succeed. On an error the form stays open with its edits.
            sub履歴登録(sS, Me.Text)
            Me.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "F12登録でエラー")
        End Try


    End Sub

    Private Sub DgvEx1_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvEx1.CellValidated
    End Sub
    Private Sub DgvEx1_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DgvEx1.CellValidating

        Try
            ' Validation is skipped on the blank new row and when focus has moved to close or
            ' save, so leaving or saving is never blocked by a cell.
            If Me.ActiveControl Is Nothing Then
                Exit Sub
            End If
            If DgvEx1.CurrentRow.IsNewRow Then
                Exit Sub
            End If

            If Me.ActiveControl.Name = "Button1" Then
                Exit Sub
            End If

            If Me.ActiveControl.Name = "Button12" Then
                Exit Sub
            End If

            DgvEx1.EndEdit()
            Select Case e.ColumnIndex
                Case 0
                    ' A code that is null or not numeric cancels validation and keeps the cursor
                    ' in the cell.
                    If IsDBNull(DgvEx1.Rows(e.RowIndex).Cells(0).Value) Then
                        e.Cancel = True
                        MessageBox.Show("数値を入力してください")
                        Exit Sub
                    End If
                    If Not IsNumeric(DgvEx1.Rows(e.RowIndex).Cells(0).Value) Then
                        e.Cancel = True
                        MessageBox.Show("数値を入力してください")
                        Exit Sub
                    End If
                    DgvEx1.Rows(e.RowIndex).Cells(1).ReadOnly = False

            End Select

            If DgvEx1.Rows(e.RowIndex).IsNewRow Then
                lbl新行.Text = "New"
            Else
                lbl新行.Text = "not"
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "DgvEx1_CellValidatingでエラー")
        End Try


    End Sub

    Private Sub DgvEx1_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvEx1.RowEnter
        If e.RowIndex < 0 Then Exit Sub

        ' Entering a row locks its code and sets it to the position, for example index 2 gets code
        ' 3.
        DgvEx1.Rows(e.RowIndex).Cells(0).ReadOnly = True
        DgvEx1.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
    End Sub

    Private Sub lbl新行_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl新行.TextChanged
        Try
            ' lbl行No holds a row index as text; Option Strict Off converts it to the integer row
            ' index. Delete is allowed only on a real data row.
            If Not IsNumeric(lbl行No.Text) Then
                Exit Sub
            End If

            If DgvEx1.Rows(lbl行No.Text).IsNewRow Then
                Button3.Enabled = False

            Else
                Button3.Enabled = True

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "lbl新行_TextChangedでエラー")
        End Try


    End Sub

  
End Class
