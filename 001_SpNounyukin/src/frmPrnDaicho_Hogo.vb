' Prints a landscape ledger that lists, for each family row keyed by 長子SSEQ, the year's planned
' monthly amounts beside the amounts actually received, followed by grand totals. btnExec_Click
' checks the optional grade, class and number filters, and DataMk runs the plan and payment
' queries to build wTableWaku. PrintDocument1_PrintPage then writes 30 rows per page into a report
' layout through PrintControl1. The three steps share wTable, wTableWaku, intMaxPage, intPage and
' intGyo, so DataMk must run before the page count is set and printing starts. The
' collection-category combo stores a code in LblKbn, which DataMk reads as an extra filter.
Imports System.Data.OleDb.OleDbConnection
Imports System.Data.OleDb

Public Class frmPrnDaicho_Hogo

    Dim strSql As String '使用するSELECT分　　　
    Dim wDB As clsDB
    ''' <summary>
    ''' Holds one row per family from the plan query; btnExec_Click uses its row count to decide
    ''' whether anything matched.
    ''' </summary>
    Dim wTable As New DataTable
    ''' <summary>
    ''' Starts as a copy of wTable, gains one payment row per family and the two total rows in
    ''' DataMk, and is then replaced by the filtered and sorted rows that PrintPage walks through.
    ''' </summary>
    Dim wTableWaku As New DataTable
    Dim wTableKensuu As New DataTable

    '印字タイトル
    Dim strTitle As String
    '印字年度
    Dim intNendo As Integer

    Dim strHakkoNo As String

    ''' <summary>
    ''' Set in btnExec_Click from wTableWaku's row count; PrintPage reports no more pages once
    ''' intPage reaches it.
    ''' </summary>
    Dim intMaxPage As Integer = 1

    ''' <summary>
    ''' intPage counts the pages printed so far and intGyo is the next wTableWaku row to print; both
    ''' carry over from one PrintPage call to the next.
    ''' </summary>
    Dim intPage As Integer = 0
    Dim intMaxGyo As Integer = 33
    Dim intGyo As Integer = 0
    Dim intMeisaiSta As Integer = 2
    ''' <summary>
    ''' These receive TryParse results only to decide whether to stop; DataMk builds its filters
    ''' from the trimmed text boxes, not from these values.
    ''' </summary>
    Dim IntGakunen As Integer
    Dim IntKumi As Integer
    Dim IntBango As Integer

    Public Property pTitle() As String
        Get
            Return strTitle
        End Get
        Set(ByVal Value As String)
            strTitle = Value
        End Set
    End Property
    '年度
    Public Property pNendo() As Integer
        Get
            Return intNendo
        End Get
        Set(ByVal Value As Integer)
            intNendo = Value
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
    Private Sub frmPrnHimokuM_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            ' The empty first item lets the user pick no category; CmbKbn_SelectedIndexChanged
            ' turns the index into the code held in LblKbn.
            CmbKbn.Items.Add("")
            CmbKbn.Items.Add("口座振替")
            CmbKbn.Items.Add("現   金")

            LblKbn.Text = ""

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Form1_Loadでエラー")
        End Try
    End Sub

    Private Sub btnExec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExec.Click


        ' The trimmed text is written back because DataMk reads the text boxes directly; an empty
        ' box means no filter for that field.
        TxtGakunen.Text = TxtGakunen.Text.Trim
        TxtKumi.Text = TxtKumi.Text.Trim
        TxtBango.Text = TxtBango.Text.Trim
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


        DataMk()

        ' wTableWaku always holds the two total rows after DataMk, so the query result in wTable
        ' is what shows whether any family matched.
        If wTable.Rows.Count = 0 Then
            MessageBox.Show("印刷するデータはありません")
            Exit Sub
        End If

        'データ数／１頁分

        intMaxPage = Math.Ceiling(wTableWaku.Rows.Count / 30)

        ' Counters are reset so that each run starts at page 1, row 0; intMaxPage above rounds up
        ' to 30 rows a page, e.g. 20 families give 20 plan rows, 20 payment rows and 2 totals,
        ' which is 42 rows and therefore 2 pages.
        intPage = 0
        intGyo = 0
        PrintDocument1.DefaultPageSettings.Landscape = True
        '==プレビュー画面の初期ページを一ページ目に設定する
        PrintPreviewDialog1.PrintPreviewControl.StartPage = 0
        '==プレビュー画面での画面表示倍率を標準（100%）に設定する
        PrintPreviewDialog1.PrintPreviewControl.Zoom = 1
        '==プレビュー画面を最大化済み状態にする
        PrintPreviewDialog1.WindowState = FormWindowState.Maximized

        '印刷のダイアログの表示
        Dim pd As New PrintDialog
        ' The preview opens only if the print dialog returns OK, and the preview is what raises
        ' PrintPage for each page.
        pd.Document = PrintDocument1

        'ダイアログがOKならプレビュー表示
        If pd.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            '印刷プレビュー表示
            PrintPreviewDialog1.ShowDialog()
        End If

    End Sub

    ''' <summary>
    ''' Fills wTable with per-family plan sums and builds wTableWaku from it: one plan row (区分 from
    ''' the query) and one payment row (区分=2) per family, plus two total rows, filtered and sorted
    ''' for printing.
    ''' </summary>
    Private Sub DataMk()
        Dim str計上対象 As String

        ' Only indices 0 to 12 are used, one for each of columns 6 to 18 (the twelve months in
        ' April-to-March order plus 金額計).
        Dim arrKingaku As Decimal() = New Decimal(13) {}


        Dim arrKingakuChoshu As Decimal() = New Decimal(13) {}

        Using addCon As New OleDbConnection
            Dim rec As DataRow
            Dim i As Integer
            Dim j As Integer
            Dim k As Integer
            Dim str納入区分 As String
            '接続文字列作成

            addCon.ConnectionString = mdl_conn

            addCon.Open()

            ' The select order sets column positions: 0-5 are the identity columns, 6-17 are the
            ' months from 金額04 to 金額03, and 18 is 金額計; the numeric loops below depend on this.
            strSql = "select N.年度,N.区分,S.学年,S.クラス,S.番号,S.保護者名"

            strSql = strSql & ",sum(金額04) as 金額04,sum(金額05) as 金額05,sum(金額06) as 金額06,sum(金額07) as 金額07,sum(金額08) as 金額08"
            strSql = strSql & ",sum(金額09) as 金額09,sum(金額10) as 金額10,sum(金額11) as 金額11,sum(金額12) as 金額12,sum(金額01) as 金額01"
            strSql = strSql & ",sum(金額02) as 金額02,sum(金額03) as 金額03,sum(金額計) as 金額計,max(備考) as 備考,N.長子SSEQ"

            ' With a category chosen, 徴収区分 is grouped on; without one it is aggregated with Min,
            ' so the column exists in both shapes of the query.
            If Not String.IsNullOrEmpty(LblKbn.Text) Then
                strSql = strSql & ",S.徴収区分"
            Else
                strSql = strSql & ",Min(S.徴収区分) As 徴収区分"
            End If


            strSql = strSql & " from 納入計画パ N"

            If Not String.IsNullOrEmpty(LblKbn.Text) Then
                ' The joined subquery restricts 生徒台帳 to rows with 長子区分=1 for the current year, and
                ' optionally to the chosen category, so each family joins through one row.
                strSql = strSql & " right outer join (select * from 生徒台帳"
                strSql = strSql & " where"
                strSql = strSql & "     長子区分 =1"
                strSql = strSql & " and 年度     = " & mdl_西暦年度.ToString.Trim
                strSql = strSql & " and 徴収区分 = " & LblKbn.Text.Trim
                strSql = strSql & ") S on S.SSEQ = N.長子SSEQ"
            Else
                strSql = strSql & " right outer join (select * from 生徒台帳"
                strSql = strSql & " where"
                strSql = strSql & "     長子区分 =1"
                strSql = strSql & " and 年度     = " & mdl_西暦年度.ToString.Trim
                strSql = strSql & ") S on S.SSEQ = N.長子SSEQ"
            End If

            ' Grade, class, number and category filters are appended only when their boxes hold
            ' text; btnExec_Click has already checked that each one parses as an integer.
            strSql = strSql & " where N.年度=" + mdl_西暦年度.ToString + " and S.学年>0"

            If Not String.IsNullOrEmpty(TxtGakunen.Text) Then
                strSql = strSql & " and S.学年=" & TxtGakunen.Text.Trim
            End If

            If Not String.IsNullOrEmpty(TxtKumi.Text) Then
                strSql = strSql & " and S.クラス=" & TxtKumi.Text.Trim
            End If

            If Not String.IsNullOrEmpty(TxtBango.Text) Then
                strSql = strSql & " and S.番号=" & TxtBango.Text.Trim
            End If

            If Not String.IsNullOrEmpty(LblKbn.Text) Then
                strSql = strSql & " and S.徴収区分=" & LblKbn.Text.Trim
            End If

            If Not String.IsNullOrEmpty(LblKbn.Text) Then
                str計上対象 = "N.年度,S.学年     ,S.クラス,S.番号,N.区分,S.保護者名,N.長子SSEQ,S.徴収区分"
                strSql = strSql & " group by " & str計上対象
            Else
                str計上対象 = "N.年度,S.学年     ,S.クラス,S.番号,N.区分,S.保護者名,N.長子SSEQ"
                strSql = strSql & " group by " & str計上対象
            End If


            ' The descending grade order is later overridden by the DataView sort at the end of
            ' this method.
            str計上対象 = "N.年度,S.学年 desc,S.クラス,S.番号,N.区分,S.保護者名,N.長子SSEQ"

            strSql = strSql & " order by " & str計上対象

            '生徒台帳
            wDB = New clsDB(strSql)
            ' clsDB is given the SQL and the open connection; read fills pTable, which is copied
            ' before wDB is reused for the payment query.
            wDB.pConn = addCon

            wDB.read()
            wTable = wDB.pTable.Copy()

            wTableWaku = wDB.pTable.Copy()
            'wTable＝生徒台帳・wTableWakuはwTableから学生数に応じて行を増やしたもの

            strSql = "select 長子SSEQ,月分,SUM(金額) as 入金額 from 入金"
            ' Payments are summed per family and month, giving at most one row per 長子SSEQ and 月分.
            strSql = strSql & " where 徴収区分<5 and 年度=" & mdl_西暦年度.ToString.Trim
            strSql = strSql & " group by 長子SSEQ,月分 order by 長子SSEQ"

            '入金
            wDB = New clsDB(strSql)
            wDB.pConn = addCon

            wDB.read()

            Dim wTableNyuKin As New DataTable

            Dim wViewEntry As New DataView

            wTableNyuKin = wDB.pTable.Copy()

            wViewEntry = New DataView(wTableNyuKin)
            Dim s As String

            s = ""

            For i = 0 To wTable.Rows.Count - 1

                ' The view is narrowed to this family's payment rows and cleared again after the
                ' row is added.
                s = "長子SSEQ=" & wTable.Rows(i).Item("長子SSEQ").ToString
                wViewEntry.RowFilter = s

                rec = wTableWaku.NewRow

                rec.Item("年度") = mdl_西暦年度
                ' 区分=2 marks this as the payment row; PrintPage labels it 入金 and the totals loop
                ' sums it into arrKingakuChoshu.
                rec.Item("区分") = 2
                rec.Item("学年") = wTable.Rows(i).Item("学年")
                rec.Item("クラス") = wTable.Rows(i).Item("クラス")
                rec.Item("番号") = wTable.Rows(i).Item("番号")
                rec.Item("保護者名") = wTable.Rows(i).Item("保護者名")
                rec.Item("備考") = wTable.Rows(i).Item("備考")
                rec.Item("長子SSEQ") = wTable.Rows(i).Item("長子SSEQ")
                ' Columns 6 to 18 start at zero so that months with no payment print as blank and
                ' 金額計 can be accumulated.
                For j = 6 To 18
                    rec.Item(j) = 0
                Next

                If wViewEntry.Count > 0 Then

                    For j = 0 To wViewEntry.Count - 1

                        ' 月分 is formatted to two digits to choose the column, e.g. 月分 4 paid 5000
                        ' and 月分 5 paid 3000 give 金額04=5000, 金額05=3000 and 金額計=8000.
                        rec.Item("金額" & CInt(wViewEntry.Item(j).Item("月分")).ToString("00")) = wViewEntry.Item(j).Item("入金額")
                        rec.Item("金額計") = rec.Item("金額計") + wViewEntry.Item(j).Item("入金額")

                    Next

                End If

                wTableWaku.Rows.Add(rec)
                wViewEntry.RowFilter = ""


            Next i

            Dim wTable作成 As New DataTable



            wTable作成 = wTableWaku.Copy()

            Dim wTableView As New DataView(wTable作成)

            '生徒区分1と納入区分2の合計を出す
            For i = 1 To 2

                ' Pass 1 sums the 区分=1 plan rows into arrKingaku and pass 2 sums the 区分=2 payment
                ' rows into arrKingakuChoshu, column by column.
                wTableView.RowFilter = "区分=" & i.ToString

                Dim J2 As Integer


                For j2 = 0 To wTableView.Count - 1
                    For k = 6 To 18

                        If i = 1 Then

                            arrKingaku(k - 6) = arrKingaku(k - 6) + CDec(wTableView.Item(j2).Item(k))

                        Else

                            arrKingakuChoshu(k - 6) = arrKingakuChoshu(k - 6) + CDec(wTableView.Item(j2).Item(k))

                        End If
                    Next
                Next j2
            Next i


            '金額計合計を小計

            For i = 1 To 2
                ' Total rows use 学年 999 so that the 学年 sort puts them after the families;
                ' PrintPage also skips the grade-class-number cell for 999.
                rec = wTable作成.NewRow
                rec.Item("年度") = mdl_西暦年度
                rec.Item("区分") = i
                rec.Item("学年") = 999
                rec.Item("クラス") = 0
                rec.Item("番号") = 0
                If i = 1 Then
                    rec.Item("保護者名") = "金額合計"
                Else
                    rec.Item("保護者名") = ""
                End If
                rec.Item("備考") = ""
                rec.Item("長子SSEQ") = 0
                For k = 6 To 18
                    If i = 1 Then
                        rec.Item(k) = arrKingaku(k - 6)
                    Else
                        rec.Item(k) = arrKingakuChoshu(k - 6)
                    End If
                Next
                wTable作成.Rows.Add(rec)

            Next i


            '小計～生徒
            wTableView = New DataView(wTable作成)

            ' When CBChoshu is checked, only 区分=1 rows are kept: the plan rows and the plan total.
            If CBChoshu.Checked Then
                wTableView.RowFilter = "区分=1"
            Else
                wTableView.RowFilter = ""
            End If


            ' Sorting by 区分 last places each family's plan row directly above its payment row.
            wTableView.Sort = "学年,クラス,番号,区分"

            wTableWaku = wTableView.ToTable.Copy

        End Using

    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        If CBChoshu.Checked Then
            ' The layout file follows CBChoshu so that it matches the kept rows; it is reopened on
            ' every page before cells are filled.
            PrintControl1.OpenFile(Application.StartupPath & "\ReportN\02納入台帳Cho.rpr")
        Else
            PrintControl1.OpenFile(Application.StartupPath & "\ReportN\02納入台帳.rpr")
        End If


        Dim g As Graphics = e.Graphics
        Dim i As Integer
        Dim j As Integer
        Dim r As Integer

        Dim outKin As Integer

        ' Because intPage is 1-based here, HasMorePages becomes False on the page whose number
        ' equals intMaxPage.
        intPage += 1
        If intPage = intMaxPage Then
            e.HasMorePages = False
        Else
            e.HasMorePages = True
        End If

        Dim gyoMei As Integer = 0

        outKin = 0

        PrintControl1.SetText("TxtPrintDate", "印刷日: " & Today.ToShortDateString)
        PrintControl1.SetText("TxtPage", "Page: " & intPage.ToString)

        PrintControl1.SetText("TxtSeitoKo", "保護者名")

        Dim gakunen_temp As Integer
        gakunen_temp = 9900

        ' pmax is the row after this page's last, capped at the row count, e.g. page 2 of 42 rows
        ' covers rows 30 to 41.
        Dim pmax As Integer = 30 * intPage

        If wTableWaku.Rows.Count < pmax Then

            pmax = wTableWaku.Rows.Count
        End If


        For rid As Integer = intGyo To pmax - 1

            gyoMei += 1

            ' Converts the overall row index into a 0-29 cell row on the current page, e.g. intGyo
            ' 30 on page 2 gives 0.
            Dim table_row As Integer = intGyo - (30 * (intPage - 1))

            '学年
            If wTableWaku.Rows(rid).Item("区分").ToString = "1" Then

                ' The identity cells are written only for 区分=1 rows, so a payment row shows just
                ' its 入金 label under its family's plan row.
                If wTableWaku.Rows(rid).Item("学年").ToString <> "999" Then
                    PrintControl1.SetTableCellText("Table1", table_row, 0, wTableWaku.Rows(rid).Item("学年").ToString & "-" & wTableWaku.Rows(rid).Item("クラス").ToString & "-" & wTableWaku.Rows(rid).Item("番号").ToString)
                End If

                PrintControl1.SetTableCellText("Table1", table_row, 1, wTableWaku.Rows(rid).Item("保護者名").ToString)
                PrintControl1.SetTableCellText("Table1", table_row, 2, "徴 収")


            Else

                PrintControl1.SetTableCellText("Table1", table_row, 2, "入 金")
            End If


            ' The "#,###" format prints zero as an empty string and 1234567 as 1,234,567.
            PrintControl1.SetTableCellText("Table1", table_row, 3, CDec(wTableWaku.Rows(rid).Item("金額04").ToString).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", table_row, 4, CDec(wTableWaku.Rows(rid).Item("金額05").ToString).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", table_row, 5, CDec(wTableWaku.Rows(rid).Item("金額06").ToString).ToString("#,###"))

            PrintControl1.SetTableCellText("Table1", table_row, 6, CDec(wTableWaku.Rows(rid).Item("金額07").ToString).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", table_row, 7, CDec(wTableWaku.Rows(rid).Item("金額08").ToString).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", table_row, 8, CDec(wTableWaku.Rows(rid).Item("金額09").ToString).ToString("#,###"))

            PrintControl1.SetTableCellText("Table1", table_row, 9, CDec(wTableWaku.Rows(rid).Item("金額10").ToString).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", table_row, 10, CDec(wTableWaku.Rows(rid).Item("金額11").ToString).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", table_row, 11, CDec(wTableWaku.Rows(rid).Item("金額12").ToString).ToString("#,###"))

            PrintControl1.SetTableCellText("Table1", table_row, 12, CDec(wTableWaku.Rows(rid).Item("金額01").ToString).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", table_row, 13, CDec(wTableWaku.Rows(rid).Item("金額02").ToString).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", table_row, 14, CDec(wTableWaku.Rows(rid).Item("金額03").ToString).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", table_row, 15, CDec(wTableWaku.Rows(rid).Item("金額計").ToString).ToString("#,###"))

            intGyo += 1

            If Not IsDBNull(wTableWaku.Rows(rid).Item("学年")) Then
                gakunen_temp = CInt(wTableWaku.Rows(rid).Item("学年"))
            Else
                gakunen_temp = 0
            End If

        Next rid

        ' PrintControl1 draws the filled layout onto this page's Graphics only after all cells are
        ' set.
        PrintControl1.PrintPage(g)

        ' After the last page the counters are reset, so printing again from the preview starts
        ' over from row 0.
        If intMaxPage = intPage Then
            intPage = 0
            intGyo = 0
        End If

    End Sub

    Private Sub btnEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnd.Click
        Me.Close()
    End Sub

    Private Sub CmbKbn_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbKbn.SelectedIndexChanged

        If CmbKbn.SelectedIndex > -1 Then

            ' Index 1 (口座振替) maps to code 0 and index 2 (現金) maps to code 1; index 0 and any other
            ' index clear the filter.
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
