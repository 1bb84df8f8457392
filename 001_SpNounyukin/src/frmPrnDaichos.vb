' Builds and prints the payment ledger (納入台帳). On load it fills the fee-item and collection-type
' combos from the 費目 master. On 印刷 it checks the grade, class and number filters, calls DataMk,
' then opens the print dialog and preview. DataMk sums each student's planned monthly amounts from
' 納入計画パ, adds a 区分=2 row beside each one holding that student's actual 入金 payments per month,
' appends two grand-total rows and sorts the result into wTableWaku. PrintPage then writes
' wTableWaku into the template's Table1 thirty rows per page, and intPage and intGyo carry the
' position from one page event to the next.
Imports System.Data.OleDb

Public Class frmPrnDaichos

    '-------------------------------------------------------
    '   印刷条件Ｆｏｒｍ（納入台帳）
    '-------------------------------------------------------

    Private strSql As String
    ''' <summary>
    ''' Used for both queries in DataMk; its pTable is copied out right after each read because the
    ''' second query replaces the object.
    ''' </summary>
    Private wDB As clsDB
    ''' <summary>
    ''' Per-student planned amounts, grouped by SSEQ and 区分; DataMk loops over these rows to attach
    ''' payment rows.
    ''' </summary>
    Private wTable As New System.Data.DataTable
    ''' <summary>
    ''' Rows that get printed: it starts as a copy of the plan rows, gains one payment row per plan
    ''' row, and is then replaced by the sorted, filtered result that includes the total rows.
    ''' </summary>
    Private wTableWaku As New System.Data.DataTable
    Private wTableKensuu As New System.Data.DataTable

    Private Cdb As clsDB                   '費目M Kasanブレイク用
    ''' <summary>
    ''' Copy of the 費目 master for the year. It is kept after the load connection closes so DataMk
    ''' can map the chosen 費目名 back to its 費目CD through DvHimoku.
    ''' </summary>
    Private DtHimoku As New DataTable    '（年度・学年で取得)
    Private DvHimoku As DataView   '（費目取得用)

    '----------------------------------------
    '   印刷用項目
    '   Rprt.rprファイルのReportParamsタブ
    '----------------------------------------
    Private strTitle As String             'リストタイトル
    Private intNendo As Integer             '年度
    Private strHakkoNo As String             '発行番号

    '----------------------------------------
    '   印刷用変数
    '----------------------------------------
    Private intMaxPage As Integer = 1
    ''' <summary>
    ''' intPage and intGyo hold the current page and the next row index across PrintPage calls;
    ''' btnExec_Click resets them before each print, and PrintPage resets them after the last page.
    ''' </summary>
    Private intPage As Integer = 0
    Private intMaxGyo As Integer = 33
    Private intGyo As Integer = 0
    ''' <summary>
    ''' Recomputed in PrintPage as the exclusive end row index of the current page.
    ''' </summary>
    Private intMeisaiSta As Integer = 2

    ''' <summary>
    ''' Receive the parsed filter values in btnExec_Click; DataMk builds its SQL from the trimmed
    ''' text boxes instead.
    ''' </summary>
    Private IntGakunen As Integer
    Private IntKumi As Integer
    Private IntBango As Integer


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


    '-------------------------------------------------------
    '   初期処理
    '-------------------------------------------------------
    Private Sub frmPrnHimokuM_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Using wCon As New OleDbConnection

                wCon.ConnectionString = mdl_conn
                wCon.Open()

                '----------------------------------------
                '   ＭＳＴ情報取得
                '----------------------------------------
                ' ※　学年　を　９９　と　決
                strSql = "select * from 費目"
                ' Fee items are read from the rows stored with 学年 99 for the current year, so the
                ' combo shows one set of items for every grade.
                strSql += " where 学年=" & "99"
                strSql += " and 年度=" & mdl_西暦年度.ToString
                strSql += " order by 費目CD"

                Cdb = New clsDB(strSql)
                Cdb.pConn = wCon
                Cdb.read()
                DtHimoku = Cdb.pTable.Copy
                DvHimoku = New DataView(DtHimoku)

                'コンボボックスに項を追加する
                CmbHimoku.Items.Add("")
                ' Combo index 0 is a blank entry that means no fee-item filter; the remaining
                ' entries follow 費目CD order, the same order as the rows in DtHimoku.
                For w_i As Integer = 0 To Cdb.pTable.Rows.Count - 1
                    CmbHimoku.Items.Add(Cdb.pTable.Rows(w_i)("費目名").ToString)
                Next w_i

                ' CmbKbn_SelectedIndexChanged maps index 1 and index 2 to 徴収区分 codes 0 and 1; the
                ' blank entry leaves LblKbn empty, so no collection-type filter applies.
                CmbKbn.Items.Add("")
                CmbKbn.Items.Add("口座振替")
                CmbKbn.Items.Add("現   金")
                LblKbn.Text = ""

            End Using

        Catch ex As Exception
            ' A load failure is only reported; the form stays open with whatever combo items were
            ' added before the error.
            MessageBox.Show(ex.Message, "Form1_Loadでエラー")
        End Try
    End Sub

    '-------------------------------------------------------
    '   「印刷」Click処理
    '-------------------------------------------------------
    Private Sub btnExec_Click(sender As Object, e As EventArgs) Handles btnExec.Click


        ' Written back trimmed because DataMk reads the text boxes directly when it builds its
        ' WHERE clause.
        TxtGakunen.Text = TxtGakunen.Text.Trim
        TxtKumi.Text = TxtKumi.Text.Trim
        TxtBango.Text = TxtBango.Text.Trim

        '----------------------------------------
        '   入力チェック
        '----------------------------------------
        If Not String.IsNullOrEmpty(TxtGakunen.Text) Then
            ' An empty box skips the check and means no filter; a non-numeric value stops here,
            ' before any query runs.
            If Not Integer.TryParse(TxtGakunen.Text, IntGakunen) Then
                MessageBox.Show("学年は数値を入力してください")
                Exit Sub
            End If
        End If

        If Not String.IsNullOrEmpty(TxtKumi.Text) Then
            If Not Integer.TryParse(TxtKumi.Text, IntKumi) Then
                MessageBox.Show("組は数値を入力してください")
                Exit Sub
            End If
        End If

        If Not String.IsNullOrEmpty(TxtBango.Text) Then
            If Not Integer.TryParse(TxtBango.Text, IntBango) Then
                MessageBox.Show("番号は数値を入力してください")
                Exit Sub
            End If
        End If

        '----------------------------------------
        '   データ作成
        '----------------------------------------
        DataMk()

        If Not (wTableWaku.Rows.Count > 0) Then
            MessageBox.Show("印刷するデータはありません")
            Exit Sub
        End If

        ' Pages hold 30 rows each. VB's / is floating division, so 65 rows gives Ceiling(2.1667) =
        ' 3 pages.
        intMaxPage = CInt(Math.Ceiling(wTableWaku.Rows.Count / 30))
        ' Reset so that the first PrintPage call starts at page 1 and row 0.
        intPage = 0
        intGyo = 0

        '----------------------------------------
        '   印刷時の設定をしておく
        '   プレビュー時にもこのデータでプレビューされる
        '----------------------------------------
        PrintDocument1.DefaultPageSettings.Landscape = True '横向印刷
        ' The preview opens maximized at the first page, at 100% zoom.
        PrintPreviewDialog1.PrintPreviewControl.StartPage = 0
        PrintPreviewDialog1.PrintPreviewControl.Zoom = 1

        PrintPreviewDialog1.WindowState = FormWindowState.Maximized

        '----------------------------------------
        '   印刷の準備
        '----------------------------------------
        Dim dialog As New System.Windows.Forms.PrintDialog
        dialog.Document = PrintDocument1
        ' The preview opens only after the printer dialog is confirmed, and it renders from the
        ' same PrintDocument1 settings.
        If dialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            '----------------------------------------
            '   印刷実施
            '----------------------------------------
            PrintPreviewDialog1.ShowDialog()
        End If
    End Sub

    Private Sub DataMk()

        Dim StrGroupBy As String                    'Group By文字列

        ' Column totals for plan rows (1) and payment rows (2). Index n holds result column 6+n,
        ' so indexes 0-11 are April through March and index 12 is 金額計.
        Dim GokeiKin1(13) As Decimal
        Dim GokeiKin2(13) As Decimal

        '----------------------------------------
        '   生徒台帳マスタ、
        '   納入計画パタンマスタ、
        '　　の件数を入金マスタより
        '----------------------------------------
        Using wCon As New OleDbConnection

            wCon.ConnectionString = mdl_conn
            wCon.Open()

            '----------------------------------------
            '   納入パタンより
            '----------------------------------------
            strSql = "select N.年度,N.区分,S.学年,S.クラス,S.番号,S.児童名"
            ' Column order matters: the loops below address the sums by index, from 6 (金額04) to 18
            ' (金額計), which follow the six key columns.
            strSql += ",sum(金額04) as 金額04,sum(金額05) as 金額05,sum(金額06) as 金額06,sum(金額07) as 金額07,sum(金額08) as 金額08"
            strSql += ",sum(金額09) as 金額09,sum(金額10) as 金額10,sum(金額11) as 金額11,sum(金額12) as 金額12,sum(金額01) as 金額01"
            strSql += ",sum(金額02) as 金額02,sum(金額03) as 金額03,sum(金額計) as 金額計,max(備考) as 備考,N.SSEQ"
            ' When a collection type is chosen, 徴収区分 is filtered and grouped on. Otherwise it is
            ' aggregated with Min, so it can stay in the select list without splitting the groups.
            If Not String.IsNullOrEmpty(LblKbn.Text) Then
                strSql += ",S.徴収区分"
            Else
                strSql += ",Min(S.徴収区分) As 徴収区分"
            End If

            strSql += " from 納入計画パ N"
            strSql += " left outer join 生徒台帳 S on S.SSEQ = N.SSEQ"
            strSql += " where N.年度=" & mdl_西暦年度.ToString
            ' Plan rows whose left join found no student have a null 学年, so this condition drops
            ' them.
            strSql += " and S.学年>0"
            ' Grade, class and number go into the SQL as text; btnExec_Click has already checked
            ' that they parse as integers.
            If Not String.IsNullOrEmpty(TxtGakunen.Text) Then strSql += " and S.学年=" & TxtGakunen.Text.Trim
            If Not String.IsNullOrEmpty(TxtKumi.Text) Then strSql += " and S.クラス=" & TxtKumi.Text.Trim
            If Not String.IsNullOrEmpty(TxtBango.Text) Then strSql += " and S.番号=" & TxtBango.Text.Trim
            ' Quotes in the fee-item name are doubled to keep the SQL literal intact.
            If Not String.IsNullOrEmpty(CmbHimoku.Text) Then strSql += " and N.費目名=" & "'" & CmbHimoku.Text.Trim.Replace("'", "''") & "'"
            If Not String.IsNullOrEmpty(LblKbn.Text) Then strSql += " and S.徴収区分=" & LblKbn.Text.Trim
            If Not String.IsNullOrEmpty(LblKbn.Text) Then
                ' 旧よりのグループ化項目に、変数の徴収区分を加える
                StrGroupBy = "N.年度,S.学年,S.クラス,S.番号,N.区分,S.児童名,N.SSEQ,S.徴収区分"
                strSql += " group by " & StrGroupBy
            Else
                StrGroupBy = "N.年度,S.学年,S.クラス,S.番号,N.区分,S.児童名,N.SSEQ"
                strSql += " group by " & StrGroupBy
            End If

            ' This orders by grade descending, but the final sort at the end of DataMk reorders
            ' the rows by ascending grade.
            StrGroupBy = "N.年度,S.学年 desc,S.クラス,S.番号,N.区分,S.児童名,N.SSEQ"
            strSql += " order by " & StrGroupBy

            wDB = New clsDB(strSql)
            wDB.pConn = wCon
            wDB.read()

            ' Two copies are made: wTable stays as the plan rows to iterate over, while the
            ' payment rows are added to wTableWaku.
            wTable = wDB.pTable.Copy
            wTableWaku = wDB.pTable.Copy

            '----------------------------------------
            '   入金マスタより
            '----------------------------------------
            strSql = "select SSEQ,月分,SUM(金額) as 入金額 from 入金"
            ' Sums payments only where 徴収区分 is below 5 and the year is the current one, giving one
            ' total per student and month.
            strSql += " where 徴収区分<5"
            strSql += " and 年度=" + mdl_西暦年度.ToString
            ' 対象科目に指定があったとき
            If Not String.IsNullOrEmpty(CmbHimoku.Text) Then
                ' 画面より指定の対象科目コードを取得する
                DvHimoku.RowFilter = ""
                ' The filter matches on the fee-item name; the first matching row's 費目CD limits
                ' the payments to the chosen fee item.
                DvHimoku.RowFilter = "費目名=" & "'" & CmbHimoku.Text.Replace("'", "''") & "'"
                ' 事前に取得のヒモクCDを、SQL文の末尾に追加する
                strSql += " and 費目CD=" & DvHimoku(0)("費目CD").ToString
            End If
            strSql += " group by SSEQ,月分"
            strSql += " order by SSEQ"

            wDB = New clsDB(strSql)
            wDB.pConn = wCon
            wDB.read()

            Dim tableKin As New DataTable
            Dim viewKin As New DataView
            Dim filterStr As String

            tableKin = wDB.pTable.Copy
            viewKin = New DataView(tableKin)

            '----------------------------------------
            '   徴収額
            '----------------------------------------
            filterStr = ""
            ' For each plan row, the payment view is narrowed to that student's SSEQ, and a 区分=2
            ' row is built beside the plan row.
            For wRow As Integer = 0 To wTable.Rows.Count - 1
                filterStr = "SSEQ=" & wTable.Rows(wRow)("SSEQ").ToString
                viewKin.RowFilter = filterStr

                Dim row As DataRow = wTableWaku.NewRow

                row("年度") = mdl_西暦年度
                row("区分") = 2
                row("学年") = wTable.Rows(wRow)("学年")
                row("クラス") = wTable.Rows(wRow)("クラス")
                row("番号") = wTable.Rows(wRow)("番号")
                row("児童名") = wTable.Rows(wRow)("児童名")
                row("備考") = wTable.Rows(wRow)("備考")
                row("SSEQ") = wTable.Rows(wRow)("SSEQ")

                ' Columns 6 to 18 are the twelve monthly amounts and 金額計. Zeroing them lets months
                ' without payments print as blank cells and gives the += below a starting value of
                ' zero.
                For wCnt As Integer = 6 To 18
                    row(wCnt) = 0
                Next wCnt

                If viewKin.Count > 0 Then
                    For wRecCnt As Integer = 0 To viewKin.Count - 1
                        ' 月分 picks the column: a payment for month 4 goes to 金額04 and one for
                        ' month 1 goes to 金額01. 金額計 gets the same amount added, so it equals the
                        ' sum of the months filled in.
                        row("金額" & CInt(viewKin(wRecCnt)("月分")).ToString("00")) = viewKin(wRecCnt)("入金額")
                        row("金額計") += viewKin(wRecCnt)("入金額")
                    Next wRecCnt
                End If

                wTableWaku.Rows.Add(row)
                viewKin.RowFilter = ""
            Next wRow

            '----------------------------------------
            '   入金額
            '----------------------------------------
            Dim table As New DataTable
            Dim view As DataView

            ' Totals are summed and appended on a copy; wTableWaku is only replaced at the end.
            table = wTableWaku.Copy
            view = New DataView(table)

            '----------------------------------------
            '   別々に集計（徴収対象額・入金額）
            '----------------------------------------
            For Kbn As Integer = 1 To 2

                ' Rows are split by 区分: 区分 1 accumulates into GokeiKin1 and 区分 2 into GokeiKin2.
                view.RowFilter = "区分=" & Kbn.ToString

                For wRow As Integer = 0 To view.Count - 1

                    For wCol As Integer = 6 To 18
                        If Kbn = 1 Then
                            ' wCol - 6 maps column 6 (金額04) to index 0 and column 18 (金額計) to
                            ' index 12.
                            GokeiKin1(wCol - 6) += CDec(view(wRow)(wCol))
                        Else
                            GokeiKin2(wCol - 6) += CDec(view(wRow)(wCol))
                        End If

                    Next wCol
                Next wRow

            Next Kbn

            '----------------------------------------
            '   合計追加
            '----------------------------------------
            For wKbn As Integer = 1 To 2
                Dim row As DataRow = table.NewRow

                row("年度") = mdl_西暦年度
                row("区分") = wKbn
                ' 学年 999 makes the total rows sort after the student rows, and PrintPage leaves
                ' the grade-class-number cell blank for them.
                row("学年") = 999
                row("クラス") = 0
                row("番号") = 0
                If wKbn = 1 Then
                    ' Only the 区分=1 total row carries the label, because PrintPage prints names
                    ' only on 徴収 rows.
                    row("児童名") = "金額合計"
                Else
                    row("児童名") = ""
                End If
                row("備考") = ""
                row("SSEQ") = 0

                For wCnt As Integer = 6 To 18
                    If wKbn = 1 Then
                        row(wCnt) = GokeiKin1(wCnt - 6)
                    Else
                        row(wCnt) = GokeiKin2(wCnt - 6)
                    End If
                Next wCnt

                table.Rows.Add(row)

            Next wKbn

            view = New DataView(table)

            '最終的にワークテーブルにコピー
            If CBChoshu.Checked Then
                ' When CBChoshu is checked, only the collection (区分=1) rows are kept, including
                ' the plan-total row.
                view.RowFilter = "区分=1"
            Else
                view.RowFilter = ""
            End If
            ' Putting 区分 last in the sort places each student's 徴収 row directly above their 入金
            ' row; PrintPage prints the pair as an upper and a lower line.
            view.Sort = "学年,クラス,番号,区分"
            wTableWaku = view.ToTable.Copy
        End Using

    End Sub

    '-------------------------------------------------------
    '   印刷処理
    '-------------------------------------------------------
    Private Sub PrintDocument1_PrintPage(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        If CBChoshu.Checked Then
            ' The template is picked by CBChoshu, the same flag that removed the 入金 rows in
            ' DataMk.
            PrintControl1.OpenFile(Application.StartupPath & "\ReportN\02納入台帳Cho.rpr")
        Else
            PrintControl1.OpenFile(Application.StartupPath & "\ReportN\02納入台帳.rpr")
        End If

        Dim GrpGrafic As Graphics = e.Graphics

        '----------------------------------------
        '   印刷処理
        '----------------------------------------
        '改頁制御
        intPage += 1
        ' While HasMorePages is True, PrintDocument raises this event again, until intPage reaches
        ' the page count set in btnExec_Click.
        If intPage = intMaxPage Then
            e.HasMorePages = False
        Else
            e.HasMorePages = True
        End If
        Dim j As Integer = 0    '明細行カウンター
        Dim H As Integer = 0    '改頁キー学年

        Dim C As Integer = 0

        PrintControl1.SetText("TxtPrintDate", "印刷日: " & Today.ToShortDateString)
        PrintControl1.SetText("TxtPage", "Page: " & intPage.ToString)
        PrintControl1.SetText("TxtSeitoKo", mdl_SeitoKoumoku)
        If Not String.IsNullOrEmpty(CmbHimoku.Text) Then
            PrintControl1.SetText("Txt費目名", "(" & CmbHimoku.Text & ")")
        End If

        H = 9900
        '----------------------------------------
        '   明細印刷
        '----------------------------------------
        intMeisaiSta = 30 * intPage
        ' The end row is 30 × intPage, capped at the row count; with 65 rows, page 3 ends at 65
        ' instead of 90.
        If wTableWaku.Rows.Count < intMeisaiSta Then intMeisaiSta = wTableWaku.Rows.Count

        ' The loop starts at intGyo, where the previous page stopped, because intGyo is a field
        ' that advances once per printed row.
        For I As Integer = intGyo To intMeisaiSta - 1
            j = j + 1

            Dim I2 As Integer = intGyo - (30 * (intPage - 1))
            Dim wKbn As String

            wKbn = wTableWaku.Rows(I)("区分").ToString
            '----------------------------------------
            '   上段（徴収対象額）
            '----------------------------------------
            If wKbn = "1" Then
                '学年・クラス・番号
                '　省略（学級担任以外だったとき
                If Not wTableWaku.Rows(I)("学年").ToString = "999" Then
                    ' Total rows (学年 999) leave the grade-class-number cell blank.
                    PrintControl1.SetTableCellText("Table1", I2, 0, wTableWaku.Rows(I)("学年").ToString & "-" & wTableWaku.Rows(I)("クラス").ToString & "-" & wTableWaku.Rows(I)("番号").ToString)
                End If
                PrintControl1.SetTableCellText("Table1", I2, 1, wTableWaku.Rows(I)("児童名").ToString)

                PrintControl1.SetTableCellText("Table1", I2, 2, "徴 収")
            Else
                '----------------------------------------
                '   下段（入金額）
                '----------------------------------------
                PrintControl1.SetTableCellText("Table1", I2, 2, "入 金")
            End If
            ' Table columns 3 to 14 are April through March and column 15 is the total. The #,###
            ' format prints zero as an empty cell.
            PrintControl1.SetTableCellText("Table1", I2, 3, CDec(wTableWaku.Rows(I)("金額04").ToString).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", I2, 4, CDec(wTableWaku.Rows(I)("金額05").ToString).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", I2, 5, CDec(wTableWaku.Rows(I)("金額06").ToString).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", I2, 6, CDec(wTableWaku.Rows(I)("金額07").ToString).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", I2, 7, CDec(wTableWaku.Rows(I)("金額08").ToString).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", I2, 8, CDec(wTableWaku.Rows(I)("金額09").ToString).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", I2, 9, CDec(wTableWaku.Rows(I)("金額10").ToString).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", I2, 10, CDec(wTableWaku.Rows(I)("金額11").ToString).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", I2, 11, CDec(wTableWaku.Rows(I)("金額12").ToString).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", I2, 12, CDec(wTableWaku.Rows(I)("金額01").ToString).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", I2, 13, CDec(wTableWaku.Rows(I)("金額02").ToString).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", I2, 14, CDec(wTableWaku.Rows(I)("金額03").ToString).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", I2, 15, CDec(wTableWaku.Rows(I)("金額計").ToString).ToString("#,###"))

            ' Advanced for each row so the next page continues where this one ended.
            intGyo += 1
            If Not IsDBNull(wTableWaku.Rows(I)("学年")) Then
                H = CInt(wTableWaku.Rows(I)("学年"))
            Else
                H = 0
            End If

        Next I

        '----------------------------------------
        '   印刷実行（プレビュー）
        '----------------------------------------
        PrintControl1.PrintPage(GrpGrafic)

        ' Reset after the last page, so a later run of the document, such as printing from the
        ' preview, starts again at page 1.
        If intMaxPage = intPage Then
            intPage = 0
            intGyo = 0
        End If

    End Sub

    '-------------------------------------------------------
    '   「終了」Click処理
    '-------------------------------------------------------
    Private Sub btnEnd_Click(sender As Object, e As EventArgs) Handles btnEnd.Click
        Close()
    End Sub

    '-------------------------------------------------------
    '   CmbKbn_SelectedIndexChanged処理
    '-------------------------------------------------------
    Private Sub CmbKbn_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbKbn.SelectedIndexChanged
        If CmbKbn.SelectedIndex > -1 Then
            ' The index is turned into a string and compared with the integer cases. Blank (0)
            ' clears the filter, 口座振替 (1) sets code 0 and 現金 (2) sets code 1, and DataMk uses the
            ' code as S.徴収区分.
            Select Case CmbKbn.SelectedIndex.ToString.Trim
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
