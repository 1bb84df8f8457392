Imports System.Data.OleDb
''' <summary>
''' 選んだテーブルの全行をグリッドで修正し、更新で書き戻す。
''' </summary>
Public Class frmDataMainte

    ''' <summary>
    ''' Set by 表示 and reused by 更新, so an update writes back the table that was last shown; until
    ''' then it is Nothing and 更新 does nothing.
    ''' </summary>
    Dim Cdb As clsDB

    '表示
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' With no table chosen, Cdb and the grid keep what they had.
        If CmbTable.SelectedIndex < 0 Then Exit Sub

        Using conn As New OleDbConnection
            conn.ConnectionString = mdl_conn
            conn.Open()

            ' テーブル名は一覧から選んだものだけ
            Cdb = New clsDB("select * from " & CmbTable.Text)
            Cdb.pConn = conn
            Cdb.read()

            ' The grid edits pTable itself, and that is the table Cdb.update later writes back.
            DDgvEx1.DataSource = Cdb.pTable
            Lbl人数.Text = Cdb.pTable.Rows.Count.ToString & " 件"
        End Using
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Me.Close()
    End Sub

    '更新
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        If Cdb Is Nothing Then Exit Sub
        If MessageBox.Show("表示内容で更新しますか？", "確認", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then Exit Sub

        ' 編集中のセルを確定させる
        Dim ddc As DataGridViewCell = DDgvEx1.CurrentCell
        ' Moving away and back ends the edit, so a value still being typed reaches pTable before
        ' update.
        DDgvEx1.CurrentCell = Nothing
        DDgvEx1.CurrentCell = ddc

        Try
            Using conn As New OleDbConnection
                conn.ConnectionString = mdl_conn
                conn.Open()

                ' The connection used by 表示 was closed with its Using block, so update gets a new
                ' open one.
                Cdb.pConn = conn
                Cdb.update()
            End Using
            MessageBox.Show("データ更新が終了しました。")

        Catch ex As Exception
            MessageBox.Show(ex.Message, "更新エラー")
        End Try
    End Sub
End Class
