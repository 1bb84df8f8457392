''' <summary>
''' Builds and prints a landscape ledger that sets each student's planned monthly amounts against
''' the payments received in the same year. btnExec_Click checks the grade, class and number
''' filters. DataMk then queries the plan and payment tables, adds one payment row per plan row and
''' two grand-total rows, and leaves the sorted result in wTableWaku. PrintPage lays that table out
''' 30 rows a page through PrintControl1. intPage and intGyo are cursors shared between calls:
''' btnExec_Click resets them before each run and PrintPage resets them after the last page. The
''' payment-method combo sets LblKbn, which DataMk reads as an extra filter.
''' </summary>
Public Class frmPrnDaicho
    Dim strSql As String
    Dim wDB As clsDB
    ''' <summary>
    ''' Plan rows as returned by the first query in DataMk; each of them yields one payment row.
    ''' </summary>
    Dim wTable As New DataTable
    ''' <summary>
    ''' Rows actually printed once DataMk finishes: plan rows, payment rows and total rows, read in
    ''' order by PrintPage.
    ''' </summary>
    Dim wTableWaku As New DataTable
    Dim wTableKensuu As New DataTable
    Private strTitle As String        '表題
    Private intNendo As Integer       '年度
    Private strHakkoNo As String      '発行日

    ''' <summary>
    ''' Set in btnExec_Click from the final row count at 30 rows a page; PrintPage stops when
    ''' intPage reaches it.
    ''' </summary>
    Private intMaxPage As Integer = 1               '最大ページ数
    Private intPage As Integer = 0                  'ページカウント
    Private intMaxGyo As Integer = 33              '1ページの最大行数
    ''' <summary>
    ''' Absolute index into wTableWaku of the next row to print; it carries over from one PrintPage
    ''' call to the next.
    ''' </summary>
    Private intGyo As Integer = 0                   '行カウント
    Private intMeisaiSta As Integer = 2             '明細開始行位置
    Private IntGakunen As Integer
    Private IntKumi As Integer
    Private IntBango As Integer

#Region " プロパティ定義 "
    Public Property pTitle() As String
        Set(ByVal Value As String)
            strTitle = Value
        End Set
        Get
            Return strTitle
        End Get
    End Property

    Public Property pNendo() As Integer
        Set(ByVal Value As Integer)
            intNendo = Value
        End Set
        Get
            Return intNendo
        End Get
    End Property


    Public Property pHakkoNo() As String
        Set(ByVal Value As String)
            strHakkoNo = Value
        End Set
        Get
            Return strHakkoNo
        End Get
    End Property

