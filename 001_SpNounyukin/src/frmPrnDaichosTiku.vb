' Builds and prints a landscape ledger for the year in mdl_西暦年度: each pupil's monthly planned
' amounts from 納入計画パ sit beside the payments summed from 入金, with optional filters for district,
' collection type, grade, class, number and fee item. Load fills the fee-item and collection-type
' combo boxes and caches the 地区 table for district-name lookup. btnExec_Click checks the numeric
' filters, calls DataMk, works out the page count and opens the print dialog and preview. DataMk
' leaves the finished rows in wTableWaku. PrintDocument1_PrintPage reads them 30 per page through
' the form-level counters intPage and intGyo.
Imports System.Data.OleDb
Public Class frmPrnDaichosTiku

    ''' <summary>
    ''' Scratch SQL text shared by Load and DataMk; each query assigns a fresh select to it before
    ''' appending clauses.
    ''' </summary>
    Dim strSql As String                        'SQL文字列
    Dim wDB As clsDB                            'クラスオブジェクト(汎用)
    ''' <summary>
    ''' Plan rows exactly as returned by the aggregate query in DataMk; btnExec_Click uses its row
    ''' count to decide whether there is anything to print.
    ''' </summary>
    Dim wTable As New DataTable                 '汎用テーブル
    ''' <summary>
    ''' Starts as a copy of the plan rows and gains one payment row per plan row. It is then
    ''' replaced by the filtered, sorted print table with the two total rows, which PrintPage reads
    ''' 30 rows at a time.
    ''' </summary>
    Dim wTableWaku As New DataTable             '中間データテーブル
    Dim wTableKensuu As New DataTable           '児童見出し表示用テーブル

    Private Cdb As clsDB                        '共有DBクラス
    ''' <summary>
    ''' Fee items for the year with 学年=99; DvHimoku over it maps the fee name chosen in CmbHimoku
    ''' back to its 費目CD when the 入金 query is built.
    ''' </summary>
    Private DtHimoku As New DataTable           '費目用テーブル
    Private DvHimoku As DataView                'デ－タビュー

    Private strTitle As String                  'タイトル
    Private intNendo As Integer                 '年度
    Private strHakkoNo As String                '発行番号

    ''' <summary>
    ''' Paging state shared by btnExec_Click and PrintPage: intMaxPage is the page count, intPage
    ''' the page being drawn, intGyo the index of the next wTableWaku row to print.
    ''' </summary>
    Private intMaxPage As Integer = 1           'Print Max Page
    Private intPage As Integer = 0              'Print Page
    Private intMaxGyo As Integer = 33           'DataGrid Max Line
    Private intGyo As Integer = 0               'Print Line
    Private intMeisaiSta As Integer = 2         '明細開始行
    '項目指定
    Private IntGakunen As Integer           '学年
    Private IntKumi As Integer              '組
    Private IntBango As Integer             '番号

    ''' <summary>
    ''' District codes and names loaded on Load; TxtTiku_Validated filters DvTiku to show the name
    ''' of the typed code.
    ''' </summary>
    Private DtTiku As New DataTable             '地区テーブル 
    Private DvTiku As New DataView              '地区デ－タビュー
    '---------------------------------------------------------------------
    '   Property  :プロパティー
    '---------------------------------------------------------------------   

    Public Property pTitle() As String
        Get
            Return strTitle
        End Get
        Set(ByVal value As String)
            strTitle = value
        End Set
    End Property
    Public Property pNendo() As Integer
        Get
            Return intNendo
        End Get
        Set(ByVal value As Integer)
            intNendo = value
        End Set
    End Property
    Public Property pHakkoNo() As String
        Get
            Return strHakkoNo
        End Get
        Set(ByVal value As String)
            strHakkoNo = value
        End Set
    End Property

    ''' <summary>
    ''' Both lookups use one connection that is disposed when the Using block ends; the results are
    ''' copied into DtHimoku and DtTiku first, so their views stay usable afterwards. Any exception
    ''' only shows a message, leaving the combo boxes as far as they were filled.
    ''' </summary>
    Private Sub frmPrnHimokuM_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            Using conn As New OleDbConnection()
                'ConnectionStringプロパティを設定します。
                conn.ConnectionString = mdl_conn
                'データソースをオープン
                conn.Open()
                '--------------------------------------------------------
                '   費目コンボボックスの設定 99学年 全学年
                '--------------------------------------------------------
                strSql = "select * from 費目"
                strSql += " where 学年=99 and 年度=" & mdl_西暦年度.ToString
                strSql += " order by 費目CD"
                Cdb = New clsDB(strSql)
                Cdb.pConn = conn
                Cdb.read()
                DtHimoku = Cdb.pTable.Copy               '費目テーブル作成

                DvHimoku = New DataView(DtHimoku)        'データビュー作成
                ' The leading blank entry means no fee-item filter; DataMk and PrintPage test
                ' CmbHimoku.Text for empty.
                CmbHimoku.Items.Add("")
                For ix As Integer = 0 To Cdb.pTable.Rows.Count - 1
                    CmbHimoku.Items.Add(Cdb.pTable.Rows(ix).Item("費目名").ToString)
                Next
                '--------------------------------------------------------
                '       地区コンボボックスの設定
                '--------------------------------------------------------
                strSql = "select 地区CD,地区名 from 地区"
                strSql += " order by 地区CD"
                Cdb = New clsDB(strSql)
                Cdb.pConn = conn
                Cdb.read()
                DtTiku = Cdb.pTable.Copy               '地区テーブル作成
                DvTiku = New DataView(DtTiku)        'データビュー

                ' Positions matter: CmbKbn_SelectedIndexChanged turns index 1 into collection code
                ' 0 and index 2 into 1, and the blank at index 0 means no filter.
                CmbKbn.Items.Add("")
                CmbKbn.Items.Add("口座振替")
                CmbKbn.Items.Add("現   金")
                LblKbn.Text = ""
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Form1_Loadでエラー")
        End Try

    End Sub

    ''' <summary>
    ''' Only grade, class and number are checked here. The district code is kept numeric by
    ''' TxtTiku_Validated and the collection code comes from CmbKbn, because DataMk pastes these
    ''' texts into the SQL unquoted.
    ''' </summary>
    Private Sub btnExec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExec.Click
        '---------------------------------------------------
        '   入力項目チェック
        '---------------------------------------------------
        TxtGakunen.Text = TxtGakunen.Text.Trim()
        TxtKumi.Text = TxtKumi.Text.Trim()
        TxtBango.Text = TxtBango.Text.Trim()
        '学年
        If Not String.IsNullOrEmpty(TxtGakunen.Text) Then
            If Not Integer.TryParse(TxtGakunen.Text, IntGakunen) Then
                MessageBox.Show("学年は数値を入力してください")
                Exit Sub
            End If
        End If
        '組
        If Not String.IsNullOrEmpty(TxtKumi.Text) Then
            If Not Integer.TryParse(TxtKumi.Text, IntKumi) Then
                MessageBox.Show("組は数値を入力してください")
                Exit Sub
            End If
        End If
        '番号
        If Not String.IsNullOrEmpty(TxtBango.Text) Then
            If Not Integer.TryParse(TxtBango.Text, IntBango) Then
                MessageBox.Show("番号は数値を入力してください")
                Exit Sub
            End If
        End If
        '-----------------------------------------------------
        '    データ作成
        '-----------------------------------------------------
        DataMk()

        ' Tested on the plan rows rather than wTableWaku, which always holds at least the two
        ' total rows after DataMk.
        If wTable.Rows.Count = 0 Then
            MessageBox.Show("印刷するデータはありません")
            Exit Sub
        End If
        '-----------------------------------------------------
        '   最大頁数（１ページ３０行）
        '-----------------------------------------------------
        intMaxPage = Math.Ceiling(wTableWaku.Rows.Count / 30)
        intPage = 0
        intGyo = 0
        '-----------------------------------------------------
        '   プレビュー表示  
        '-----------------------------------------------------
        PrintDocument1.DefaultPageSettings.Landscape = True    '印刷の向きを指定
        PrintPreviewDialog1.PrintPreviewControl.StartPage = 0  '起動時に表示するページ です。０はドキュメントの最初の ページです
        PrintPreviewDialog1.PrintPreviewControl.Zoom = 1       '起動時に１００％にズームする。
        PrintPreviewDialog1.WindowState = FormWindowState.Maximized

        ' The print dialog only picks the printer; pages are drawn by PrintDocument1_PrintPage
        ' when the preview opens, and printing from the preview raises the same handler again.
        Dim pd As New PrintDialog()
        pd.Document = PrintDocument1       '印刷を実行させるクラスをセットします
        If pd.ShowDialog() = DialogResult.OK Then
            'OKが押されたら印刷する
            PrintPreviewDialog1.ShowDialog()
        End If

    End Sub
    ''' <summary>
    ''' Column positions are relied on later. The select list puts 年度, 区分, 学年, クラス, 番号 and 児童名 at
    ''' 0–5, the sums 金額04 through 金額03 at 6–17 and 金額計 at 18. Every loop over 6 To 18 depends on
    ''' that order.
    ''' </summary>
    Private Sub DataMk()

        Dim strSqlHead As String
        ' Running sums of columns 6–18 for 区分 1 and 区分 2; only indexes 0–12 are used.
        Dim kingaku1(13) As Decimal     '金額（一般）
        Dim kingaku2(13) As Decimal     '金額（口座）

        Using conn As New OleDbConnection()
            'ConnectionStringプロパティを設定します。
            conn.ConnectionString = mdl_conn
            'データソースをオープン
            conn.Open()

            strSql = "select N.年度,N.区分,S.学年,S.クラス,S.番号,S.児童名"
            strSql += ",sum(金額04) as 金額04" & _
                      ",sum(金額05) as 金額05" & _
                      ",sum(金額06) as 金額06" & _
                      ",sum(金額07) as 金額07" & _
                      ",sum(金額08) as 金額08"
            strSql += ",sum(金額09) as 金額09" & _
                      ",sum(金額10) as 金額10" & _
                      ",sum(金額11) as 金額11" & _
                      ",sum(金額12) as 金額12" & _
                      ",sum(金額01) as 金額01"
            strSql += ",sum(金額02) as 金額02" & _
                      ",sum(金額03) as 金額03" & _
                      ",sum(金額計) as 金額計" & _
                      ",max(備考)   as 備考  ,N.SSEQ"
            '----------------------------------------------------
            '   生徒基本Ｔｂｌと納入計画パラメ－タ作成
            '----------------------------------------------------
            If Not String.IsNullOrEmpty(TxtChikuCd.Text) Then
                strSql += ",S.地区CD"
            Else
                strSql += ",Min(S.地区CD) As 地区CD"
            End If
            If Not String.IsNullOrEmpty(LblKbn.Text) Then
                strSql += ",S.徴収区分"
            Else
                strSql += ",Min(S.徴収区分) As 徴収区分"
            End If

            strSql += " from 納入計画パ N"
            ' Although this is an outer join, the S.学年>0 condition excludes plan rows with no 生徒台帳
            ' match, since their 学年 is NULL.
            strSql += " left outer join 生徒台帳 S on S.SSEQ = N.SSEQ"
            strSql += " where N.年度=" & mdl_西暦年度.ToString & " and S.学年>0"

            '地区
            If Not String.IsNullOrEmpty(TxtChikuCd.Text) Then
                ' Values are appended without quotes, so these boxes must hold numbers; the fee
                ' name is the only string value and has its single quotes doubled.
                strSql += " and S.地区CD=" & TxtChikuCd.Text.Trim
            End If
            '徴収区分
            If Not String.IsNullOrEmpty(LblKbn.Text) Then
                strSql += " and S.徴収区分=" & LblKbn.Text.Trim
            End If
            '学年
            If Not String.IsNullOrEmpty(TxtGakunen.Text) Then
                strSql += " and S.学年=" & TxtGakunen.Text.Trim
            End If
            '組
            If Not String.IsNullOrEmpty(TxtKumi.Text) Then
                strSql += " and S.クラス=" & TxtKumi.Text.Trim
            End If
            '番号
            If Not String.IsNullOrEmpty(TxtBango.Text) Then
                strSql += " and S.番号=" & TxtBango.Text.Trim
            End If
            '費目名
            If Not String.IsNullOrEmpty(CmbHimoku.Text) Then
                strSql += " and N.費目名='" & CmbHimoku.Text.Trim.Replace("'", "''") & "'"
            End If
            '----------------------------------------------------
            'group by
            '----------------------------------------------------
            If Not String.IsNullOrEmpty(TxtChikuCd.Text) Then
                '地区CDは入力されている
                If Not String.IsNullOrEmpty(LblKbn.Text) Then
                    '-----------------------------------------------------
                    '　  徴収区分入力
                    '    　 口座  1:0
                    '    　 現金  2:1
                    '------------------------------------------------------
                    strSqlHead = "N.年度,S.学年  ,S.クラス,S.番号,N.区分,S.児童名,N.SSEQ,S.地区CD,S.徴収区分"
                    ' The group keys must match the non-aggregate columns selected above, so 地区CD
                    ' and 徴収区分 are grouped exactly when they were selected plainly rather than
                    ' through Min().
                    strSql += " group by " & strSqlHead
                Else
                    strSqlHead = "N.年度,S.学年  ,S.クラス,S.番号,N.区分,S.児童名,N.SSEQ,S.地区CD"
                    strSql += " group by " & strSqlHead
                End If

                'Order by 句
                strSqlHead = "N.年度,S.地区CD,S.学年 desc,S.クラス,S.番号,N.区分,S.児童名,N.SSEQ"
                ' The sort at the end of DataMk replaces this order, so it only affects wTable and
                ' the order in which payment rows are appended.
                strSql += " order by " & strSqlHead
            Else
                If Not String.IsNullOrEmpty(LblKbn.Text) Then
                    '------------------------------------------------------
                    '　  徴収区分入力
                    '    　 口座  1:0
                    '    　 現金  2:1
                    '------------------------------------------------------
                    'group by 句
                    strSqlHead = "N.年度,S.学年  ,S.クラス,S.番号,N.区分,S.児童名,N.SSEQ,S.徴収区分"
                    strSql += " group by " & strSqlHead
                Else
                    'group by 句
                    strSqlHead = "N.年度,S.学年  ,S.クラス,S.番号,N.区分,S.児童名,N.SSEQ"
                    strSql += " group by " & strSqlHead
                End If

                'Order by 句
                strSqlHead = "N.年度,S.学年 desc,S.クラス,S.番号,N.区分,S.児童名,N.SSEQ"
                strSql += " order by " & strSqlHead
            End If

            wDB = New clsDB(strSql)
            wDB.pConn = conn
            wDB.read()                           '納入計画データ読込
            ' wTable stays as the plan rows the loop below walks, while wTableWaku receives the
            ' new rows, so adding rows does not change the loop bound.
            wTable = wDB.pTable.Copy()
            wTableWaku = wDB.pTable.Copy()
            '----------------------------------------------------------
            '   入金データ作成 bymonth
            '----------------------------------------------------------
            strSql = "select SSEQ,月分,SUM(金額) as 入金額 from 入金"
            ' Payments are summed per pupil (SSEQ) and month (月分), only for 徴収区分 below 5, giving
            ' at most one row per pupil and month.
            strSql += " where 徴収区分<5 and 年度=" & mdl_西暦年度.ToString

            '費目CD
            If Not String.IsNullOrEmpty(CmbHimoku.Text) Then
                DvHimoku.RowFilter = ""
                ' The first matching row of DvHimoku supplies 費目CD, so payments are filtered by
                ' code while plan rows above are filtered by name.
                DvHimoku.RowFilter = "費目名='" & CmbHimoku.Text.Replace("'", "''") & "'"
                strSql += " and 費目CD=" & DvHimoku.Item(0).Item("費目CD").ToString
            End If
            strSql += " group by SSEQ,月分 order by SSEQ"

            wDB = New clsDB(strSql)
            wDB.pConn = conn
            wDB.read()                           '入金データ読込
            '----------------------------------------------------------
            '   dtpNyukin作成
            '----------------------------------------------------------
            Dim dtpNyukin As New DataTable
            Dim dvpNyukin As New DataView

            dtpNyukin = wDB.pTable.Copy()                   '入金結果テーブルをコピ－
            dvpNyukin = New DataView(dtpNyukin)             'データビュー作成

            Dim stCodeName As String = ""

            ' Adds one 区分=2 row per plan row with that pupil's payments by month; an SSEQ that
            ' appears in several plan rows gets as many payment rows.
            For ix As Integer = 0 To wTable.Rows.Count - 1             '納入計画テーブルのMAXRows
                '----------------------------------------------------------
                '   SSEQで始まる行をdvpに取得
                '----------------------------------------------------------
                stCodeName = "SSEQ=" & wTable.Rows(ix)("SSEQ").ToString
                dvpNyukin.RowFilter = stCodeName

                Dim drNew As DataRow = wTableWaku.NewRow
                'By TableRows.
                drNew("年度") = mdl_西暦年度
                ' 区分 2 marks the payment line; PrintPage prints it as 入 金, and the final sort
                ' places it after the pupil's 区分 1 line.
                drNew("区分") = 2
                drNew("学年") = wTable.Rows(ix)("学年")
                drNew("クラス") = wTable.Rows(ix)("クラス")
                drNew("番号") = wTable.Rows(ix)("番号")
                drNew("児童名") = wTable.Rows(ix)("児童名")
                drNew("備考") = wTable.Rows(ix)("備考")
                drNew("SSEQ") = wTable.Rows(ix)("SSEQ")
                drNew("地区CD") = wTable.Rows(ix)("地区CD")
                ' Zeroing the thirteen amount columns first lets 金額計 be accumulated below and
                ' makes months without payments print blank under the #,### format.
                For ic As Integer = 6 To 18
                    drNew(ic) = 0
                Next
                If dvpNyukin.Count > 0 Then
                    '----------------------------------------------------------
                    '   月分
                    '----------------------------------------------------------
                    For jx As Integer = 0 To dvpNyukin.Count - 1       '月分
                        ' 月分 picks the column by name: month 4 goes to 金額04, month 12 to 金額12. For
                        ' 3,000 in month 4 and 2,000 in month 5, 金額計 becomes 5,000.
                        drNew("金額" & CInt(dvpNyukin(jx)("月分")).ToString("00")) = dvpNyukin(jx)("入金額")
                        drNew("金額計") += dvpNyukin(jx)("入金額")
                    Next
                End If
                wTableWaku.Rows.Add(drNew)
                dvpNyukin.RowFilter = ""
            Next
            '----------------------------------------------------------
            '   合計行（dtpHakow)
            '-------------------------------------------------=-------
            '   dtpのDVとしての前処理
            '----------------------------------------------------------
            Dim dtp As New DataTable
            Dim dvp As New DataView
            ' The per-区分 sums are taken from dtp before the total rows are appended to it, so the
            ' totals never include themselves.
            dtp = wTableWaku.Copy
            dvp = New DataView(dtp)
            '----------------------------------------------------------
            '  区分毎の計を待避
            '----------------------------------------------------------
            For ix As Integer = 1 To 2                       '1:一般  2:口座
                ' Rows with 区分=1 add into kingaku1 and rows with 区分=2, including every payment row
                ' built above, into kingaku2; any other 区分 is not summed.
                dvp.RowFilter = "区分=" & ix.ToString

                For jx As Integer = 0 To dvp.Count - 1
                    For kx As Integer = 6 To 18
                        If ix = 1 Then
                            kingaku1(kx - 6) += CDec(dvp(jx)(kx))
                        Else
                            kingaku2(kx - 6) += CDec(dvp(jx)(kx))
                        End If
                    Next
                Next
            Next
            '----------------------------------------------------------
            '   金額合計行（dtpに書き込み）２行
            '----------------------------------------------------------
            For ix As Integer = 1 To 2
                Dim drNew As DataRow = dtp.NewRow
                'By TableRows.
                drNew("年度") = mdl_西暦年度
                drNew("区分") = ix
                ' 学年 999 marks a total row: the ascending sort puts it after pupils with lower
                ' grades, and PrintPage leaves out its district and grade-class-number cells. Only
                ' the 区分 1 total carries the 金額合計 label.
                drNew("学年") = 999
                drNew("クラス") = 0
                drNew("番号") = 0
                If ix = 1 Then
                    drNew("児童名") = "金額合計"
                Else
                    drNew("児童名") = ""
                End If
                drNew("備考") = ""
                drNew("SSEQ") = 0
                drNew("地区CD") = 0
                For jx As Integer = 6 To 18
                    If ix = 1 Then
                        drNew(jx) = kingaku1(jx - 6)
                    Else
                        drNew(jx) = kingaku2(jx - 6)
                    End If
                Next
                dtp.Rows.Add(drNew)
            Next
            dvp = New DataView(dtp)
            ' With CBChoshu checked only 区分=1 lines remain, dropping the payment rows and the
            ' payment total; PrintPage also switches report layout in that case.
            If CBChoshu.Checked = True Then
                dvp.RowFilter = "区分=1"
            Else
                dvp.RowFilter = ""
            End If

            ' Sorting by grade ascending with 区分 last puts a pupil's 区分 1 line before its 区分 2
            ' line and overrides the SQL order, including the district-first order.
            dvp.Sort = "学年,クラス,番号,区分"
            ' btnExec_Click counts the rows of this table for paging after DataMk returns.
            wTableWaku = dvp.ToTable.Copy
        End Using
    End Sub
    ''' <summary>
    ''' Runs once per page: it fills the template from wTableWaku rows intGyo up to 30 × intPage − 1
    ''' and asks for more pages until intPage reaches intMaxPage.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim intPrtGyo As Integer = 0  '印刷行
        If CBChoshu.Checked = True Then
            ' The collection-only layout is used when CBChoshu is checked, matching the 区分=1
            ' filter in DataMk; the file is opened again for each page.
            PrintControl1.OpenFile(Application.StartupPath & "\ReportN\02納入台帳TikuCho.rpr")
        Else
            PrintControl1.OpenFile(Application.StartupPath & "\ReportN\02納入台帳Tiku.rpr")
        End If
        '------------------------------------------------------------------------
        'PrintPageイベントは印刷されるページ毎に繰り返される
        '------------------------------------------------------------------------
        Dim g As Graphics = e.Graphics

        ' With intMaxPage 2, the first call makes intPage 1 and sets HasMorePages, and the second
        ' makes it 2 and stops.
        intPage += 1         '頁＋１
        If intPage = intMaxPage Then
            e.HasMorePages = False
        Else
            e.HasMorePages = True
        End If
        Dim intPrtGakunenOld As Integer = 0         '学年の名残
        Dim intPrtKensu As Integer = 0              '児童数
        '-----------------------------------------------------------------------
        '   ヘッダー項目出力
        '-----------------------------------------------------------------------
        PrintControl1.SetText("TxtPrintDate", "印刷日: " & Today().ToShortDateString())
        PrintControl1.SetText("TxtPage", "Page: " & intPage.ToString())
        PrintControl1.SetText("TxtSeitoKo", mdl_SeitoKoumoku)
        If Not String.IsNullOrEmpty(CmbHimoku.Text) Then
            '費目名の設定
            PrintControl1.SetText("Txt費目名", "(" & CmbHimoku.Text & ")")
        End If
        '地区の設定
        If Not String.IsNullOrEmpty(TxtChikuCd.Text) Then
            '地区名の設定
            PrintControl1.SetText("Txt地区名", "( " & TxtChikuCd.Text & ":" & LblChikuMei.Text & " )")
        End If
        '-----------------------------------------------------------------------
        '   明細項目出力
        '-----------------------------------------------------------------------
        Dim intIdx As Integer
        Dim intmax As Integer
        Dim iPrtGakunen As Integer = 9900
        '1ページ分の比類
        intmax = 30 * intPage
        If wTableWaku.Rows.Count < intmax Then
            intmax = wTableWaku.Rows.Count
        End If

        For ix As Integer = intGyo To intmax - 1
            intPrtKensu += 1
            ' intGyo minus the rows of earlier pages gives the template row, so data row 30 on
            ' page 2 lands in template row 0.
            Dim intPtr As Integer = intGyo - (30 * (intPage - 1))   '印刷ページ
            ' 区分 1 lines carry the name and the 徴 収 label; other lines print only 入 金 and the
            ' amounts.
            If wTableWaku.Rows(ix)("区分").ToString = "1" Then
                If wTableWaku.Rows(ix)("学年").ToString <> "999" Then
                    PrintControl1.SetTableCellText("Table1", intPtr, 0, wTableWaku.Rows(ix)("地区CD").ToString)
                    PrintControl1.SetTableCellText("Table1", intPtr, 1, wTableWaku.Rows(ix)("学年").ToString & "-" & wTableWaku.Rows(ix)("クラス").ToString & "-" & wTableWaku.Rows(ix)("番号").ToString)
                End If
                ' intIdx is 0 at the start of each page and becomes 1 at the first 区分 1 line; the
                ' 入 金 label and all amount cells are placed relative to it.
                intIdx = 1
                PrintControl1.SetTableCellText("Table1", intPtr, intIdx + 1, wTableWaku.Rows(ix)("児童名").ToString)
                PrintControl1.SetTableCellText("Table1", intPtr, intIdx + 2, "徴 収")
            Else
                PrintControl1.SetTableCellText("Table1", intPtr, intIdx + 2, "入 金")
            End If
            ' Amounts print in column order 金額04…金額12, 金額01…金額03, then the total; #,### shows
            ' 1234567 as 1,234,567 and leaves zero blank.
            PrintControl1.SetTableCellText("Table1", intPtr, intIdx + 3, CDec(wTableWaku.Rows(ix)("金額04").ToString).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", intPtr, intIdx + 4, CDec(wTableWaku.Rows(ix)("金額05").ToString).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", intPtr, intIdx + 5, CDec(wTableWaku.Rows(ix)("金額06").ToString).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", intPtr, intIdx + 6, CDec(wTableWaku.Rows(ix)("金額07").ToString).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", intPtr, intIdx + 7, CDec(wTableWaku.Rows(ix)("金額08").ToString).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", intPtr, intIdx + 8, CDec(wTableWaku.Rows(ix)("金額09").ToString).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", intPtr, intIdx + 9, CDec(wTableWaku.Rows(ix)("金額10").ToString).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", intPtr, intIdx + 10, CDec(wTableWaku.Rows(ix)("金額11").ToString).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", intPtr, intIdx + 11, CDec(wTableWaku.Rows(ix)("金額12").ToString).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", intPtr, intIdx + 12, CDec(wTableWaku.Rows(ix)("金額01").ToString).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", intPtr, intIdx + 13, CDec(wTableWaku.Rows(ix)("金額02").ToString).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", intPtr, intIdx + 14, CDec(wTableWaku.Rows(ix)("金額03").ToString).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", intPtr, intIdx + 15, CDec(wTableWaku.Rows(ix)("金額計").ToString).ToString("#,###"))

            ' intGyo advances with each printed row and is where the next page starts.
            intGyo += 1
            If Not IsDBNull(wTableWaku.Rows(ix)("学年")) Then
                iPrtGakunen = wTableWaku.Rows(ix)("学年")
            Else
                iPrtGakunen = 0
            End If
        Next

        PrintControl1.PrintPage(g)
        ' Resetting after the last page lets the same document be rendered again, for example
        ' printed from the preview, starting from page 1.
        If intMaxPage = intPage Then
            intPage = 0
            intGyo = 0
        End If
    End Sub

    Private Sub btnEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnd.Click
        Me.Close()
    End Sub

    Private Sub LblChikuMei_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LblChikuMei.Click

    End Sub

    Private Sub TxtBango_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtBango.TextChanged

    End Sub

    '---------------------------------------------------------------------------
    '   地区選択
    '---------------------------------------------------------------------------
    Private Sub TxtChikuCd_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtChikuCd.DoubleClick
        ' The picker form gets the district query; after it closes, its PPKakka and PPKakkaName
        ' values go into the code box and name label, and the form is disposed.
        Dim frm As New frmSelectvb()
        '----------------------------------------------------------------------------------------
        '---必要に応じて編集する-------
        frm.PPsql = "select 地区CD,地区名 from 地区 order by 地区CD"

        frm.ShowDialog()

        TxtChikuCd.Text = frm.PPKakka                 'コード
        LblChikuMei.Text = frm.PPKakkaName             '名前
        frm.Dispose()
    End Sub

    Private Sub TxtTiku_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtChikuCd.Validated

        DvTiku.RowFilter = ""
        ' Non-numeric input clears both code and name, which keeps non-numeric text out of the
        ' unquoted 地区CD filter in DataMk.
        If Not IsNumeric(TxtChikuCd.Text.Trim()) Then
            LblChikuMei.Text = ""
            TxtChikuCd.Text = ""
            Exit Sub
        End If

        ' An unknown numeric code leaves the label blank but keeps the code, so DataMk still
        ' filters on it.
        DvTiku.RowFilter = "地区CD=" & TxtChikuCd.Text
        If DvTiku.Count > 0 Then
            LblChikuMei.Text = DvTiku.Item(0).Item("地区名").ToString
        Else
            LblChikuMei.Text = ""
        End If

    End Sub

    Private Sub CmbKbn_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbKbn.SelectedIndexChanged
        If CmbKbn.SelectedIndex > -1 Then
            ' Index 1 (口座振替) becomes collection code 0 and index 2 (現金) code 1, while index 0
            ' clears it; DataMk selects, groups and filters on LblKbn.Text.
            Select Case CmbKbn.SelectedIndex.ToString.Trim()
                Case 0
                    LblKbn.Text = ""
                Case 1
                    LblKbn.Text = "0"
                Case 2
                    LblKbn.Text = "1"
                Case Else
                    LblKbn.Text = ""
            End Select

        End If


    End Sub

End Class
