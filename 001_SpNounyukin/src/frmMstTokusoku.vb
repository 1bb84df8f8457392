' Shows and edits two reminder messages kept in the メッセージ table, read in MCD order where MCD is
' greater than 0. On load the first row fills the Txt0x boxes and the second row fills the Txt2x
' boxes. On save the rows are read again, the box values are written into them (rows are added
' when missing), and clsDB.update writes them back. DtKihon holds the rows from the last load or
' save, and its row count decides whether saving overwrites rows or inserts new ones.
Imports System.Data.OleDb

Public Class frmMstTokusoku
    ' データベース処理クラス
    Dim Cdb As clsDB
    ' 作業用文字列
    Dim Strsql As String
    ''' <summary>
    ''' Holds a copy of the rows from the last load or save, so its row count tells the save button
    ''' whether row 0 already exists.
    ''' </summary>
    Dim DtKihon As New DataTable

    Private Sub frmSeito_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            ' Any error while reading is shown in a message box, and the form still opens with its
            ' boxes left as they were.
            sub納入金Ｄパス()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Form1_Loadでエラー")
        End Try
    End Sub
    ''' <summary>
    ''' Fills both message groups from the first two rows by MCD order, or clears every box when no
    ''' row has MCD above 0.
    ''' </summary>
    Private Sub sub納入金Ｄパス()

        '前年未納金テーブル追加
        臨時_メッセージTBLに項目追加SUB()

        Using cn1 As New OleDbConnection()
            cn1.ConnectionString = mdl_conn
            cn1.Open()
            'データの読み込み
            Strsql = "select * from メッセージ where MCD>0 order by MCD"
            Cdb = New clsDB(Strsql)
            ' The open connection must be set on Cdb before read is called.
            Cdb.pConn = cn1
            Cdb.read()
            DtKihon = Cdb.pTable.Copy

            If DtKihon.Rows.Count > 0 Then
                With DtKihon

                    Txt01Hyodai.Text = .Rows(0).Item("Txt表題").ToString
                    Txt02Msg.Text = .Rows(0).Item("TableMsg").ToString
                    Txt02Biko.Text = .Rows(0).Item("TableBiko").ToString
                    Txt03Renraku.Text = .Rows(0).Item("Txt連絡先").ToString

                    ' With only one row, the second group's boxes keep whatever text they already
                    ' had.
                    If DtKihon.Rows.Count > 1 Then

                        Txt21Hyodai.Text = .Rows(1).Item("Txt表題").ToString
                        Txt22Msg.Text = .Rows(1).Item("TableMsg").ToString
                        Txt22Biko.Text = .Rows(1).Item("TableBiko").ToString
                        Txt23Renraku.Text = .Rows(1).Item("Txt連絡先").ToString
                        Txt24Houhou.Text = .Rows(1).Item("Txt納入方法").ToString
                        Txt25Naiyo.Text = .Rows(1).Item("Txt未納内容").ToString
                    End If

                End With
            Else
                Txt01Hyodai.Text = ""
                Txt02Msg.Text = ""
                Txt02Biko.Text = ""
                Txt03Renraku.Text = ""

                Txt21Hyodai.Text = ""
                Txt22Msg.Text = ""
                Txt22Biko.Text = ""
                Txt23Renraku.Text = ""
                Txt24Houhou.Text = ""
                Txt25Naiyo.Text = ""
            End If

        End Using      ' cn1の破棄
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        ' Closes the form without saving anything.
        MyBase.Dispose()
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click

        ' 更新前チェック
        If MessageBox.Show("表示内容で更新しますか？", "確認", MessageBoxButtons.YesNo) = DialogResult.No Then
            ' Choosing No leaves both the form and the database unchanged.
            Exit Sub
        End If
        Try
            Using cn1 As New OleDbConnection()
                cn1.ConnectionString = mdl_conn
                cn1.Open()       ' データベースと接続を開く
                'データの読み込み
                Strsql = "select * from メッセージ where MCD>0 order by MCD"
                ' The rows are read again so that the edits are applied to the current database
                ' rows.
                Cdb = New clsDB(Strsql)
                Cdb.pConn = cn1
                Cdb.read()
                ' Row 0 is written here, and row 1 is written or, if missing, added after row 0.
                If DtKihon.Rows.Count > 0 Then
                    Cdb.pTable(0).Item("Txt表題") = Txt01Hyodai.Text
                    Cdb.pTable(0).Item("TableMsg") = Txt02Msg.Text
                    Cdb.pTable(0).Item("TableBiko") = Txt02Biko.Text
                    Cdb.pTable(0).Item("Txt連絡先") = Txt03Renraku.Text

                    If Cdb.pTable.Rows.Count > 1 Then
                        Cdb.pTable(1).Item("Txt表題") = Txt21Hyodai.Text
                        Cdb.pTable(1).Item("TableMsg") = Txt22Msg.Text
                        Cdb.pTable(1).Item("TableBiko") = Txt22Biko.Text
                        Cdb.pTable(1).Item("Txt連絡先") = Txt23Renraku.Text
                        Cdb.pTable(1).Item("Txt納入方法") = Txt24Houhou.Text
                        Cdb.pTable(1).Item("Txt未納内容") = Txt25Naiyo.Text
                    Else
                        Dim Ldr2 As DataRow = Cdb.pTable.NewRow
                        ' The new row's MCD follows row 0's MCD; for example, if row 0 has MCD 5,
                        ' the second row gets MCD 6.
                        Ldr2.Item("MCD") = CInt(Cdb.pTable(0).Item("MCD")) + 1
                        Ldr2.Item("Txt表題") = Txt21Hyodai.Text
                        Ldr2.Item("TableMsg") = Txt22Msg.Text
                        Ldr2.Item("TableBiko") = Txt22Biko.Text
                        Ldr2.Item("Txt連絡先") = Txt23Renraku.Text
                        Ldr2.Item("Txt納入方法") = Txt24Houhou.Text
                        Ldr2.Item("Txt未納内容") = Txt25Naiyo.Text
                        Cdb.pTable.Rows.Add(Ldr2)
                    End If

                Else
                    Dim Ldr As DataRow = Cdb.pTable.NewRow

                    ' An empty table gets the fixed MCD values 1 and 2, and only the second row
                    ' stores the payment-method and unpaid-content fields.
                    Ldr.Item("MCD") = 1
                    Ldr.Item("Txt表題") = Txt01Hyodai.Text
                    Ldr.Item("TableMsg") = Txt02Msg.Text
                    Ldr.Item("TableBiko") = Txt02Biko.Text
                    Ldr.Item("Txt連絡先") = Txt03Renraku.Text
                    Cdb.pTable.Rows.Add(Ldr)

                    Ldr = Nothing
                    Ldr = Cdb.pTable.NewRow

                    Ldr.Item("MCD") = 2
                    Ldr.Item("Txt表題") = Txt21Hyodai.Text
                    Ldr.Item("TableMsg") = Txt22Msg.Text
                    Ldr.Item("TableBiko") = Txt22Biko.Text
                    Ldr.Item("Txt連絡先") = Txt23Renraku.Text
                    Ldr.Item("Txt納入方法") = Txt24Houhou.Text
                    Ldr.Item("Txt未納内容") = Txt25Naiyo.Text
                    Cdb.pTable.Rows.Add(Ldr)

                End If

                ' If update throws, the success message is skipped, DtKihon keeps its old copy,
                ' and the error is shown with the title 更新エラー.
                Cdb.update()
                ' A later save on this screen updates the rows now there instead of adding them again.
                DtKihon = Cdb.pTable.Copy

            End Using      ' cn1の破棄
            MessageBox.Show("データ更新が終了しました。")
        Catch ex As Exception
            MessageBox.Show(ex.Message, "更新エラー")
        End Try

    End Sub
End Class
