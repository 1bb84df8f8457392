' Shows the account master table in DgvEx1 and helps with new-row entry. On load it builds the
' shared OleDb connection from mdl_conn and runs the account query through clsDB. It gives clsDB
' the connection, calls read, and binds the resulting pTable to the grid. Entering a cell switches
' the IME by column and prefills the new row.
Imports System.Data.OleDb

Public Class frmサンプル
    Dim sqlstr As String

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        mdl_connection = New OleDbConnection
        mdl_connection.ConnectionString = mdl_conn
        Call sub会計名表示()
    End Sub
    Private Sub sub会計名表示()
        ' The grid binds its columns by position to this select list, so reordering the fields
        ' here changes which field each grid column shows.
        sqlstr = "select 開始月,会計名コード,項,目,節,収支 from 会計科目マスタ order by 会計名コード"
        Dim cl As New clsDB(sqlstr)
        Dim stable As New DataTable
        cl.pConn = mdl_connection
        cl.read()
        stable = cl.pTable
        ' The loop runs over the grid's columns, so the grid must have no more columns than the
        ' query returns, or stable.Columns(i) goes out of range.
        For i As Integer = 0 To DgvEx1.Columns.Count - 1
            DgvEx1.Columns(i).DataPropertyName = stable.Columns(i).ColumnName
            DgvEx1.Columns(i).DefaultCellStyle.Font = New Font("ＭＳ ゴシック", 11)
        Next i
        DgvEx1.RowHeadersWidth = 30
        DgvEx1.DataSource = stable

    End Sub

    Private Sub DgvEx1_CellEnter(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvEx1.CellEnter
        Dim index As Integer = e.ColumnIndex
        ' Columns 2 to 4 (項, 目, 節) take IME text input, and every other column disables the IME.
        Select Case index
            Case 2, 3, 4
                DgvEx1.ImeMode = Windows.Forms.ImeMode.On
            Case Else
                DgvEx1.ImeMode = Windows.Forms.ImeMode.Disable
        End Select

        With DgvEx1
            ' For the new-row placeholder, column 0 (開始月) is copied from the row above when that
            ' value is not DBNull. For example, entering new row 3 takes row 2's value. Rows.Count
            ' > 1 keeps this from reading above row 0.
            If .CurrentRow.IsNewRow = True Then
                If .Rows.Count > 1 Then
                    If Not IsDBNull(.Rows(e.RowIndex - 1).Cells(0).Value) Then
                        .Rows(e.RowIndex).Cells(0).Value = .Rows(e.RowIndex - 1).Cells(0).Value
                    End If
                End If
                .Rows(e.RowIndex).Cells(5).Value = "収入"
            End If
        End With

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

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

    End Sub

 
End Class
