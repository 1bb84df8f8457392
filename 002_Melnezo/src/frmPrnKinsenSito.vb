' Prints a cash book ledger for one account item, or for a group of items that share a passbook.
' Each click of the print button rebuilds the local work table wk金銭出納簿 through subDataMk. Source
' rows are copied into it with a running balance, monthly subtotal and cumulative rows are slotted
' between them by SEQ, and every row gets a page and line number. PrintDocument1_PrintPage then
' reads one page of that table per call, steered by the shared counter wPrnPage, and draws it in
' millimetres. subDataMk must run before any page is printed, and wPrnPage must hold the start
' page minus one when printing begins.
Imports System.Data.OleDb
Public Class frmPrnKinsenSito

    ''' <summary>
    ''' Page counter shared by the print button and PrintPage. PrintPage increments it before
    ''' reading, so between calls it holds the page before the next one to draw.
    ''' </summary>
    Private wPrnPage As Integer
    ''' <summary>
    ''' Rows of the page being drawn, reloaded at the start of each PrintPage call.
    ''' </summary>
    Private dt As DataTable
    Private sqlstr As String
    ''' <summary>
    ''' Query helper reused for every read. Each new query replaces it, so a table taken from it
    ''' must be kept elsewhere before the next query runs.
    ''' </summary>
    Private wdb As clsDB
    Private wflg収支区分 As String   '***20150818
    ''' <summary>
    ''' Row count of the work table after subDataMk runs with an empty argument. Zero makes the
    ''' print button report that there is no data.
    ''' </summary>
    Private wKensuSi As Integer = 0
    Private wKensuSh As Integer = 0
    Private wHidukeS As Date
    Private wHidukeE As Date
    ''' <summary>
    ''' Comma-separated, quoted list of 項 values that is spliced into the IN clause of the source
    ''' query.
    ''' </summary>
    Private strWhere As String = ""
    ''' <summary>
    ''' Highest page number assigned by the pagination pass. The print button refuses a start page
    ''' above it.
    ''' </summary>
    Private wMaxPage As Decimal = 0


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Try
            '((((((((((((((帳票設定));))))))))))))
            wHidukeS = mdl_dateStart
            wHidukeE = mdl_dateEnd
            ' Zero makes the first PrintPage call draw page 1. A larger start page sets the
            ' counter one lower, e.g. start page 3 gives 2, so the first call draws page 3.
            wPrnPage = 0
            If CInt(txtPage.Text) > 1 Then
                '印刷するページの設定
                wPrnPage = CInt(txtPage.Text) - 1
            End If

            wflg収支区分 = ""       '***20150818

            ' The work table and its pagination are rebuilt on every click, so changes to the
            ' source data appear in the next print.
            Call subDataMk(wflg収支区分)

            If wKensuSi > 0 Then
                ' A start page beyond the last assigned page would draw nothing, so it gets the
                ' same message as having no data.
                If wMaxPage >= CInt(txtPage.Text) Then
                    ' When mdl_PrnDlg is 1, the printer is chosen first and cancelling skips the
                    ' preview. Otherwise the preview opens straight away with PrintDocument1's
                    ' current settings.
                    If mdl_PrnDlg = 1 Then
                        Dim PrintDialog1 As New System.Windows.Forms.PrintDialog
                        PrintDialog1.Document = PrintDocument1
                        If PrintDialog1.ShowDialog = DialogResult.OK Then
                            PrintPreviewDialog1.PrintPreviewControl.StartPage = 0  'プレビュー表示を始めるページ(0～)
                            PrintPreviewDialog1.PrintPreviewControl.Zoom = 1       'プレビューの表示倍率(1.0=100%)
                            PrintPreviewDialog1.Document = PrintDocument1
                            PrintPreviewDialog1.WindowState = FormWindowState.Maximized
                            PrintPreviewDialog1.ShowDialog()
                        End If
                    Else
                        PrintPreviewDialog1.PrintPreviewControl.StartPage = 0  'プレビュー表示を始めるページ(0～)
                        PrintPreviewDialog1.PrintPreviewControl.Zoom = 1       'プレビューの表示倍率(1.0=100%)
                        PrintPreviewDialog1.Document = PrintDocument1
                        PrintPreviewDialog1.WindowState = FormWindowState.Maximized
                        PrintPreviewDialog1.ShowDialog()
                    End If
                Else
                    MessageBox.Show("印刷するデータはありません。", "印刷データなし")
                End If
            Else
                MessageBox.Show("印刷するデータはありません。", "印刷データなし")
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "印刷処理でエラー")
        End Try
    End Sub
    '   内訳書データを作成する
    Private Sub subDataMk(ByVal pr収支 As String)
        ' cn reads the shared source tables, while cn1 and cm work on the local work table. All
        ' three are disposed at End Using, even if a query throws.
        Using cn As New OleDbConnection, cm As New OleDbCommand, cn1 As New OleDbConnection
            Dim lngSEQ As Long
            Dim dcmZan As Decimal
            cn.ConnectionString = mdl_conn
            cn.Open()
            cn1.ConnectionString = mdl_connLocal
            cn1.Open()
            Dim wdt As DataTable
            Dim wtmp As String          '***20150820

            ' A combo entry containing the group marker expands to every 項 registered under that
            ' group for the year, e.g. items A and B give 'A','B'. Any other entry is used as a
            ' single 項. Embedded quotes are doubled for the SQL literal.
            If cmb会計名.Text.IndexOf("同一通帳") > -1 Then
                sqlstr = "select 項 from 同一通帳管理 where 同一通帳管理='" & cmb会計名.Text.Replace("'", "''") & "'"
                ' The year filter is mdl_nendo plus mdl_西暦開始年, matched here against 年度 and below
                ' against 西暦年度.
                sqlstr += " and 年度=" & mdl_nendo + mdl_西暦開始年
                wdb = New clsDB(sqlstr)
                wdb.pConn = cn
                wdb.read()
                strWhere = ""
                For r As Integer = 0 To wdb.pTable.Rows.Count - 1
                    If strWhere <> "" Then strWhere += ","
                    strWhere += "'" & wdb.pTable.Rows(r).Item(0).ToString.Replace("'", "''") & "'"
                Next
            Else
                strWhere = "'" & cmb会計名.Text.Trim.Replace("'", "''") & "'"
            End If

            '   デ－タをクリアする
            sqlstr = "delete from wk金銭出納簿"
            ' The delete runs on the local connection, so each build starts from an empty work
            ' table.
            cm.Connection = cn1
            cm.CommandText = sqlstr
            cm.ExecuteNonQuery()

            sqlstr = "select * from 会計管理"
            sqlstr += " where (収支='支出' or 収支='収入')"

            sqlstr += " and 項 in (" & strWhere.Trim & ")"  '***20150818

            sqlstr += " and 西暦年度=" & mdl_nendo + mdl_西暦開始年
            ' Ordering by date, then SEQ, fixes the order that the running balance and the new SEQ
            ' values follow.
            sqlstr += " order by 年月日,SEQ"
            wdb = New clsDB(sqlstr)
            wdb.pConn = cn
            wdb.read()

            '   デ－タを読み込み該当デ－タをセット
            lngSEQ = 0
            dcmZan = 0
            ' Source rows get SEQ 10, 20, 30 and so on, so that subtotal rows can later be slotted
            ' at +7 and +9 without renumbering. dcmZan carries the balance across all rows, e.g.
            ' income 5,000 then expense 2,000 gives balances of 5,000 and then 3,000.
            For r As Integer = 0 To wdb.pTable.Rows.Count - 1
                lngSEQ = lngSEQ + 10
                dcmZan = dcmZan + (CDec(wdb.pTable.Rows(r).Item("収入額")) - CDec(wdb.pTable.Rows(r).Item("支出額")))
                ' Values are positional, so their order must match the column order of wk金銭出納簿.
                ' The subtotal inserts below follow the same layout.
                sqlstr = "insert into wk金銭出納簿 values(" & wdb.pTable.Rows(r).Item("年度")
                sqlstr += ",#" & wdb.pTable.Rows(r).Item("年月日") & "#,'" & wdb.pTable.Rows(r).Item("会計名コード").ToString.Replace("'", "''")
                '   正しくは項目や摘要等に入っているが移行データの関係で差し込みでセット
                sqlstr += "','" & wdb.pTable.Rows(r).Item("項").ToString.Replace("'", "''") & "','" & wdb.pTable.Rows(r).Item("目").ToString.Replace("'", "''") & CInt(wdb.pTable.Rows(r).Item("伝番")).ToString("000") & "','" & wdb.pTable.Rows(r).Item("節").ToString.Replace("'", "''")
                ' The previous line appends 伝番 as three digits to 目, e.g. 目 'X' with 伝番 7 gives
                ' 'X007'. PrintPage later takes the last three characters back out as the voucher
                ' number.
                sqlstr += "','" & wdb.pTable.Rows(r).Item("摘要").ToString.Replace("'", "''")
                sqlstr += "'," & CDec(wdb.pTable.Rows(r).Item("収入額")) & "," & CDec(wdb.pTable.Rows(r).Item("支出額"))
                sqlstr += "," & dcmZan & "," & lngSEQ
                sqlstr += ",0,0,2"
                ' PrintPage draws these preformatted amount strings. Prefixing 11 spaces before
                ' RightB(…, 11) keeps the figures flush right in a fixed width, e.g. 1234567
                ' becomes '  1,234,567'. The '#,###' format leaves a zero amount blank.
                sqlstr += ",'" & RightB(Space(11) + CDec(wdb.pTable.Rows(r).Item("収入額")).ToString("#,###").Trim, 11)
                sqlstr += "','" & RightB(Space(11) + CDec(wdb.pTable.Rows(r).Item("支出額")).ToString("#,###").Trim, 11)
                sqlstr += "','" & RightB(Space(11) + dcmZan.ToString("#,###").Trim, 11)
                ' A second copy of 摘要 is cut to its first 20 characters. The full text is still
                ' stored in the earlier 摘要 value.
                If wdb.pTable.Rows(r).Item("摘要").ToString.Trim.Length > 20 Then
                    sqlstr += "','" & wdb.pTable.Rows(r).Item("摘要").ToString.Trim.Substring(0, 20).Replace("'", "''")
                Else
                    sqlstr += "','" & wdb.pTable.Rows(r).Item("摘要").ToString.Trim.Replace("'", "''")
                End If

                sqlstr += "','" & wdb.pTable.Rows(r).Item("年")
                sqlstr += "','" & wdb.pTable.Rows(r).Item("月")
                sqlstr += "','" & wdb.pTable.Rows(r).Item("日")
                sqlstr += "')"      '***20150818

                cm.CommandText = sqlstr
                cm.ExecuteNonQuery()

            Next
            '***ここから20150818
            sqlstr = "select * from wk金銭出納簿 order by SEQ"

            ' Second pass: the work table is reread in SEQ order, and after the last row of each
            ' month a monthly subtotal row and a cumulative row are inserted.
            wdb = New clsDB(sqlstr)
            wdb.pConn = cn1
            wdb.read()
            ' wSeq収入 receives the highest SEQ within the current row's month and year, which
            ' identifies that row as the month's last.
            Dim wSeq収入 As Integer = 0
            Dim wSeq支出 As Integer = 0
            Dim wkei収入 As Decimal = 0
            Dim wkei支出 As Decimal = 0

            ' The cumulative totals never reset, while the monthly sums are cleared after each
            ' subtotal.
            Dim wKei収入累計 As Decimal = 0
            Dim wKei支出累計 As Decimal = 0

            ' With evaluates wdb.pTable once, so the loop keeps walking this table even though the
            ' max(SEQ) queries inside it replace wdb. Rows inserted during the loop are not
            ' revisited.
            With wdb.pTable
                For r As Integer = 0 To .Rows.Count - 1
                    ' Both month and year are matched, so the maximum is taken within one calendar
                    ' month.
                    sqlstr = "select max(SEQ) from wk金銭出納簿 where MONTH(年月日)=" & CDate(.Rows(r).Item("年月日")).Month
                    sqlstr += " and YEAR(年月日)=" & CDate(.Rows(r).Item("年月日")).Year
                    wdb = New clsDB(sqlstr)
                    wdb.pConn = cn1
                    wdb.read()
                    wSeq収入 = wdb.pTable.Rows(0)(0)
                    sqlstr = "select max(SEQ) from wk金銭出納簿"
                    wdb = New clsDB(sqlstr)
                    wdb.pConn = cn1
                    wdb.read()
                    wSeq支出 = wdb.pTable.Rows(0)(0)

                    wkei収入 += CDec(.Rows(r).Item("収入額"))
                    wKei収入累計 += CDec(.Rows(r).Item("収入額"))
                    wkei支出 += CDec(.Rows(r).Item("支出額"))
                    wKei支出累計 += CDec(.Rows(r).Item("支出額"))

                    ' A row whose SEQ equals its month's maximum closes that month. E.g. if the
                    ' last April row has SEQ 50, it gets a subtotal at 57 and a cumulative row at
                    ' 59, and both sort before the first May row at 60.
                    If wSeq収入 = .Rows(r).Item("SEQ") Then
                        ' The month is padded to two characters and converted to full width, so
                        ' single- and double-digit months take the same width in the label.
                        wtmp = StrConv(RightB("  " & CInt(.Rows(r).Item("月")).ToString, 2), VbStrConv.Wide)
                        sqlstr = "insert into wk金銭出納簿 values(" & .Rows(r).Item("年度")
                        sqlstr += ",#" & .Rows(r).Item("年月日") & "#,'"
                        sqlstr += "','"
                        ' Subtotal rows carry empty code, item, 目 and 節 values and zero amounts;
                        ' only the formatted strings hold the totals. '#,##0' prints a zero total
                        ' as 0, while the balance field, formatted with '#,###', stays blank.
                        sqlstr += "','','','　　　　　　小　計　',0,0,0," & CLng(.Rows(r).Item("SEQ")) + 7 & ",0,0,2"
                        sqlstr += ",'" & RightB(Space(11) + wkei収入.ToString("#,##0").Trim, 11)
                        sqlstr += "','" & RightB(Space(11) + wkei支出.ToString("#,##0").Trim, 11)
                        sqlstr += "','" & RightB(Space(11) + CInt(0).ToString("#,###").Trim, 11)
                        sqlstr += "','　　　　　　　　　　　" & wtmp & "月分　計　"
                        sqlstr += "','','','')"
                        cm.CommandText = sqlstr
                        cm.ExecuteNonQuery()
                        wkei収入 = 0
                        wkei支出 = 0


                        sqlstr = "insert into wk金銭出納簿 values(" & .Rows(r).Item("年度")
                        sqlstr += ",#" & .Rows(r).Item("年月日") & "#,'"
                        sqlstr += "','"
                        sqlstr += "','','','　　　　　　累　計　',0,0,0," & CLng(.Rows(r).Item("SEQ")) + 9 & ",0,0,2"
                        sqlstr += ",'" & RightB(Space(11) + wKei収入累計.ToString("#,##0").Trim, 11)
                        sqlstr += "','" & RightB(Space(11) + wKei支出累計.ToString("#,##0").Trim, 11)
                        ' The cumulative balance is the income total minus the expense total, e.g.
                        ' 120,000 in and 45,000 out shows 75,000.
                        sqlstr += "','" & RightB(Space(11) + (wKei収入累計 - wKei支出累計).ToString("#,##0").Trim, 11)
                        sqlstr += "','　　　　　　　　　　　　　　累　計　"
                        sqlstr += "','','','')"
                        cm.CommandText = sqlstr
                        cm.ExecuteNonQuery()
                    End If

                Next
            End With
            '***ここまで20150818
            Dim gyo As Integer = 40
            Dim KenSu As Integer = 0
            Dim page As Integer = 0
            '((((((((((( データ数と行とページをもどす )))))))))))
            sqlstr = "select SEQ,PAGE,GYO,LINE,項,年月日 from wk金銭出納簿 order by SEQ"
            wdb = New clsDB(sqlstr)
            wdb.pConn = cn1
            wdb.read()
            wdt = wdb.pTable

            ' The empty argument passed by the print button fills wKensuSi; any other value fills
            ' wKensuSh.
            If pr収支 = "" Then
                wKensuSi = wdt.Rows.Count
            Else
                wKensuSh = wdt.Rows.Count
            End If

            ' page starts at 1, so an empty table still leaves wMaxPage at 1. The print button
            ' checks the row count before the page limit.
            page = 1

            For r As Integer = 0 To wdt.Rows.Count - 1
                KenSu = KenSu + 1
                If KenSu = gyo Then
                    KenSu = 1
                    page = page + 1
                End If

                ' Rows are matched by SEQ, which stays unique because source rows step by 10 and
                ' the inserted rows use +7 and +9.
                sqlstr = "update wk金銭出納簿 set PAGE=" & page & ",GYO=" & KenSu
                sqlstr += " where SEQ=" & wdt.Rows(r).Item("SEQ")
                cm.CommandText = sqlstr
                cm.ExecuteNonQuery()
            Next
            wMaxPage = page

        End Using
    End Sub
    '   印刷処理
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' Runs once per printed page. Each call draws the rows stored for the next page number,
        ' then checks the following page to decide whether more pages follow.
        Dim g As System.Drawing.Graphics = e.Graphics
        Dim p0_2 As New Pen(Color.Black, 0.2)
        Dim p0_4 As New Pen(Color.Black, 0.4)
        Dim pA As New Pen(Color.White, 0.2)
        Dim lngPage As Long
        Dim fnt7 As Font = New Font("ＭＳ 明朝", 7)
        Dim fnt7p As Font = New Font("ＭＳ 明朝Ｐ", 7)
        Dim fnt8 As Font = New Font("ＭＳ 明朝", 8)
        Dim fnt9 As Font = New Font("ＭＳ 明朝", 9)
        Dim fnt9P As Font = New Font("ＭＳ 明朝Ｐ", 9)
        Dim fnt10 As Font = New Font("ＭＳ 明朝", 10)
        Dim fnt11 As Font = New Font("ＭＳ 明朝", 11)
        Dim fnt11P As Font = New Font("ＭＳ 明朝Ｐ", 11)
        Dim Brush As Brush = Brushes.Black
        ' After this increment, wPrnPage names the page this call draws.
        wPrnPage += 1
        Using cn As New OleDbConnection, cn1 As New OleDbConnection
            cn.ConnectionString = mdl_conn
            cn1.ConnectionString = mdl_connLocal

            sqlstr = "select * from wk金銭出納簿 where PAGE=" & wPrnPage & " order by PAGE,GYO"
            wdb = New clsDB(sqlstr)
            wdb.pConn = cn1
            wdb.read()
            dt = wdb.pTable
            lngPage = wPrnPage

            ' The next-page lookup decides HasMorePages. Printing stops when that page is empty or
            ' when this page equals the end page, e.g. start 2 and end 3 draw pages 2 and 3 only.
            sqlstr = "select * from wk金銭出納簿 where PAGE=" & wPrnPage + 1 & " order by PAGE,GYO"
            wdb = New clsDB(sqlstr)
            wdb.pConn = cn1
            wdb.read()
            If wdb.pTable.Rows.Count = 0 Or txtPageE.Text = wPrnPage Then
                e.HasMorePages = False
                ' Resetting to the start page minus one lets the same document run again from the
                ' same page, as happens when printing from the preview after it has been rendered.
                wPrnPage = 0
                If CInt(txtPage.Text) > 1 Then
                    '印刷するページの設定
                    wPrnPage = CInt(txtPage.Text) - 1
                End If
            Else
                e.HasMorePages = True
            End If
        End Using
        ' From here on, every coordinate is in millimetres. mdl_Yohaku shifts the left and right
        ' edges of the grid together.
        g.PageUnit = System.Drawing.GraphicsUnit.Millimeter
        Dim fnt As Font = New Font("ＭＳ 明朝", 9)
        Dim iGyo As Integer = 40
        Dim iCol As Integer = 10 + mdl_Yohaku
        Dim iHeigth As Integer = 6
        Dim iEnd As Integer = 195 + mdl_Yohaku
        Dim iTopM As Integer = 40

        ' Title, page number, and the boxed account-name area from 16 to 32 mm, split by a middle
        ' rule into a label half and a name half.
        g.DrawString("金銭出納簿", fnt, Brush, iCol, 6)
        g.DrawString("Page : " & RightB(Space(4) & lngPage.ToString, 4), fnt10, Brushes.Black, iCol + 161, 35)
        g.DrawLine(p0_4, iCol + 15, 16, iCol + 50, 16)
        g.DrawLine(p0_4, iCol + 15, 24, iCol + 50, 24)
        g.DrawLine(p0_4, iCol + 15, 32, iCol + 50, 32)
        g.DrawLine(p0_4, iCol + 15, 16, iCol + 15, 32)
        g.DrawLine(p0_4, iCol + 50, 16, iCol + 50, 32)

        ''見出し
        If Chk伝No.Checked = True Then
            ' With voucher numbers shown, the year, month and day columns are 6 mm wide and a
            ' fourth 6 mm column holds the number. Otherwise the three date columns are 8 mm each.
            ' The vertical rules after the loop match these widths.
            g.DrawString("年", fnt10, Brush, iCol + 1, iGyo + 1)
            g.DrawString("月", fnt10, Brush, iCol + 7, iGyo + 1)
            g.DrawString("日", fnt10, Brush, iCol + 13, iGyo + 1)
            g.DrawString("伝No", fnt7p, Brush, iCol + 18, iGyo + 1)
        Else
            g.DrawString("年", fnt10, Brush, iCol + 2, iGyo + 1)
            g.DrawString("月", fnt10, Brush, iCol + 10, iGyo + 1)
            g.DrawString("日", fnt10, Brush, iCol + 18, iGyo + 1)
        End If
        g.DrawString("費目名(節)", fnt10, Brush, iCol + 29, iGyo + 1)
        g.DrawString("　　　　摘　　　　　　　要　　　　", fnt10, Brush, iCol + 54, iGyo + 1)
        g.DrawString("　収入額", fnt10, Brush, iCol + 120, iGyo + 1)
        g.DrawString("　支出額", fnt10, Brush, iCol + 142, iGyo + 1)
        g.DrawString("通帳残額", fnt10, Brush, iCol + 166, iGyo + 1)

        ''枠
        g.DrawLine(p0_2, iCol, iGyo, iEnd, iGyo)
        ' The 1 mm gap between the rules at 45 and 46 mm gives a double line under the heading
        ' band.
        g.DrawLine(p0_2, iCol, iGyo + iHeigth - 1, iEnd, iGyo + iHeigth - 1)
        g.DrawLine(p0_2, iCol, iGyo + iHeigth, iEnd, iGyo + iHeigth)

        Dim i As Integer = 0
        Dim con As String = ""
        Dim fnt12 As Font = New Font("ＭＳ 明朝", 12)
        Dim wコード As String = ""
        Dim w節 As String = ""

        ' Row i is drawn in the band starting at 40 + 6×(i+1) mm, so the first row sits just below
        ' the heading, e.g. i = 0 starts at 46 mm and i = 38 at 274 mm.
        For i = 0 To dt.Rows.Count - 1
            ' The account name is drawn only while the first row is processed, so a page with no
            ' rows leaves the name box empty. Names are cut to 10 characters, and names over 8
            ' characters use the smaller font.
            If i = 0 Then
                If cmb会計名.Text.Length > 10 Then
                    wコード = cmb会計名.Text.Substring(0, 10)
                Else
                    wコード = cmb会計名.Text
                End If
                g.DrawString("会計名（項）", fnt11P, Brush, iCol + 21, 18)
                If cmb会計名.Text.Length > 8 Then
                    g.DrawString(wコード, fnt9, Brush, iCol + 15, 26)
                Else
                    g.DrawString(wコード, fnt11, Brush, iCol + 15, 26)
                End If
            End If

            If Chk伝No.Checked = True Then
                If IsDBNull(dt.Rows(i).Item("年")) = False Then
                    g.DrawString(RightB("  " & fncNullSP(dt.Rows(i).Item("年")), 2), fnt10, Brush, iCol + 1, iTopM + iHeigth * (i + 1) + 1)
                End If
                If IsDBNull(dt.Rows(i).Item("月")) = False Then
                    g.DrawString(RightB("  " & fncNullSP(dt.Rows(i).Item("月")), 2), fnt10, Brush, iCol + 7, iTopM + iHeigth * (i + 1) + 1)
                End If
                If IsDBNull(dt.Rows(i).Item("日")) = False Then
                    g.DrawString(RightB("  " & fncNullSP(dt.Rows(i).Item("日")), 2), fnt10, Brush, iCol + 13, iTopM + iHeigth * (i + 1) + 1)
                End If
                If IsDBNull(dt.Rows(i).Item("目")) = False Then
                    If dt.Rows(i).Item("目").ToString <> "" Then
                        ' The last three characters of 目 are the voucher number appended in
                        ' subDataMk. CInt drops the leading zeros and the result is right-aligned
                        ' in three places, e.g. 'X007' prints as '  7'. Subtotal rows have an
                        ' empty 目 and skip this.
                        g.DrawString(RightB("   " & CInt(RightB(CStr(dt.Rows(i).Item("目")), 3)).ToString, 3), fnt7p, Brush, iCol + 19, iTopM + iHeigth * (i + 1) + 2) ' ***(Ver01.04)
                    End If
                End If
            Else
                If IsDBNull(dt.Rows(i).Item("年")) = False Then
                    g.DrawString(RightB("  " & fncNullSP(dt.Rows(i).Item("年")), 2), fnt10, Brush, iCol + 2, iTopM + iHeigth * (i + 1) + 1)
                End If
                If IsDBNull(dt.Rows(i).Item("月")) = False Then
                    g.DrawString(RightB("  " & fncNullSP(dt.Rows(i).Item("月")), 2), fnt10, Brush, iCol + 10, iTopM + iHeigth * (i + 1) + 1)
                End If
                If IsDBNull(dt.Rows(i).Item("日")) = False Then
                    g.DrawString(RightB("  " & fncNullSP(dt.Rows(i).Item("日")), 2), fnt10, Brush, iCol + 18, iTopM + iHeigth * (i + 1) + 1)
                End If
            End If

            If IsDBNull(dt.Rows(i).Item("節")) = False Then
                ' The length of the full text picks the font: up to 8 characters prints at 9 pt,
                ' while longer text is cut to 10 characters and drawn at 7 pt.
                If dt.Rows(i).Item("節").ToString.Length > 10 Then
                    w節 = dt.Rows(i).Item("節").ToString.Substring(0, 10)
                Else
                    w節 = dt.Rows(i).Item("節")
                End If
                If dt.Rows(i).Item("節").ToString.Length > 8 Then
                    g.DrawString(fncNullSP(w節), fnt7, Brush, iCol + 24, iTopM + iHeigth * (i + 1) + 2)
                Else
                    g.DrawString(fncNullSP(w節), fnt9, Brush, iCol + 24, iTopM + iHeigth * (i + 1) + 1)
                End If
            End If
            If IsDBNull(dt.Rows(i).Item("摘要")) = False Then
                ' Summaries longer than 50 by LenB's measure are cut with MidB and drawn at 7 pt.
                ' Those over 40 are drawn whole at 7 pt, and shorter ones at 9 pt.
                If LenB(dt.Rows(i).Item("摘要").ToString) > 50 Then
                    g.DrawString(MidB(fncNullSP(dt.Rows(i).Item("摘要")), 1, 50), fnt7, Brush, iCol + 52, iTopM + iHeigth * (i + 1) + 2)
                ElseIf LenB(dt.Rows(i).Item("摘要").ToString) > 40 Then
                    g.DrawString(fncNullSP(dt.Rows(i).Item("摘要")), fnt7, Brush, iCol + 52, iTopM + iHeigth * (i + 1) + 2)
                Else
                    g.DrawString(fncNullSP(dt.Rows(i).Item("摘要")), fnt9, Brush, iCol + 52, iTopM + iHeigth * (i + 1) + 1)
                End If
            End If
            If IsDBNull(dt.Rows(i).Item("収入額Ｓ")) = False Then
                g.DrawString(CStr(dt.Rows(i).Item("収入額Ｓ")), fnt10, Brush, iCol + 119, iTopM + iHeigth * (i + 1) + 1)
            End If
            If IsDBNull(dt.Rows(i).Item("支出額Ｓ")) = False Then
                g.DrawString(CStr(dt.Rows(i).Item("支出額Ｓ")), fnt10, Brush, iCol + 141, iTopM + iHeigth * (i + 1) + 1)
            End If
            If IsDBNull(dt.Rows(i).Item("通帳残額Ｓ")) = False Then
                g.DrawString(CStr(dt.Rows(i).Item("通帳残額Ｓ")), fnt10, Brush, iCol + 164, iTopM + iHeigth * (i + 1) + 1)
            End If
            If dt.Rows(i).Item("LINE") = 1 Then
                g.DrawLine(p0_2, iCol + 30, iTopM + iHeigth * (i + 2), iEnd, iTopM + iHeigth * (i + 2))
            ElseIf dt.Rows(i).Item("LINE") = 2 Then
                g.DrawLine(p0_2, iCol, iTopM + iHeigth * (i + 2), iEnd, iTopM + iHeigth * (i + 2))
            End If
        Next

        ' After the loop, i equals the row count, so the vertical rules end at the bottom of the
        ' last row, e.g. 39 rows end at 40 + 6×40 = 280 mm. An empty page ends them at 46 mm.
        If Chk伝No.Checked = True Then
            g.DrawLine(p0_2, iCol, iGyo, iCol, iGyo + iHeigth * (i + 1))
            g.DrawLine(p0_2, iCol + 6, iGyo, iCol + 6, iGyo + iHeigth * (i + 1))
            g.DrawLine(p0_2, iCol + 12, iGyo, iCol + 12, iGyo + iHeigth * (i + 1))
            g.DrawLine(p0_2, iCol + 18, iGyo, iCol + 18, iGyo + iHeigth * (i + 1))
            g.DrawLine(p0_2, iCol + 24, iGyo, iCol + 24, iGyo + iHeigth * (i + 1))
            g.DrawLine(p0_2, iCol + 52, iGyo, iCol + 52, iGyo + iHeigth * (i + 1))
            g.DrawLine(p0_2, iCol + 118, iGyo, iCol + 118, iGyo + iHeigth * (i + 1))
            g.DrawLine(p0_2, iCol + 140, iGyo, iCol + 140, iGyo + iHeigth * (i + 1))
            g.DrawLine(p0_2, iCol + 162, iGyo, iCol + 162, iGyo + iHeigth * (i + 1))
            g.DrawLine(p0_2, iEnd, iGyo, iEnd, iGyo + iHeigth * (i + 1))
        Else
            g.DrawLine(p0_2, iCol, iGyo, iCol, iGyo + iHeigth * (i + 1))
            g.DrawLine(p0_2, iCol + 8, iGyo, iCol + 8, iGyo + iHeigth * (i + 1))
            g.DrawLine(p0_2, iCol + 16, iGyo, iCol + 16, iGyo + iHeigth * (i + 1))
            g.DrawLine(p0_2, iCol + 24, iGyo, iCol + 24, iGyo + iHeigth * (i + 1))
            g.DrawLine(p0_2, iCol + 52, iGyo, iCol + 52, iGyo + iHeigth * (i + 1))
            g.DrawLine(p0_2, iCol + 118, iGyo, iCol + 118, iGyo + iHeigth * (i + 1))
            g.DrawLine(p0_2, iCol + 140, iGyo, iCol + 140, iGyo + iHeigth * (i + 1))
            g.DrawLine(p0_2, iCol + 162, iGyo, iCol + 162, iGyo + iHeigth * (i + 1))
            g.DrawLine(p0_2, iEnd, iGyo, iEnd, iGyo + iHeigth * (i + 1))
        End If

    End Sub
    ''' <summary>
    ''' Returns the value unchanged unless IsDBNull reports it as null, in which case it returns an
    ''' empty string. Callers in this form check for DBNull before calling.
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
    ''' Fills the combo first with group names containing the group marker, then with each 項 of the
    ''' year ordered by 項１, and selects the first entry. The page range defaults to 1 through 999.
    ''' </summary>
    Private Sub frmPrnNikkei_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ''コンボに会計名をセット
        Using cn As New OleDbConnection
            cn.ConnectionString = mdl_conn
            sqlstr = "select distinct 同一通帳管理 from 同一通帳管理"
            sqlstr += " where (同一通帳管理 like '%同一%') and 年度=" & mdl_nendo + mdl_西暦開始年
            sqlstr += " order by 同一通帳管理"
            wdb = New clsDB(sqlstr)
            wdb.pConn = cn
            wdb.read()
            For i As Integer = 0 To wdb.pTable.Rows.Count - 1
                cmb会計名.Items.Add(wdb.pTable.Rows(i).Item(0))
            Next
            sqlstr = "select 項 from 同一通帳管理"
            sqlstr += " where 年度=" & mdl_nendo + mdl_西暦開始年
            sqlstr += " order by 項１"
            wdb = New clsDB(sqlstr)
            wdb.pConn = cn
            wdb.read()
            For i As Integer = 0 To wdb.pTable.Rows.Count - 1
                cmb会計名.Items.Add(wdb.pTable.Rows(i).Item(0))
            Next
            If cmb会計名.Items.Count > 0 Then
                cmb会計名.SelectedIndex = 0
            End If

            txtPage.Text = 1
            txtPageE.Text = 999
        End Using
        ' Setting True and then False makes CheckedChanged run for the final unchecked state
        ' whatever the designer's initial value, so the label text matches.
        Chk伝No.Checked = True
        Chk伝No.Checked = False
    End Sub
    ''' <summary>
    ''' Casts sender to TextBoxEx, so it may be attached only to controls of that type.
    ''' </summary>
    Private Sub txt年_Enter(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim cText As TextBoxEx = DirectCast(sender, TextBoxEx)
        cText.SelectAll()
    End Sub

    ''' <summary>
    ''' Button1_Click converts txtPage.Text with CInt, so a non-numeric start page is reset to 1
    ''' here.
    ''' </summary>
    Private Sub txtPage_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPage.Validated
        If Not (IsNumeric(txtPage.Text)) Then
            txtPage.Text = 1
        End If
    End Sub

    Private Sub txtPageE_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPageE.Validated
        If Not (IsNumeric(txtPageE.Text)) Then
            txtPageE.Text = 999
        End If
        ' Keeps the end page no lower than the start page. Val compares the values numerically,
        ' e.g. start 5 and end 3 sets the end page to 5.
        If Val(txtPage.Text) > Val(txtPageE.Text) Then
            txtPageE.Text = txtPage.Text
        End If
    End Sub

    ''' <summary>
    ''' The label shows whether the voucher-number column will be printed.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Chk伝No.CheckedChanged
        If Chk伝No.Checked = True Then
            Chk伝No.Text = "印字する"
        Else
            Chk伝No.Text = "印字しない"
        End If
    End Sub
End Class
