' Sets up a form that imports master tables from Shift_JIS CSV files, and holds the import of
' 会計科目マスタ from Hybk500.csv. On load, the folder defaults to a CSV subfolder of the current
' directory, and the folder button can replace it. 処理開始 calls one import function per checked row,
' in row order. The Hybk500 import deletes the chosen year's rows, splits each CSV line with its
' own quote handling, and inserts one row per data line inside a single transaction. It updates
' that row's count and status boxes as it goes.
Imports System.Data.OleDb

Partial Public Class TLfrmMasterCsvInput
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lays out thirteen file rows, each with a name box, a checkbox, a count box and a status box.
    ''' Only rows 1 to 4 are shown and checked, and rows 5 to 13 are hidden and unchecked, so 処理開始
    ''' acts on the first four by default. The folder path ends in a backslash because the import
    ''' joins it directly to the file name.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Load時処理
        Dim mdlCurDir = System.IO.Directory.GetCurrentDirectory
        TxFilePath.Text = mdlCurDir + "\CSV\"
        TxFileName1.Visible = True
        TxFileName1.Text = "Hybk500.csv"
        TxFileName2.Visible = True
        TxFileName2.Text = "Kaik500.csv"
        TxFileName3.Visible = True
        TxFileName3.Text = "Tekiy500.csv"
        TxFileName4.Visible = True
        TxFileName4.Text = "Shs500.csv"
        TxFileName5.Visible = False
        TxFileName5.Text = "Ryosu500.csv"
        TxFileName6.Visible = False
        TxFileName6.Text = "Shyos500.csv"
        TxFileName7.Visible = False
        TxFileName7.Text = "Komok500.csv"
        TxFileName8.Visible = False
        TxFileName8.Text = ""
        TxFileName9.Visible = False
        TxFileName9.Text = ""
        TxFileName10.Visible = False
        TxFileName10.Text = ""
        TxFileName11.Visible = False
        TxFileName11.Text = ""
        TxFileName12.Visible = False
        TxFileName12.Text = ""
        TxFileName13.Visible = False
        TxFileName13.Text = ""

        CheckBox1.Visible = True
        CheckBox1.Checked = True
        CheckBox1.Text = "会計科目マスタ   (HYBK500.tbl )"
        CheckBox2.Visible = True
        CheckBox2.Checked = True
        CheckBox2.Text = "会計管理マスタ   (KAIK500.tbl )"
        CheckBox3.Visible = True
        CheckBox3.Checked = True
        CheckBox3.Text = "摘要マスタ　　   (Tekiy500.tbl)"
        CheckBox4.Visible = True
        CheckBox4.Checked = True
        CheckBox4.Text = "支払先マスタ     (Shs500.tbl  )"
        CheckBox5.Visible = False
        CheckBox5.Checked = False
        CheckBox5.Text = "領収宛名マスタ   (RYOSU500.tbl)"
        CheckBox6.Visible = False
        CheckBox6.Checked = False
        CheckBox6.Text = "出力調書マスタ   (SHYOS500.tbl)"
        CheckBox7.Visible = False
        CheckBox7.Checked = False
        CheckBox7.Text = "書式決裁者マスタ (KOMOK500.tbl)"
        CheckBox8.Visible = False
        CheckBox8.Checked = False
        CheckBox8.Text = ""
        CheckBox9.Visible = False
        CheckBox9.Checked = False
        CheckBox9.Text = ""
        CheckBox10.Visible = False
        CheckBox10.Checked = False
        CheckBox10.Text = ""
        CheckBox11.Visible = False
        CheckBox11.Checked = False
        CheckBox11.Text = ""
        CheckBox12.Visible = False
        CheckBox12.Checked = False
        CheckBox12.Text = ""
        CheckBox13.Visible = False
        CheckBox13.Checked = False
        CheckBox13.Text = ""

        TxFileCount1.Visible = True
        TxFileCount1.Text = ""
        TxFileCount2.Visible = True
        TxFileCount2.Text = ""
        TxFileCount3.Visible = True
        TxFileCount3.Text = ""
        TxFileCount4.Visible = True
        TxFileCount4.Text = ""
        TxFileCount5.Visible = False
        TxFileCount5.Text = ""
        TxFileCount6.Visible = False
        TxFileCount6.Text = ""
        TxFileCount7.Visible = False
        TxFileCount7.Text = ""
        TxFileCount8.Visible = False
        TxFileCount8.Text = ""
        TxFileCount9.Visible = False
        TxFileCount9.Text = ""
        TxFileCount10.Visible = False
        TxFileCount10.Text = ""
        TxFileCount11.Visible = False
        TxFileCount11.Text = ""
        TxFileCount12.Visible = False
        TxFileCount12.Text = ""
        TxFileCount13.Visible = False
        TxFileCount13.Text = ""

        TxFileCpyMsg1.Visible = True
        TxFileCpyMsg1.Text = ""
        TxFileCpyMsg2.Visible = True
        TxFileCpyMsg2.Text = ""
        TxFileCpyMsg3.Visible = True
        TxFileCpyMsg3.Text = ""
        TxFileCpyMsg4.Visible = True
        TxFileCpyMsg4.Text = ""
        TxFileCpyMsg5.Visible = False
        TxFileCpyMsg5.Text = ""
        TxFileCpyMsg6.Visible = False
        TxFileCpyMsg6.Text = ""
        TxFileCpyMsg7.Visible = False
        TxFileCpyMsg7.Text = ""
        TxFileCpyMsg8.Visible = False
        TxFileCpyMsg8.Text = ""
        TxFileCpyMsg9.Visible = False
        TxFileCpyMsg9.Text = ""
        TxFileCpyMsg10.Visible = False
        TxFileCpyMsg10.Text = ""
        TxFileCpyMsg11.Visible = False
        TxFileCpyMsg11.Text = ""
        TxFileCpyMsg12.Visible = False
        TxFileCpyMsg12.Text = ""
        TxFileCpyMsg13.Visible = False
        TxFileCpyMsg13.Text = ""

        Me.Refresh()
    End Sub
    ''' <summary>
    ''' Runs the imports one after another in checkbox order, starting with 会計科目マスタ. The Boolean
    ''' each import returns is not checked here, so a failure in one table still lets the later
    ''' checked tables run.
    ''' </summary>
    Private Sub 処理開始()
        If CheckBox1.Checked = True Then
            Call Hybk500tbl_インポート()      '会計科目マスタ
        End If
        If CheckBox2.Checked = True Then
            Call Kaik500tbl_インポート()      '会計管理マスタ
        End If
        If CheckBox3.Checked = True Then
            Call Tekiy500tbl_インポート()     '摘要マスタ
        End If
        If CheckBox4.Checked = True Then
            Call Shs500tbl_インポート()       '支払先マスタ
        End If
        If CheckBox5.Checked = True Then
        End If
        If CheckBox6.Checked = True Then
        End If
        If CheckBox7.Checked = True Then
        End If
        If CheckBox8.Checked = True Then
        End If
        If CheckBox9.Checked = True Then
        End If
        If CheckBox10.Checked = True Then
        End If
        If CheckBox11.Checked = True Then
        End If
        If CheckBox11.Checked = True Then
        End If
        If CheckBox11.Checked = True Then
        End If
    End Sub

    ''' <summary>
    ''' Replaces the folder only when the dialog returns OK; cancelling keeps the current path.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        'フォルダ名取得処理
        Dim ret As Integer = FolderBrowserDialog1.ShowDialog

        If ret = DialogResult.OK Then
            ' A trailing backslash is added because the import builds the full path by plain
            ' concatenation of folder and file name.
            TxFilePath.Text = FolderBrowserDialog1.SelectedPath.ToString & "\"
        End If

    End Sub