#End Region

    Private Sub frmPrnHimokuM_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            '徴収区分
            CmbKbn.Items.Add("")
            ' Index 1 and 2 become the 徴収区分 codes 0 and 1 in CmbKbn_SelectedIndexChanged; the
            ' blank entry means no filter.
            CmbKbn.Items.Add("口座振替")
            CmbKbn.Items.Add("現   金")
            LblKbn.Text = ""

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Form1_Loadでエラー")
        End Try
    End Sub

    Private Sub btnExec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExec.Click

        ' Trimmed back into the boxes, so a box holding only spaces counts as empty here and in
        ' DataMk.
        TxtGakunen.Text = TxtGakunen.Text.Trim
        TxtKumi.Text = TxtKumi.Text.Trim
        TxtBango.Text = TxtBango.Text.Trim

        ' A blank box means no filter on that column; anything else must pass IsNumeric because
        ' DataMk converts it with CDec and puts it into the SQL.
        If Not String.IsNullOrEmpty(TxtGakunen.Text) Then
            If Not IsNumeric(TxtGakunen.Text) Then
                MessageBox.Show("学年は数値を入力してください")
                Exit Sub
            End If
        End If

        If Not String.IsNullOrEmpty(TxtKumi.Text) Then
            If Not IsNumeric(TxtKumi.Text) Then
                MessageBox.Show("組は数値を入力してください")
                Exit Sub
            End If
        End If

        If Not String.IsNullOrEmpty(TxtBango.Text) Then
            If Not IsNumeric(TxtBango.Text) Then
                MessageBox.Show("番号は数値を入力してください")
                Exit Sub
            End If
        End If

        'データ作成
        DataMk()
        ' Payment rows are built only from plan rows, so no plan rows means nothing to print.
        If wTable.Rows.Count = 0 Then
            MessageBox.Show("印刷するデータはありません")
            Exit Sub
        End If

        '最大ページ
        intMaxPage = Math.Ceiling(wTableWaku.Rows.Count / 30)
        ' The page count above uses the final wTableWaku, totals included; e.g. 65 rows give
        ' Ceiling(65/30) = 3 pages.
        intPage = 0
        intGyo = 0

        '印刷メソッドの呼び出し

        Me.PrintDocument1.DefaultPageSettings.Landscape = True

        PrintPreviewDialog1.PrintPreviewControl.StartPage = 0   '表示されるページ
        PrintPreviewDialog1.PrintPreviewControl.Zoom = 1.0     '表示サイズ
        Me.PrintPreviewDialog1.WindowState = FormWindowState.Maximized
        Dim PrDialog As New PrintDialog
        PrDialog.Document = PrintDocument1
        ' Cancelling the printer dialog skips the preview; the built data stays until the next
        ' click rebuilds it.
        If PrDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            PrintPreviewDialog1.ShowDialog()
        End If


    End Sub

    Private Sub DataMk()
        Dim SelKey1 As String
        ' Elements 0 to 12 hold April to March plus 金額計, matching row ordinals 6 to 18.
        Dim TotalPrice01(13) As Decimal '徴収 合計用
        Dim TotalPrice02(13) As Decimal '入金 合計用

        ''データ取得
        Using PrevConn As New System.Data.OleDb.OleDbConnection
            PrevConn.ConnectionString = mdl_conn
            PrevConn.Open()

            ' Sums plan amounts per student and 区分; the column order matters because later code
            ' addresses ordinals 6 to 18 as 金額04 to 金額03 and 金額計.
            strSql = "select N.年度,N.区分,S.学年,S.クラス,S.番号,S.児童名"
            strSql += ",sum(金額04) as 金額04,sum(金額05) as 金額05,sum(金額06) as 金額06,sum(金額07) as 金額07,sum(金額08) as 金額08"
            strSql += ",sum(金額09) as 金額09,sum(金額10) as 金額10,sum(金額11) as 金額11,sum(金額12) as 金額12,sum(金額01) as 金額01"
            strSql += ",sum(金額02) as 金額02,sum(金額03) as 金額03,sum(金額計) as 金額計,max(備考) as 備考,N.SSEQ"
            ' With a method filter 徴収区分 is grouped on directly; without one it is taken as Min so
            ' it can stay in the select list without entering the group by.
            If Not String.IsNullOrEmpty(LblKbn.Text) Then
                strSql += ",S.徴収区分"
            Else
                strSql += ",Min(S.徴収区分) As 徴収区分"
            End If
            strSql += " from 納入計画パ N"
            strSql += " left outer join 生徒台帳 S on S.SSEQ = N.SSEQ"
            ' S.学年>0 drops plan rows with no matching student, since the outer join gives them a
            ' null grade.
            strSql += " where N.年度=" & mdl_西暦年度.ToString & " and S.学年>0"
            If Not String.IsNullOrEmpty(TxtGakunen.Text) Then
                ' Invariant culture keeps the number text free of locale separators inside the
                ' SQL.
                strSql += " and S.学年=" & CDec(TxtGakunen.Text.Trim).ToString(System.Globalization.CultureInfo.InvariantCulture)
            End If
            If Not String.IsNullOrEmpty(TxtKumi.Text) Then
                strSql += " and S.クラス=" & CDec(TxtKumi.Text.Trim).ToString(System.Globalization.CultureInfo.InvariantCulture)
            End If
            If Not String.IsNullOrEmpty(TxtBango.Text) Then
                strSql += " and S.番号=" & CDec(TxtBango.Text.Trim).ToString(System.Globalization.CultureInfo.InvariantCulture)
            End If
            If Not String.IsNullOrEmpty(LblKbn.Text) Then
                ' LblKbn only ever holds "0" or "1" when not blank, as set from the combo.
                strSql += " and S.徴収区分=" & LblKbn.Text.Trim
            End If

            If Not String.IsNullOrEmpty(LblKbn.Text) Then
                SelKey1 = "N.年度,S.学年,S.クラス,S.番号,N.区分,S.児童名,N.SSEQ,S.徴収区分"
                strSql += " group by " & SelKey1
            Else
                SelKey1 = "N.年度,S.学年,S.クラス,S.番号,N.区分,S.児童名,N.SSEQ"
                strSql += " group by " & SelKey1
            End If

            ' This order is replaced by the DataView sort at the end of DataMk.
            SelKey1 = "N.年度,S.学年 desc,S.クラス,S.番号,N.区分,S.児童名,N.SSEQ"
            strSql += " order by " & SelKey1

            wDB = New clsDB(strSql)
            wDB.pConn = PrevConn
            wDB.read()

            '元データの格納
            wTable = wDB.pTable.Copy

            '帳票データ退避
            wTableWaku = wDB.pTable.Copy

            '入金額 計
            strSql = "select SSEQ,月分,SUM(金額) as 入金額"
            strSql += " from 入金"
            strSql += " where 徴収区分<5"
            strSql += " and 年度=" & mdl_西暦年度.ToString
            strSql += " group by SSEQ,月分 order by SSEQ"
            wDB = New clsDB(strSql)
            wDB.pConn = PrevConn
            wDB.read()
            Dim wNyuTable As New DataTable
            Dim wNyuDv As New DataView
            wNyuTable = wDB.pTable.Copy
            wNyuDv = New DataView(wNyuTable)
            Dim WSelKey As String = ""

            ' Each plan row gets a matching payment row appended to wTableWaku, built from that
            ' student's filtered payments.
            For ii As Integer = 0 To wTable.Rows.Count - 1
                WSelKey = "SSEQ=" & wTable.Rows(ii)("SSEQ").ToString
                wNyuDv.RowFilter = WSelKey

                Dim wRow As DataRow = wTableWaku.NewRow
                wRow("年度") = mdl_西暦年度
                ' 区分 2 marks a payment row: PrintPage prints it as 入 金 without a name, and the
                ' totals loop sums it into TotalPrice02.
                wRow("区分") = 2
                wRow("学年") = wTable.Rows(ii)("学年")
                wRow("クラス") = wTable.Rows(ii)("クラス")
                wRow("番号") = wTable.Rows(ii)("番号")
                wRow("児童名") = wTable.Rows(ii)("児童名")
                wRow("備考") = wTable.Rows(ii)("備考")
                wRow("SSEQ") = wTable.Rows(ii)("SSEQ")
                ' Ordinals 6 to 18 are the twelve months and 金額計; zeroing them gives months
                ' without payments a 0 and lets 金額計 be accumulated below.
                For jj = 6 To 18
                    wRow(jj) = 0
                Next

                If wNyuDv.Count > 0 Then
                    For jj = 0 To wNyuDv.Count - 1
                        ' 月分 picks the column: a payment for month 4 goes to 金額04, month 12 to
                        ' 金額12.
                        wRow("金額" & CInt(wNyuDv(jj)("月分")).ToString("00")) = wNyuDv(jj)("入金額")
                        wRow("金額計") += wNyuDv(jj)("入金額")

                    Next
                End If

                wTableWaku.Rows.Add(wRow)
                wNyuDv.RowFilter = ""

            Next

            '合計
            Dim wTable2 As New DataTable
            ' Totals are summed on a copy, to which the two total rows are then added.
            wTable2 = wTableWaku.Copy
            Dim wTable2Dv As New DataView(wTable2)

            For ii = 1 To 2

                ' Only 区分 1 and 2 are summed; e.g. two students planned 5,000 and 3,000 for April
                ' give TotalPrice01(0) = 8,000.
                wTable2Dv.RowFilter = "区分=" & ii.ToString
                For jj As Integer = 0 To wTable2Dv.Count - 1

                    For kk = 6 To 18

                        If ii = 1 Then
                            TotalPrice01(kk - 6) += CDec(wTable2Dv(jj)(kk))
                        Else
                            TotalPrice02(kk - 6) += CDec(wTable2Dv(jj)(kk))
                        End If

                    Next

                Next
            Next

            For ii = 1 To 2

                '納入台帳ワークデータの格納
                Dim wRow As DataRow = wTable2.NewRow
                wRow("年度") = mdl_西暦年度
                wRow("区分") = ii
                ' Grade 999 makes the total rows sort after the student grades, and PrintPage uses
                ' it to leave the grade-class-number cell empty.
                wRow("学年") = 999
                wRow("クラス") = 0
                wRow("番号") = 0
                If ii = 1 Then
                    ' Only the plan total carries the label; the payment total row prints under it
                    ' as 入 金.
                    wRow("児童名") = "金額合計"
                Else
                    wRow("児童名") = ""
                End If
                wRow("備考") = ""
                wRow("SSEQ") = 0
                For jj = 6 To 18
                    If ii = 1 Then
                        wRow(jj) = TotalPrice01(jj - 6)
                    Else
                        wRow(jj) = TotalPrice02(jj - 6)
                    End If
                Next
                wTable2.Rows.Add(wRow)
            Next

            wTable2Dv = New DataView(wTable2)
            ' With CBChoshu checked only 区分 1 rows, plan total included, are kept, and PrintPage
            ' loads the 02納入台帳Cho layout.
            If CBChoshu.Checked Then
                wTable2Dv.RowFilter = "区分=1"
            Else
                wTable2Dv.RowFilter = ""
            End If
            ' Sorting by 区分 last puts each student's payment row directly below the plan row.
            wTable2Dv.Sort = "学年,クラス,番号,区分"
            wTableWaku = wTable2Dv.ToTable.Copy

        End Using
    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        If CBChoshu.Checked Then
            ' The layout file is opened again on each page before its cells are filled.
            PrintControl1.OpenFile(Application.StartupPath & "\ReportN\02納入台帳Cho.rpr")
        Else
            PrintControl1.OpenFile(Application.StartupPath & "\ReportN\02納入台帳.rpr")
        End If

        Dim wGr As Graphics = e.Graphics    'これより先は書けないためここで定義

        intPage += 1                        'ページカウントを更新

        '最終ページのとき印刷をexitする
        If intPage = intMaxPage Then
            e.HasMorePages = False
        Else
            e.HasMorePages = True
        End If

        Dim wCnt As Integer = 0        'データカウント
        Dim IntRow As Integer          '学年退避用

        '固定枠
        Dim ix As Integer = 0
        PrintControl1.SetText("TxtPrintDate", "印刷日: " & Today.ToShortDateString)
        PrintControl1.SetText("TxtPage", "Page: " & intPage.ToString)
        PrintControl1.SetText("TxtSeitoKo", mdl_SeitoKoumoku)

        IntRow = 9900

        'データセット
        '印刷データ抽出開始位置
        '= 1ページ最大行数 * 印刷ページ数
        Dim wpageMax As Integer
        ' Rows intGyo to 30*intPage-1 belong to this page; e.g. with 65 rows, page 3 covers rows
        ' 60 to 64 after the clip below.
        wpageMax = 30 * intPage

        '帳票明細項目にデータを表示
        If wTableWaku.Rows.Count < wpageMax Then
            wpageMax = wTableWaku.Rows.Count
        End If

        For i As Integer = intGyo To wpageMax - 1

            wCnt += 1
            Dim CntGyo As Integer

            ' Cell row within the table: absolute index minus the rows on earlier pages, e.g.
            ' intGyo 35 on page 2 gives row 5.
            CntGyo = intGyo - 30 * (intPage - 1)

            ' Plan rows get the grade-class-number key and the name; payment rows get only the 入 金
            ' label, so they read as the line beneath the student.
            If wTableWaku.Rows(i)("区分").ToString = "1" Then
                If wTableWaku.Rows(i)("学年").ToString <> "999" Then
                    PrintControl1.SetTableCellText("Table1", CntGyo, 0, wTableWaku.Rows(i)("学年").ToString & "-" & wTableWaku.Rows(i)("クラス").ToString & "-" & wTableWaku.Rows(i)("番号").ToString)
                End If
                PrintControl1.SetTableCellText("Table1", CntGyo, 1, wTableWaku.Rows(i)("児童名").ToString)
                PrintControl1.SetTableCellText("Table1", CntGyo, 2, "徴 収")
            Else
                PrintControl1.SetTableCellText("Table1", CntGyo, 2, "入 金")
            End If
            ' #,### prints 1234567 as 1,234,567 and a zero amount as an empty cell.
            PrintControl1.SetTableCellText("Table1", CntGyo, 3, CDec(wTableWaku.Rows(i)("金額04").ToString).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", CntGyo, 4, CDec(wTableWaku.Rows(i)("金額05").ToString).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", CntGyo, 5, CDec(wTableWaku.Rows(i)("金額06").ToString).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", CntGyo, 6, CDec(wTableWaku.Rows(i)("金額07").ToString).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", CntGyo, 7, CDec(wTableWaku.Rows(i)("金額08").ToString).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", CntGyo, 8, CDec(wTableWaku.Rows(i)("金額09").ToString).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", CntGyo, 9, CDec(wTableWaku.Rows(i)("金額10").ToString).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", CntGyo, 10, CDec(wTableWaku.Rows(i)("金額11").ToString).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", CntGyo, 11, CDec(wTableWaku.Rows(i)("金額12").ToString).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", CntGyo, 12, CDec(wTableWaku.Rows(i)("金額01").ToString).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", CntGyo, 13, CDec(wTableWaku.Rows(i)("金額02").ToString).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", CntGyo, 14, CDec(wTableWaku.Rows(i)("金額03").ToString).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", CntGyo, 15, CDec(wTableWaku.Rows(i)("金額計").ToString).ToString("#,###"))

            ' Advancing intGyo lets the next PrintPage call pick up where this page ended.
            intGyo += 1

            If Not IsDBNull(wTableWaku.Rows(i)("学年")) Then
                IntRow = wTableWaku.Rows(i)("学年")
            Else
                IntRow = 0
            End If


        Next

        ' Draws the filled template onto the page graphics.
        PrintControl1.PrintPage(wGr)
        ' Resetting after the last page lets the preview print or re-render from page 1 without
        ' another click on btnExec.
        If intMaxPage = intPage Then
            intPage = 0
            intGyo = 0
        End If

    End Sub

    Private Sub btnEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnd.Click
        Me.Close()
    End Sub

    Private Sub CmbKbn_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbKbn.SelectedIndexChanged
        If CmbKbn.SelectedIndex > -1 Then
            ' The index is turned into text and matched against Integer cases; 口座振替 sets code 0,
            ' 現金 sets 1, and the blank entry clears the filter.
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
