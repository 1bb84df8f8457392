' Builds and prints a landscape per-student ledger that sets planned amounts, summed from 納入計画パ,
' against received amounts, summed from 入金, month by month from 04 through 03. btnExec_Click
' checks the filter boxes and calls DataMk. DataMk queries the plan rows, adds one payment row
' (区分=2) per plan row, appends two grand-total rows and sorts the result into wTableWaku.
' PrintDocument1_PrintPage then writes 30 rows of wTableWaku onto a report template for each page.
' The form-level counters intPage and intGyo carry the position from one page call to the next.
Imports System
Imports System.Data
Imports System.Data.OleDb

Public Class frmPrnDaichoTiku
    Dim strSql As String
    ''' <summary>
    ''' Reused for both queries in DataMk; each query gets a new clsDB bound to the open connection.
    ''' </summary>
    Dim wDB As clsDB
    ''' <summary>
    ''' One aggregated plan row per grouping from the first query in DataMk; used as the loop source
    ''' for payment rows and for the no-data check.
    ''' </summary>
    Dim wTable As New DataTable
    ''' <summary>
    ''' Starts as a second copy of the plan query, gains a payment row per wTable row, then is
    ''' replaced by the sorted table with totals; PrintPage reads it by row index.
    ''' </summary>
    Dim wTableWaku As New DataTable
    Dim wTableKensuu As New DataTable  '件数記録用
    Dim Cdb As clsDB

    Private strTitle As String
    Private intNendo As Integer
    Private strHakkoNo As String

    ''' <summary>
    ''' intMaxPage, intPage and intGyo are set by btnExec_Click before each preview and advanced by
    ''' PrintPage; intGyo is the next wTableWaku row to print.
    ''' </summary>
    Private intMaxPage As Integer = 1
    Private intPage As Integer = 0
    Private intMaxGyo As Integer = 33
    Private intGyo As Integer = 0
    Private intMeisaiSta As Integer = 2

    Private IntGakunen As Integer
    Private IntKumi As Integer
    Private IntBango As Integer

    ''' <summary>
    ''' Loaded once in the Load handler; TxtTiku_Validated filters DvTiku to look up the district
    ''' name for a typed code.
    ''' </summary>
    Private DtTiku As New DataTable
    Private DvTiku As New DataView

    Public Property pTitle() As String
        Get
            Return strTitle
        End Get
        Set(ByVal Value As String)
            strTitle = Value
        End Set
    End Property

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
        Set(ByVal Value As String)
            strHakkoNo = Value
        End Set
    End Property

    ''' <summary>
    ''' Reads the district list and fills the collection-kind combo; a failure is only reported in a
    ''' message box, leaving DvTiku empty.
    ''' </summary>
    Private Sub frmPrnHimokuM_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Using oleConn As New OleDbConnection()
                oleConn.ConnectionString = mdl_conn
                oleConn.Open()

                strSql = "select 地区CD,地区名 from 地区"
                strSql &= " order by 地区CD"
                Cdb = New clsDB(strSql)
                Cdb.pConn = oleConn
                Cdb.read()
                DtTiku = Cdb.pTable.Copy
                ' The view wraps a copy of the read table, so lookups keep working after the
                ' connection is closed.
                DvTiku = New DataView(DtTiku)

                ' Item order matters: CmbKbn_SelectedIndexChanged maps index 0 to no filter, 1 to
                ' code 0 and 2 to code 1.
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
    ''' Validates the filters, builds the data, sizes the page count and opens the print dialog
    ''' followed by the preview.
    ''' </summary>
    Private Sub btnExec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExec.Click

        ' Trimmed values are written back to the boxes because DataMk and PrintPage read the boxes
        ' directly.
        TxtChikuCd.Text = TxtChikuCd.Text.Trim
        TxtGakunen.Text = TxtGakunen.Text.Trim
        TxtKumi.Text = TxtKumi.Text.Trim
        TxtBango.Text = TxtBango.Text.Trim

        ' A blank box means no filter; a non-numeric one stops before any query is built.
        If Not String.IsNullOrEmpty(TxtChikuCd.Text) Then
            If Not IsNumeric(TxtChikuCd.Text) Then
                MessageBox.Show("地区は数値を入力してください")
                Exit Sub
            End If
        End If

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

        ' データ作成
        Call DataMk()

        ' wTable counts only plan rows, whereas wTableWaku always holds the total rows, so only
        ' wTable can show that nothing matched.
        If wTable.Rows.Count = 0 Then
            MessageBox.Show("印刷するデータはありません")
            Exit Sub
        End If

        ' 30 rows per page, matching PrintPage; for example 61 rows gives 61/30 = 2.03, rounded up
        ' to 3 pages.
        intMaxPage = Math.Ceiling(wTableWaku.Rows.Count / 30)
        ' Reset so the preview starts at the first row even after an earlier run.
        intPage = 0
        intGyo = 0

        PrintDocument1.DefaultPageSettings.Landscape = True

        PrintPreviewDialog1.PrintPreviewControl.StartPage = 0
        PrintPreviewDialog1.PrintPreviewControl.Zoom = 1
        PrintPreviewDialog1.WindowState = FormWindowState.Maximized

        Dim dlog1 As New PrintDialog()
        dlog1.Document = PrintDocument1

        ' The preview is shown only when the print dialog returns OK.
        If dlog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ''ダイアログでOKボタンがクリックされた時
            PrintPreviewDialog1.ShowDialog()
        End If

    End Sub

    ''' <summary>
    ''' Fills wTable and wTableWaku from the database using the current filter boxes and LblKbn; the
    ''' result is wTableWaku sorted so that each plan row is followed by its payment row, with the
    ''' two total rows last.
    ''' </summary>
    Private Sub DataMk()

        Dim KeyGamen As String

        Dim rssei As Integer

        ' 総計
        Dim SumGaku1() As Decimal = New Decimal(13) {}
        ' Indexes 0 to 12 hold the twelve month columns plus 金額計 for 区分 1 (SumGaku1) and 区分 2
        ' (SumGaku2); index 13 is not filled.
        Dim SumGaku2() As Decimal = New Decimal(13) {}
        Dim idxZentai As Integer
        Dim InsRow1 As DataRow

        Dim tmpTBL As DataTable
        Dim tmpDV As DataView

        Dim ZenkakuKbn As Integer
        Dim iRow As Integer
        Dim iCol As Integer
        Dim strGroup As String

        Using oleConn As New OleDbConnection()
            oleConn.ConnectionString = mdl_conn
            oleConn.Open()

            ' 作成データ取得
            strSql = "select N.年度,N.区分,S.学年,S.クラス,S.番号,S.児童名"
            strSql &= ",sum(金額04) as 金額04,sum(金額05) as 金額05,sum(金額06) as 金額06,sum(金額07) as 金額07,sum(金額08) as 金額08"
            strSql &= ",sum(金額09) as 金額09,sum(金額10) as 金額10,sum(金額11) as 金額11,sum(金額12) as 金額12,sum(金額01) as 金額01"
            strSql &= ",sum(金額02) as 金額02,sum(金額03) as 金額03,sum(金額計) as 金額計,max(備考) as 備考,N.SSEQ"
            ' The select list must agree with the group by branch below: a filtered column is
            ' grouped, while an unfiltered one is wrapped in Min so it still comes out as one
            ' value per group.
            If Not String.IsNullOrEmpty(TxtChikuCd.Text) Then
                strSql &= ",S.地区CD"
            Else
                strSql &= ",Min(S.地区CD) As 地区CD"
            End If
            If Not String.IsNullOrEmpty(LblKbn.Text) Then
                strSql &= ",S.徴収区分"
            Else
                strSql &= ",Min(S.徴収区分) As 徴収区分"
            End If
            strSql &= " from 納入計画パ N"
            strSql &= " left outer join 生徒台帳 S on S.SSEQ = N.SSEQ"
            ' The condition on S.学年 in the where clause drops plan rows that have no matching 生徒台帳
            ' row, even though the join is an outer join.
            strSql &= " where N.年度=" & mdl_西暦年度.ToString & " and S.学年>0"

            If Not String.IsNullOrEmpty(TxtChikuCd.Text) Then
                ' SqlNumber re-parses each typed value, so only numeric text ends up in the SQL.
                strSql &= " and S.地区CD=" & SqlNumber(TxtChikuCd.Text)
            Else
            End If

            If Not String.IsNullOrEmpty(LblKbn.Text) Then
                strSql &= " and S.徴収区分=" & SqlNumber(LblKbn.Text)
            Else
            End If

            If Not String.IsNullOrEmpty(TxtGakunen.Text) Then
                strSql &= " and S.学年=" & SqlNumber(TxtGakunen.Text)
            End If

            If Not String.IsNullOrEmpty(TxtKumi.Text) Then
                strSql &= " and S.クラス=" & SqlNumber(TxtKumi.Text)
            End If

            If Not String.IsNullOrEmpty(TxtBango.Text) Then
                strSql &= " and S.番号=" & SqlNumber(TxtBango.Text)
            End If

            ' N.区分 is in every grouping, so a student gets one row for each distinct 区分 in the
            ' plan.
            If Not String.IsNullOrEmpty(TxtChikuCd.Text) Then
                If Not String.IsNullOrEmpty(LblKbn.Text) Then
                    strGroup = "N.年度,S.学年  ,S.クラス,S.番号,N.区分,S.児童名,N.SSEQ,S.地区CD,S.徴収区分"
                    strSql &= " group by " & strGroup
                Else
                    strGroup = "N.年度,S.学年  ,S.クラス,S.番号,N.区分,S.児童名,N.SSEQ,S.地区CD"
                    strSql &= " group by " & strGroup
                End If
                strGroup = "N.年度,S.地区CD,S.学年 desc,S.クラス,S.番号,N.区分,S.児童名,N.SSEQ"
                ' Grade is ordered descending here, but DataMk re-sorts ascending at the end.
                strSql &= " order by " & strGroup
            Else
                If Not String.IsNullOrEmpty(LblKbn.Text) Then
                    strGroup = "N.年度,S.学年  ,S.クラス,S.番号,N.区分,S.児童名,N.SSEQ,S.徴収区分"
                    strSql &= " group by " & strGroup
                Else
                    strGroup = "N.年度,S.学年  ,S.クラス,S.番号,N.区分,S.児童名,N.SSEQ"
                    strSql &= " group by " & strGroup
                End If
                strGroup = "N.年度,S.学年 desc,S.クラス,S.番号,N.区分,S.児童名,N.SSEQ"
                strSql &= " order by " & strGroup
            End If

            wDB = New clsDB(strSql)
            wDB.pConn = oleConn
            wDB.read()
            ' Both copies have identical columns, so wTableWaku.NewRow below produces rows in the
            ' same layout as the plan rows.
            wTable = wDB.pTable.Copy
            wTableWaku = wDB.pTable.Copy

            ' 入金額を取得

            strSql = "select SSEQ,月分,SUM(金額) as 入金額 from 入金"
            '現在年度のみ取得
            strSql &= " where 徴収区分<5 and 年度=" & mdl_西暦年度.ToString
            strSql &= " group by SSEQ,月分 order by SSEQ"

            'DB取得
            wDB = New clsDB(strSql)
            wDB.pConn = oleConn
            wDB.read()

            ' データテーブル変換

            Dim WTI As New DataTable
            Dim WDI As New DataView


            WTI = wDB.pTable.Copy
            WDI = New DataView(WTI)


            KeyGamen = ""

            ' 各生徒に対してHeaderに取得した入金額を入れていく。
            For iRow = 0 To wTable.Rows.Count - 1

                KeyGamen = "SSEQ=" & wTable.Rows(iRow).Item("SSEQ").ToString
                ' Narrows WDI to the current student's monthly payment sums.
                WDI.RowFilter = KeyGamen

                ' 行作成
                InsRow1 = wTableWaku.NewRow()

                InsRow1.Item("年度") = mdl_西暦年度
                ' 区分 2 marks a payment row; PrintPage labels it "入 金" and prints no district,
                ' number or name for it.
                InsRow1.Item("区分") = 2
                InsRow1.Item("学年") = wTable.Rows(iRow).Item("学年")
                InsRow1.Item("クラス") = wTable.Rows(iRow).Item("クラス")
                InsRow1.Item("番号") = wTable.Rows(iRow).Item("番号")
                InsRow1.Item("児童名") = wTable.Rows(iRow).Item("児童名")
                InsRow1.Item("備考") = wTable.Rows(iRow).Item("備考")
                InsRow1.Item("SSEQ") = wTable.Rows(iRow).Item("SSEQ")
                InsRow1.Item("地区CD") = wTable.Rows(iRow).Item("地区CD")
                InsRow1.Item("徴収区分") = wTable.Rows(iRow).Item("徴収区分")

                ' Positions 6 to 18 are 金額04 through 金額03 and then 金額計, fixed by the select order;
                ' zeroing them lets the += below start from 0 and leaves unpaid months at 0.
                For iCol = 6 To 18
                    InsRow1.Item(iCol) = 0
                Next

                If WDI.Count > 0 Then
                    For rssei = 0 To WDI.Count - 1
                        ' The month number selects the column by name, e.g. 月分 4 gives "金額04" and
                        ' 月分 1 gives "金額01"; the grouping yields each month at most once per
                        ' student.
                        InsRow1.Item("金額" & CInt(WDI.Item(rssei).Item("月分")).ToString("00")) = WDI.Item(rssei).Item("入金額")
                        InsRow1.Item("金額計") += WDI.Item(rssei).Item("入金額")
                    Next
                End If

                wTableWaku.Rows.Add(InsRow1)

                ' Cleared so the next iteration applies a fresh SSEQ filter.
                WDI.RowFilter = ""

            Next


            tmpTBL = New DataTable
            tmpTBL = wTableWaku.Copy
            tmpDV = New DataView(tmpTBL)


            ' 全体の小計
            For ZenkakuKbn = 1 To 2
                tmpDV.RowFilter = "区分=" & ZenkakuKbn.ToString

                For idxZentai = 0 To tmpDV.Count - 1

                    For iCol = 6 To 18

                        If ZenkakuKbn = 1 Then
                            SumGaku1(iCol - 6) += CDec(tmpDV.Item(idxZentai).Item(iCol))
                        Else
                            SumGaku2(iCol - 6) += CDec(tmpDV.Item(idxZentai).Item(iCol))
                        End If
                    Next
                Next
            Next


            ' Adds one total row for 区分 1 and one for 区分 2; 学年 999 places them after every student
            ' in the sort below.
            For ZenkakuKbn = 1 To 2
                InsRow1 = tmpTBL.NewRow

                InsRow1.Item("年度") = mdl_西暦年度
                InsRow1.Item("区分") = ZenkakuKbn
                InsRow1.Item("学年") = 999
                InsRow1.Item("クラス") = 0
                InsRow1.Item("番号") = 0

                If ZenkakuKbn = 1 Then
                    ' Only the 区分 1 total carries the caption; the 区分 2 total prints directly
                    ' under it as the second line of the pair.
                    InsRow1.Item("児童名") = "金額合計"
                Else
                    InsRow1.Item("児童名") = ""
                End If
                InsRow1.Item("備考") = ""
                InsRow1.Item("SSEQ") = 0
                InsRow1.Item("地区CD") = 0
                InsRow1.Item("徴収区分") = 0

                For iCol = 6 To 18
                    If ZenkakuKbn = 1 Then
                        InsRow1(iCol) = SumGaku1(iCol - 6)
                    Else
                        InsRow1.Item(iCol) = SumGaku2(iCol - 6)
                    End If
                Next iCol

                tmpTBL.Rows.Add(InsRow1)
            Next ZenkakuKbn

            tmpDV = New DataView(tmpTBL)

            ' With the box ticked, only 区分 1 rows (plan rows and their total) are kept; PrintPage
            ' switches templates on the same box.
            If CBChoshu.Checked = True Then
                tmpDV.RowFilter = "区分=1"
            Else
                tmpDV.RowFilter = ""
            End If

            ' Ascending grade, class and number, then 区分, so each student's 区分 1 row directly
            ' precedes the matching 区分 2 row.
            tmpDV.Sort = "学年,クラス,番号,区分"

            wTableWaku = tmpDV.ToTable.Copy

        End Using

    End Sub

    ''' <summary>
    ''' Runs once per page: fills rows intGyo through maxgyo-1 of wTableWaku into Table1 of the
    ''' template, renders it, and decides whether another page follows.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim g As Graphics
        Dim row As Integer
        Dim col As Integer = 0

        Dim maxgyo As Integer
        Dim i As Integer
        Dim iRCnt As Integer

        Dim SaysinCol As Integer

        ' 学年
        Dim WGakunen As Integer


        ' The template is reopened on every page call, so each page starts from an empty table.
        If CBChoshu.Checked = True Then
            Me.PrintControl1.OpenFile(Application.StartupPath & "\ReportN\02納入台帳TikuCho.rpr")
        Else
            Me.PrintControl1.OpenFile(Application.StartupPath & "\ReportN\02納入台帳Tiku.rpr")
        End If

        g = e.Graphics

        intPage += 1

        ' 最終頁の処理
        If intPage = intMaxPage Then
            e.HasMorePages = False
        Else
            e.HasMorePages = True
        End If

        iRCnt = 0
        ' SaysinCol starts each page at 0 and becomes 1 after a 区分 1 row; a 区分 2 row uses whatever
        ' value earlier rows on the page left.
        SaysinCol = 0


        ' フッター情報
        PrintControl1.SetText("TxtPrintDate", "印刷日: " & Today.ToShortDateString)
        PrintControl1.SetText("TxtPage", "Page: " & intPage.ToString)
        PrintControl1.SetText("TxtSeitoKo", mdl_SeitoKoumoku)

        If Not String.IsNullOrEmpty(TxtChikuCd.Text) Then
            ' The district caption appears only when the district filter is in use.
            PrintControl1.SetText("Txt地区名", "( " & TxtChikuCd.Text & ":" & LblChikuMei.Text & " )")
        End If


        WGakunen = 9900

        ' End row for this page, capped at the table size; for example with 45 rows, page 2 gives
        ' 60, capped to 45, so rows 30 to 44 are printed.
        maxgyo = 30 * intPage

        If wTableWaku.Rows.Count < maxgyo Then
            maxgyo = wTableWaku.Rows.Count
        End If


        For row = intGyo To maxgyo - 1

            iRCnt += 1

            ' Row within the page: on page 2 with intGyo at 31, i is 31 - 30 = 1.
            i = intGyo - (30 * (intPage - 1))

            If wTableWaku.Rows(row).Item("区分").ToString = "1" Then
                ' Total rows (学年 999) leave the district and number cells blank.
                If Not wTableWaku.Rows(row).Item("学年").ToString = "999" Then
                    PrintControl1.SetTableCellText("Table1", i, 0, wTableWaku.Rows(row).Item("地区CD").ToString)
                    PrintControl1.SetTableCellText("Table1", i, 1, wTableWaku.Rows(row).Item("学年").ToString & "-" & wTableWaku.Rows(row).Item("クラス").ToString & "-" & wTableWaku.Rows(row).Item("番号").ToString)
                End If
                SaysinCol = 1
                PrintControl1.SetTableCellText("Table1", i, SaysinCol + 1, wTableWaku.Rows(row).Item("児童名").ToString)
                PrintControl1.SetTableCellText("Table1", i, SaysinCol + 2, "徴 収")
            Else
                PrintControl1.SetTableCellText("Table1", i, SaysinCol + 2, "入 金")
            End If
            ' The "#,###" format prints zero as an empty cell and 1234 as "1,234".
            PrintControl1.SetTableCellText("Table1", i, SaysinCol + 3, CDec(wTableWaku.Rows(row).Item("金額04").ToString).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", i, SaysinCol + 4, CDec(wTableWaku.Rows(row).Item("金額05").ToString).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", i, SaysinCol + 5, CDec(wTableWaku.Rows(row).Item("金額06").ToString).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", i, SaysinCol + 6, CDec(wTableWaku.Rows(row).Item("金額07").ToString).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", i, SaysinCol + 7, CDec(wTableWaku.Rows(row).Item("金額08").ToString).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", i, SaysinCol + 8, CDec(wTableWaku.Rows(row).Item("金額09").ToString).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", i, SaysinCol + 9, CDec(wTableWaku.Rows(row).Item("金額10").ToString).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", i, SaysinCol + 10, CDec(wTableWaku.Rows(row).Item("金額11").ToString).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", i, SaysinCol + 11, CDec(wTableWaku.Rows(row).Item("金額12").ToString).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", i, SaysinCol + 12, CDec(wTableWaku.Rows(row).Item("金額01").ToString).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", i, SaysinCol + 13, CDec(wTableWaku.Rows(row).Item("金額02").ToString).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", i, SaysinCol + 14, CDec(wTableWaku.Rows(row).Item("金額03").ToString).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", i, SaysinCol + 15, CDec(wTableWaku.Rows(row).Item("金額計").ToString).ToString("#,###"))

            intGyo += 1

            ' WGakunen takes the row's grade, or 0 when the grade is DBNull.
            If Not IsDBNull(wTableWaku.Rows(row).Item("学年")) Then
                WGakunen = wTableWaku.Rows(row).Item("学年")
            Else
                WGakunen = 0
            End If

        Next

        ' Context作成
        PrintControl1.PrintPage(g)

        ' 最終頁終了時にクリア
        If intMaxPage = intPage Then
            intPage = 0
            intGyo = 0
        End If

    End Sub

    ''' <summary>
    ''' Parses the text with the current culture, then writes it in invariant form so the decimal
    ''' point is always "."; for example " 12 " becomes "12". Non-numeric text throws instead of
    ''' being placed into SQL.
    ''' </summary>
    Private Shared Function SqlNumber(ByVal value As String) As String
        Return CDec(value.Trim).ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

    Private Sub btnEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnd.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Opens the selection form on the district list and copies the chosen code and name back into
    ''' the form.
    ''' </summary>
    Private Sub TxtChikuCd_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtChikuCd.DoubleClick

        Dim frmSel As New frmSelectvb
        frmSel.PPsql = "select 地区CD,地区名 from 地区 order by 地区CD"
        frmSel.ShowDialog()
        TxtChikuCd.Text = frmSel.PPKakka
        LblChikuMei.Text = frmSel.PPKakkaName
        frmSel.Dispose()

    End Sub

    ''' <summary>
    ''' Keeps LblChikuMei in step with the typed code: non-numeric text clears both, and an unknown
    ''' code clears only the name.
    ''' </summary>
    Private Sub TxtTiku_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtChikuCd.Validated

        DvTiku.RowFilter = ""

        If Not IsNumeric(TxtChikuCd.Text.Trim) Then
            LblChikuMei.Text = ""
            TxtChikuCd.Text = ""
        Else
            DvTiku.RowFilter = "地区CD=" & TxtChikuCd.Text
            If DvTiku.Count > 0 Then
                LblChikuMei.Text = DvTiku.Item(0).Item("地区名").ToString
            Else
                LblChikuMei.Text = ""
            End If
        End If

    End Sub

    ''' <summary>
    ''' Turns the combo choice into the 徴収区分 filter that DataMk reads from LblKbn: blank means no
    ''' filter, "口座振替" gives 0 and "現   金" gives 1.
    ''' </summary>
    Private Sub CmbKbn_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbKbn.SelectedIndexChanged

        If CmbKbn.SelectedIndex <= -1 Then
            Exit Sub
        End If

        ' The index is converted to a string but compared with numeric Case values, which VB
        ' converts for the comparison.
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

    End Sub
End Class
