Imports System.Drawing.Printing
Imports System.Drawing
Imports System.Data.OleDb
Public Class frmPrnYosansho

    ''' <summary>
    ''' Page number last handed to PrintPage. Button1_Click sets it to 0, and each PrintPage call
    ''' adds 1. The last page sets it back to 0, so a second rendering of the same document, such as
    ''' printing from the preview, starts again at page 1.
    ''' </summary>
    Private a As Integer  '印刷ページ数
    ''' <summary>
    ''' Rows of the page PrintPage is drawing. sub合計処理 declares its own local dt, so it never
    ''' changes this field.
    ''' </summary>
    Private dt As DataTable
    Private sqlstr As String
    ''' <summary>
    ''' Reused for every query in this form: each clsDB is built from SQL text, given a connection
    ''' through pConn, and its read() fills pTable.
    ''' </summary>
    Private wdb As clsDB
    Private wdb2 As clsDB
    ''' <summary>
    ''' Side being processed, either "収入" or "支出". subDataMk appends "予算" to it to match 会計管理.収支, so
    ''' "収入" matches "収入予算".
    ''' </summary>
    Private wflg収支区分 As String
    ''' <summary>
    ''' Source-row counts from subDataMk: wKensuSi receives the 支出 count and wKensuSh the 収入 count.
    ''' Button1_Click previews only when their sum is above 0.
    ''' </summary>
    Private wKensuSi As Integer = 0
    Private wKensuSh As Integer = 0
    Private strWhere As String = ""

    '印刷処理
    Private Sub Button1_Click(sender As Object, e As System.EventArgs) Handles Button1.Click

        Try
            '会計処理
            a = 0  'ページ初期化
            ' Income must be built before expense. subDataMk empties wk予算書 only on the 収入 pass,
            ' and the paging numbers rows in SEQ order, so income takes the first lines and
            ' expense follows.
            wflg収支区分 = "収入"
            Call subDataMk(wflg収支区分)
            Call sub合計処理(wflg収支区分)

            ' The 支出 pass appends to the same work table with SEQ above 100000 and then re-pages
            ' every row, income included.
            wflg収支区分 = "支出"
            Call subDataMk(wflg収支区分)
            Call sub合計処理(wflg収支区分)

            ' These counts are source rows read from 会計管理, not the rows left in wk予算書 after
            ' summarising.
            If wKensuSh + wKensuSi > 0 Then
                ' With mdl_PrnDlg = 1 the printer dialog comes first, and cancelling it skips the
                ' preview. Otherwise the preview opens with the document's current printer
                ' settings.
                If mdl_PrnDlg = 1 Then
                    'プレビュー前にプリンター設定出来るようにする
                    'プリント設定
                    Dim pd As New System.Windows.Forms.PrintDialog()
                    pd.Document = Me.PrintDocument1
                    '印刷ダイアログを表示する
                    If pd.ShowDialog() = DialogResult.OK Then
                        'あとは、プリンタの設定を行えば、ダイアログで設定されたプリンタ、部数だけ印刷される

                        'プレビュー表示前に、最初のページ表示の指定ができる。
                        Me.PrintPreviewDialog1.PrintPreviewControl.StartPage = 0
                        Me.PrintPreviewDialog1.PrintPreviewControl.Zoom = 1.0 '初期表示の倍率を定する。

                        'プレビュー
                        Me.PrintPreviewDialog1.Document = PrintDocument1
                        PrintPreviewDialog1.WindowState = FormWindowState.Maximized
                        ' Showing the preview renders the document, which raises PrintPage once
                        ' per page until HasMorePages is False.
                        Me.PrintPreviewDialog1.ShowDialog()
                    End If
                Else
                    'プレビューのみ 

                    'プレビュー表示前に、最初のページ表示の指定ができる。(0から始まる）
                    Me.PrintPreviewDialog1.PrintPreviewControl.StartPage = 0
                    Me.PrintPreviewDialog1.PrintPreviewControl.Zoom = 1.0 '初期表示の倍率を定する。

                    'プレビュー
                    Me.PrintPreviewDialog1.Document = PrintDocument1
                    PrintPreviewDialog1.WindowState = FormWindowState.Maximized
                    Me.PrintPreviewDialog1.ShowDialog()
                End If
            Else
                MessageBox.Show("印刷する予算データはありません。", "印刷データなし")
            End If


        Catch ex As Exception
            ' Any failure in the SQL steps or in the preview ends here. There is no transaction,
            ' so rows already written to wk予算書 stay as they are.
            MessageBox.Show(ex.Message, "印刷処理でエラー")
            Return
        End Try

    End Sub

    '元データ整理
    Private Sub subDataMk(ByVal pr収支 As String)
        ' Copies one side's budget rows for the selected account from 会計管理 (through mdl_conn) into
        ' wk予算書 (through mdl_connLocal). Each row gets a SEQ that fixes its print order.
        Using con As New OleDbConnection, cm As New OleDbCommand, conLocal As New OleDbConnection
            con.ConnectionString = mdl_conn
            con.Open()
            conLocal.ConnectionString = mdl_connLocal
            conLocal.Open()
            cm.Connection = conLocal

            ' Only the income pass clears the work table, so running the 支出 pass alone would leave
            ' rows from an earlier run in place.
            If pr収支 = "収入" Then
                'ワークファイルクリア
                sqlstr = "delete from wk予算書"
                cm.CommandText = sqlstr
                cm.ExecuteNonQuery()
            End If

            sqlstr = "select * from 会計管理"
            sqlstr += " where 収支='" & pr収支 & "予算'"
            ' The account name from the combo has its quotes doubled. Only rows with 予算取込フラグ=1
            ' dated from mdl_dateStart to mdl_dateEnd are taken, ordered by 会計名コード.
            sqlstr += " and 項='" & cmb会計名.Text.Trim.Replace("'", "''")
            ' The year is the sum mdl_nendo + mdl_西暦開始年, the same sum the Load handler uses for
            ' 同一通帳管理.年度.
            sqlstr += "' and 西暦年度=" & mdl_nendo + mdl_西暦開始年
            sqlstr += " and (年月日 between #" & mdl_dateStart & "# and #" & mdl_dateEnd
            sqlstr += "#) and 予算取込フラグ=1"
            sqlstr += " order by 会計名コード"
            wdb = New clsDB(sqlstr)
            wdb.pConn = con
            wdb.read()

            Dim kuriage As Long = 0
            ' Expense SEQ starts from 100000, so both sides share wk予算書 and are later split with
            ' SEQ<100000 and SEQ>100000.
            If pr収支 = "支出" Then
                kuriage = 100000
                wKensuSi = wdb.pTable.Rows.Count
            Else
                kuriage = 0
                wKensuSh = wdb.pTable.Rows.Count
            End If

            Dim wgoukei As Decimal = 0
            For i As Integer = 0 To wdb.pTable.Rows.Count - 1
                wgoukei += (CDec(wdb.pTable.Rows(i)("収入額")) - CDec(wdb.pTable.Rows(i)("支出額")))
                'wkデータ作成
                kuriage += 10
                ' SEQ steps by 10 and ends in 1: income rows get 11, 21, 31… and expense rows
                ' 100011, 100021…. This leaves the 0 slot below each group for a 目 heading and the
                ' 9 slot for the side total added in sub合計処理. The values are positional, in this
                ' order: 年度, 年月日, 会計名コード, 項, 目, 節, payee as 摘要, the three amounts, SEQ, PAGE, GYO,
                ' LINE, the amounts as text, payee again as 摘要Ｓ, then 年, 月, 日.
                sqlstr = "insert into wk予算書 values(" & wdb.pTable.Rows(i)("年度")
                sqlstr += ",#" & wdb.pTable.Rows(i)("年月日")
                sqlstr += "#,'" & wdb.pTable.Rows(i)("会計名コード").ToString.Replace("'", "''")
                sqlstr += "','" & wdb.pTable.Rows(i)("項").ToString.Replace("'", "''")
                sqlstr += "','" & wdb.pTable.Rows(i)("目").ToString.Replace("'", "''")
                sqlstr += "','" & wdb.pTable.Rows(i)("節").ToString.Replace("'", "''")
                ' A null payee is stored as an empty string. A present one goes through fnc文字数で作成
                ' with 44 before its quotes are doubled.
                If Not IsDBNull(wdb.pTable.Rows(i)("支払先")) Then
                    sqlstr += "','" & fnc文字数で作成(wdb.pTable.Rows(i)("支払先").ToString.Trim, 44).Replace("'", "''")
                Else
                    sqlstr += "','"
                End If
                sqlstr += "'," & CDec(wdb.pTable.Rows(i)("予算額"))
                sqlstr += "," & CDec(wdb.pTable.Rows(i)("前年度予算額"))
                sqlstr += "," & CDec(wdb.pTable.Rows(i)("比較増減"))
                ' kuriage already includes this row's step of 10, so the first income row gets 0 +
                ' 10 + 1 = 11.
                sqlstr += "," & kuriage + 1   'SEQ
                sqlstr += ",0,0,2"            'PAGE,GYO,LINE
                ' Amounts are formatted for printing here. "#,##0" turns 1234567 into "1,234,567";
                ' it is then prefixed with 11 spaces and RightB(…, 11) keeps the right end, so
                ' figures line up on the right.
                sqlstr += ",'" & RightB(Space(11) & CDec(wdb.pTable.Rows(i)("予算額")).ToString("#,##0").Trim, 11)
                sqlstr += "','" & RightB(Space(11) & CDec(wdb.pTable.Rows(i)("前年度予算額")).ToString("#,##0").Trim, 11)
                sqlstr += "','" & RightB(Space(11) & CDec(wdb.pTable.Rows(i)("比較増減")).ToString("#,##0").Trim, 11)
                If Not IsDBNull(wdb.pTable.Rows(i)("支払先")) Then
                    sqlstr += "','" & fnc文字数で作成(wdb.pTable.Rows(i)("支払先").ToString.Trim, 44).Replace("'", "''")
                Else
                    sqlstr += "','"
                End If
                sqlstr += "','" & wdb.pTable.Rows(i)("年")
                sqlstr += "','" & wdb.pTable.Rows(i)("月")
                sqlstr += "','" & wdb.pTable.Rows(i)("日")
                sqlstr += "')"

                cm.CommandText = sqlstr
                cm.ExecuteNonQuery()
            Next
        End Using

    End Sub

    '元データ整理（大分類単位に集計）
    Private Sub sub合計処理(ByVal pr収支 As String)

        ' Works on one side of wk预算書 at a time. It inserts a heading row carrying each 目 group's
        ' sums, adds one side total after the last row, deletes detail rows, and then numbers
        ' every row in the table into pages.
        Using con As New OleDbConnection, cm As New OleDbCommand, conLocal As New OleDbConnection
            con.ConnectionString = mdl_conn
            con.Open()
            conLocal.ConnectionString = mdl_connLocal
            conLocal.Open()
            cm.Connection = conLocal

            ' Sides are split by SEQ: income is below 100000 and expense above it, as assigned in
            ' subDataMk.
            sqlstr = "select * from wk予算書 where "
            If pr収支 = "収入" Then
                sqlstr += "SEQ<100000 order by SEQ"
            Else
                sqlstr += "SEQ>100000 order by SEQ"
            End If
            wdb = New clsDB(sqlstr)
            wdb.pConn = conLocal
            wdb.read()

            Dim intMin As Integer = 0
            Dim intMax As Integer = 0
            Dim int見出し As Integer = 0
            Dim wgoukei1 As Decimal = 0
            Dim wgoukei2 As Decimal = 0
            Dim wgoukei3 As Decimal = 0
            Dim wgoukei11 As Decimal = 0
            Dim wgoukei22 As Decimal = 0
            Dim wgoukei33 As Decimal = 0
            Dim wkdairui As String = ""
            Dim wk見出し As String = ""
            ' Local snapshot that shadows the dt field. Rows inserted during the loop are not
            ' visited.
            Dim dt As DataTable = wdb.pTable
            For i As Integer = 0 To dt.Rows.Count - 1

                ' A new group starts whenever 目 differs from the previous row. Its first and last
                ' SEQ are then looked up by 目 and 項 within the same side.
                If wkdairui <> dt.Rows(i)("目") Then  '項ごとの最小・最大SEQを求める
                    wkdairui = dt.Rows(i)("目")
                    If pr収支 = "収入" Then
                        sqlstr = "select min(SEQ) from wk予算書 where SEQ<100000 and 目='" & dt.Rows(i)("目").ToString.Replace("'", "''") & "' and 項='" & dt.Rows(i)("項").ToString.Replace("'", "''") & "'"
                    Else
                        sqlstr = "select min(SEQ) from wk予算書 where SEQ>100000 and 目='" & dt.Rows(i)("目").ToString.Replace("'", "''") & "' and 項='" & dt.Rows(i)("項").ToString.Replace("'", "''") & "'"
                    End If

                    wdb = New clsDB(sqlstr)
                    wdb.pConn = conLocal
                    wdb.read()
                    ' intMin and intMax bound the group. For example, details 11, 21 and 31 under
                    ' one 目 give intMin 11 and intMax 31.
                    intMin = wdb.pTable.Rows(0)(0)

                    If pr収支 = "収入" Then
                        sqlstr = "select max(SEQ) from wk予算書 where SEQ<100000 and 目='" & dt.Rows(i)("目").ToString.Replace("'", "''") & "' and 項='" & dt.Rows(i)("項").ToString.Replace("'", "''") & "'"
                    Else
                        sqlstr = "select max(SEQ) from wk予算書 where SEQ>100000 and 目='" & dt.Rows(i)("目").ToString.Replace("'", "''") & "' and 項='" & dt.Rows(i)("項").ToString.Replace("'", "''") & "'"
                    End If
                    wdb = New clsDB(sqlstr)
                    wdb.pConn = conLocal
                    wdb.read()
                    intMax = wdb.pTable.Rows(0)(0)

                End If

                ' Group sums, written into the heading row and reset once the group's last row
                ' (intMax) is reached.
                wgoukei11 += dt.Rows(i)("予算額")
                wgoukei22 += dt.Rows(i)("前年度予算額")
                wgoukei33 += dt.Rows(i)("比較増減")

                If pr収支 = "支出" Or pr収支 = "収入" Then
                    ' The heading's 摘要Ｓ text comes from the 摘要 of the group's first row. For
                    ' income this always applies; for expense only when chk科目集計 is checked and the
                    ' group has a single row. Otherwise wk見出し keeps its current value.
                    If pr収支 = "収入" Or (pr収支 = "支出" AndAlso chk科目集計.Checked = True AndAlso intMin = intMax) Then

                        If intMin = dt.Rows(i)("SEQ") Then
                            If IsDBNull(dt.Rows(i)("摘要")) = False Then
                                wk見出し = dt.Rows(i)("摘要")
                            Else
                                wk見出し = ""
                            End If
                        End If
                    End If
                    ' At the group's last row a heading row is inserted with SEQ intMin - 1, so it
                    ' sorts just before the group (intMin 11 gives SEQ 10). PrintPage uses that
                    ' ending 0 to print it without indent.
                    If intMax = dt.Rows(i)("SEQ") Then

                        '目を見出しとして追加
                        sqlstr = "insert into wk予算書 values(" & dt.Rows(i)("年度")
                        sqlstr += ",#" & dt.Rows(i)("年月日")
                        sqlstr += "#,'"
                        sqlstr += "','"
                        ' The 目 name goes into the 節 position, while 会計名コード, 項 and 目 stay empty.
                        ' The empty 会計名コード keeps this row out of the detail deletes below, and
                        ' '目見出し' in 摘要 marks it as a heading.
                        sqlstr += "','','" & dt.Rows(i)("目").ToString.Replace("'", "''")
                        sqlstr += "','" & "目見出し"
                        ' The numeric amount columns are 0 on this row; the group sums exist only
                        ' in its text columns.
                        sqlstr += "',0,0,0," & intMin - 1
                        sqlstr += ",0,0,2"
                        sqlstr += ",'" & RightB(Space(11) & wgoukei11.ToString("#,##0").Trim, 11)
                        sqlstr += "','" & RightB(Space(11) & wgoukei22.ToString("#,##0").Trim, 11)
                        sqlstr += "','" & RightB(Space(11) & wgoukei33.ToString("#,##0").Trim, 11)
                        sqlstr += "','" & wk見出し.Trim.Replace("'", "''")
                        sqlstr += "','" & dt.Rows(i)("年")
                        sqlstr += "','" & dt.Rows(i)("月")
                        sqlstr += "','" & dt.Rows(i)("日")
                        sqlstr += "')"

                        cm.CommandText = sqlstr
                        cm.ExecuteNonQuery()

                        wgoukei11 = 0
                        wgoukei22 = 0
                        wgoukei33 = 0
                    End If
                End If

                ' Highest SEQ on this side so far. Headings sit below their group, so this stays
                ' the last detail row's SEQ, and the total is added only when the loop reaches
                ' that row.
                sqlstr = "select max(SEQ) from wk予算書 where "
                If pr収支 = "収入" Then
                    sqlstr += "SEQ<100000"
                Else
                    sqlstr += "SEQ>100000"
                End If
                wdb = New clsDB(sqlstr)
                wdb.pConn = conLocal
                wdb.read()
                int見出し = wdb.pTable.Rows(0)(0)

                ' Side-wide sums for the total row.
                wgoukei1 += dt.Rows(i)("予算額")
                wgoukei2 += dt.Rows(i)("前年度予算額")
                wgoukei3 += dt.Rows(i)("比較増減")

                ' The side total row gets the last row's SEQ + 8 (31 gives 39), placing it after
                ' every row of the side. Its ending 9 makes PrintPage indent it.
                If int見出し = dt.Rows(i)("SEQ") Then
                    'チェンジしたタイミングで集計行を追加
                    sqlstr = "insert into wk予算書 values(" & dt.Rows(i)("年度")
                    sqlstr += ",#" & dt.Rows(i)("年月日")
                    sqlstr += "#,'"
                    sqlstr += "','"
                    sqlstr += "','','　　合　計"
                    sqlstr += "','　　　　　（合　計）"
                    sqlstr += "',0,0,0," & CLng(dt.Rows(i)("SEQ")) + 8
                    sqlstr += ",0,0,2"
                    sqlstr += ",'" & RightB(Space(11) & wgoukei1.ToString("#,##0").Trim, 11)
                    sqlstr += "','" & RightB(Space(11) & wgoukei2.ToString("#,##0").Trim, 11)
                    sqlstr += "','" & RightB(Space(11) & wgoukei3.ToString("#,##0").Trim, 11)
                    sqlstr += "','"
                    sqlstr += "','" & dt.Rows(i)("年")
                    sqlstr += "','" & dt.Rows(i)("月")
                    sqlstr += "','" & dt.Rows(i)("日")
                    sqlstr += "')"

                    cm.CommandText = sqlstr
                    cm.ExecuteNonQuery()

                    wgoukei1 = 0
                End If

            Next

            ' Removes income detail rows (those with a non-empty 会計名コード), so the income part
            ' prints only 目 headings and the total. This also runs on the 支出 pass but finds
            ' nothing new there.
            sqlstr = "delete from wk予算書"
            sqlstr += " where 会計名コード<>'' and SEQ<100000"  '科目(目)の見出し行は、SEQ<100000に入っている為
            cm.CommandText = sqlstr
            cm.ExecuteNonQuery()

            ' With chk科目集計 checked, expense details are removed too, leaving only headings and the
            ' total. Unchecked, expense details print under their headings.
            If pr収支 = "支出" AndAlso chk科目集計.Checked = True Then
                sqlstr = "delete from wk予算書"
                sqlstr += " where 会計名コード<>'' and 摘要<>'目見出し' and SEQ>100000"  '科目(目)の見出し行は、SEQ<100000に入っている為
                cm.CommandText = sqlstr
                cm.ExecuteNonQuery()
            End If

            ' Pages hold 29 rows. GYO runs from 1 to 29, and the 30th row moves to page 2 with GYO
            ' 1.
            Dim wMaxGyo As Integer = 30   'ページ内の１ページ単位の最大行数
            Dim wGyo As Integer = 0
            Dim wPage As Integer = 0
            ' Rows of both sides are numbered in one sequence, so expense rows continue on from
            ' the income pages.
            sqlstr = "select SEQ,PAGE,GYO,LINE,項,年月日 from wk予算書 order by SEQ"
            wdb = New clsDB(sqlstr)
            wdb.pConn = conLocal
            wdb.read()
            dt = wdb.pTable
            wPage = 1
            For i As Integer = 0 To dt.Rows.Count - 1
                wGyo += 1
                If wGyo = wMaxGyo Then
                    wGyo = 1
                    wPage += 1
                End If
                sqlstr = "update wk予算書 set PAGE=" & wPage & ",GYO=" & wGyo
                sqlstr += " where SEQ=" & dt.Rows(i)("SEQ")
                cm.CommandText = sqlstr
                cm.ExecuteNonQuery()
            Next

        End Using

    End Sub

    '印刷処理
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' Draws page number a of wk予算書, with coordinates in millimetres. The income rows of that
        ' page go in an upper block with 7 mm lines, and the expense rows in a lower block with 6
        ' mm lines.
        Dim g As Graphics = e.Graphics
        Dim pen1 As New Pen(Color.Black, 0.2)
        Dim pen2 As New Pen(Color.Black, 0.4)
        Dim pen3 As New Pen(Color.White, 0.2)
        Dim font1 As New Font("ＭＳ 明朝", 7)
        Dim font2 As New Font("ＭＳ 明朝", 8)
        Dim font3 As New Font("ＭＳ 明朝", 9)
        Dim brs As Brush = Brushes.Black
        Dim pageStartP As Integer

        a += 1
        Dim flg As Boolean = False
        '　--印刷データ取得--
        Using con As New OleDbConnection, conLocal As New OleDbConnection
            con.ConnectionString = mdl_conn
            conLocal.ConnectionString = mdl_connLocal

            ' SEQ below 10000 picks this page's income-side rows. Expense rows are read later with
            ' SEQ>10000.
            sqlstr = "select * from wk予算書 where PAGE=" & a
            sqlstr += " and SEQ<10000"
            sqlstr += " order by PAGE,GYO"
            wdb = New clsDB(sqlstr)
            wdb.pConn = conLocal
            wdb.read()
            dt = wdb.pTable

            '次のページの有無
            sqlstr = "select * from wk予算書 where PAGE=" & a + 1
            sqlstr += " order by PAGE,GYO"
            wdb = New clsDB(sqlstr)
            wdb.pConn = conLocal
            wdb.read()
            ' If page a + 1 has no rows from either side, this is the last page, and flg resets a
            ' to 0 at the end of the method.
            If wdb.pTable.Rows.Count = 0 Then
                e.HasMorePages = False
                flg = True
            Else
                e.HasMorePages = True
                flg = False
            End If
        End Using

        ' Top of the income table in mm. Row k (from 0) is drawn at 50 + 7 × (k + 1) + 2, so the
        ' first row sits at 59.
        pageStartP = 50  '最初の文字印刷のスタート位置（縦）

        '印刷
        g.PageUnit = GraphicsUnit.Millimeter
        Dim fontTitle16 As New Font("ＭＳ 明朝", 16, FontStyle.Bold)
        ' mdl_Yohaku shifts the left and right edges by the same amount.
        Dim xPointLeft As Integer = 10 + mdl_Yohaku '際左のスタート位置（余白を設定）
        Dim xPointLine As Integer = 7   '１行の高さ
        Dim xPointRightEnd As Integer = 195 + mdl_Yohaku '際右の終了行置（余白を設定）
        Dim xPointRightTitle As Integer = 40 '際タイトル開始行（右端から）

        '最終行のNumber
        Dim xPointEnd As Integer = 50

        'タイトル行
        xPointEnd = xPointEnd - (cmb会計名.Text.Trim.Length * 2)
        Dim pTitle As String = mdl_gengo + " " + mdl_nendo.ToString + "年度" + cmb会計名.Text.Trim + "予算書（案）"
        ' The title starts 50 mm right of the left edge, minus 2 mm per character of the account
        ' name. A 5-character name starts it at xPointLeft + 40.
        g.DrawString(pTitle, fontTitle16, brs, xPointLeft + xPointEnd, 20)

        '------------------
        '-- 項目行        --
        '------------------

        If dt.Rows.Count > 0 Then

            ' Income column headings and top rules are drawn only when the page has income rows.
            g.DrawString("科　目", font3, brs, xPointLeft + 10, pageStartP + 1)
            g.DrawString("　　　予算額", font3, brs, xPointLeft + 28, pageStartP + 1)
            g.DrawString("前年度予算額", font3, brs, xPointLeft + 58, pageStartP + 1)
            g.DrawString("　　比較増減", font3, brs, xPointLeft + 79, pageStartP + 1)
            g.DrawString("　　　　　　摘　　　　　　　要　　　　", font3, brs, xPointLeft + 108, pageStartP + 1)

            '枠（上）
            g.DrawLine(pen1, xPointLeft, pageStartP, xPointRightEnd, pageStartP)
            '
            g.DrawLine(pen1, xPointLeft, pageStartP + xPointLine - 1, xPointRightEnd, pageStartP + xPointLine - 1)
            'タイトル下罫線
            g.DrawLine(pen1, xPointLeft, pageStartP + xPointLine, xPointRightEnd, pageStartP + xPointLine)

        End If

        '-- ヘッダー部         --
        '---------------------
        Dim i1 As Integer = 0

        Dim wSyunyu As String = ""
        Dim fontMidashi12 As New Font("ＭＳ 明朝", 12)
        Dim wWari As Integer = 0   '項目の頭出しスペース
        For i1 = 0 To dt.Rows.Count - 1

            If i1 = 0 Then
                ' The 収入の部 label is printed at 45 mm on any page that has income rows.
                g.DrawString("収入の部", fontMidashi12, brs, xPointLeft + 2, 45)
            End If

            If IsDBNull(dt.Rows(i1)("節")) = False Then

                ' A SEQ ending in 0 marks a 目 heading row, which prints flush left. Detail rows
                ' (ending 1) and the total (ending 9) are indented 2 mm.
                If CDec(dt.Rows(i1)("SEQ")) Mod 10 = 0 Then
                    wWari = 0
                Else
                    wWari = 2
                End If
                ' Item names longer than 8 characters drop from 9 pt to 8 pt.
                If fncNullSP(dt.Rows(i1)("節")).Length > 8 Then
                    g.DrawString(fncNullSP(dt.Rows(i1)("節")), font2, brs, xPointLeft + wWari, pageStartP + (xPointLine * (i1 + 1)) + 2)
                Else
                    g.DrawString(fncNullSP(dt.Rows(i1)("節")), font3, brs, xPointLeft + wWari, pageStartP + (xPointLine * (i1 + 1)) + 2)
                End If

            End If

            If IsDBNull(dt.Rows(i1)("予算額Ｓ")) = False Then
                g.DrawString(dt.Rows(i1)("予算額Ｓ"), font3, brs, xPointLeft + 35, pageStartP + (xPointLine * (i1 + 1)) + 2)
            End If
            If IsDBNull(dt.Rows(i1)("前年度予算額Ｓ")) = False Then
                g.DrawString(dt.Rows(i1)("前年度予算額Ｓ"), font3, brs, xPointLeft + 60, pageStartP + (xPointLine * (i1 + 1)) + 2)
            End If
            If IsDBNull(dt.Rows(i1)("比較増減Ｓ")) = False Then
                g.DrawString(dt.Rows(i1)("比較増減Ｓ"), font3, brs, xPointLeft + 85, pageStartP + (xPointLine * (i1 + 1)) + 2)
            End If
            If IsDBNull(dt.Rows(i1)("摘要Ｓ")) = False Then
                g.DrawString(fncNullSP(dt.Rows(i1)("摘要Ｓ")), font3, brs, xPointLeft + 107, pageStartP + (xPointLine * (i1 + 1)) + 2)
            End If

            ' Every row this form inserts carries LINE=2, drawing a full-width rule. LINE=1 would
            ' start the rule 30 mm in, leaving the item column open.
            If dt.Rows(i1)("LINE") = 1 Then
                g.DrawLine(pen1, xPointLeft + 30, pageStartP + (xPointLine * (i1 + 2)), xPointRightEnd, pageStartP + (xPointLine * (i1 + 2)))
            ElseIf dt.Rows(i1)("LINE") = 2 Then
                g.DrawLine(pen1, xPointLeft, pageStartP + (xPointLine * (i1 + 2)), xPointRightEnd, pageStartP + (xPointLine * (i1 + 2)))
            End If

        Next


        ' After the loop i1 equals the number of rows, so the vertical rules reach the rule under
        ' the last row at 50 + 7 × (rows + 1).
        If dt.Rows.Count > 0 Then
            '枠
            g.DrawLine(pen1, xPointLeft, pageStartP, xPointLeft, pageStartP + (xPointLine * (i1 + 1)))                  '項目行 縦軸
            ' The boundaries at +31, +55, +80 and +105 mm separate the item, budget,
            ' previous-year, difference and remarks columns.
            g.DrawLine(pen1, xPointLeft + 31, pageStartP, xPointLeft + 31, pageStartP + (xPointLine * (i1 + 1)))                  '項目行 縦軸
            g.DrawLine(pen1, xPointLeft + 55, pageStartP, xPointLeft + 55, pageStartP + (xPointLine * (i1 + 1)))                  '項目行 縦軸
            g.DrawLine(pen1, xPointLeft + 80, pageStartP, xPointLeft + 80, pageStartP + (xPointLine * (i1 + 1)))                  '項目行 縦軸
            g.DrawLine(pen1, xPointLeft + 105, pageStartP, xPointLeft + 105, pageStartP + (xPointLine * (i1 + 1)))                  '項目行 縦軸
            g.DrawLine(pen1, xPointRightEnd, pageStartP, xPointRightEnd, pageStartP + (xPointLine * (i1 + 1)))          '項目行 縦軸
        End If

        Using con As New OleDbConnection, conLocal As New OleDbConnection
            con.ConnectionString = mdl_conn
            conLocal.ConnectionString = mdl_connLocal

            ' SEQ above 10000 picks this page's expense-side rows.
            sqlstr = "select * from wk予算書 where PAGE=" & a
            sqlstr += " and SEQ>10000"
            sqlstr += " order by PAGE,GYO"
            wdb = New clsDB(sqlstr)
            wdb.pConn = conLocal
            wdb.read()
            dt = wdb.pTable
        End Using


        ' On page 1 the expense table starts three 7 mm lines below the rule under the last income
        ' row. For example, 4 income rows give 50 + 7 × 6 + 21 = 113 mm. Every other page starts
        ' it at 50.
        If a = 1 Then
            pageStartP = pageStartP + (xPointLine * (i1 + 2)) + (xPointLine * 3)  '最初の文字印刷のスタート位置（縦）2ページ目のスタート（行数３行開ける)
        Else
            pageStartP = 50  '最初の文字印刷のスタート位置（縦）2ページ目のスタート
        End If

        '-- ヘッダー部         --
        '---------------------
        xPointLeft = 10 + mdl_Yohaku '際左のスタート位置（余白を設定）
        ' Expense rows are 6 mm high, against 7 mm for income.
        xPointLine = 6   '１行の高さ
        xPointRightEnd = 195 + mdl_Yohaku '際右の終了行置（余白を設定）
        xPointRightTitle = 40 '際タイトル開始行（右端から）

        ' Unlike the income block, expense headings and rules are drawn even when the page has no
        ' expense rows.
        g.DrawString("科目・費目", font3, brs, xPointLeft + 7, pageStartP + 1)
        g.DrawString("　　　予算額", font3, brs, xPointLeft + 28, pageStartP + 1)
        g.DrawString("前年度予算額", font3, brs, xPointLeft + 58, pageStartP + 1)
        g.DrawString("　　比較増減", font3, brs, xPointLeft + 79, pageStartP + 1)
        g.DrawString("　　　　　　摘　　　　　　　要　　　　", font3, brs, xPointLeft + 108, pageStartP + 1)

        '枠（上）
        g.DrawLine(pen1, xPointLeft, pageStartP, xPointRightEnd, pageStartP)
        '
        g.DrawLine(pen1, xPointLeft, pageStartP + xPointLine - 1, xPointRightEnd, pageStartP + xPointLine - 1)
        'タイトル下罫線
        g.DrawLine(pen1, xPointLeft, pageStartP + xPointLine, xPointRightEnd, pageStartP + xPointLine)

        Dim i2 As Integer = 0

        Dim wShishutsu As String = ""
        For i2 = 0 To dt.Rows.Count - 1

            If i2 = 0 Then
                ' The 支出の部 label sits 5 mm above the expense table.
                g.DrawString("支出の部", fontMidashi12, brs, xPointLeft + 2, pageStartP - 5)
            End If

            If IsDBNull(dt.Rows(i2)("節")) = False Then

                If CDec(dt.Rows(i2)("SEQ")) Mod 10 = 0 Then
                    wWari = 0
                Else
                    wWari = 2
                End If
                If fncNullSP(dt.Rows(i2)("節")).Length > 8 Then
                    g.DrawString(fncNullSP(dt.Rows(i2)("節")), font2, brs, xPointLeft + wWari, pageStartP + (xPointLine * (i2 + 1)) + 2)
                Else
                    g.DrawString(fncNullSP(dt.Rows(i2)("節")), font3, brs, xPointLeft + wWari, pageStartP + (xPointLine * (i2 + 1)) + 2)
                End If

            End If

            If IsDBNull(dt.Rows(i2)("予算額Ｓ")) = False Then
                g.DrawString(dt.Rows(i2)("予算額Ｓ"), font3, brs, xPointLeft + 35, pageStartP + (xPointLine * (i2 + 1)) + 2)
            End If
            If IsDBNull(dt.Rows(i2)("前年度予算額Ｓ")) = False Then
                g.DrawString(dt.Rows(i2)("前年度予算額Ｓ"), font3, brs, xPointLeft + 60, pageStartP + (xPointLine * (i2 + 1)) + 2)
            End If
            If IsDBNull(dt.Rows(i2)("比較増減Ｓ")) = False Then
                g.DrawString(dt.Rows(i2)("比較増減Ｓ"), font3, brs, xPointLeft + 85, pageStartP + (xPointLine * (i2 + 1)) + 2)
            End If
            If IsDBNull(dt.Rows(i2)("摘要Ｓ")) = False Then
                g.DrawString(fncNullSP(dt.Rows(i2)("摘要Ｓ")), font3, brs, xPointLeft + 107, pageStartP + (xPointLine * (i2 + 1)) + 2)
            End If

            If dt.Rows(i2)("LINE") = 1 Then
                g.DrawLine(pen1, xPointLeft + 30, pageStartP + (xPointLine * (i2 + 2)), xPointRightEnd, pageStartP + (xPointLine * (i2 + 2)))
            ElseIf dt.Rows(i2)("LINE") = 2 Then
                g.DrawLine(pen1, xPointLeft, pageStartP + (xPointLine * (i2 + 2)), xPointRightEnd, pageStartP + (xPointLine * (i2 + 2)))
            End If

        Next

        '枠
        If flg = True Then a = 0        'ページ初期化
        ' i2 ends at the expense row count, so with no rows the vertical rules span only the
        ' heading line.
        g.DrawLine(pen1, xPointLeft, pageStartP, xPointLeft, pageStartP + (xPointLine * (i2 + 1)))                  '項目行 縦軸
        g.DrawLine(pen1, xPointLeft + 31, pageStartP, xPointLeft + 31, pageStartP + (xPointLine * (i2 + 1)))                  '項目行 縦軸
        g.DrawLine(pen1, xPointLeft + 55, pageStartP, xPointLeft + 55, pageStartP + (xPointLine * (i2 + 1)))                  '項目行 縦軸
        g.DrawLine(pen1, xPointLeft + 80, pageStartP, xPointLeft + 80, pageStartP + (xPointLine * (i2 + 1)))                  '項目行 縦軸
        g.DrawLine(pen1, xPointLeft + 105, pageStartP, xPointLeft + 105, pageStartP + (xPointLine * (i2 + 1)))                  '項目行 縦軸
        g.DrawLine(pen1, xPointRightEnd, pageStartP, xPointRightEnd, pageStartP + (xPointLine * (i2 + 1)))          '項目行 縦軸

    End Sub

    '文字列項目＝ ""
    Function fncNullSP(ByVal a As String) As String
        ' Inside this function the parameter a shadows the page counter field. Every caller tests
        ' the column with IsDBNull before calling.
        If IsDBNull(a) Then
            Return ""
        Else
            Return a
        End If
    End Function

    '終了
    Private Sub Button2_Click(sender As Object, e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub frmPrnNikkei_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Fills the account list from 同一通帳管理 for the same year sum used in subDataMk, ordered by
        ' 項１. It selects the first entry so cmb会計名.Text is set before printing; with no rows the
        ' combo stays empty.
        Using con As New OleDbConnection
            con.ConnectionString = mdl_conn
            sqlstr = "select 項 from 同一通帳管理"
            sqlstr += " where 年度=" & mdl_nendo + mdl_西暦開始年
            sqlstr += " order by 項１"
            wdb = New clsDB(sqlstr)
            wdb.pConn = con
            wdb.read()
            For i As Integer = 0 To wdb.pTable.Rows.Count - 1
                cmb会計名.Items.Add(wdb.pTable.Rows(i)(0))
            Next
            If cmb会計名.Items.Count > 0 Then
                cmb会計名.SelectedIndex = 0
            End If
        End Using

    End Sub

    Private Sub txt年_Enter(sender As Object, e As EventArgs)
        ' CType throws unless the sender is a TextBoxEx. Selecting all the text lets typing
        ' replace the current value.
        Dim tb As TextBoxEx = CType(sender, TextBoxEx)
        tb.SelectAll()
    End Sub

End Class
