''' <summary>
''' Stores a starting month in the PRNDLG column of the 管理 row whose SEQ is 2. On load, the form
''' shows the stored value, or 4 when the row or the value is missing. The run button checks that
''' the entry is 1 to 12, creates the row with zeros if it does not exist yet, and then updates
''' PRNDLG. The load and run handlers share the sqlStr and wdb fields, and each one replaces them
''' before use.
''' </summary>
Public Class frmStartMonth
    Dim sqlStr As String
    Dim wdb As clsDB
    '------------------------------------------------------------
    ' 実行処理
    '------------------------------------------------------------
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Text that is not numeric or lies outside 1 to 12 stops the handler here, before the
        ' database is touched.
        If Not IsNumeric(txt年.Text.Trim) OrElse CDbl(txt年.Text) < 1 OrElse CDbl(txt年.Text) > 12 Then
            MessageBox.Show("月の指定がまちがっています。（１～１２）", "月チェック")
            Exit Sub
        End If
        Using conn As New System.Data.OleDb.OleDbConnection
            Using comm As New OleDb.OleDbCommand
                ' 登録
                sqlStr = "select * from 管理 where SEQ=2"
                wdb = New clsDB(sqlStr)
                conn.ConnectionString = mdl_conn
                conn.Open()
                wdb.pConn = conn
                wdb.read()
                If wdb.pTable.Rows.Count = 0 Then
                    ' データがなかった場合
                    sqlStr = "insert into 管理 values(2,0,0,0)"
                    comm.Connection = conn
                    comm.CommandText = sqlStr
                    comm.ExecuteNonQuery()
                End If
                sqlStr = "update 管理 set PRNDLG=? where SEQ=2"
                comm.Connection = conn
                comm.CommandText = sqlStr
                ' OleDb binds ? placeholders by position, so the parameter name is not used for
                ' matching.
                comm.Parameters.AddWithValue("@PRNDLG", CInt(txt年.Text.Trim))
                comm.ExecuteNonQuery()
                MessageBox.Show("更新しました。", "開始月の変更")
            End Using
        End Using
    End Sub

    '-------------------------------------------
    ' フォームロード
    '-------------------------------------------
    Private Sub frmStartMonth_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        sqlStr = "select * from 管理 where SEQ=2"
        Using conn As New System.Data.OleDb.OleDbConnection
            wdb = New clsDB(sqlStr)
            conn.ConnectionString = mdl_conn
            wdb.pConn = conn
            wdb.read()
            If wdb.pTable.Rows.Count > 0 Then
                If Not IsDBNull(wdb.pTable.Rows.Item(0).Item("PRNDLG")) Then
                    txt年.Text = CStr(CInt(wdb.pTable.Rows.Item(0).Item("PRNDLG")))
                Else
                    ' A null PRNDLG falls back to month 4, the same as a missing row.
                    txt年.Text = CStr(4)
                End If
            Else
                txt年.Text = CStr(4)
            End If
        End Using
    End Sub

    '--------------------------------------------------------------
    ' 終了
    '--------------------------------------------------------------
    Private Sub Button2_Click(sender As Object, e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

End Class
