' Builds and prints a one-day income and expense table (日計表) for a date typed on the form.
' Button1_Click checks the date, then calls subDataMk first for 収入 and then for 支出. Each call
' rebuilds the local work table wk日計表 from that day's 会計管理 rows, adds continuation, subtotal and
' total rows, numbers pages and lines, and fills a passbook balance for each entry. The print
' preview then drives PrintDocument1_PrintPage, which draws one PAGE of wk日計表 per call, tracked in
' the shared counter a. The wkZandaka balance list is seeded by the income call and carried into
' the expense call, so the two calls must run in that order.
Imports System.Drawing.Printing
Imports Melnezo.Module1
Public Class frmPrnNikkei
    ''' <summary>
    ''' One balance bucket. wk項 holds either a single 項 or one of the group names 同一通帳１–５. wk残高
    ''' holds its running balance, seeded with income minus expense before the report date.
    ''' </summary>
    Class wkZandaka
        Public wk項 As String
        Public wk残高 As Decimal
    End Class
    ''' <summary>
    ''' Page counter shared with PrintDocument1_PrintPage. Button1_Click zeroes it, each PrintPage
    ''' call increments it and draws that PAGE, and the last page resets it to 0.
    ''' </summary>
    Dim a As Integer
    ''' <summary>
    ''' Rows of the page being drawn, filled by PrintDocument1_PrintPage. subDataMk declares its own
    ''' local dt, so it never touches this field.
    ''' </summary>
    Dim dt As DataTable
    Dim sqlstr As String
    Dim wdb As clsDB
    ''' <summary>
    ''' Either "収入" or "支出". Button1_Click sets it before each subDataMk call, and
    ''' PrintDocument1_PrintPage reads it to choose the title, column layout and approver row.
    ''' </summary>
    Dim wflg収支区分 As String
    ''' <summary>
    ''' Row counts of wk日計表 after the last expense (Si) and income (Sh) build, including
    ''' continuation, subtotal and total rows; zero means that side is not previewed.
    ''' </summary>
    Dim wKensuSi As Integer = 0
    Dim wKensuSh As Integer = 0
    ''' <summary>
    ''' Report date in the Western calendar: the day filter for entries and the cutoff for opening
    ''' balances.
    ''' </summary>
    Dim wHidukeS As Date
    ''' <summary>
    ''' List of wkZandaka buckets. Each click empties it, so the first subDataMk call seeds it; the
    ''' running-balance path updates the buckets in place.
    ''' </summary>
    Dim wkZandakaArray As ArrayList
    ''' <summary>
    ''' Last running balance taken from wkZandakaArray; it keeps its previous value when an entry
    ''' matches no bucket.
    ''' </summary>
    Dim wZangaku As Decimal
    Dim wkZan As wkZandaka
    Dim wErr表示 As String
    ''' <summary>
    ''' Validates the date, then builds and previews the income table, then the expense table. Each
    ''' side is previewed only if its build produced rows, and one exception from either side ends
    ''' the whole run with a single message.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try

            ' A fresh empty list makes the 収入 call of subDataMk seed the opening balances. The 支出
            ' call then finds the list non-empty and continues from what the 収入 call left, which
            ' already includes that day's income when 登録順印刷 is checked.
            wkZandakaArray = New ArrayList
            ' This check uses the year exactly as typed; the real date is rebuilt below after
            ' mdl_西暦開始年 is added.
            If Not IsDate(txt年.Text & "/" & txt月.Text & "/" & txt日.Text) Then
                MessageBox.Show("日付が正しくありません", "年月日エラー")
                Exit Sub
            End If
            Dim w西暦year As Integer
            ' Typed year plus the offset, e.g. 5 + 2018 = 2023 when mdl_西暦開始年 is 2018; the report
            ' date is built from this Western year.
            w西暦year = CInt(txt年.Text) + mdl_西暦開始年
            wHidukeS = CDate(CStr(w西暦year) & "/" & txt月.Text & "/" & txt日.Text)
            ' Every later query filters on 年度 = mdl_nendo + mdl_西暦開始年, so the date must pass
            ' fnc年度内日付chk before any work table is built.
            If Not fnc年度内日付chk(wHidukeS) Then
                MessageBox.Show("年度が間違っています。", "入力エラー")
                txt月.Select()
                Exit Sub
            End If

            wErr表示 = ""
            ' Makes the first PrintPage call draw PAGE 1, whatever a held before.
            a = 0
            wflg収支区分 = "収入"      '収支 収入・支出
            ' Fills wk日計表 for income and sets wKensuSh, which decides whether the income table is
            ' previewed.
            subDataMk(wflg収支区分)

            '   印刷
            If wKensuSh > 0 Then
                ' When mdl_PrnDlg is 1 the printer dialog comes first, and cancelling it skips the
                ' preview for this side; otherwise the preview opens directly.
                If mdl_PrnDlg = 1 Then
                    Dim pridlg As PrintDialog = New PrintDialog
                    pridlg.Document = PrintDocument1
                    If pridlg.ShowDialog() = DialogResult.OK Then
                        With PrintPreviewDialog1.PrintPreviewControl
                            ' The preview opens on the first page at 100% zoom in a maximized
                            ' window.
                            .StartPage = 0
                            .Zoom = 1
                        End With
                        PrintPreviewDialog1.Document = PrintDocument1
                        PrintPreviewDialog1.WindowState = FormWindowState.Maximized
                        PrintPreviewDialog1.ShowDialog()
                    End If
                Else
                    With PrintPreviewDialog1.PrintPreviewControl
                        .StartPage = 0
                        .Zoom = 1
                    End With
                    PrintPreviewDialog1.Document = PrintDocument1
                    PrintPreviewDialog1.WindowState = FormWindowState.Maximized
                    PrintPreviewDialog1.ShowDialog()
                End If
            Else
                ' There are no income rows for this date; the expense side is still built and
                ' offered below.
                MessageBox.Show("印刷する" & wflg収支区分 & "データはありません。" & vbCrLf & wHidukeS.ToString("yyyy/MM/dd"), "印刷データなし")
            End If
            ' The expense build overwrites wk日計表, which is fine here because the modal income
            ' preview has already closed. It reuses wkZandakaArray as the income call left it.
            wflg収支区分 = "支出"      '収支 収入・支出
            subDataMk(wflg収支区分)
            '   印刷
            If wKensuSi > 0 Then
                If mdl_PrnDlg = 1 Then
                    Dim pridlg As PrintDialog = New PrintDialog
                    pridlg.Document = PrintDocument1
                    If pridlg.ShowDialog() = DialogResult.OK Then
                        With PrintPreviewDialog1.PrintPreviewControl
                            .StartPage = 0
                            .Zoom = 1
                        End With
                        PrintPreviewDialog1.Document = PrintDocument1
                        PrintPreviewDialog1.WindowState = FormWindowState.Maximized
                        PrintPreviewDialog1.ShowDialog()
                    End If
                Else
                    With PrintPreviewDialog1.PrintPreviewControl
                        .StartPage = 0
                        .Zoom = 1
                    End With
                    PrintPreviewDialog1.Document = PrintDocument1
                    PrintPreviewDialog1.WindowState = FormWindowState.Maximized
                    PrintPreviewDialog1.ShowDialog()
                End If
            Else
                MessageBox.Show("印刷する" & wflg収支区分 & "データはありません。" & vbCrLf & wHidukeS.ToString("yyyy/MM/dd"), "印刷データなし")
            End If
        Catch ex As Exception
            ' Both sides share one Try, so a failure while building or previewing income also
            ' skips the expense side.
            MessageBox.Show(ex.Message, "印刷処理でエラー")
        End Try
    End Sub
    ''' <summary>
    ''' Prepares a value for a single-quoted SQL literal by doubling each quote, so a'b becomes
    ''' a''b. Convert.ToString turns Nothing and DBNull into an empty string.
    ''' </summary>
    Private Function fncSqlText(ByVal value As Object) As String
        Return Convert.ToString(value).Replace("'", "''")
    End Function
    ''' <summary>
    ''' Builds wk日計表 for one side (pr収支 "収入" or "支出") of the date wHidukeS in stages: copy the day's
    ''' entries, add wrapped-text, subtotal and total rows, assign pages and lines, then compute
    ''' balances. conn reads the ledger database (mdl_conn) and ConnL the local work database
    ''' (mdl_connLocal). iCom always runs on ConnL, so every insert, update and delete here goes to
    ''' the work table.
    ''' </summary>
    Private Sub subDataMk(ByVal pr収支 As String)
        Using conn As New OleDb.OleDbConnection
            Using iCom As New OleDb.OleDbCommand
                Using ConnL As New OleDb.OleDbConnection
                    conn.ConnectionString = mdl_conn
                    conn.Open()
                    ConnL.ConnectionString = mdl_connLocal
                    ConnL.Open()
                    ' The work table is emptied on every call, so the income rows are gone once
                    ' the expense build starts.
                    sqlstr = "delete from wk日計表"
                    iCom.Connection = ConnL
                    iCom.CommandText = sqlstr
                    iCom.ExecuteNonQuery()
                    Dim str会計名CodeS As String = ""
                    Dim int前払残高S, int収入残高S As Decimal
                    Dim intZandakaS, int収入残高合計S, int支出残高合計S As Decimal
                    Dim w年月日 As Date
                    Dim seqS As Long
                    Dim w項長 As Integer
                    Dim w摘要長 As Integer
                    Dim w支払先長 As Integer
                    Dim w行 As Integer
                    Dim w摘要対策 As Integer
                    Dim w支払先対策 As Integer

                    Dim intKubun As Integer
                    Dim intZandaka As Decimal
                    Dim int支出残高合計 As Decimal
                    Dim int収入残高合計 As Decimal
                    Dim dt As DataTable
                    '   初月のみ通帳残額取得-項にて
                    If wkZandakaArray.Count = 0 Then
                        ' The five fixed group names 同一通帳１–５ come first. Then one bucket is added
                        ' per 項 whose 同一通帳管理 is 'しない' for the fiscal year, and every bucket starts
                        ' at 0.
                        wkZandakaArray = New ArrayList
                        wkZan = New wkZandaka
                        wkZan.wk項 = "同一通帳１"
                        wkZan.wk残高 = 0
                        wkZandakaArray.Add(wkZan)
                        wkZan = New wkZandaka
                        wkZan.wk項 = "同一通帳２"
                        wkZan.wk残高 = 0
                        wkZandakaArray.Add(wkZan)
                        wkZan = New wkZandaka
                        wkZan.wk項 = "同一通帳３"
                        wkZan.wk残高 = 0
                        wkZandakaArray.Add(wkZan)
                        wkZan = New wkZandaka
                        wkZan.wk項 = "同一通帳４"
                        wkZan.wk残高 = 0
                        wkZandakaArray.Add(wkZan)
                        wkZan = New wkZandaka
                        wkZan.wk項 = "同一通帳５"
                        wkZan.wk残高 = 0
                        wkZandakaArray.Add(wkZan)

                        sqlstr = "select 項 from 同一通帳管理 where 同一通帳管理='しない' and 年度=" & (mdl_nendo + mdl_西暦開始年)
                        wdb = New clsDB(sqlstr)
                        wdb.pConn = conn
                        wdb.read()
                        For i = 0 To wdb.pTable.Rows.Count - 1
                            wkZan = New wkZandaka
                            wkZan.wk項 = wdb.pTable.Rows(i)("項")
                            wkZan.wk残高 = 0
                            wkZandakaArray.Add(wkZan)
                        Next

                        ' For each bucket, builds a quoted IN list of the 項 it covers: every 項
                        ' registered under a 同一通帳 group name, or just the bucket's own 項.
                        For i = 0 To wkZandakaArray.Count - 1
                            str会計名CodeS = ""
                            wkZan = wkZandakaArray.Item(i)
                            If wkZan.wk項.ToString.IndexOf("同一通帳") > -1 Then

                                sqlstr = "select 項 from 同一通帳管理 where 同一通帳管理=" & "'" & fncSqlText(wkZan.wk項) & "'"
                                sqlstr += " and 年度=" & (mdl_nendo + mdl_西暦開始年)
                                wdb = New clsDB(sqlstr)
                                wdb.pConn = conn
                                wdb.read()
                                str会計名CodeS = ""
                                For x = 0 To wdb.pTable.Rows.Count - 1
                                    If str会計名CodeS <> "" Then
                                        str会計名CodeS += ","
                                    End If
                                    str会計名CodeS += "'" & fncSqlText(wdb.pTable.Rows(x).Item(0)) & "'"
                                Next
                            Else
                                str会計名CodeS = "'" & fncSqlText(wkZan.wk項) & "'"
                            End If

                            ' A group with no registered 項 leaves the list empty, so no query runs
                            ' and its balance stays 0.
                            If str会計名CodeS <> "" Then
                                ' Opening balance is income minus expense for these 項 in the
                                ' fiscal year, strictly before the report date. Example: 120,000
                                ' received and 45,000 paid give 75,000. An aggregate with no
                                ' matching rows still returns one row of DBNulls, which are read
                                ' as 0.
                                sqlstr = "select sum(収入額),sum(支出額) from 会計管理"
                                sqlstr += " where (収支='支出' or 収支='収入')"
                                sqlstr += " and 項 in (" & str会計名CodeS.Trim & ")"
                                sqlstr += " and 西暦年度=" & (mdl_nendo + mdl_西暦開始年)
                                sqlstr += " and 年月日<#" & wHidukeS & "#"
                                wdb = New clsDB(sqlstr)
                                wdb.pConn = conn
                                wdb.read()
                                ' Column 0 is sum(収入額) and column 1 is sum(支出額), whatever the
                                ' variable names suggest; the bucket gets column 0 minus column 1.
                                int前払残高S = 0
                                int収入残高S = 0
                                If IsDBNull((wdb.pTable.Rows(0)(0))) Then
                                    int前払残高S = 0
                                Else
                                    int前払残高S = wdb.pTable.Rows(0)(0)
                                End If
                                If IsDBNull((wdb.pTable.Rows(0)(1))) Then
                                    int収入残高S = 0
                                Else
                                    int収入残高S = wdb.pTable.Rows(0)(1)
                                End If
                                CType(wkZandakaArray.Item(i), wkZandaka).wk残高 = int前払残高S - int収入残高S

                            End If
                        Next
                    End If

                    w年月日 = wHidukeS
                    ' A left join attaches each entry's 項１ from 同一通帳管理, so a 項 without an entry
                    ' there still appears, with 項１ null.
                    sqlstr = "select K.*,D.項１ from 会計管理 K"
                    sqlstr += " left outer join 同一通帳管理 D on K.項=D.項 and K.西暦年度=D.年度"
                    sqlstr += " where K.収支=" & "'" & pr収支 & "'"
                    sqlstr += " and K.年月日=#" & w年月日
                    sqlstr += "# and K.西暦年度=" & (mdl_nendo + mdl_西暦開始年)
                    ' Rows are ordered by date, 項１, 項 and SEQ, and checking 登録順印刷 adds 会計名コード
                    ' before SEQ. This order fixes the SEQ numbering below, and through it the
                    ' print order and the subtotal grouping.
                    If chk登録順印刷.Checked = False Then
                        sqlstr += " order by K.年月日,D.項１,K.項,K.SEQ"
                    Else
                        sqlstr += " order by K.年月日,D.項１,K.項,K.会計名コード,K.SEQ"
                    End If
                    wdb = New clsDB(sqlstr)
                    wdb.pConn = conn
                    wdb.read()

                    ' seqS numbers the entries 10, 20, 30, …. The gaps leave room for continuation
                    ' rows at +1…+7, a subtotal at +8 and a total at +9. PrintPage uses the last
                    ' digit to recognise subtotal and total rows, so an entry must wrap to at most
                    ' eight lines.
                    seqS = 0
                    ' Description width in characters: 12 for expense, 15 for income. The payee
                    ' width is fixed at 7.
                    If pr収支 = "支出" Then
                        w項長 = 12
                    Else
                        w項長 = 15
                    End If
                    For i = 0 To wdb.pTable.Rows.Count - 1
                        seqS = seqS + 10
                        ' Positional insert, so the values must follow wk日計表's column order. The
                        ' main row carries the entry's fields, the amount, its SEQ, the formatted
                        ' amount, the first text slices, a zero balance and, last, the source SEQ
                        ' (read later as SEQK), which marks it as a main row.
                        sqlstr = "insert into wk日計表 values(" & wdb.pTable.Rows(i)("年度")
                        sqlstr += ",#" & wdb.pTable.Rows(i)("年月日")
                        sqlstr += "#,'" & fncSqlText(wdb.pTable.Rows(i)("会計名コード"))
                        sqlstr += "','" & fncSqlText(wdb.pTable.Rows(i)("項"))
                        sqlstr += "','" & fncSqlText(wdb.pTable.Rows(i)("目"))
                        sqlstr += "','" & fncSqlText(wdb.pTable.Rows(i)("節"))
                        sqlstr += "','" & fncSqlText(wdb.pTable.Rows(i)("摘要"))
                        sqlstr += "','" & fncSqlText(wdb.pTable.Rows(i)("支払先"))

                        ' Only one amount is stored per row, chosen by side; the later passes read
                        ' the work table's 支出額 column for either side.
                        If pr収支 = "支出" Then
                            sqlstr += "'," & CDec(wdb.pTable.Rows(i)("支出額"))
                        Else
                            sqlstr += "'," & CDec(wdb.pTable.Rows(i)("収入額"))
                        End If
                        sqlstr += "," & seqS
                        ' PAGE and GYO start at 0 and are set by the pagination pass. The next
                        ' value is the LINE flag: 1 when description and payee each fit on one
                        ' line, 0 when either wraps, e.g. a 13-character expense 摘要 exceeds 12.
                        sqlstr += ",0,0"
                        '   摘要がw項長(15/12)より長い場合
                        If wdb.pTable.Rows(i)("摘要").ToString.Trim.Length > w項長 Or wdb.pTable.Rows(i)("支払先").ToString.Trim.Length > 7 Then
                            sqlstr += ",0"
                        Else
                            sqlstr += ",1"
                        End If
                        If pr収支 = "支出" Then
                            ' Amount text uses thousands separators (1234567 gives "1,234,567")
                            ' and is prefixed with ten spaces before RightB with length 10.
                            sqlstr += ",'" & RightB(Space(10) & CDec(wdb.pTable.Rows(i)("支出額")).ToString("#,##0").Trim, 10)
                        Else
                            sqlstr += ",'" & RightB(Space(10) & CDec(wdb.pTable.Rows(i)("収入額")).ToString("#,##0").Trim, 10)
                        End If

                        ' Only the first w項長 characters of the trimmed description, and the first
                        ' 7 of the payee, go on this row; the rest goes to the continuation rows
                        ' added in the next pass.
                        If wdb.pTable.Rows(i)("摘要").ToString.Trim.Length > w項長 Then
                            sqlstr += "','" & fncSqlText(wdb.pTable.Rows(i)("摘要").ToString.Trim.Substring(0, w項長))
                        Else
                            sqlstr += "','" & fncSqlText(wdb.pTable.Rows(i)("摘要").ToString.Trim)
                        End If
                        If wdb.pTable.Rows(i)("支払先").ToString.Trim.Length > 7 Then
                            sqlstr += "','" & fncSqlText(wdb.pTable.Rows(i)("支払先").ToString.Trim.Substring(0, 7))
                        Else
                            sqlstr += "','" & fncSqlText(wdb.pTable.Rows(i)("支払先").ToString.Trim)
                        End If
                        ' The balance starts at 0 with matching text; the balance pass fills both
                        ' for main rows.
                        sqlstr += "',0,'" & RightB(Space(10) & CInt(0).ToString("#,##0").Trim, 10)
                        sqlstr += "',"
                        sqlstr += wdb.pTable.Rows(i)("SEQ") & ")"
                        iCom.CommandText = sqlstr
                        iCom.ExecuteNonQuery()

                    Next

                    Dim int支出合計 As Decimal
                    Dim int収入合計 As Decimal
                    Dim w項SEQ As Integer
                    Dim w支払合計SEQ As Integer
                    Dim intKensu As Integer
                    Dim topSeq As Integer
                    ' This snapshot holds only main rows, so the rows inserted inside the
                    ' following loop are never revisited.
                    sqlstr = "select * from wk日計表 order by SEQ"
                    wdb = New clsDB(sqlstr)
                    wdb.pConn = ConnL
                    wdb.read()

                    Dim w計算SEQ As Integer
                    Dim w小計SEQ As Integer
                    w計算SEQ = 0
                    w小計SEQ = 0
                    int支出合計 = 0
                    int収入合計 = 0
                    dt = wdb.pTable
                    For i = 0 To dt.Rows.Count - 1
                        ' w計算SEQ is the largest SEQ of the day and w小計SEQ the largest for this
                        ' row's 項. Both are read before this row's own continuations exist, and
                        ' subtotal rows carry an empty 項, so the row is last of its 項 or day
                        ' exactly when its SEQ equals them. Example: 項 A at 10 and 20, B at 30; at
                        ' row 20 w小計SEQ is 20, so A's subtotal goes in at 28.
                        sqlstr = "select max(SEQ) from wk日計表 where 年月日=#" & dt.Rows(i)("年月日") & "#"
                        wdb = New clsDB(sqlstr)
                        wdb.pConn = ConnL
                        wdb.read()
                        w計算SEQ = wdb.pTable.Rows(0)(0)
                        sqlstr = "select max(SEQ) from wk日計表 where 年月日=#" & dt.Rows(i)("年月日") & "#"
                        sqlstr += " and 項='" & fncSqlText(dt.Rows(i)("項")) & "'"
                        wdb = New clsDB(sqlstr)
                        wdb.pConn = ConnL
                        wdb.read()
                        w小計SEQ = wdb.pTable.Rows(0)(0)

                        ' Lines needed is the ceiling of length ÷ width for each column, and the
                        ' larger one wins. Example (expense): a 30-character 摘要 gives 30\12 = 2,
                        ' plus 1 for the remainder 6, so 3; a 10-character 支払先 gives 2. So w行 = 3,
                        ' and rows SEQ+1 and SEQ+2 follow.
                        w摘要長 = dt.Rows(i)("摘要").ToString.Length \ w項長
                        If dt.Rows(i)("摘要").ToString.Length Mod w項長 > 0 Then
                            w摘要長 = w摘要長 + 1
                        End If
                        w支払先長 = dt.Rows(i)("支払先").ToString.Length \ 7
                        If dt.Rows(i)("支払先").ToString.Length Mod 7 > 0 Then
                            w支払先長 = w支払先長 + 1
                        End If
                        If w摘要長 < w支払先長 Then
                            w行 = w支払先長
                        Else
                            w行 = w摘要長
                        End If
                        For h = 0 To w行 - 1
                            If h > 0 Then '    初行は、上でinsert済み
                                sqlstr = "insert into wk日計表 values(" & dt.Rows(i)("年度")
                                sqlstr += ",#" & dt.Rows(i)("年月日")
                                sqlstr += "#,'" & fncSqlText(dt.Rows(i)("会計名コード"))
                                sqlstr += "','" & fncSqlText(dt.Rows(i)("項"))
                                sqlstr += "','','','',''" & ",0," & (CLng(dt.Rows(i)("SEQ")) + h) & ",0,0,"
                                If h = w行 - 1 Then
                                    sqlstr += "1,'"
                                Else
                                    sqlstr += "0,'"
                                End If

                                ' A column that runs out before the other yields empty slices, and
                                ' the final slice takes whatever remains.
                                If dt.Rows(i)("摘要").ToString.Trim.Length > (h * w項長) Then
                                    If dt.Rows(i)("摘要").ToString.Trim.Length > ((h + 1) * w項長) Then
                                        sqlstr += "','" & fncSqlText(dt.Rows(i)("摘要").ToString.Trim.Substring((h * w項長), w項長))
                                    Else
                                        sqlstr += "','" & fncSqlText(dt.Rows(i)("摘要").ToString.Trim.Substring((h * w項長)))
                                    End If
                                Else
                                    sqlstr += "','"
                                End If
                                If dt.Rows(i)("支払先").ToString.Trim.Length > (h * 7) Then
                                    If dt.Rows(i)("支払先").ToString.Trim.Length > ((h + 1) * 7) Then
                                        sqlstr += "','" & fncSqlText(dt.Rows(i)("支払先").ToString.Trim.Substring((h * 7), 7))
                                    Else
                                        sqlstr += "','" & fncSqlText(dt.Rows(i)("支払先").ToString.Trim.Substring((h * 7)))
                                    End If
                                Else
                                    sqlstr += "','"
                                End If
                                sqlstr += "'"
                                sqlstr += ",0"
                                sqlstr += ",'" & RightB(Space(10) & CInt(0).ToString("#,##0").Trim, 10)
                                sqlstr += "',"
                                sqlstr += "0)"
                                iCom.CommandText = sqlstr
                                iCom.ExecuteNonQuery()
                            End If
                        Next

                        ' int支出合計 builds toward the 項 subtotal and is cleared after it. int収入合計
                        ' builds toward the day total and is cleared after it. Both add the work
                        ' table's 支出額 column.
                        int支出合計 = int支出合計 + CDec(dt.Rows(i)("支出額"))
                        int収入合計 = int収入合計 + CDec(dt.Rows(i)("支出額"))
                        If w小計SEQ = dt.Rows(i)("SEQ") Then
                            sqlstr = "insert into wk日計表 values(" & dt.Rows(i)("年度")
                            sqlstr += ",#" & dt.Rows(i)("年月日")
                            sqlstr += "#,'"
                            sqlstr += "','"
                            sqlstr += "','','','　　　　　　小　計　'" & ",'',0," & (CLng(dt.Rows(i)("SEQ")) + 8) & ",0,0"
                            sqlstr += ",2,'" & RightB(Space(10) & int支出合計.ToString("#,##0").Trim, 10)
                            If pr収支 = "支出" Then
                                sqlstr += "','　　　　　　小　計　','',"
                                sqlstr += "0,'"
                                sqlstr += RightB(Space(10) & intZandaka.ToString("#,##0").Trim, 10)
                                sqlstr += "',0)"
                            Else
                                sqlstr += "','　　　　　　　　　小　計　','',"
                                sqlstr += "0,'"
                                sqlstr += RightB(Space(10) & intZandaka.ToString("#,##0").Trim, 10)
                                sqlstr += "',0)"
                            End If
                            iCom.CommandText = sqlstr
                            iCom.ExecuteNonQuery()

                            int支出合計 = 0
                        End If

                        ' Last row of the day: insert the total at SEQ+9. It lands after this
                        ' entry's subtotal at +8, because the day's last row is also the last of
                        ' its 項.
                        If w計算SEQ = dt.Rows(i)("SEQ") Then
                            sqlstr = "insert into wk日計表 values(" & dt.Rows(i)("年度")
                            sqlstr += ",#" & dt.Rows(i)("年月日")
                            sqlstr += "#,'"
                            sqlstr += "','"
                            sqlstr += "','','','　　　　　　合　計　'" & ",'',0," & (CLng(dt.Rows(i)("SEQ")) + 9) & ",0,0,2,'" & RightB(Space(10) & int収入合計.ToString("#,##0").Trim, 10)
                            If pr収支 = "支出" Then
                                sqlstr += "','　　　　　　合　計　','',"
                                sqlstr += "0,'"
                                sqlstr += RightB(Space(10) & intZandaka.ToString("#,##0").Trim, 10)
                                sqlstr += "',0)"
                            Else
                                sqlstr += "','　　　　　　　　　合　計　','',"
                                sqlstr += "0,'"
                                sqlstr += RightB(Space(10) & intZandaka.ToString("#,##0").Trim, 10)
                                sqlstr += "',0)"
                            End If
                            iCom.CommandText = sqlstr
                            iCom.ExecuteNonQuery()

                            int収入合計 = 0
                        End If
                    Next
                    Dim intPage As Integer
                    Dim intGyo As Integer
                    Dim intPageMeisu As Integer
                    Dim w項名 As String
                    ' Each page holds 45 rows (GYO 1–45), and reaching 46 starts a new page. Every
                    ' work row takes one GYO, including continuation, subtotal and total rows.
                    intPageMeisu = 46
                    intPage = 0
                    intGyo = 0

                    sqlstr = "select SEQ,PAGE,GYO,LINE,項,年月日 from wk日計表 order by SEQ"
                    wdb = New clsDB(sqlstr)
                    wdb.pConn = ConnL
                    wdb.read()
                    dt = wdb.pTable
                    If pr収支 = "支出" Then
                        ' The full row count, not only entries, is what Button1_Click checks
                        ' before previewing.
                        wKensuSi = dt.Rows.Count
                    Else
                        wKensuSh = dt.Rows.Count
                    End If
                    For i = 0 To dt.Rows.Count - 1
                        ' All rows share one date, so only the first row matches topSeq, and that
                        ' match lifts intPage from 0 to 1. intKensu is the largest SEQ for this
                        ' row's 項, continuation rows included; for subtotal and total rows, whose
                        ' 項 is empty, it is the day total's SEQ.
                        sqlstr = "select min(SEQ) from wk日計表 where 年月日=#" & dt.Rows(i)("年月日") & "#"
                        wdb = New clsDB(sqlstr)
                        wdb.pConn = ConnL
                        wdb.read()
                        topSeq = wdb.pTable.Rows(0)(0)
                        sqlstr = "select max(SEQ) from wk日計表 where 年月日=#" & dt.Rows(i)("年月日") & "#"
                        sqlstr += " and 項='" & fncSqlText(dt.Rows(i)("項")) & "'"
                        wdb = New clsDB(sqlstr)
                        wdb.pConn = ConnL
                        wdb.read()
                        intKensu = wdb.pTable.Rows(0)(0)
                        intGyo = intGyo + 1
                        ' Example: rows 1–45 land on page 1 as GYO 1–45; the 46th row raises
                        ' intGyo to 46, which resets it to 1 on page 2.
                        If intGyo = intPageMeisu OrElse topSeq = dt.Rows(i)("SEQ") Then
                            intGyo = 1
                            intPage = intPage + 1
                        End If
                        sqlstr = "update wk日計表 set "
                        sqlstr += "PAGE=" & intPage & ",GYO=" & intGyo & ""
                        If intKensu = dt.Rows(i)("SEQ") OrElse intGyo = 45 Then
                            sqlstr += ",LINE=2"
                        Else
                            sqlstr += ",LINE=" & dt.Rows(i)("LINE") & ""
                        End If
                        sqlstr += " where SEQ=" & dt.Rows(i)("SEQ")
                        iCom.CommandText = sqlstr
                        iCom.ExecuteNonQuery()
                    Next
                    ' Unchecked 登録順印刷: each main row (SEQK > 0) gets a balance re-queried from
                    ' 会計管理. It is income minus expense of its 項 or 同一通帳 group, across both sides,
                    ' over earlier dates plus same-day rows up to its own SEQK.
                    If chk登録順印刷.Checked = False Then
                        sqlstr = "select * from wk日計表 where SEQK>0 order by SEQ"
                        wdb = New clsDB(sqlstr)
                        wdb.pConn = ConnL
                        wdb.read()
                        dt = wdb.pTable
                        For i = 0 To dt.Rows.Count - 1
                            ' When the entry's 同一通帳管理 value contains 同一通帳, every 項 of that group
                            ' is summed together. With no row, or any other value, only the
                            ' entry's own 項 is used.
                            sqlstr = "select 同一通帳管理 from 同一通帳管理 where 項='" & fncSqlText(dt.Rows(i)("項")) & "'"
                            sqlstr += " and 年度=" & (mdl_nendo + mdl_西暦開始年)
                            wdb = New clsDB(sqlstr)
                            wdb.pConn = conn
                            wdb.read()
                            If wdb.pTable.Rows.Count > 0 AndAlso wdb.pTable.Rows(0)("同一通帳管理").ToString.IndexOf("同一通帳") > -1 Then
                                sqlstr = "select 項 from 同一通帳管理 where 同一通帳管理='" & fncSqlText(wdb.pTable.Rows(0)("同一通帳管理").ToString) & "'"
                                sqlstr += " and 年度=" & (mdl_nendo + mdl_西暦開始年)
                                wdb = New clsDB(sqlstr)
                                wdb.pConn = conn
                                wdb.read()
                                str会計名CodeS = ""
                                For x = 0 To wdb.pTable.Rows.Count - 1
                                    If str会計名CodeS <> "" Then
                                        str会計名CodeS += ","
                                    End If
                                    str会計名CodeS += "'" & fncSqlText(wdb.pTable.Rows(x).Item(0)) & "'"
                                Next
                            Else
                                str会計名CodeS = "'" & fncSqlText(dt.Rows(i)("項").ToString) & "'"
                            End If

                            sqlstr = "select sum(収入額),sum(支出額) from 会計管理"
                            sqlstr += " where (収支='支出' or 収支='収入')"
                            sqlstr += " and 項 in (" & str会計名CodeS.Trim & ")"
                            sqlstr += " and 西暦年度=" & (mdl_nendo + mdl_西暦開始年)
                            ' SQL AND binds tighter than OR, so this reads: before the report
                            ' date, or on or before it with SEQ ≤ SEQK. Example: SEQK 5 counts
                            ' every earlier day plus same-day rows with SEQ 1–5.
                            sqlstr += " and (年月日<#" & wHidukeS & "#"
                            sqlstr += " or 年月日<=#" & wHidukeS & "#"
                            sqlstr += " and SEQ<=" & dt.Rows(i)("SEQK") & ")"
                            wdb = New clsDB(sqlstr)
                            wdb.pConn = conn
                            wdb.read()
                            ' As in the seeding step, column 0 is sum(収入額) and column 1 is
                            ' sum(支出額). Their difference goes to 通帳残額 as a number and to 通帳残額Ｓ as
                            ' formatted text.
                            If IsDBNull((wdb.pTable.Rows(0)(0))) Then
                                int前払残高S = 0
                            Else
                                int前払残高S = wdb.pTable.Rows(0)(0)
                            End If
                            If IsDBNull((wdb.pTable.Rows(0)(1))) Then
                                int収入残高S = 0
                            Else
                                int収入残高S = wdb.pTable.Rows(0)(1)
                            End If
                            sqlstr = "update wk日計表 set 通帳残額=" & CDec(int前払残高S - int収入残高S)
                            sqlstr += ",通帳残額Ｓ='" & RightB(Space(10) & CDec(int前払残高S - int収入残高S).ToString("#,##0").Trim, 10)
                            sqlstr += "' where SEQ=" & dt.Rows(i)("SEQ")
                            iCom.CommandText = sqlstr
                            iCom.ExecuteNonQuery()

                        Next
                    Else
                        ' Checked 登録順印刷: balances run forward from the buckets in wkZandakaArray
                        ' instead of being re-queried. Each result therefore depends on the SEQ
                        ' walk order and on what the previous call left.
                        sqlstr = "select * from wk日計表 where SEQK>0 order by SEQ"
                        wdb = New clsDB(sqlstr)
                        wdb.pConn = ConnL
                        wdb.read()
                        dt = wdb.pTable
                        str会計名CodeS = ""
                        For i = 0 To dt.Rows.Count - 1
                            For x = 0 To wkZandakaArray.Count - 1
                                ' The bucket key is the 項 itself when its 同一通帳管理 is 'しない' or it
                                ' has no row, otherwise the group name stored there. The query
                                ' does not depend on x, so each pass of this loop computes the
                                ' same key; if no bucket has that key, wZangaku keeps the previous
                                ' entry's value.
                                sqlstr = "select 同一通帳管理 from 同一通帳管理 where 項='" & fncSqlText(dt.Rows(i)("項")) & "'"
                                sqlstr += " and 年度=" & (mdl_nendo + mdl_西暦開始年)
                                wdb = New clsDB(sqlstr)
                                wdb.pConn = conn
                                wdb.read()
                                If wdb.pTable.Rows.Count > 0 Then
                                    If wdb.pTable.Rows(0)("同一通帳管理") = "しない" Then
                                        str会計名CodeS = dt.Rows(i)("項")
                                    Else
                                        str会計名CodeS = wdb.pTable.Rows(0)("同一通帳管理")
                                    End If
                                Else
                                    str会計名CodeS = dt.Rows(i)("項")
                                End If
                                If CType(wkZandakaArray.Item(x), wkZandaka).wk項 = str会計名CodeS Then
                                    ' Income adds and expense subtracts the entry amount. Example:
                                    ' a bucket at 75,000 with a 5,000 expense becomes 70,000,
                                    ' which becomes wZangaku.
                                    If pr収支 = "収入" Then
                                        CType(wkZandakaArray.Item(x), wkZandaka).wk残高 = CType(wkZandakaArray.Item(x), wkZandaka).wk残高 + dt.Rows(i)("支出額")
                                    Else
                                        CType(wkZandakaArray.Item(x), wkZandaka).wk残高 = CType(wkZandakaArray.Item(x), wkZandaka).wk残高 - dt.Rows(i)("支出額")
                                    End If
                                    wZangaku = CType(wkZandakaArray.Item(x), wkZandaka).wk残高
                                    Exit For
                                End If
                            Next
                            ' Runs once per entry even when no bucket matched, writing whatever
                            ' wZangaku holds.
                            sqlstr = "update wk日計表 set 通帳残額=" & wZangaku
                            sqlstr += ",通帳残額Ｓ='" & RightB(Space(10) & wZangaku.ToString("#,##0").Trim, 10)
                            sqlstr += "' where SEQ=" & dt.Rows(i)("SEQ")
                            iCom.CommandText = sqlstr
                            iCom.ExecuteNonQuery()
                        Next
                    End If
                End Using
            End Using
        End Using
    End Sub
    ''' <summary>
    ''' Draws one page of wk日計表 per call, in millimetres: title, page number, three approver boxes,
    ''' column heads, then up to 45 rows 5 mm high with shading and rules.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) _
    Handles PrintDocument1.PrintPage
        Dim grpS As Graphics = e.Graphics
        ' 線を描くためのペンオブジェクトを作成する 
        Dim pn1 As Pen = New Pen(Color.Black, 0.2)
        Dim pn2 As Pen = New Pen(Color.White, 0.2)

        '   3.表示フォント設定
        Dim font1 As Font = New Font("ＭＳ 明朝", 9)
        Dim font2 As Font = New Font("ＭＳ 明朝", 7)
        Dim font3 As Font = New Font("ＭＳ 明朝", 8)
        '   5.文字色　黒色
        Dim brushS As Brush = Brushes.Black

        Dim strsousa As String() = {"", "", ""}
        Dim primarrS As ArrayList 'プレビュー内処理の印字情報
        Dim ds As DataSet
        Dim rowcntS As Long = 0

        Dim str摘要名S As String
        Dim str支払先S As String
        Dim str項S As String
        Dim str目S As String
        Dim str節S As String

        str項S = ""
        str目S = ""
        str節S = ""
        str摘要名S = ""

        ' Advance to the page this call draws; Button1_Click set a to 0, so the first call draws
        ' PAGE 1.
        a = a + 1

        Using conn As New OleDb.OleDbConnection
            Using conn1 As New OleDb.OleDbConnection
                conn.ConnectionString = mdl_conn
                conn1.ConnectionString = mdl_connLocal
                '
                sqlstr = "select * from wk日計表 where PAGE=" & a & " order by PAGE,GYO"
                wdb = New clsDB(sqlstr)
                wdb.pConn = conn1
                wdb.read()
                ' Fills the form-level dt with this page's rows in GYO order.
                dt = wdb.pTable
                rowcntS = a

                ' Look-ahead: when PAGE a+1 has no rows this is the last page, and a returns to 0
                ' so that printing again from the preview restarts at PAGE 1.
                sqlstr = "select * from wk日計表 where PAGE=" & a + 1 & " order by PAGE,GYO"
                wdb = New clsDB(sqlstr)
                wdb.pConn = conn1
                wdb.read()
                If wdb.pTable.Rows.Count = 0 Then
                    e.HasMorePages = False
                    a = 0
                Else
                    e.HasMorePages = True
                End If

                ' Approver names come from 書式決裁者マスタ (区分 5 for income, 6 for expense). Columns 1–3
                ' of its first row fill the three header boxes, so that row must exist.
                If wflg収支区分 = "収入" Then
                    sqlstr = "select * from 書式決裁者マスタ where 区分=5"
                ElseIf wflg収支区分 = "支出" Then
                    sqlstr = "select * from 書式決裁者マスタ where 区分=6"
                End If
                wdb = New clsDB(sqlstr)
                wdb.pConn = conn
                wdb.read()
                For n = 0 To 2
                    strsousa(n) = wdb.pTable.Rows(0)(n + 1)
                Next
            End Using
        End Using
        '   Unitをミリメートルにする
        grpS.PageUnit = GraphicsUnit.Millimeter
        '   4.表示文字の設定
        Dim font5 As Font = New Font("ＭＳ 明朝", 20, FontStyle.Bold)

        Dim nX0 As Integer
        Dim nX00 As Integer
        Dim nY0 As Integer
        Dim nYH As Integer
        Dim nHead As Integer
        Dim nX1 As Integer
        Dim nY1 As Integer
        Dim nX2 As Integer
        Dim nY2 As Integer
        Dim nY3 As Integer
        Dim nY4 As Integer

        ' Layout: header rule at y = 40, rows 5 mm high, table from x = 10 to 195 shifted right by
        ' mdl_Yohaku. Row i spans 40 + 5(i+1) to 40 + 5(i+2), so row 0 covers 45–50 and its text
        ' starts at 46.
        nHead = 40
        nX0 = 10 + mdl_Yohaku
        nYH = 5
        nX00 = 195 + mdl_Yohaku
        nY0 = 40
        Dim myHatchStyle3 As System.Drawing.Drawing2D.HatchStyle
        ' Percent30 shades subtotal rows and the denser Percent75 shades total rows.
        myHatchStyle3 = CType([Enum].Parse(GetType(System.Drawing.Drawing2D.HatchStyle), "Percent30"), System.Drawing.Drawing2D.HatchStyle)
        Dim myHatchBrush3 As New System.Drawing.Drawing2D.HatchBrush(myHatchStyle3, Color.LightGray, Color.White)
        ' 描画する四角形を定義します。
        Dim myRect3 As New Rectangle(0, 0, 10, 10)

        Dim myHatchStyle4 As System.Drawing.Drawing2D.HatchStyle
        myHatchStyle4 = CType([Enum].Parse(GetType(System.Drawing.Drawing2D.HatchStyle), "Percent75"), System.Drawing.Drawing2D.HatchStyle)
        Dim myHatchBrush4 As New System.Drawing.Drawing2D.HatchBrush(myHatchStyle4, Color.LightGray, Color.White)

        If wflg収支区分 = "支出" Then
            grpS.DrawString("支　出　日　計　表", font5, brushS, nX0 + 50, 10)
        Else
            grpS.DrawString("収　入　日　計　表", font5, brushS, nX0 + 50, 10)
        End If
        ' rowcntS holds a, the page being drawn.
        grpS.DrawString("Page : " & RightB(Space(4) & rowcntS.ToString, 4), font1, Brushes.Black, nX0 + 163, 11)
        grpS.DrawLine(pn1, nX0 + 140, 15, nX00, 15)
        grpS.DrawLine(pn1, nX0 + 140, 38, nX00, 38)
        grpS.DrawLine(pn1, nX0 + 140, 23, nX00, 23)
        grpS.DrawLine(pn1, nX0 + 140, 15, nX0 + 140, 38)
        grpS.DrawLine(pn1, nX0 + 155, 15, nX0 + 155, 38)
        grpS.DrawLine(pn1, nX0 + 170, 15, nX0 + 170, 38)
        grpS.DrawLine(pn1, nX00, 15, nX00, 38)
        grpS.DrawString(strsousa(0), font3, brushS, nX0 + 140, 18)
        grpS.DrawString(strsousa(1), font3, brushS, nX0 + 155, 18)
        grpS.DrawString(strsousa(2), font3, brushS, nX0 + 170, 18)
        ' Expense and income use different column positions; income has no payee column and a
        ' wider description.
        If wflg収支区分 = "支出" Then
            grpS.DrawString("会計名(項)", font1, brushS, nX0 + 6, nHead + 1)
            grpS.DrawString("科目名(目)", font1, brushS, nX0 + 34, nHead + 1)
            grpS.DrawString("費目名(節)", font1, brushS, nX0 + 62, nHead + 1)
            grpS.DrawString("　　　摘　　　　要　　　", font1, brushS, nX0 + 84, nHead + 1)
            grpS.DrawString("支払先", font1, brushS, nX0 + 131, nHead + 1)
            grpS.DrawString("　　支出額", font1, brushS, nX0 + 146, nHead + 1)
            grpS.DrawString("　通帳残額", font1, brushS, nX0 + 166, nHead + 1)
        Else
            grpS.DrawString("会計名(項)", font1, brushS, nX0 + 6, nHead + 1)
            grpS.DrawString("科目名(目)", font1, brushS, nX0 + 36, nHead + 1)
            grpS.DrawString("費目名(節)", font1, brushS, nX0 + 66, nHead + 1)
            grpS.DrawString("　　　　　　摘　　　　　要　　　　　　", font1, brushS, nX0 + 85, nHead + 1)
            grpS.DrawString("　　収入額", font1, brushS, nX0 + 139, nHead + 1)
            grpS.DrawString("　通帳残額", font1, brushS, nX0 + 163, nHead + 1)
        End If

        grpS.DrawLine(pn1, nX0, nHead, nX00, nHead)
        grpS.DrawLine(pn1, nX0, nHead + nYH, nX00, nHead + nYH)
        Dim w摘要行 As Integer
        Dim i As Integer = 0
        Dim str項 As String = ""
        Dim str項1 As String = ""
        Dim str目 As String = ""
        Dim str節 As String = ""
        Dim str摘要 As String = ""
        Dim wZ27 As Integer = dt.Rows.Count - 1

        w摘要行 = 0
        For i = 0 To wZ27

            ' The date caption is redrawn at the same spot for every row, so it appears only on
            ' pages that have rows.
            grpS.DrawString(mdl_gengo & txt年.Text & "年" & RightB("  " & CInt(txt月.Text).ToString("#"), 2) & "月" & RightB("  " & CInt(txt日.Text).ToString("#"), 2) & "日分", font1, brushS, nX0 + 0, nHead - 4)

            ' The last digit of SEQ identifies the row type: 8 is a subtotal, 9 is a total, and
            ' main rows end in 0 with continuations 1–7. So SEQ 28 is the subtotal after entry 20.
            If RightB(dt.Rows(i)("SEQ").ToString, 1) = "8" Then
                myRect3 = New Rectangle(nX0, nHead + (nYH * (i + 1)), nX00 - nX0, nYH)
                grpS.FillRectangle(myHatchBrush3, myRect3)
                grpS.DrawLine(pn1, nX0, nHead + (nYH * (i + 1)), nX00, nHead + (nYH * (i + 1)))
            End If
            If RightB(dt.Rows(i)("SEQ").ToString, 1) = "9" Then
                myRect3 = New Rectangle(nX0, nHead + (nYH * (i + 1)), nX00 - nX0, nYH)
                grpS.FillRectangle(myHatchBrush4, myRect3)
                grpS.DrawLine(pn1, nX0, nHead + (nYH * (i + 1)), nX00, nHead + (nYH * (i + 1)))
            End If
            ' The 項 name prints only when it differs from the previous one on this page, so a
            ' group shows once per page. Continuation rows repeat it and stay blank; subtotal and
            ' total rows are empty and leave it unchanged. Names are cut to 10 characters, and
            ' those over 8 use 7 pt (expense) or 8 pt (income).
            If IsDBNull(dt.Rows(i)("項")) = False Then
                If dt.Rows(i)("項") <> "" Then
                    If dt.Rows(i)("項").ToString.Length > 10 Then
                        str項1 = dt.Rows(i)("項").ToString.Substring(0, 10)
                    Else
                        str項1 = dt.Rows(i)("項")
                    End If
                    If str項 <> dt.Rows(i)("項") Then
                        If wflg収支区分 = "支出" Then
                            If dt.Rows(i)("項").ToString.Length > 8 Then
                                grpS.DrawString(fncNullSP(str項1), font2, brushS, nX0 + 0, nHead + (nYH * (i + 1)) + 1)
                            Else
                                grpS.DrawString(fncNullSP(str項1), font1, brushS, nX0 + 0, nHead + (nYH * (i + 1)) + 1)
                            End If
                        Else
                            If dt.Rows(i)("項").ToString.Length > 8 Then
                                grpS.DrawString(fncNullSP(str項1), font3, brushS, nX0 + 0, nHead + (nYH * (i + 1)) + 1)
                            Else
                                grpS.DrawString(fncNullSP(str項1), font1, brushS, nX0 + 0, nHead + (nYH * (i + 1)) + 1)
                            End If
                        End If
                        str項 = dt.Rows(i)("項")
                    End If
                End If
            End If
            ' 目 and 節 print wherever present, with the same 10-character cut and small-font rule.
            If IsDBNull(dt.Rows(i)("目")) = False Then
                If dt.Rows(i)("目").ToString.Length > 10 Then
                    str目 = dt.Rows(i)("目").ToString.Substring(0, 10)
                Else
                    str目 = dt.Rows(i)("目")
                End If
                If wflg収支区分 = "支出" Then
                    If dt.Rows(i)("目").ToString.Length > 8 Then
                        grpS.DrawString(fncNullSP(str目), font2, brushS, nX0 + 28, nHead + (nYH * (i + 1)) + 1)
                    Else
                        grpS.DrawString(fncNullSP(str目), font1, brushS, nX0 + 28, nHead + (nYH * (i + 1)) + 1)
                    End If
                Else
                    If dt.Rows(i)("目").ToString.Length > 8 Then
                        grpS.DrawString(fncNullSP(str目), font3, brushS, nX0 + 30, nHead + (nYH * (i + 1)) + 1)
                    Else
                        grpS.DrawString(fncNullSP(str目), font1, brushS, nX0 + 30, nHead + (nYH * (i + 1)) + 1)
                    End If
                End If
            End If
            If IsDBNull(dt.Rows(i)("節")) = False Then
                If dt.Rows(i)("節").ToString.Length > 10 Then
                    str節 = dt.Rows(i)("節").ToString.Substring(0, 10)
                Else
                    str節 = dt.Rows(i)("節")
                End If
                If wflg収支区分 = "支出" Then
                    If dt.Rows(i)("節").ToString.Length > 8 Then
                        grpS.DrawString(fncNullSP(str節), font2, brushS, nX0 + 56, nHead + (nYH * (i + 1)) + 1)
                    Else
                        grpS.DrawString(fncNullSP(str節), font1, brushS, nX0 + 56, nHead + (nYH * (i + 1)) + 1)
                    End If
                Else
                    If dt.Rows(i)("節").ToString.Length > 8 Then
                        grpS.DrawString(fncNullSP(str節), font3, brushS, nX0 + 60, nHead + (nYH * (i + 1)) + 1)
                    Else
                        grpS.DrawString(fncNullSP(str節), font1, brushS, nX0 + 60, nHead + (nYH * (i + 1)) + 1)
                    End If
                End If
            End If
            ' StrConv with VbStrConv.Wide converts half-width characters to full-width before
            ' drawing.
            If IsDBNull(dt.Rows(i)("摘要Ｓ")) = False Then
                If wflg収支区分 = "支出" Then
                    grpS.DrawString(StrConv(fncNullSP(dt.Rows(i)("摘要Ｓ")), VbStrConv.Wide, 0), font1, brushS, nX0 + 84, nHead + (nYH * (i + 1)) + 1)
                Else
                    grpS.DrawString(StrConv(fncNullSP(dt.Rows(i)("摘要Ｓ")), VbStrConv.Wide, 0), font1, brushS, nX0 + 90, nHead + (nYH * (i + 1)) + 1)
                End If

            End If
            If wflg収支区分 = "支出" Then
                If IsDBNull(dt.Rows(i)("支払先Ｓ")) = False Then
                    grpS.DrawString(StrConv(fncNullSP(dt.Rows(i)("支払先Ｓ")), VbStrConv.Wide, 0), font1, brushS, nX0 + 124, nHead + (nYH * (i + 1)) + 1)
                End If
                If IsDBNull(dt.Rows(i)("支出額Ｓ")) = False Then
                    grpS.DrawString(dt.Rows(i)("支出額Ｓ"), font1, brushS, nX0 + 148, nHead + (nYH * (i + 1)) + 1)
                    ' Balance text prints only on main rows (SEQK > 0); continuation, subtotal and
                    ' total rows carry SEQK 0.
                    If dt.Rows(i)("SEQK") > 0 Then
                        grpS.DrawString(dt.Rows(i)("通帳残額Ｓ"), font1, brushS, nX0 + 168, nHead + (nYH * (i + 1)) + 1)
                    End If
                End If
            Else
                If IsDBNull(dt.Rows(i)("支出額Ｓ")) = False Then
                    grpS.DrawString(dt.Rows(i)("支出額Ｓ"), font1, brushS, nX0 + 143, nHead + (nYH * (i + 1)) + 1)
                    If dt.Rows(i)("SEQK") > 0 Then
                        grpS.DrawString(dt.Rows(i)("通帳残額Ｓ"), font1, brushS, nX0 + 167, nHead + (nYH * (i + 1)) + 1)
                    End If
                End If
            End If
            If dt.Rows(i)("LINE") = 1 Then
                If wflg収支区分 = "支出" Then
                    grpS.DrawLine(pn1, nX0 + 28, nHead + (nYH * (i + 2)), nX00, nHead + (nYH * (i + 2)))
                Else
                    grpS.DrawLine(pn1, nX0 + 30, nHead + (nYH * (i + 2)), nX00, nHead + (nYH * (i + 2)))
                End If
            ElseIf dt.Rows(i)("LINE") = 2 Or dt.Rows(i)("GYO") = 45 Then
                grpS.DrawLine(pn1, nX0, nHead + (nYH * (i + 2)), nX00, nHead + (nYH * (i + 2)))
            End If
        Next
        ' After the loop i equals the row count, so the vertical rules run to the bottom of the
        ' last row: 45 rows reach 40 + 5×46 = 270 mm, and an empty page gives i = 0 and 5 mm
        ' stubs.
        If wflg収支区分 = "支出" Then
            grpS.DrawLine(pn1, nX0, nHead, nX0, nHead + (nYH * (i + 1)))
            grpS.DrawLine(pn1, nX0 + 28, nHead, nX0 + 28, nHead + (nYH * (i + 1)))
            grpS.DrawLine(pn1, nX0 + 56, nHead, nX0 + 56, nHead + (nYH * (i + 1)))
            grpS.DrawLine(pn1, nX0 + 84, nHead, nX0 + 84, nHead + (nYH * (i + 1)))
            grpS.DrawLine(pn1, nX0 + 124, nHead, nX0 + 124, nHead + (nYH * (i + 1)))
            grpS.DrawLine(pn1, nX0 + 148, nHead, nX0 + 148, nHead + (nYH * (i + 1)))
            grpS.DrawLine(pn1, nX0 + 166, nHead, nX0 + 166, nHead + (nYH * (i + 1)))
            grpS.DrawLine(pn1, nX0 + 185, nHead, nX0 + 185, nHead + (nYH * (i + 1)))
        Else
            grpS.DrawLine(pn1, nX0, nHead, nX0, nHead + (nYH * (i + 1)))
            grpS.DrawLine(pn1, nX0 + 30, nHead, nX0 + 30, nHead + (nYH * (i + 1)))
            grpS.DrawLine(pn1, nX0 + 60, nHead, nX0 + 60, nHead + (nYH * (i + 1)))
            grpS.DrawLine(pn1, nX0 + 90, nHead, nX0 + 90, nHead + (nYH * (i + 1)))
            grpS.DrawLine(pn1, nX0 + 140, nHead, nX0 + 140, nHead + (nYH * (i + 1)))
            grpS.DrawLine(pn1, nX0 + 161, nHead, nX0 + 161, nHead + (nYH * (i + 1)))
            grpS.DrawLine(pn1, nX0 + 185, nHead, nX0 + 185, nHead + (nYH * (i + 1)))
        End If

    End Sub
    ''' <summary>
    ''' Returns an empty string when IsDBNull reports the argument as DBNull, otherwise the argument
    ''' itself; PrintPage passes its text cells through it.
    ''' </summary>
    Public Function fncNullSP(ByVal a As String) As String
        If IsDBNull(a) = True Then
            Return ""
        Else
            Return a
        End If
    End Function
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' The year box ends as today's year minus mdl_西暦開始年, the offset Button1_Click adds back. Month
    ''' and day end empty for typing, and 登録順印刷 ends checked, which selects the running-balance path
    ''' in subDataMk.
    ''' </summary>
    Private Sub frmPrnNikkei_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txt月.Text = Today.Month
        txt日.Text = Today.Day
        If txt月.Text >= "1" And txt月.Text <= "3" Then
            txt年.Text = mdl_nendo + 1
        Else
            txt年.Text = mdl_nendo
        End If

        txt年.Text = Today.Year - mdl_西暦開始年

        txt月.Text = ""
        txt日.Text = ""
        chk登録順印刷.Checked = False
        chk登録順印刷.Checked = True
    End Sub
    ''' <summary>
    ''' Selects all of the month or day text on entry, so typing replaces it; the sender is cast to
    ''' TextBoxEx.
    ''' </summary>
    Private Sub txt年_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt月.Enter, txt日.Enter
        Dim tb As TextBoxEx = CType(sender, TextBoxEx)
        tb.SelectAll()
    End Sub
    Private Sub txt年_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt月.Validating, txt日.Validating
        If Me.ActiveControl.Name = "Button2" Then
        End If
    End Sub

    Private Sub chk登録順印刷_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk登録順印刷.CheckedChanged

    End Sub
End Class
