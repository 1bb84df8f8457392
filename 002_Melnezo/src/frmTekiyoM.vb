' Edits the 摘要マスタ table in a grid. On load, clsDB reads 摘要コード and 摘要 ordered by code, the codes
' are renumbered to row positions from 1, and the table is bound to DgvEx1. F1 closes the form, F3
' deletes the current row, and F12 saves. Saving calls update on the same clsDB instance that did
' the read, so the load must have succeeded first. Whenever a row is entered, the code column is
' made read-only and set from the row index.
Imports System.Data.OleDb

Public Class frmTekiyoM
    Dim sqlstr As String
    ''' <summary>
    ''' After loading this is the same table as wdb.pTable, so grid edits are what update writes
    ''' back.
    ''' </summary>
    Dim wTable As New DataTable

    ''' <summary>
    ''' Created in sub摘要表示 and reused by Button12_Click. If loading failed it stays Nothing, and the
    ''' save's Catch reports the resulting exception.
    ''' </summary>
    Dim wdb As clsDB
    Dim wRowNo As Integer

    Private Sub frmTekiyoM_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F1 : Button1_Click(Me, Nothing)
            Case Keys.F3 : Button3_Click(Me, Nothing)

            Case Keys.F12
                ' Focus moves to Button12 first so that CellValidating sees that button as
                ' ActiveControl and skips checking. EndEdit then commits the cell being typed into
                ' before the update runs.
                Button12.Select()
                DgvEx1.EndEdit()
                Button12_Click(Me, Nothing)
        End Select
    End Sub


    Private Sub Form1_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try

            ' The shared connection is rebuilt from mdl_conn on each load and handed to clsDB in
            ' sub摘要表示.
            mdl_connection = New OleDbConnection
            mdl_connection.ConnectionString = mdl_conn

            Call sub摘要表示()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Form1_Loadでエラー")
        End Try

    End Sub

    Private Sub sub摘要表示()

        sqlstr = "select 摘要コード,摘要 from 摘要マスタ order by 摘要コード"
        wdb = New clsDB(sqlstr)
        wdb.pConn = mdl_connection
        wdb.read()

        wTable = wdb.pTable
        ' Grid columns are matched to query columns by position, so the grid may have at most the
        ' two selected columns, or wTable.Columns(i) throws.
        For i As Integer = 0 To DgvEx1.Columns.Count - 1

            DgvEx1.Columns(i).DataPropertyName = wTable.Columns(i).ColumnName

            DgvEx1.Columns(i).DefaultCellStyle.Font = New System.Drawing.Font("ＭＳ ゴシック", 11)
        Next

        For i As Integer = 0 To wTable.Rows.Count - 1

            ' Stored codes are replaced by 1-based positions whatever they were. For example,
            ' codes 3, 7 and 10 become 1, 2 and 3, and these changed values are sent on F12.
            wTable.Rows(i)("摘要コード") = i + 1

        Next
        '************************************************************
        '行番号（行番号列の幅）の有無
        DgvEx1.RowHeadersWidth = 30

        DgvEx1.DataSource = wTable

    End Sub


    Private Sub DgvEx1_CellEnter(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvEx1.CellEnter

        Try
            Select Case e.ColumnIndex

                ' Column 1 holds the 摘要 text, so IME input is allowed there and disabled in the
                ' numeric code column.
                Case 1 : DgvEx1.ImeMode = ImeMode.On

                Case Else
                    DgvEx1.ImeMode = ImeMode.Disable

            End Select

            ' lbl行No is set before lbl新行 because a change to lbl新行 fires lbl新行_TextChanged, which
            ' reads this index to enable or disable delete.
            lbl行No.Text = e.RowIndex
            wRowNo = e.RowIndex

            If DgvEx1.Rows(e.RowIndex).IsNewRow Then
                lbl新行.Text = "新行"
            Else
                lbl新行.Text = ""
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "DgvEx1_CellEnterでエラー")
        End Try

    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) _
        Handles Button1.Click

        Me.Close()

    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) _
        Handles Button2.Click

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click

        Try

            ' With no current row, or only the blank new-row placeholder, there is nothing to
            ' delete, so focus just returns to the grid.
            If DgvEx1.CurrentRow Is Nothing Then
                DgvEx1.Select()
                Exit Sub
            End If

            If (DgvEx1.CurrentRow.IsNewRow) Then
                DgvEx1.Select()
                Exit Sub
            End If

            If MessageBox.Show("削除しますか？", "確認", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                DgvEx1.Rows.Remove(DgvEx1.CurrentRow)

                ' Later rows move up, so their codes are set again to match their positions.
                For i As Integer = 0 To DgvEx1.Rows.Count - 1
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

    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) _
        Handles Button4.Click

    End Sub

    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs) _
        Handles Button5.Click

    End Sub

    Private Sub Button6_Click(sender As System.Object, e As System.EventArgs) _
        Handles Button6.Click

    End Sub

    Private Sub Button7_Click(sender As System.Object, e As System.EventArgs) _
        Handles Button7.Click

    End Sub

    Private Sub Button8_Click(sender As System.Object, e As System.EventArgs) _
        Handles Button8.Click

    End Sub

    Private Sub Button9_Click(sender As System.Object, e As System.EventArgs) _
        Handles Button9.Click

    End Sub

    Private Sub Button10_Click(sender As System.Object, e As System.EventArgs) _
        Handles Button10.Click

    End Sub

    Private Sub Button11_Click(sender As System.Object, e As System.EventArgs) _
        Handles Button11.Click

    End Sub


    Private Sub Button12_Click(sender As System.Object, e As System.EventArgs) _
       Handles Button12.Click

        Try

            ' Writes the bound table's changes, including renumbered codes and removed rows,
            ' through the connection set at load.
            wdb.update()

            Dim msg As String = ""

            msg = "更新しました"
            sub履歴登録(msg, Me.Text)

            Me.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "F12登録でエラー")
        End Try

    End Sub

    Private Sub DgvEx1_CellValidated(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvEx1.CellValidated


    End Sub

    Private Sub DgvEx1_CellValidating(sender As System.Object, e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DgvEx1.CellValidating

        Try
            ' Validation is skipped while focus is moving to the close or save button, so the user
            ' can leave or save without being stopped by an invalid cell.
            If Me.ActiveControl Is Nothing Then
                Exit Sub
            End If
            If DgvEx1.CurrentRow.IsNewRow Then
                Exit Sub
            End If
            If (Me.ActiveControl.Name = "Button1") Then
                Exit Sub
            End If

            If (Me.ActiveControl.Name = "Button12") Then
                Exit Sub
            End If

            DgvEx1.EndEdit()

            '列指定
            Select Case e.ColumnIndex

                Case 0
                    ' A blank or non-numeric code cancels validation, which keeps focus in the
                    ' cell until a number is entered.
                    If IsDBNull(DgvEx1.Rows(e.RowIndex).Cells(0).Value) OrElse
                        Not IsNumeric(DgvEx1.Rows(e.RowIndex).Cells(0).Value) Then

                        e.Cancel = True

                        MessageBox.Show("数値を入力してください")
                        Exit Sub

                    Else

                        DgvEx1.Rows(e.RowIndex).Cells(1).ReadOnly = False

                    End If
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

    Private Sub DgvEx1_RowEnter(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvEx1.RowEnter


        ' A negative RowIndex means no data row, so there is nothing to number.
        If (e.RowIndex < 0) Then

            Exit Sub
        End If

        DgvEx1.Rows(e.RowIndex).Cells(0).ReadOnly = True

        ' Entering the third row (index 2) sets its code to 3, so codes follow positions without
        ' user input.
        DgvEx1.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1

    End Sub

    Private Sub lbl新行_TextChanged(sender As Object, e As EventArgs) Handles lbl新行.TextChanged

        Try

            ' Before any cell has been entered lbl行No has no number, so the delete button is left
            ' as it is.
            If Not (IsNumeric(lbl行No.Text)) Then Exit Sub

            If DgvEx1.Rows(CInt(lbl行No.Text)).IsNewRow Then
                Button3.Enabled = False
            Else
                Button3.Enabled = True
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "lbl新行_TextChangedでエラー")
        End Try

    End Sub

End Class
