' Builds and prints a budget ledger for one account, as either income or expense, from the 会計管理
' table. Button1_Click reads the page range and the 収支 choice. It then calls subDataMk, which
' empties the local work table wk予算整理簿 and refills it in three passes: detail rows with running
' balances, then monthly subtotal and cumulative rows slotted between them by SEQ, then PAGE and
' GYO numbers. PrintPage reads one PAGE of that work table per call. It uses the form-level wPage
' counter, which Button1_Click sets to one less than the start page. The account and 節 combos are
' filled on load and refilled whenever the account or 収支 selection changes.
Imports System.Data.OleDb
Imports System.Drawing.Printing

Public Class frmPrnYosanSeiri
    ''' <summary>
    ''' Page counter shared by Button1_Click and PrintPage. It holds the last printed page, so it
    ''' must be set to the start page minus one before printing, because PrintPage increments it
    ''' before reading.
    ''' </summary>
    Dim wPage As Integer
    ''' <summary>
    ''' Rows of the page being drawn, filled by PrintPage. subDataMk declares its own local dt,
    ''' which hides this field inside that method.
    ''' </summary>
    Dim dt As DataTable
    Dim sqlstr As String
    Dim wdb As clsDB
    Private wflg収支区分 As String
    ''' <summary>
    ''' Total rows in the work table after subDataMk, counting subtotal and cumulative rows too.
    ''' Zero means there is nothing to print.
    ''' </summary>
    Dim wKensuSi As Integer = 0
    Dim wKensuSh As Integer = 0
    Dim wHidukeS As Date
    Dim wHidukeE As Date
    Dim strWhere As String = ""
    ''' <summary>
    ''' Page counter value left by the paging pass in subDataMk. It is compared with the requested
    ''' start page before the preview opens.
    ''' </summary>
    Dim wMaxPage As Decimal = 0
    ''' <summary>
    ''' Last non-empty 項, 目 and 節 seen while drawing. They are kept at form level, so a page whose
    ''' first row is a subtotal or cumulative row with blank headings still shows the values carried
    ''' over from earlier rows.
    ''' </summary>
    Private wTitle項 As String = ""
    Private wTitle目 As String = ""
    Private wTitle節 As String = ""
    '======================================================================
    '   印刷実行ボタン Button1
    '======================================================================
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Any failure ends here with a message box instead of printing. This includes a
        ' non-numeric txtPage that makes CInt throw and a database error inside subDataMk.
        Try
            wHidukeS = mdl_dateStart
            wHidukeE = mdl_dateEnd
            wPage = 0
            ' Example: txtPage = 3 gives wPage = 2, so the first PrintPage call increments it to 3
            ' and prints page 3. A value of 1 or less leaves wPage at 0.
            If CInt(txtPage.Text) > 1 Then
                wPage = CInt(txtPage.Text) - 1
            End If
            wflg収支区分 = cmb収支.Text.Trim

            '--------------------------------------------------------------------
            ' ワークのデータ作成（帳票様式出力データ）
            '--------------------------------------------------------------------
            subDataMk(wflg収支区分)

            '-----------------------------------------------------------------------
            '   印刷実行
            '-----------------------------------------------------------------------
            If wKensuSi > 0 Then
                ' The work table is rebuilt on every click, so both checks use fresh counts. A
                ' start page above wMaxPage is reported as no data.
                If wMaxPage >= CInt(txtPage.Text) Then
                    '
                    If mdl_PrnDlg = 1 Then

                        ' When mdl_PrnDlg is 1, the printer is chosen first and the preview opens
                        ' only after OK. Cancelling prints nothing.
                        Dim dialog As PrintDialog = New PrintDialog()
                        dialog.Document = Me.PrintDocument1
                        If dialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                            ' StartPage 0 and zoom 1.0 open the preview on the first rendered page
                            ' at full size. The preview itself raises PrintPage for each page.
                            PrintPreviewDialog1.PrintPreviewControl.StartPage = 0
                            PrintPreviewDialog1.PrintPreviewControl.Zoom = 1.0
                            PrintPreviewDialog1.Document = PrintDocument1
                            PrintPreviewDialog1.WindowState = FormWindowState.Maximized
                            PrintPreviewDialog1.ShowDialog()
                        End If
                    Else
                        PrintPreviewDialog1.PrintPreviewControl.StartPage = 0
                        PrintPreviewDialog1.PrintPreviewControl.Zoom = 1.0
                        PrintPreviewDialog1.Document = PrintDocument1
                        PrintPreviewDialog1.WindowState = FormWindowState.Maximized
                        PrintPreviewDialog1.ShowDialog()
                    End If
                Else
                    ' 印刷するデータはありません。
                    MessageBox.Show("印刷するデータはありません。", "印刷データなし")
                End If
            Else
                ' 印刷するデータはありません。
                MessageBox.Show("印刷するデータはありません。", "印刷データなし")
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "印刷処理でエラー")
        End Try
    End Sub

    '=======================================================================
    '   出力用データ作成　pr収支->'収入' or '支出'
    '=======================================================================
    Private Sub subDataMk(ByVal pr収支 As String)
        '-------------------------------------------------------------------
        Using accConn0 As New OleDbConnection
            Using accCmd0 As New OleDbCommand
                Using accConnLocal As New OleDbConnection
                    ' Two connections stay open for the whole rebuild. accConn0 reads the source
                    ' ledger, and accConnLocal holds the work table; accCmd0 writes only through
                    ' accConnLocal.
                    accConn0.ConnectionString = mdl_conn
                    accConn0.Open()
                    accConnLocal.ConnectionString = mdl_connLocal
                    accConnLocal.Open()
                    '--------------------------------------------------------------
                    '   ワーク 予算整理簿 clear
                    '-------------------------------------------------------------
                    sqlstr = "delete from wk予算整理簿"
                    ' The work table is emptied first so that SEQ, PAGE and GYO values from an
                    ' earlier run cannot mix with this run.
                    accCmd0.Connection = accConnLocal
                    accCmd0.CommandText = sqlstr
                    accCmd0.ExecuteNonQuery()

                    '--------------------------------------------------------------
                    '   予算整理簿データ作成->ワーク 予算整理簿 set
                    '-------------------------------------------------------------
                    sqlstr = "select * from 会計管理"
                    ' 収支 is matched with LIKE '%…%', so any 収支 value containing the chosen word
                    ' qualifies. Single quotes are doubled in every user or data value spliced
                    ' into the SQL text.
                    sqlstr += " where (収支 like '%" & pr収支.Replace("'", "''") & "%')"
                    sqlstr += " and 項='" & cmb会計名.Text.Trim.Replace("'", "''") & "'"
                    ' Index 0 of cmb費目名 is the すべて entry added by sub費目表示, so only a real 節 choice
                    ' narrows the query.
                    If cmb費目名.SelectedIndex > 0 Then
                        sqlstr += " and 節='" & cmb費目名.Text.Trim.Replace("'", "''") & "'"
                    End If
                    ' The year column is compared with mdl_nendo plus mdl_西暦開始年, the same sum used
                    ' by the combo-filling queries.
                    sqlstr += " and 西暦年度=" & (mdl_nendo + mdl_西暦開始年)
                    ' Ordering by 会計名コード first keeps each code's rows together. The balance reset
                    ' below and the later max(SEQ) checks depend on that.
                    sqlstr += " order by 会計名コード,年月日,SEQ"

                    wdb = New clsDB(sqlstr)
                    wdb.pConn = accConn0
                    wdb.read()
                    '
                    Dim seq As Long = 0
                    Dim 予算 As Decimal = 0
                    Dim 会計名Code As String = ""
                    For r As Integer = 0 To wdb.pTable.Rows.Count - 1
                        ' SEQ steps by 10 so that the subtotal (+7) and cumulative (+9) rows added
                        ' later fit between one detail row and the next. For example, a month
                        ' ending at SEQ 30 gets 37 and 39 before the next detail row at 40.
                        seq += 10
                        ' The running balance restarts whenever 会計名コード changes. The first row also
                        ' differs from the empty starting code, where the balance is already 0.
                        If 会計名Code <> wdb.pTable.Rows(r)("会計名コード") Then
                            予算 = 0
                        End If
                        ' The balance accumulates budget minus actual. A row with 予算額 100,000 and
                        ' 収入額 0 gives 100,000; a following row with 0 and 30,000 brings it to
                        ' 70,000.
                        If pr収支 = "収入" Then
                            予算 += CDec(wdb.pTable.Rows(r)("予算額")) - CDec(wdb.pTable.Rows(r)("収入額"))
                        Else
                            予算 += CDec(wdb.pTable.Rows(r)("予算額")) - CDec(wdb.pTable.Rows(r)("支出額"))
                        End If
                        ' Values are inserted by position, so their order must match the work
                        ' table's column order exactly. The order is: year, date, code, headings,
                        ' description, raw amounts, running balance, SEQ, three fixed numbers,
                        ' formatted text columns, date parts and slip number.
                        sqlstr = "insert into wk予算整理簿 values(" & wdb.pTable.Rows(r)("年度")
                        sqlstr &= ",#" & wdb.pTable.Rows(r)("年月日") & "#,'" & wdb.pTable.Rows(r)("会計名コード").ToString.Replace("'", "''")
                        sqlstr &= "','" & wdb.pTable.Rows(r)("項").ToString.Replace("'", "''") & "','" & wdb.pTable.Rows(r)("目").ToString.Replace("'", "''") & "','" & wdb.pTable.Rows(r)("節").ToString.Replace("'", "''")
                        sqlstr &= "','" & wdb.pTable.Rows(r)("摘要").ToString.Replace("'", "''")
                        If pr収支 = "収入" Then
                            sqlstr += "'," & CDec(wdb.pTable.Rows(r)("予算額")) & "," & CDec(wdb.pTable.Rows(r)("収入額"))
                        Else
                            sqlstr += "'," & CDec(wdb.pTable.Rows(r)("予算額")) & "," & CDec(wdb.pTable.Rows(r)("支出額"))
                        End If
                        sqlstr += "," & 予算 & "," & seq
                        sqlstr += ",0,0,2"
                        ' Each amount is formatted with '#,###', prefixed with 11 spaces and
                        ' passed to RightB with width 11 for column printing. '#,###' turns zero
                        ' into an empty string, so zero amounts print blank.
                        sqlstr += ",'" & RightB(Space(11) + CDec(wdb.pTable.Rows(r)("予算額")).ToString("#,###").Trim, 11)
                        If pr収支 = "収入" Then
                            sqlstr += "','" & RightB(Space(11) + CDec(wdb.pTable.Rows(r)("収入額")).ToString("#,###").Trim, 11)
                        Else
                            sqlstr += "','" & RightB(Space(11) + CDec(wdb.pTable.Rows(r)("支出額")).ToString("#,###").Trim, 11)
                        End If
                        sqlstr += "','" & RightB(Space(11) + 予算.ToString("#,###").Trim, 11)
                        '   摘要文字数制御
                        If wdb.pTable.Rows(r)("摘要").ToString.Trim.Length > 19 Then
                            sqlstr += "','" & wdb.pTable.Rows(r)("摘要").ToString.Trim.Substring(0, 19).Replace("'", "''")
                        Else
                            sqlstr += "','" & wdb.pTable.Rows(r)("摘要").ToString.Trim.Replace("'", "''")
                        End If
                        sqlstr &= "','" & wdb.pTable.Rows(r)("年")
                        sqlstr &= "','" & wdb.pTable.Rows(r)("月")
                        sqlstr &= "','" & wdb.pTable.Rows(r)("日")
                        ' The slip number is formatted with '#' and fitted to width 7 in the same
                        ' padded way.
                        sqlstr += "','" & RightB(Space(7) + CDec(wdb.pTable.Rows(r)("伝番")).ToString("#").Trim, 7) & "')"

                        ' A row whose budget, income and expense are all zero is built but not
                        ' inserted. Its SEQ is still used up, and the balance carries on
                        ' unchanged.
                        accCmd0.CommandText = sqlstr
                        '   予算額・収入額・支出額がすべて0なら出力しない
                        If (CDec(wdb.pTable.Rows(r)("予算額")) = 0 AndAlso CDec(wdb.pTable.Rows(r)("収入額")) = 0) AndAlso
                            CDec(wdb.pTable.Rows(r)("支出額")) = 0 Then
                        Else
                            accCmd0.ExecuteNonQuery()
                        End If
                        会計名Code = wdb.pTable.Rows(r)("会計名コード")

                    Next

                    '-------------------------------------------------------------------
                    ' ワーク 予算整理簿　小計・累計追加
                    '--------------------------------------------------------------------
                    '------------------------------------------------------
                    '   ワーク 予算整理簿 読込み(Local)
                    '------------------------------------------------------
                    sqlstr = "select * from wk予算整理簿 order by SEQ"
                    ' The second pass reads back only the detail rows just written, ordered by
                    ' SEQ. Subtotal rows inserted during this loop do not appear in this
                    ' DataTable.
                    wdb = New clsDB(sqlstr)
                    wdb.pConn = accConnLocal
                    wdb.read()
                    '--------------------------------------------------------------
                    '   各月の最終行SEQ編集、小計・累計のSEQ付与　
                    '   現在の行のSEQが各月の最終行SEQである場合、小計・累計を追加
                    '--------------------------------------------------------------
                    Dim intSeq月行 As Integer = 0                       '   月の最終行 SEQ
                    Dim intSeq会計名行 As Integer = 0                  '   会計名の最終行 SEQ
                    Dim dbl月収入予定額 As Decimal = 0
                    Dim dbl累計収入予定額 As Decimal = 0
                    Dim dbl月収入額 As Decimal = 0
                    Dim dbl累計収入額 As Decimal = 0
                    Dim str会計名Code As String
                    ' With evaluates wdb.pTable once. The loop therefore keeps walking the detail
                    ' table even though wdb is reassigned to each max(SEQ) query inside it.
                    With wdb.pTable
                        '   rowcount
                        For Count = 0 To .Rows.Count - 1
                            str会計名Code = .Rows(Count)("会計名コード")
                            ' The largest SEQ with the same month, year and 会計名コード marks the
                            ' month's last detail row. When the current row matches it, the month
                            ' is closed with a subtotal and a cumulative row.
                            sqlstr = "select max(SEQ) from wk予算整理簿 where MONTH(年月日)="
                            sqlstr &= CType(.Rows(Count)("年月日"), Date).Month
                            sqlstr += " and YEAR(年月日)="
                            sqlstr &= CType(.Rows(Count)("年月日"), Date).Year
                            sqlstr += " and 会計名コード='" & str会計名Code.Replace("'", "''") & "'"
                            wdb = New clsDB(sqlstr)
                            wdb.pConn = accConnLocal
                            wdb.read()
                            intSeq月行 = CInt(wdb.pTable.Rows(0)(0))
                            '
                            '   会計名コードが変わった時 (SEQの続きから）
                            sqlstr = "select max(SEQ) from wk予算整理簿"
                            sqlstr += " where 会計名コード='" & str会計名Code.Replace("'", "''") & "'"
                            wdb = New clsDB(sqlstr)
                            wdb.pConn = accConnLocal
                            wdb.read()
                            intSeq会計名行 = CInt(wdb.pTable.Rows(0)(0))
                            '
                            dbl月収入予定額 += CDec(.Rows(Count)("収入予定額"))
                            dbl累計収入予定額 += CDec(.Rows(Count)("収入予定額"))
                            dbl月収入額 += CDec(.Rows(Count)("収入額"))
                            dbl累計収入額 += CDec(.Rows(Count)("収入額"))
                            '
                            If intSeq月行 = .Rows(Count)("SEQ") Then
                                ' The month number is right-aligned to two characters, then
                                ' converted to full width for the subtotal caption. For example, 4
                                ' becomes a full-width space followed by a full-width 4.
                                Dim str月 As String = StrConv(RightB("  " + CInt(.Rows(Count)("月")).ToString(), 2), VbStrConv.Wide)
                                sqlstr = "insert into wk予算整理簿 values(" & .Rows(Count)("年度")
                                sqlstr &= ",#" & .Rows(Count)("年月日") & "#,'" & .Rows(Count)("会計名コード").ToString.Replace("'", "''")
                                '   小計行
                                sqlstr += "','" '   項
                                sqlstr += "','" '   目
                                sqlstr += "','" '   節
                                sqlstr += "','　　　　　　小　計　"    '   摘要
                                sqlstr += "',0,0,0"
                                ' The subtotal takes the detail SEQ plus 7, which places it right
                                ' after the month's last row. Its three raw amount columns are
                                ' zero.
                                sqlstr += "," & CLng(.Rows(Count)("SEQ")) + 7
                                sqlstr += ",0,0,2"
                                ' Subtotals use '#,##0', so a zero total prints as 0. The third
                                ' column formats zero with '#,###', which leaves only padding.
                                sqlstr += ",'" & RightB(Space(11) + dbl月収入予定額.ToString("#,##0").Trim, 11)
                                sqlstr += "','" & RightB(Space(11) + dbl月収入額.ToString("#,##0").Trim, 11)
                                sqlstr += "','" & RightB(Space(11) + (0).ToString("#,###").Trim, 11)
                                sqlstr += "','　　　　　　　　　　" & str月 & "月分　計　"    '   摘要
                                sqlstr += "','','','','')"
                                accCmd0.CommandText = sqlstr
                                accCmd0.ExecuteNonQuery()
                                ' Monthly sums restart after each subtotal, while the cumulative
                                ' sums keep running.
                                dbl月収入予定額 = 0
                                dbl月収入額 = 0
                                '   累計行
                                sqlstr = "insert into wk予算整理簿 values(" & .Rows(Count)("年度")
                                sqlstr &= ",#" & .Rows(Count)("年月日") & "#,'" & .Rows(Count)("会計名コード").ToString.Replace("'", "''")
                                sqlstr += "','" '   項
                                sqlstr += "','" '   目
                                sqlstr += "','" '   節
                                sqlstr += "','　　　　　　累　計　"    '   摘要
                                sqlstr += "',0,0,0"
                                ' The cumulative row takes the detail SEQ plus 9, so it sorts
                                ' after the subtotal at +7 and before the next detail row at +10.
                                sqlstr += "," & CLng(.Rows(Count)("SEQ")) + 9
                                sqlstr += ",0,0,2"
                                sqlstr += ",'" & RightB(Space(11) + dbl累計収入予定額.ToString("#,##0").Trim, 11)
                                sqlstr += "','" & RightB(Space(11) + dbl累計収入額.ToString("#,##0").Trim, 11)
                                ' The outstanding amount is cumulative planned minus cumulative
                                ' actual, e.g. 500,000 − 320,000 = 180,000.
                                sqlstr += "','" & RightB(Space(11) + (dbl累計収入予定額 - dbl累計収入額).ToString("#,##0").Trim, 11)
                                sqlstr += "','　　　　　　　　　　　　　累　計　"    '   摘要
                                sqlstr += "','','','','')"
                                accCmd0.CommandText = sqlstr
                                accCmd0.ExecuteNonQuery()
                            End If
                            ' Cumulative totals reset only after the code's last detail row has
                            ' been handled, so that code's final cumulative row includes every
                            ' month of it.
                            If intSeq会計名行 = .Rows(Count)("SEQ") Then
                                dbl累計収入予定額 = 0
                                dbl累計収入額 = 0
                            End If
                        Next
                    End With

                    '--------------------------------------------------------------------------------------
                    '   ページ、行情報データ追加
                    '--------------------------------------------------------------------------------------
                    Dim line1Page As Integer = 39             '   １頁の行数
                    Dim pageGyo As Integer = 0
                    Dim pagePage As Integer = 0
                    ' This local dt hides the form field of the same name.
                    Dim dt As DataTable
                    '   wk予算整理簿　読込み
                    sqlstr = "select SEQ,PAGE,GYO,LINE,会計名コード,年月日 from wk予算整理簿 order by SEQ"
                    wdb = New clsDB(sqlstr)
                    wdb.pConn = accConnLocal
                    wdb.read()
                    dt = wdb.pTable
                    ' wKensuSi counts detail, subtotal and cumulative rows together.
                    wKensuSi = dt.Rows.Count
                    '   ページ、行で更新
                    pagePage = 1
                    For Count = 0 To dt.Rows.Count - 1
                        '   wk予算整理簿 会計名コードごと、LINE1 SEQ編集
                        str会計名Code = dt.Rows(Count)("会計名コード")
                        ' Max SEQ per code is fetched again because the subtotal and cumulative
                        ' rows now exist. The last row of a code is therefore its final cumulative
                        ' row.
                        sqlstr = "select max(SEQ) from wk予算整理簿"
                        sqlstr += " where 会計名コード='" & str会計名Code.Replace("'", "''") & "'"
                        wdb = New clsDB(sqlstr)
                        wdb.pConn = accConnLocal
                        wdb.read()
                        intSeq会計名行 = CInt(wdb.pTable.Rows(0)(0))

                        pageGyo += 1
                        ' Each row is addressed by its SEQ. This relies on SEQ values being
                        ' distinct: detail rows are multiples of 10 and added rows end in 7 or 9.
                        sqlstr = "update wk予算整理簿 set PAGE=" & pagePage & ",GYO=" & pageGyo
                        sqlstr &= " where SEQ=" & dt.Rows(Count)("SEQ")
                        accCmd0.CommandText = sqlstr
                        accCmd0.ExecuteNonQuery()
                        '   制御
                        If pageGyo = line1Page OrElse dt.Rows(Count)("SEQ") = intSeq会計名行 Then
                            pageGyo = 0
                            pagePage += 1
                        End If
                    Next
                    ' wMaxPage takes the counter as it stands after that final break.
                    wMaxPage = pagePage

                End Using '  Using accConnLocal As New OleDbConnection
            End Using  '   Using accCmd0 As New OleDbCommand
        End Using   '   Using accConn0 As New OleDbConnection
    End Sub

    '=======================================================================
    '   印刷実行  
    '=======================================================================
    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' Each call draws one PAGE of the work table: the header, the column titles, up to 39 rows
        ' at 6 mm spacing, and the vertical rules sized to the rows drawn.
        Dim g As Graphics = e.Graphics
        '
        Dim pen1 As New Pen(Color.Black, 0.2)
        Dim pen2 As New Pen(Color.Black, 0.4)
        Dim pen0 As New Pen(Color.White, 0.2)
        '--------------------------------------------------------------------
        '   定義
        '--------------------------------------------------------------------
        Dim pgNo As Long

        Dim Naiyou7 As New Font("ＭＳ 明朝", 7)
        Dim Naiyou8 As New Font("ＭＳ 明朝", 8)
        Dim Naiyou9 As New Font("ＭＳ 明朝", 9)
        Dim Naiyou10 As New Font("ＭＳ 明朝", 10)
        Dim Naiyou11 As New Font("ＭＳ 明朝", 11)
        Dim Naiyou11P As New Font("ＭＳ 明朝Ｐ", 11)

        Dim font As System.Drawing.Font

        Dim br As Brush = Brushes.Black

        ' The counter is advanced before reading, so wPage is the page number about to be drawn.
        wPage += 1
        Using accConn0 As New OleDbConnection
            Using accConnLocal As New OleDbConnection
                accConn0.ConnectionString = mdl_conn
                accConnLocal.ConnectionString = mdl_connLocal
                '--------------------------------------------------------------
                '   wk予算整理簿読込み
                '-------------------------------------------------------------
                sqlstr = "select * from wk予算整理簿 where PAGE=" & wPage & " order by PAGE,GYO"
                wdb = New clsDB(sqlstr)
                wdb.pConn = accConnLocal
                wdb.read()
                dt = wdb.pTable
                pgNo = wPage
                '
                sqlstr = "select * from wk予算整理簿 where PAGE=" & (wPage + 1) & " order by PAGE,GYO"
                wdb = New clsDB(sqlstr)
                wdb.pConn = accConnLocal
                wdb.read()
                If wdb.pTable.Rows.Count = 0 Or txtPageE.Text = wPage Then
                    e.HasMorePages = False
                    ' Resetting wPage to the start page minus one lets a second run of the same
                    ' document, such as printing from the preview window, begin again at the
                    ' chosen first page.
                    wPage = 0
                    If CInt(txtPage.Text) > 1 Then
                        wPage = CInt(txtPage.Text) - 1
                    End If
                Else
                    e.HasMorePages = True
                End If
            End Using   '   Using accConnLocal As New OleDbConnection
        End Using   '   Using accConn0 As New OleDbConnection

        ' All coordinates below are in millimetres. mdl_Yohaku shifts the left edge and the right
        ' rule together.
        g.PageUnit = GraphicsUnit.Millimeter
        font = New Font("ＭＳ 明朝", 9)
        Dim rowCnt As Integer = 40            '   最初の行迄の行数
        Dim rowsp As Integer = 17 + mdl_Yohaku '   行開始位置
        Dim splCnt As Integer = 6           '   行間隔 mm
        Dim rowsp0 As Integer = 195 + mdl_Yohaku  ' 罫線右位置
        Dim rowEndY As Integer = 40
        '
        '   タイトル・ページの印刷
        g.DrawString("予算整理簿(" & cmb収支.Text & ")", font, br, rowsp, 6)
        ' The page number is right-aligned in four characters.
        g.DrawString("Page : " & RightB(Space(4) + pgNo.ToString(), 4), Naiyou10,
                                  Brushes.Black, rowsp + 155, 35)
        '   見出し罫線
        g.DrawLine(pen2, rowsp + 8, 16, rowsp + 110, 16)
        g.DrawLine(pen2, rowsp + 8, 24, rowsp + 110, 24)
        g.DrawLine(pen2, rowsp + 8, 32, rowsp + 110, 32)
        g.DrawLine(pen2, rowsp + 8, 16, rowsp + 8, 32)
        g.DrawLine(pen2, rowsp + 42, 16, rowsp + 42, 32)
        g.DrawLine(pen2, rowsp + 76, 16, rowsp + 76, 32)
        g.DrawLine(pen2, rowsp + 110, 16, rowsp + 110, 32)
        '   見出し項目
        g.DrawString("年", Naiyou10, br, rowsp + 2, rowCnt + 1)
        g.DrawString("月", Naiyou10, br, rowsp + 10, rowCnt + 1)
        g.DrawString("日", Naiyou10, br, rowsp + 18, rowCnt + 1)
        g.DrawString("　　　　摘　　　　　　　要　　　　", Naiyou10, br, rowsp + 25, rowCnt + 1)
        g.DrawString("伝票No.", Naiyou10, br, rowsp + 87, rowCnt + 1)
        ' The column headings follow the 収支 combo's current text, read at print time, not the
        ' value captured at click time.
        If cmb収支.Text.Trim = "収入" Then
            g.DrawString("収入予定額", Naiyou10, br, rowsp + 103, rowCnt + 1)
            g.DrawString("　　収入額", Naiyou10, br, rowsp + 126, rowCnt + 1)
            g.DrawString("収入未済額", Naiyou10, br, rowsp + 156, rowCnt + 1)
        Else
            g.DrawString("　　予算額", Naiyou10, br, rowsp + 100, rowCnt + 1)
            g.DrawString("　　支出額", Naiyou10, br, rowsp + 126, rowCnt + 1)
            g.DrawString("　予算残額", Naiyou10, br, rowsp + 154, rowCnt + 1)
        End If
        '   横罫線
        g.DrawLine(pen1, rowsp, rowCnt, rowsp0, rowCnt)
        g.DrawLine(pen1, rowsp, rowCnt + splCnt - 1, rowsp0, rowCnt + splCnt - 1)
        g.DrawLine(pen1, rowsp, rowCnt + splCnt, rowsp0, rowCnt + splCnt)
        '   データの印刷

        Dim i As Integer = 0
        Dim KoumokuKoumokuTate As String = ""
        Dim font21 As New Font("ＭＳ 明朝", 12)
        Dim wTitle1 As String = ""
        Dim wTitle2 As String = ""
        Dim wTitle3 As String = ""

        For i = 0 To dt.Rows.Count - 1
            ' Blank headings on subtotal and cumulative rows leave the last non-empty values in
            ' place.
            If dt.Rows(i)("項") <> "" Then
                wTitle項 = dt.Rows(i)("項")
            End If
            If dt.Rows(i)("目") <> "" Then
                wTitle目 = dt.Rows(i)("目")
            End If
            If dt.Rows(i)("節") <> "" Then
                wTitle節 = dt.Rows(i)("節")
            End If

            ' The headings are drawn once per page, from the first row. Each value is cut to 10
            ' characters, and any value longer than 8 characters is drawn in 9 pt instead of 11
            ' pt.
            If i = 0 Then
                g.DrawString("会計名（項）", font21, br, rowsp + 13, 18)
                If wTitle項.Length > 10 Then
                    wTitle1 = wTitle項.Substring(0, 10)
                Else
                    wTitle1 = wTitle項
                End If
                If wTitle項.Length > 8 Then
                    g.DrawString(wTitle1, Naiyou9, br, rowsp + 8, 26)
                Else
                    g.DrawString(wTitle1, Naiyou11, br, rowsp + 8, 26)
                End If

                g.DrawString("科目名（目）", font21, br, rowsp + 48, 18)
                If wTitle目.Length > 10 Then
                    wTitle2 = wTitle目.Substring(0, 10)
                Else
                    wTitle2 = wTitle目
                End If
                If wTitle目.Length > 8 Then
                    g.DrawString(wTitle2, Naiyou9, br, rowsp + 42, 26)
                Else
                    g.DrawString(wTitle2, Naiyou11, br, rowsp + 42, 26)
                End If

                g.DrawString("費目名（節）", font21, br, rowsp + 81, 18)
                If wTitle節.Length > 10 Then
                    wTitle3 = wTitle節.Substring(0, 10)
                Else
                    wTitle3 = wTitle節
                End If
                If wTitle節.Length > 8 Then
                    g.DrawString(wTitle3, Naiyou9, br, rowsp + 76, 26)
                Else
                    g.DrawString(wTitle3, Naiyou11, br, rowsp + 76, 26)
                End If
            End If
            If Not IsDBNull(dt.Rows(i)("年")) Then
                ' Row i is drawn at rowCnt + 6 × (i + 1) + 1 mm. So i = 0 lands at 47 mm, and the
                ' 39th row (i = 38) lands at 275 mm.
                g.DrawString(RightB("  " & fncNullSP(dt.Rows(i)("年")), 2), Naiyou10, br, rowsp + 2, rowCnt + splCnt * (i + 1) + 1)
            End If
            If Not IsDBNull(dt.Rows(i)("月")) Then
                g.DrawString(RightB("  " & fncNullSP(dt.Rows(i)("月")), 2), Naiyou10, br, rowsp + 10, rowCnt + splCnt * (i + 1) + 1)
            End If
            If Not IsDBNull(dt.Rows(i)("日")) Then
                g.DrawString(RightB("  " & fncNullSP(dt.Rows(i)("日")), 2), Naiyou10, br, rowsp + 18, rowCnt + splCnt * (i + 1) + 1)
            End If
            If Not IsDBNull(dt.Rows(i)("摘要")) Then
                '   摘要の文字数区分
                If LenB(dt.Rows(i)("摘要")) > 48 Then
                    g.DrawString(MidB(fncNullSP(dt.Rows(i)("摘要")), 1, 48), Naiyou7, br, rowsp + 24, rowCnt + splCnt * (i + 1) + 2)
                ElseIf LenB(dt.Rows(i)("摘要")) > 36 Then
                    g.DrawString(fncNullSP(dt.Rows(i)("摘要")), Naiyou7, br, rowsp + 24, rowCnt + splCnt * (i + 1) + 2)
                Else
                    g.DrawString(fncNullSP(dt.Rows(i)("摘要")), Naiyou9, br, rowsp + 24, rowCnt + splCnt * (i + 1) + 1)
                End If
            End If
            g.DrawString(fncNullSP(dt.Rows(i)("SEQS")), Naiyou10, br, rowsp + 86, rowCnt + splCnt * (i + 1) + 1)

            If Not IsDBNull(dt.Rows(i)("収入予定額Ｓ")) Then
                g.DrawString(dt.Rows(i)("収入予定額Ｓ"), Naiyou10, br, rowsp + 104, rowCnt + splCnt * (i + 1) + 1)
            End If
            If Not IsDBNull(dt.Rows(i)("収入額Ｓ")) Then
                g.DrawString(dt.Rows(i)("収入額Ｓ"), Naiyou10, br, rowsp + 130, rowCnt + splCnt * (i + 1) + 1)
            End If
            If Not IsDBNull(dt.Rows(i)("収入未済額Ｓ")) Then
                g.DrawString(dt.Rows(i)("収入未済額Ｓ"), Naiyou10, br, rowsp + 156, rowCnt + splCnt * (i + 1) + 1)
            End If

            If dt.Rows(i)("LINE") = 1 Then
                g.DrawLine(pen1, rowsp + 30, rowCnt + splCnt * (i + 2), rowsp0, rowCnt + splCnt * (i + 2))
            ElseIf dt.Rows(i)("LINE") = 2 Then
                g.DrawLine(pen1, rowsp, rowCnt + splCnt * (i + 2), rowsp0, rowCnt + splCnt * (i + 2))
            End If
        Next
        '   縦罫線
        g.DrawLine(pen1, rowsp, rowCnt, rowsp, rowCnt + splCnt * (i + 1))
        g.DrawLine(pen1, rowsp + 8, rowCnt, rowsp + 8, rowCnt + splCnt * (i + 1))
        g.DrawLine(pen1, rowsp + 16, rowCnt, rowsp + 16, rowCnt + splCnt * (i + 1))
        g.DrawLine(pen1, rowsp + 24, rowCnt, rowsp + 24, rowCnt + splCnt * (i + 1))
        g.DrawLine(pen1, rowsp + 86, rowCnt, rowsp + 86, rowCnt + splCnt * (i + 1))
        g.DrawLine(pen1, rowsp + 100, rowCnt, rowsp + 100, rowCnt + splCnt * (i + 1))
        g.DrawLine(pen1, rowsp + 126, rowCnt, rowsp + 126, rowCnt + splCnt * (i + 1))
        g.DrawLine(pen1, rowsp + 152, rowCnt, rowsp + 152, rowCnt + splCnt * (i + 1))
        g.DrawLine(pen1, rowsp0, rowCnt, rowsp0, rowCnt + splCnt * (i + 1))


    End Sub


    '=======================================================================
    '   NULL 処理
    '=======================================================================
    Function fncNullSP(ByVal a As String) As String
        '--------------------------------------------------------------------
        If IsDBNull(a) Then
            ' Returns an empty string for DBNull and the given text otherwise.
            fncNullSP = ""
        Else
            fncNullSP = a
        End If
    End Function


    '=======================================================================
    '   終了ボタン
    '=======================================================================
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Fills 会計名 from 同一通帳管理 for the current year, adds 収入 and 支出 to the 収支 combo, and sets the
    ''' default page range of 1 to 999.
    ''' </summary>
    Private Sub frmPrnNikkei_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Using accConn0 As New OleDbConnection
            accConn0.ConnectionString = mdl_conn
            '--------------------------------------------------------------------
            '   会計名表示
            '--------------------------------------------------------------------
            sqlstr = "select 項 from 同一通帳管理"
            sqlstr += " where 年度=" & (mdl_nendo + mdl_西暦開始年)
            sqlstr += " order by 項１"
            wdb = New clsDB(sqlstr)
            wdb.pConn = accConn0
            wdb.read()
            '
            For Count = 0 To wdb.pTable.Rows.Count - 1
                cmb会計名.Items.Add(wdb.pTable.Rows(Count)(0))
            Next
            ' Selecting index 0 raises SelectedIndexChanged, which fills 費目名 while 収支 is still
            ' empty. Selecting 収入 below raises it again with both values set.
            If cmb会計名.Items.Count > 0 Then
                cmb会計名.SelectedIndex = 0
            End If
            cmb収支.Items.Add("収入")
            cmb収支.Items.Add("支出")
            If cmb収支.Items.Count > 0 Then
                cmb収支.SelectedIndex = 0
            End If
            txtPage.Text = 1
            txtPageE.Text = 999
        End Using
    End Sub

    ''' <summary>
    ''' Rebuilds the 節 list for the chosen 項 and 収支, always with すべて first so that subDataMk can
    ''' treat index 0 as no filter. The first entry is selected afterwards.
    ''' </summary>
    Private Sub sub費目表示()
        cmb費目名.Items.Clear()
        cmb費目名.Items.Add("すべて")
        Using accConn0 As New OleDbConnection
            accConn0.ConnectionString = mdl_conn
            sqlstr = "select 節 from 会計科目マスタ where 項='" & cmb会計名.Text.Replace("'", "''") & "' and 収支='" & cmb収支.Text.Replace("'", "''")
            sqlstr += "' and 年度=" & (mdl_nendo + mdl_西暦開始年)
            sqlstr += " order by 会計名コード"
            wdb = New clsDB(sqlstr)
            wdb.pConn = accConn0
            wdb.read()
            '
            For Count = 0 To wdb.pTable.Rows.Count - 1
                cmb費目名.Items.Add(wdb.pTable.Rows(Count)("節"))
            Next

        End Using
        If cmb費目名.Items.Count > 0 Then
            cmb費目名.SelectedIndex = 0
        End If

    End Sub
    ''' <summary>
    ''' Selects all text on entry so that typing replaces it. The sender must be a TextBoxEx, or the
    ''' assignment throws.
    ''' </summary>
    Private Sub txt年_Enter(sender As Object, e As EventArgs)
        Dim txt As TextBoxEx = sender
        txt.SelectAll()
    End Sub

    Private Sub cmb会計名_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb会計名.SelectedIndexChanged
        '--------------------------------------------------------------------
        '   費目表示
        '--------------------------------------------------------------------
        sub費目表示()
    End Sub

    Private Sub cmb収支_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb収支.SelectedIndexChanged
        sub費目表示()
    End Sub

    ''' <summary>
    ''' A non-numeric start page falls back to 1 when focus leaves the box, so CInt in Button1_Click
    ''' receives a number.
    ''' </summary>
    Private Sub txtPage_Validated(sender As Object, e As EventArgs) Handles txtPage.Validated
        If IsNumeric(txtPage.Text) = False Then
            txtPage.Text = 1
        End If
    End Sub
    ''' <summary>
    ''' The end page defaults to 999 when it is not numeric and is raised to the start page when it
    ''' is smaller. For example, start 5 with end 3 becomes 5 to 5.
    ''' </summary>
    Private Sub txtPageE_Validated(sender As Object, e As EventArgs) Handles txtPageE.Validated
        If IsNumeric(txtPageE.Text) = False Then
            txtPageE.Text = 999
        End If
        If Val(txtPage.Text) > Val(txtPageE.Text) Then
            txtPageE.Text = txtPage.Text
        End If
    End Sub
End Class
