' Exports either the 会計科目マスタ table or the 会計管理 table to a Shift_JIS CSV file in a folder the user
' picks. The button handler builds the query from the rdo01 choice, loads the rows through clsDB,
' and asks for a folder. It then writes one header line and one line per row, and records the
' export through sub履歴登録.
Imports System.IO

Public Class frmCsvOut

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            Using conn As New System.Data.OleDb.OleDbConnection
                conn.ConnectionString = mdl_conn
                Dim sqlStr As String = "select * from"
                Dim tabName As String
                ' When rdo01 is checked, the account master is read, sorted by year and code;
                ' otherwise the management table is read, sorted by year and SEQ. tabName also
                ' becomes the output file name.
                If rdo01.Checked Then
                    sqlStr &= " 会計科目マスタ order by 年度,会計名コード"
                    tabName = "会計科目マスタ"
                Else
                    sqlStr &= " 会計管理 order by 西暦年度,SEQ"
                    tabName = "会計管理"
                End If
                Dim cDb As New clsDB(sqlStr)
                cDb.pConn = conn
                ' The rows are queried before the folder dialog opens, so a database error is
                ' reported before the user is asked for a folder.
                cDb.read()
                Dim fbd As New FolderBrowserDialog
                Dim dirPath1 As String = ""
                'フォルダを選択するダイアログボックスに表示する説明テキストを指定してください。
                fbd.Description = "フォルダを指定してください。"
                'ルートフォルダを指定します。
                '指定しなかった場合はデスクトップになります。
                fbd.RootFolder = Environment.SpecialFolder.Desktop
                'フォルダを新規作成するボタンを表示する
                fbd.ShowNewFolderButton = True
                ' If the dialog is cancelled, the handler ends without writing a file or showing a
                ' message.
                If fbd.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    dirPath1 = fbd.SelectedPath
                    ' An empty table gives a message and no file.
                    If cDb.pTable.Rows.Count > 0 Then
                        ' False overwrites an existing file; for example, choosing C:\out for 会計管理
                        ' replaces C:\out\会計管理.csv.
                        Using sr As New StreamWriter(dirPath1 & "\" & tabName & ".csv", False, System.Text.Encoding.GetEncoding("shift_jis"))
                            ' 列名（フィールド名）作成
                            For loop1 As Integer = 0 To cDb.pTable.Rows.Count - 1
                                Dim heads1 As String = ""
                                ' The header line is written only once, just before the first data
                                ' row.
                                If loop1 = 0 Then
                                    For loop2 As Integer = 0 To cDb.pTable.Columns.Count - 1
                                        If heads1 = "" Then
                                            heads1 = cDb.pTable.Columns(loop2).ColumnName
                                        Else
                                            ' Each column after the first is passed through
                                            ' fncMojiRep with "," and "." before it is appended;
                                            ' the first column is written as is.
                                            heads1 &= "," & fncMojiRep(cDb.pTable.Columns(loop2).ColumnName, ",", ".")
                                        End If
                                    Next
                                    sr.WriteLine(heads1)
                                End If
                                heads1 = ""
                                For loop2 As Integer = 0 To cDb.pTable.Columns.Count - 1
                                    If heads1 = "" Then
                                        heads1 = cDb.pTable.Rows(loop1).Item(loop2) & ""
                                    Else
                                        heads1 &= "," & fncMojiRep(cDb.pTable.Rows(loop1).Item(loop2) & "", ",", ".")
                                    End If
                                Next
                                sr.WriteLine(heads1)
                            Next
                            sr.Close()
                        End Using
                        MessageBox.Show("出力しました。(" & tabName & ".csv)。エクセルで開けます。")
                        ' 操作履歴登録
                        Dim rireki As String = ""
                        rireki = tabName & "をCSVに書出しました"
                        sub履歴登録(rireki, Me.Text)
                    Else
                        MessageBox.Show("出力するデータはありません")
                    End If
                End If
            End Using
        Catch ex As Exception
            ' Any failure in the query, dialog or file writing is shown in a message box.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