#Region "Hybk500.csv　取り込み処理（会計科目マスタへの取り込み）"
    ''' <summary>
    ''' Returns True only after the commit. It returns False for a column past index 13 or for a
    ''' missing drive, folder or file. Any other exception, such as a database error or a
    ''' non-numeric year or number column, leaves the function unhandled once Finally has closed the
    ''' reader and connection.
    ''' </summary>
    Private Function Hybk500tbl_インポート() As Boolean

        Dim YEAR As Integer                         '西暦変換用
        Dim KAISIGETU As Integer
        Dim Max_keys As Integer                     'MAX 項目数 (Split後の配列のUpperBound)
        Dim arrHyd As String()
        Dim I As Integer
        Dim J As Integer
        Dim s_WK As String
        Dim s_temp As String
        Dim s_temp1 As String
        Dim tmpS As String
        Dim tmpS1 As String
        Dim s_sql As String
        Dim s_kum As String
        Dim i_aa As Integer
        Dim str_split As String                     '区切り文字中身

        ' These values carry over from one data row to the next. Short rows are padded to 14
        ' columns, so every column case runs on each data row and overwrites them.
        Dim K_会計名コード As String = ""
        Dim K_会計名 As String = ""
        Dim K_項 As String = ""
        Dim K_目 As String = ""
        Dim K_節 As String = ""
        Dim K_収支 As Integer
        Dim K_同一通帳管理 As String = ""
        Dim K_備考 As String = ""

        Dim debit_01 As Integer
        Dim credit_01 As Integer
        Dim debit_02 As Integer
        Dim credit_02 As Integer
        Dim debit_03 As Integer
        Dim credit_03 As Integer

        Dim rs1 As New OleDbConnection
        Dim rs2 As New OleDbConnection
        Dim myStream As System.IO.StreamReader = Nothing

        Try

            Dim strFldr = New String(TxFilePath.Text)
            Dim strFname = New String(TxFileName1.Text)

            ' The file is decoded as Shift_JIS, so the CSV must be saved in that encoding for its
            ' Japanese text to read correctly.
            myStream = New System.IO.StreamReader(strFldr.ToString + strFname.ToString, System.Text.Encoding.GetEncoding("shift_jis"))

            rs1.Close()
            rs1.ConnectionString = mdl_conn    'プロジェクト直下（保存ﾌｧｲﾙ名が格納）
            rs1.Open()
            ' Every command below runs under this transaction, and nothing is visible to other
            ' connections until the commit after the loop.
            Dim tx As OleDbTransaction = rs1.BeginTransaction()

            'ファイル初期化
            s_sql = ""
            ' The reader was opened above, so a missing file throws before this DELETE and the
            ' year's existing rows are kept. Deletes and inserts run in one transaction that is
            ' committed after the last row, so an exception on a later row keeps the existing rows.
            s_sql &= "DELETE * FROM 会計科目マスタ"
            ' The entered year plus 1988 gives the stored 年度, e.g. 30 gives 2018, and the same sum
            ' is used for the inserted rows. A non-numeric entry makes CDec throw, which no Catch
            ' below handles.
            s_sql &= " where 年度=" & CDec(txt取込年度.Text) + 1988
            Dim cmd As New OleDb.OleDbCommand(s_sql, rs1)
            cmd.Transaction = tx
            Dim reccount As Integer = cmd.ExecuteNonQuery()

            '1行読み込み
            s_WK = myStream.ReadLine()

            '最後まで繰り返す（Loop）
            i_aa = 0
            ' ReadLine returns Nothing at end of file, which VB treats as equal to "". The loop
            ' therefore ends there or at the first blank line, and any later lines are ignored. If
            ' the first line is empty, no rows are inserted but the DELETE is still committed,
            ' leaving the year empty.
            Do Until s_WK = ""
                'データ読み込み終了「EOF」

                tmpS = ","""  '区切り文字
                ' A comma followed by a quote opens a quoted field, and a quote followed by a
                ' comma closes it. Commas inside the quotes are hidden behind @split@ so the Split
                ' below keeps the field whole.
                tmpS1 = """," '区切り文字

                '1行の文字列長を取得
                J = 0
                s_temp = ""
                s_temp1 = ""
                str_split = ""

                For I = 1 To Len(s_WK)
                    J += 1
                    If Mid(s_WK, I, 2).ToString = tmpS.ToString Then
                        s_temp &= Mid(s_WK, I, 1).ToString

                        ' Moves past the comma so the inner scan starts on the opening quote and
                        ' keeps it in s_temp1.
                        I += 1

                        '区切り中身取得
                        For J = I To Len(s_WK)

                            ' The closing quote is kept, and the comma after it is left for the
                            ' outer loop to copy as a separator.
                            If Mid(s_WK, J, 2).ToString = tmpS1.ToString Then

                                s_temp1 = s_temp1 + Mid(s_WK, J, 1)
                                Exit For
                            Else
                                s_temp1 = s_temp1 + Mid(s_WK, J, 1)
                            End If
                        Next
                        '区切り有１
                        str_split = Replace(s_temp1, ",", "@split@")
                        s_temp1 = ""
                        s_temp &= str_split
                        str_split = ""

                        ' Next then steps to the comma after the closing quote. If no closing
                        ' quote was found, J is one past the end and the outer loop finishes, so
                        ' the rest of the line is treated as one quoted field.
                        I = J
                    Else
                        s_temp &= Mid(s_WK, I, 1).ToString
                    End If
                Next

                arrHyd = Split(s_temp, ",")
                ' Only a first column exactly equal to 会計年度開始月 marks the header, and the header
                ' row is not counted in i_aa.
                If arrHyd(0).ToString = "会計年度開始月" Then
                    '見出し行のため読み飛ばす
                Else
                    ' A row with fewer columns is padded, so the missing ones take the empty-column
                    ' values below rather than the previous row's.
                    i_aa = i_aa + 1
                    If UBound(arrHyd) < 13 Then ReDim Preserve arrHyd(13)
                    '最大数取得
                    Max_keys = UBound(arrHyd)
                    '項目数分ループ
                    For I = 0 To Max_keys
                        Select Case I
                            Case 0      '開始月
                                ' The column's value is not read: any non-empty start month sets
                                ' the month to 4 and the year from the entered value. An empty
                                ' column leaves YEAR and KAISIGETU at the previous data row's
                                ' values, or at 0 on the first row.
                                If Not String.IsNullOrEmpty(arrHyd(I)) Then
                                    s_kum = ""
                                    YEAR = CInt(txt取込年度.Text) + 1988
                                    KAISIGETU = 4
                                Else
                                End If
                            Case 1      '会計名コード
                                If Not String.IsNullOrEmpty(arrHyd(I)) Then
                                    ' Restores the hidden commas and strips every double quote, so
                                    ' "A@split@B" becomes A,B.
                                    s_kum = Replace(Replace(arrHyd(I).ToString, "@split@", ","), """", "")
                                    K_会計名コード = s_kum
                                    If K_会計名コード.Trim.Length < 4 Then
                                        ' A code shorter than four characters is trimmed and
                                        ' right-padded with zeros, e.g. 12 becomes 1200. A code of
                                        ' four or more characters is kept as read, without
                                        ' trimming.
                                        K_会計名コード = (K_会計名コード.Trim + "0000").Substring(0, 4)
                                    End If
                                Else
                                    ' The integer 0 becomes the string "0" here and in the other
                                    ' text columns, so an empty code is inserted as 0.
                                    K_会計名コード = 0
                                End If
                            Case 2      '会計名
                                If Not String.IsNullOrEmpty(arrHyd(I)) Then
                                    s_kum = Replace(Replace(arrHyd(I).ToString, "@split@", ","), """", "")
                                    K_会計名 = s_kum
                                Else
                                    K_会計名 = 0
                                End If
                            Case 3      '項
                                If Not String.IsNullOrEmpty(arrHyd(I)) Then
                                    s_kum = Replace(Replace(arrHyd(I).ToString, "@split@", ","), """", "")
                                    K_項 = s_kum
                                Else
                                    K_項 = 0
                                End If
                            Case 4      '目
                                If Not String.IsNullOrEmpty(arrHyd(I)) Then
                                    s_kum = Replace(Replace(arrHyd(I).ToString, "@split@", ","), """", "")
                                    K_目 = s_kum
                                Else
                                    K_目 = 0
                                End If
                            Case 5      '節
                                If Not String.IsNullOrEmpty(arrHyd(I)) Then
                                    s_kum = Replace(Replace(arrHyd(I).ToString, "@split@", ","), """", "")
                                    K_節 = s_kum
                                Else
                                    K_節 = 0
                                End If
                            Case 6      '収支
                                If Not String.IsNullOrEmpty(arrHyd(I)) Then
                                    ' Int32.Parse throws FormatException on non-numeric text, and
                                    ' no Catch handles it. One bad row therefore ends the import
                                    ' with nothing committed.
                                    K_収支 = Int32.Parse(arrHyd(I))
                                Else
                                    K_収支 = 0
                                End If
                            '会計科目マスタ【同一通帳管理フラグ】ＡＰ序数5(6)目は管理者より初期設定しておく
                            Case 7      '同一通帳管理
                                If Not String.IsNullOrEmpty(arrHyd(I)) Then
                                    s_kum = Replace(Replace(arrHyd(I).ToString, "@split@", ","), """", "")
                                    K_同一通帳管理 = s_kum
                                Else
                                    K_同一通帳管理 = 0
                                End If
                            Case 8      'debit_01
                                If Not String.IsNullOrEmpty(arrHyd(I)) Then
                                    debit_01 = Int32.Parse(arrHyd(I))
                                Else
                                    debit_01 = 0
                                End If

                            Case 9      'credit_01
                                If Not String.IsNullOrEmpty(arrHyd(I)) Then
                                    credit_01 = Int32.Parse(arrHyd(I))
                                Else
                                    credit_01 = 0
                                End If
                            Case 10     'debit_02
                                If Not String.IsNullOrEmpty(arrHyd(I)) Then
                                    debit_02 = Int32.Parse(arrHyd(I))
                                Else
                                    debit_02 = 0
                                End If
                            Case 11     'credit_02
                                If Not String.IsNullOrEmpty(arrHyd(I)) Then
                                    credit_02 = Int32.Parse(arrHyd(I))
                                Else
                                    credit_02 = 0
                                End If
                            Case 12     'debit_03
                                If Not String.IsNullOrEmpty(arrHyd(I)) Then
                                    debit_03 = Int32.Parse(arrHyd(I))
                                Else
                                    debit_03 = 0
                                End If

                            Case 13     'credit_03
                                If Not String.IsNullOrEmpty(arrHyd(I)) Then
                                    credit_03 = Int32.Parse(arrHyd(I))
                                Else
                                    credit_03 = 0
                                End If

                            ' Reached for the first column past index 13. The import stops there,
                            ' and the uncommitted transaction keeps the year's existing rows.
                            Case Else
                                MsgBox("既定のCSVフォーマットでは無いようです。" & vbLf & vbLf & s_WK & "行 " & I & "列" & vbLf & vbLf & "処理を中止します。", MsgBoxStyle.Information, ("確認"))
                                Return False
                        End Select

                    Next
                    '項目数分ループ終了
                    'レコードセット作成
                    s_sql = ""
                    s_sql &= "INSERT INTO [会計科目マスタ] "
                    s_sql &= "([開始月],[会計名コード],[会計名],[項],[目],[節],[収支],[同一通帳管理],[備考],[項１],[年度]) "
                    s_sql &= "VALUES "
                    ' 開始月 and 年度 are written as number literals from KAISIGETU and YEAR, and
                    ' 同一通帳管理 and 備考 as empty strings. The other seven ? markers are bound below.
                    s_sql &= "(" & KAISIGETU
                    s_sql &= ",?"
                    s_sql &= ",?"
                    s_sql &= ",?"
                    s_sql &= ",?"
                    s_sql &= ",?"
                    s_sql &= ",?"
                    s_sql &= ",''"
                    s_sql &= ",''"
                    s_sql &= ",?"
                    s_sql &= "," & YEAR
                    s_sql &= ")"
                    ' Reusing cmd keeps the transaction it was given for the DELETE. Clearing the
                    ' parameters drops the previous row's values before the seven are added again.
                    cmd.CommandText = s_sql
                    cmd.Parameters.Clear()
                    ' OleDb binds ? markers by position and ignores these names, so the order of
                    ' the AddWithValue calls must match the marker order in the SQL.
                    cmd.Parameters.AddWithValue("@p1", K_会計名コード)
                    cmd.Parameters.AddWithValue("@p2", K_会計名)
                    ' 会計名 is bound twice: 会計科目マスタ keeps it in 項 as well (frmKaikeiM's
                    ' 会計名(項)), so 目, 節 and 収支 take the file's 項, 目 and 節.
                    cmd.Parameters.AddWithValue("@p3", K_会計名)
                    cmd.Parameters.AddWithValue("@p4", K_項)
                    cmd.Parameters.AddWithValue("@p5", K_目)
                    cmd.Parameters.AddWithValue("@p6", K_節)
                    ' 項１ gets the first character of the trimmed code, e.g. 1200 gives 1. An empty
                    ' code column gives 0 from the string "0".
                    cmd.Parameters.AddWithValue("@p7", K_会計名コード.Trim.Substring(0, 1))
                    reccount = cmd.ExecuteNonQuery()
                End If

                '次のレコードを取得
                s_WK = myStream.ReadLine()
                ' The count shows data rows only, e.g. 1234 rows show as 1,234件. It is refreshed
                ' after every line so progress appears while the loop holds the UI thread.
                TxFileCount1.Text = Format(i_aa, "#,##0") & "件"
                TxFileCount1.Refresh()
            Loop

            ' The commit applies the DELETE and all INSERTs together, and only after it is the
            ' success message set.
            tx.Commit()
            myStream.Close()                        '閉じる
            TxFileCpyMsg1.Text = "取込処理 終了"
            TxFileCpyMsg1.Refresh()
            Return True

        Catch ex1 As System.IO.DriveNotFoundException
            MsgBox(TxFilePath.Text & vbLf & vbLf & "ドライブが見つかりませんでした。", MsgBoxStyle.Information, ("確認"))
            Return False
        Catch ex2 As System.IO.DirectoryNotFoundException
            MsgBox(TxFilePath.Text & vbLf & vbLf & "ディレクトリが見つかりませんでした。", MsgBoxStyle.Information, ("確認"))
            Return False
        Catch ex4 As System.IO.FileNotFoundException
            MsgBox(TxFilePath.Text & TxFileName1.Text & vbLf & vbLf & "ファイルが見つかりませんでした。", MsgBoxStyle.Information, ("確認"))
            TxFileCpyMsg1.Text = "取込処理 失敗"
            TxFileCpyMsg1.Refresh()
            Return False
        Finally
            ' Finally runs on every exit, including each Return False. Closing the connection
            ' while tx is still uncommitted rolls back the DELETE and any INSERTs.
            If myStream IsNot Nothing Then myStream.Close()
            If rs1.State <> ConnectionState.Closed Then rs1.Close()
            rs1.Dispose()

            If rs2.State <> ConnectionState.Closed Then rs2.Close()
            rs2.Dispose()

        End Try

    End Function

#End Region

End Class
