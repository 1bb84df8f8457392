' Shows the 金融機関 table in an editable grid and writes the edited rows back to it. On load,
' sub納入金Ｄパス reads the table through clsDB on the connection from mdl_conn and binds a copy of it,
' DtKiyuu, to DDgvEx1. The grid events keep IME modes and column 7 in step while the user edits.
' The update button numbers new rows in GSEQ, then hands DtKiyuu back to a fresh clsDB for update.
Imports System.Data.OleDb
Public Class frmMstKinyuu
    Dim Cdb As clsDB
    Dim Strsql As String
    Dim DtKiyuu As New DataTable

    Private Sub frmSeito_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' An empty argument selects the default query; any error while loading is shown in a
            ' message box rather than raised.
            sub納入金Ｄパス("")
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Form1_Loadでエラー")
        End Try
    End Sub

    Private Sub sub納入金Ｄパス(para As String)
        Using conn As New OleDbConnection
            conn.ConnectionString = mdl_conn
            conn.Open()

            If String.IsNullOrEmpty(para) Then
                Strsql = "select * from 金融機関 order by 銀行NO,支店NO"
            Else
                Strsql = para
            End If

            Cdb = New clsDB(Strsql)
            Cdb.pConn = conn
            Cdb.read()

            ' The grid is bound to a copy, so DtKiyuu is separate from the table Cdb holds and can
            ' be passed back to a new clsDB when saving.
            DtKiyuu = Cdb.pTable.Copy

            DDgvEx1.DataSource = DtKiyuu
            Lbl人数.Text = DtKiyuu.Rows.Count.ToString() + " 件"

            For i = 0 To DtKiyuu.Columns.Count - 1
                DDgvEx1.Columns(i).DefaultCellStyle.Font = New Font("MS UI Gothic", 10)
            Next
            ' The widths address columns by position, so they depend on the column order of 金融機関
            ' and expect at least eight columns.
            DDgvEx1.Columns(0).Visible = False
            DDgvEx1.Columns(1).Width = 80
            DDgvEx1.Columns(2).Width = 120
            DDgvEx1.Columns(3).Width = 120
            DDgvEx1.Columns(4).Width = 80
            DDgvEx1.Columns(5).Width = 120
            DDgvEx1.Columns(6).Width = 120

            DDgvEx1.Columns(7).Width = 150
            DDgvEx1.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            For bb = 0 To DDgvEx1.ColumnCount - 1
                DDgvEx1.Columns(bb).SortMode = DataGridViewColumnSortMode.NotSortable  'ソート不可
            Next
        End Using
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        ' Disposing the form closes it; unsaved grid edits are discarded.
        Me.Dispose()
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        ' Clearing and restoring the current cell commits a pending cell edit to the table before
        ' numbering.
        Dim ddc As DataGridViewCell = DDgvEx1.CurrentCell
        DDgvEx1.CurrentCell = Nothing
        DDgvEx1.CurrentCell = ddc

        '自動連番セット
        For i = 0 To DtKiyuu.Rows.Count - 1
            If DtKiyuu.Rows(i).RowState = DataRowState.Added Then
                Dim newView As DataView = New DataView(DtKiyuu)
                If newView.Count > 0 Then
                    newView.Sort = "GSEQ desc"
                    DtKiyuu(i).Item("GSEQ") = fncNulRep0(newView(0).Item("GSEQ")) + 1
                Else
                    DtKiyuu(i).Item("GSEQ") = 1
                End If
            End If
        Next


        ' The GSEQ values above are already in DtKiyuu, so they remain in the grid even if the
        ' user answers No.
        If MessageBox.Show("表示内容で更新しますか？", "確認", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then Exit Sub

        Try
            Using conn As New OleDbConnection
                conn.ConnectionString = mdl_conn
                conn.Open()

                ' The unordered read sets up Cdb against the whole table on this connection. Its
                ' rows are then cleared and DtKiyuu is passed in its place for update.
                Strsql = "select * from 金融機関"
                Cdb = New clsDB(Strsql)
                Cdb.pConn = conn
                Cdb.read()

                Cdb.pTable.Rows.Clear()
                Cdb.pTable = DtKiyuu
                Cdb.update()
            End Using
            MessageBox.Show("データ更新が終了しました。")

        Catch ex As Exception
            MessageBox.Show(ex.Message, "更新エラー")
        End Try

    End Sub

    Private Sub DDgvEx1_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DDgvEx1.CellEnter
        ' Columns 1 and 4 turn the IME off, columns 2 and 5 turn it on, and columns 3 and 6 use
        ' half-width katakana. Other columns keep the previous mode.
        If e.ColumnIndex = 1 OrElse e.ColumnIndex = 4 Then
            DDgvEx1.ImeMode = Windows.Forms.ImeMode.Disable

        ElseIf e.ColumnIndex = 2 OrElse e.ColumnIndex = 5 Then
            DDgvEx1.ImeMode = Windows.Forms.ImeMode.On

        ElseIf e.ColumnIndex = 3 OrElse e.ColumnIndex = 6 Then
            DDgvEx1.ImeMode = Windows.Forms.ImeMode.KatakanaHalf
        End If
    End Sub

    Private Sub DDgvEx1_CellValidated(sender As Object, e As DataGridViewCellEventArgs) Handles DDgvEx1.CellValidated
        If e.ColumnIndex = 2 OrElse e.ColumnIndex = 5 Then
            ' Column 7 is kept as column 2, a space, then column 5. For example, "A銀行" and "本店"
            ' give "A銀行 本店". The assignment happens only when the text differs and is skipped
            ' while either source cell is DBNull.
            If Not IsDBNull(DDgvEx1.CurrentRow.Cells(2).Value) AndAlso Not IsDBNull(DDgvEx1.CurrentRow.Cells(5).Value) Then
                If DDgvEx1.CurrentRow.Cells(7).Value.ToString <> (DDgvEx1.CurrentRow.Cells(2).Value.ToString + " " + DDgvEx1.CurrentRow.Cells(5).Value.ToString) Then
                    DDgvEx1.CurrentRow.Cells(7).Value = DDgvEx1.CurrentRow.Cells(2).Value.ToString + " " + DDgvEx1.CurrentRow.Cells(5).Value.ToString
                End If
            End If

        End If
    End Sub

    Private Sub DDgvEx1_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DDgvEx1.DataError
        ' Every data error is reported as a request for a number, whatever the failing column.
        MessageBox.Show("数値を入力してください。")
        e.Cancel = False
    End Sub
End Class
