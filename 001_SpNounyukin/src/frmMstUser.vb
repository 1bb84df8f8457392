' Shows the ユーザー table in an editable grid, sorted by ユーザー名, and saves the edits. sub納入金Ｄパス reads
' the table through clsDB and binds a copy, DtSeito, to DDgvEx1. The update button then gives
' DtSeito to a new clsDB for update.
Imports System.Data.OleDb
Public Class frmMstUser

    Dim Cdb As clsDB
    Dim Strsql As String
    Dim DtSeito As New DataTable

    Private Sub frmSeito_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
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
                Strsql = "select * from ユーザー order by ユーザー名"
            Else
                Strsql = para
            End If

            Cdb = New clsDB(Strsql)
            Cdb.pConn = conn
            Cdb.read()

            ' The copy keeps the bound table separate from Cdb's own table, so it can be passed
            ' back later when saving.
            DtSeito = Cdb.pTable.Copy

            DDgvEx1.DataSource = DtSeito
            Lbl人数.Text = DtSeito.Rows.Count.ToString + " 名"

            For i = 0 To DtSeito.Columns.Count - 1
                DDgvEx1.Columns(i).DefaultCellStyle.Font = New Font("MS UI Gothic", 10)
            Next

            ' Only the first two columns get explicit widths; any other columns keep their default
            ' width.
            DDgvEx1.Columns(0).Width = 120
            DDgvEx1.Columns(1).Width = 120

            For bb = 0 To DDgvEx1.ColumnCount - 1
                DDgvEx1.Columns(bb).SortMode = DataGridViewColumnSortMode.NotSortable  'ソート不可
            Next
        End Using
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Me.Dispose()
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click

        ' Here the confirmation comes first, so answering No returns before the pending cell edit
        ' is committed.
        If MessageBox.Show("表示内容で更新しますか？", "確認", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then Exit Sub

        Dim ddc As DataGridViewCell = DDgvEx1.CurrentCell
        ' Clearing and restoring the current cell ends any open edit, so the value being typed
        ' reaches DtSeito before the update.
        DDgvEx1.CurrentCell = Nothing
        DDgvEx1.CurrentCell = ddc

        Try
            Using conn As New OleDbConnection
                conn.ConnectionString = mdl_conn
                conn.Open()

                ' The whole table is read to set up Cdb on this connection. Its rows are then
                ' cleared and DtSeito is given to it for update.
                Strsql = "select * from ユーザー"
                Cdb = New clsDB(Strsql)
                Cdb.pConn = conn
                Cdb.read()

                Cdb.pTable.Rows.Clear()
                Cdb.pTable = DtSeito
                Cdb.update()
            End Using
            MessageBox.Show("データ更新が終了しました。")

        Catch ex As Exception
            MessageBox.Show(ex.Message, "更新エラー")
        End Try

    End Sub

    Private Sub DDgvEx1_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DDgvEx1.CellEnter

    End Sub
End Class
