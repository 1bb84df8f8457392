' Builds and prints a per-grade collection reconciliation sheet for the payments recorded on one
' chosen date. The execute button checks the date and then calls DataMk. DataMk queries the
' payment table grouped three ways, reads the fee-item master, and fills the shared table DtShogo
' with one row per grade plus a total row. The print dialog and preview open only after that. The
' PrintPage handler reads DtShogo and the item names in DtHimokuM into a report layout, four table
' rows per DtShogo row. The collection-method combo box decides which 徴収区分 codes the queries
' include, and its change handler keeps the cash checkbox in step with it.
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic.DateAndTime
Imports Microsoft.VisualBasic.ControlChars
Imports System.Data.OleDb


Public Class frmPrnShogohyo
    Private strSql As String
    Private wDB As clsDB
    ''' <summary>
    ''' Receives the columns, and any existing rows, of 資金照合表 in DataMk. It then gets one row per
    ''' grade and a final total row with 学年 0, which PrintPage prints in that order.
    ''' </summary>
    Private DtShogo As New DataTable
    ''' <summary>
    ''' Totals per student and grade for the chosen date. They are seen through DvSeito only to
    ''' count paying students per grade.
    ''' </summary>
    Private wTableSeito As New DataTable
    ''' <summary>
    ''' Totals per grade and fee code. DvGakuHi filters them to place each amount into its item
    ''' column.
    ''' </summary>
    Private wTableGakuHi As New DataTable
    ''' <summary>
    ''' Totals per grade with 学年 above zero. Each row here yields one row of DtShogo.
    ''' </summary>
    Private wTableGaku As New DataTable
    Private DvSeito As New DataView
    Private DvGakuHi As New DataView
    Private wTableWaku As New DataTable
    Private wTableKensuu As New DataTable

    ''' <summary>
    ''' Fee-item master for 学年 99, padded to ten rows. Its row order fixes which 金額NN column and
    ''' which printed cell each item uses.
    ''' </summary>
    Private DtHimokuM As New DataTable
    Private DvHimokuM As New DataView
    Dim DecNinzu() As Integer
    Dim DecKingaku() As Decimal
    Private strTitle As String
    Private intNendo As Integer
    Private strHakkoNo As String
    ''' <summary>
    ''' PrintPage ends the document when intPage reaches intMaxPage, and btnExec_Click sets both
    ''' back before each run, so each job prints one page.
    ''' </summary>
    Dim intMaxPage As Integer = 1
    Dim intPage As Integer = 0
    Dim intMaxGyo As Integer = 33
    Dim intGyo As Integer = 0
    Dim intMeisaiSta As Integer = 2
    Private Datymd As Date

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

    Private Sub frmPrnHimokuM_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TxtDate.Text = Today.ToShortDateString

        ' The order of these four items is the index that DataMk and CmbKbn_SelectedIndexChanged_1
        ' test: 0 all, 1 bank transfer, 2 cash, 3 cash collected for transfers.
        CmbKbn.Items.Add("全て")
        CmbKbn.Items.Add("口座振替")
        CmbKbn.Items.Add("現   金")
        CmbKbn.Items.Add("振替の現金集金")
        LblKbn.Text = ""
        LblKbn.Visible = False
        ' Setting the index raises CmbKbn_SelectedIndexChanged_1, so the form opens on bank
        ' transfer with the cash checkbox enabled and unchecked.
        CmbKbn.SelectedIndex = 1

    End Sub

    Private Sub btnExec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExec.Click
        TxtDate.Text = TxtDate.Text.Trim
        ' Stops before querying when the text is not a date, because DataMk builds its date filter
        ' from Datymd.
        If IsDate(TxtDate.Text) = False Then
            MessageBox.Show("日付を入力してください")
            Exit Sub
        End If
        Datymd = CDate(TxtDate.Text)
        ' Must finish before the dialogs open, because PrintPage only reads the tables filled
        ' here.
        DataMk()

        ' Resets paging so a new run starts at page 1 even if an earlier preview was left mid-job.
        intMaxPage = 1
        intPage = 0
        intGyo = 0

        PrintDocument1.DefaultPageSettings.Landscape = False
        PrintPreviewDialog1.PrintPreviewControl.StartPage = 0
        PrintPreviewDialog1.PrintPreviewControl.Zoom = 1.0
        PrintPreviewDialog1.WindowState = FormWindowState.Maximized
        Dim myDialog As New PrintDialog
        myDialog.Document = PrintDocument1
        ' The preview opens only after the print dialog is confirmed, and it renders through the
        ' same PrintDocument1.
        If (myDialog.ShowDialog() = DialogResult.OK) Then
            PrintPreviewDialog1.ShowDialog()
        End If
    End Sub
    ''' <summary>
    ''' Runs five queries on one connection, then builds DtShogo in memory from the copied results.
    ''' The year filter uses mdl_西暦年度, not the pNendo property.
    ''' </summary>
    Private Sub DataMk()
        Dim dvw As New DataView
        Using Cn As New OleDbConnection
            Cn.ConnectionString = mdl_conn
            Cn.Open()
            strSql = " select N.SSEQ,S.学年,sum(N.金額) as 金額 from 入金 N"
            strSql += " left outer join 生徒台帳 S on S.SSEQ=N.SSEQ"
            strSql += " where N.年度=" & mdl_西暦年度.ToString
            ' The date is written as invariant yyyy/MM/dd inside # delimiters, so the machine's
            ' regional settings do not change the SQL.
            strSql += " and N.入金日=#" & Datymd.ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture) & "#"
            ' The index string is compared numerically with the integer cases. Index 1 gives code
            ' 3, plus 0 when ChkGenkin is checked. Index 2 gives code 1, plus 0 when checked.
            ' Index 0 falls to Case Else with codes 3, 0 and 1. The same block is repeated in the
            ' next two queries so the three totals cover the same payments.
            Select Case CmbKbn.SelectedIndex.ToString.Trim
                Case 1
                    If ChkGenkin.Checked = True Then
                        strSql += " and (N.徴収区分=3 or N.徴収区分=0)"
                    Else
                        strSql += " and N.徴収区分=3"
                    End If
                Case 2
                    If ChkGenkin.Checked = True Then
                        strSql += " and (N.徴収区分=1 or N.徴収区分=0)"
                    Else
                        strSql += " and N.徴収区分=1"
                    End If
                Case 3
                    strSql += " and N.徴収区分=0"
                Case Else
                    strSql += " and (N.徴収区分=3 or N.徴収区分=0 or N.徴収区分=1)"
            End Select
            ' Grouping gives one row per student and grade, so the number of rows a grade has in
            ' DvSeito equals its number of paying students.
            strSql += " group by N.SSEQ,S.学年"
            strSql += " order by N.SSEQ,S.学年"
            wDB = New clsDB(strSql)
            wDB.pConn = Cn
            wDB.read()
            wTableSeito = wDB.pTable.Copy
            DvSeito = New DataView(wTableSeito)

            strSql = " select S.学年,N.費目CD,sum(N.金額) as 金額 from 入金 N"
            strSql += " left outer join 生徒台帳 S on S.SSEQ=N.SSEQ"
            strSql += " where N.年度=" & mdl_西暦年度.ToString
            strSql += " and N.入金日=#" & Datymd.ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture) & "#"
            Select Case CmbKbn.SelectedIndex.ToString.Trim
                Case 1
                    If ChkGenkin.Checked = True Then
                        strSql += " and (N.徴収区分=3 or N.徴収区分=0)"
                    Else
                        strSql += " and N.徴収区分=3"
                    End If
                Case 2
                    If ChkGenkin.Checked = True Then
                        strSql += " and (N.徴収区分=1 or N.徴収区分=0)"
                    Else
                        strSql += " and N.徴収区分=1"
                    End If
                Case 3
                    strSql += " and N.徴収区分=0"
                Case Else
                    strSql += " and (N.徴収区分=3 or N.徴収区分=0 or N.徴収区分=1)"
            End Select
            ' Grouping by grade and code leaves at most one row per pair, which the Count = 1 test
            ' below relies on.
            strSql += " group by S.学年,N.費目CD"
            strSql += " order by S.学年,N.費目CD"
            wDB = New clsDB(strSql)
            wDB.pConn = Cn
            wDB.read()
            wTableGakuHi = wDB.pTable.Copy
            DvGakuHi = New DataView(wTableGakuHi)

            strSql = " select S.学年,sum(N.金額) as 金額 from 入金 N"
            strSql += " left outer join 生徒台帳 S on S.SSEQ=N.SSEQ"
            ' S.学年>0 also drops payments whose student has no 生徒台帳 row, since 学年 is null after the
            ' outer join. Those amounts appear in no grade row.
            strSql += " where N.年度=" & mdl_西暦年度.ToString & " and S.学年>0"
            strSql += " and N.入金日=#" & Datymd.ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture) & "#"
            Select Case CmbKbn.SelectedIndex.ToString.Trim
                Case 1
                    If ChkGenkin.Checked = True Then
                        strSql += " and (N.徴収区分=3 or N.徴収区分=0)"
                    Else
                        strSql += " and N.徴収区分=3"
                    End If
                Case 2
                    If ChkGenkin.Checked = True Then
                        strSql += " and (N.徴収区分=1 or N.徴収区分=0)"
                    Else
                        strSql += " and N.徴収区分=1"
                    End If
                Case 3
                    strSql += " and N.徴収区分=0"
                Case Else
                    strSql += " and (N.徴収区分=3 or N.徴収区分=0 or N.徴収区分=1)"
            End Select
            strSql += " group by S.学年"
            strSql += " order by S.学年"

            wDB = New clsDB(strSql)
            wDB.pConn = Cn
            wDB.read()
            wTableGaku = wDB.pTable.Copy

            strSql = " select 費目CD,費目名 from 費目"
            strSql += " where 年度=" & mdl_西暦年度.ToString
            strSql += " and 学年=99"
            strSql += " order by 費目CD"
            wDB = New clsDB(strSql)
            wDB.pConn = Cn
            wDB.read()
            DtHimokuM = wDB.pTable.Copy
            ' Pads the master so PrintPage can always read Rows(0) to Rows(9). For example, with 7
            ' items found, ii runs 8 to 10 and adds codes 98, 99 and 100 with blank names, which
            ' print as blank headings.
            If DtHimokuM.Rows.Count < 10 Then
                For ii As Integer = DtHimokuM.Rows.Count + 1 To 10
                    Dim wR As DataRow = DtHimokuM.NewRow()
                    wR.Item("費目CD") = 90 + ii
                    wR.Item("費目名") = ""
                    DtHimokuM.Rows.Add(wR)
                Next
            End If
            DvHimokuM = New DataView(DtHimokuM)

            ' Loads 資金照合表 to get a DataTable with its columns. Any rows it already holds stay in
            ' it and are summed and printed with the new ones.
            strSql = "select * from 資金照合表"
            wDB = New clsDB(strSql)
            wDB.pConn = Cn
            wDB.read()
            DtShogo = wDB.pTable.Copy
        End Using

        ' Index 0 holds the grand amount, index 1 the head count, and indexes 2 to 11 the ten item
        ' columns.
        ReDim DecNinzu(11)
        ReDim DecKingaku(11)
        For ii As Integer = 0 To wTableGaku.Rows.Count - 1
            DvGakuHi.RowFilter = ""
            DvSeito.RowFilter = ""
            ' For example, if three students paid in grade 2, this filter leaves three rows and
            ' 回収人数 becomes 3.
            DvSeito.RowFilter = "学年=" & wTableGaku.Rows(ii).Item("学年").ToString
            Dim wR As DataRow = DtShogo.NewRow
            wR.Item("学年") = wTableGaku.Rows(ii).Item("学年")
            wR.Item("クラス") = 0
            wR.Item("回収金額") = wTableGaku.Rows(ii).Item("金額")
            wR.Item("回収人数") = DvSeito.Count
            ' Zeroes the ten item columns first, so a grade with no payment for an item still
            ' holds a number for the sums below and for CDec in PrintPage.
            For jj As Integer = 0 To 9
                If jj < 11 Then
                    wR.Item("金額" & (jj + 1).ToString("00")) = 0
                End If
            Next
            ' The jj-th master row fills column 金額 followed by jj+1 in two digits: jj 0 gives 金額01
            ' and jj 9 gives 金額10. Payments under codes outside the master count in 回収金額 but in no
            ' item column.
            For jj As Integer = 0 To DtHimokuM.Rows.Count - 1
                DvGakuHi.RowFilter = ""
                DvGakuHi.RowFilter = "学年=" & wTableGaku.Rows(ii).Item("学年").ToString & " and 費目CD=" & DtHimokuM(jj).Item("費目CD").ToString

                If jj < 11 Then
                    If DvGakuHi.Count = 1 Then
                        wR.Item("金額" & (jj + 1).ToString("00")) = DvGakuHi(0).Item("金額")
                    End If
                End If
            Next
            DtShogo.Rows.Add(wR)
        Next

        ' Adds up every DtShogo row, including any rows loaded from 資金照合表, before the total row is
        ' appended.
        For ii As Integer = 0 To DtShogo.Rows.Count - 1
            DecKingaku(1) += DtShogo.Rows(ii).Item("回収人数")
            DecKingaku(2) += DtShogo.Rows(ii).Item("金額01")
            DecKingaku(3) += DtShogo.Rows(ii).Item("金額02")
            DecKingaku(4) += DtShogo.Rows(ii).Item("金額03")
            DecKingaku(5) += DtShogo.Rows(ii).Item("金額04")
            DecKingaku(6) += DtShogo.Rows(ii).Item("金額05")
            DecKingaku(7) += DtShogo.Rows(ii).Item("金額06")
            DecKingaku(8) += DtShogo.Rows(ii).Item("金額07")
            DecKingaku(9) += DtShogo.Rows(ii).Item("金額08")
            DecKingaku(10) += DtShogo.Rows(ii).Item("金額09")
            DecKingaku(11) += DtShogo.Rows(ii).Item("金額10")
        Next
        ' The grand amount is the sum of the ten item columns, not of the grades' 回収金額. For
        ' example, grade 1 with items of 1,000 and 500 and grade 2 with 2,000 gives 3,500.
        DecKingaku(0) += DecKingaku(2) + DecKingaku(3) + DecKingaku(4) + DecKingaku(5) + DecKingaku(6) + DecKingaku(7) + DecKingaku(8) + DecKingaku(9) + DecKingaku(10) + DecKingaku(11)

        ' The total row is marked by 学年 0 and added last, so it prints last and PrintPage labels
        ' it 合計.
        Dim wR1 As DataRow = DtShogo.NewRow
        wR1.Item("学年") = 0
        wR1.Item("クラス") = 0
        wR1.Item("回収金額") = DecKingaku(0)
        wR1.Item("回収人数") = DecKingaku(1)
        wR1.Item("金額01") = DecKingaku(2)
        wR1.Item("金額02") = DecKingaku(3)
        wR1.Item("金額03") = DecKingaku(4)
        wR1.Item("金額04") = DecKingaku(5)
        wR1.Item("金額05") = DecKingaku(6)
        wR1.Item("金額06") = DecKingaku(7)
        wR1.Item("金額07") = DecKingaku(8)
        wR1.Item("金額08") = DecKingaku(9)
        wR1.Item("金額09") = DecKingaku(10)
        wR1.Item("金額10") = DecKingaku(11)
        DtShogo.Rows.Add(wR1)

    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' The layout file is reopened on every page before Table1 is filled.
        PrintControl1.OpenFile(Application.StartupPath & "\ReportN\" & "03照合表.rpr")

        '// Graphicsオブジェクト作成
        Dim g As Graphics = e.Graphics

        intPage += 1
        ' With intMaxPage at 1, the first call sets HasMorePages to False.
        If intPage = intMaxPage Then
            e.HasMorePages = False
        Else
            e.HasMorePages = True
        End If

        Dim xx As Integer = 0
        Dim yy As Integer = 0

        PrintControl1.SetText("Txt振替日", TxtDate.Text)
        PrintControl1.SetText("TxtPrintDate", "印刷日: " & Today.ToShortDateString)
        PrintControl1.SetText("TxtPage", "Page: " & intPage.ToString)

        Dim intMaxTategyo As Integer = 9900
        Dim intstart As Integer = 30 * intPage
        If wTableWaku.Rows.Count < intstart Then
            intstart = wTableWaku.Rows.Count
        End If
        ' Each DtShogo row uses four table rows starting at i*4: headings and values for grade,
        ' amount, head count and items 1 to 4, then, msHan rows lower, headings and values for
        ' items 5 to 10 in columns 1 to 6. For example, i = 2 uses rows 8 to 11.
        For i As Integer = 0 To DtShogo.Rows.Count - 1
            xx += 1
            Dim msHan As Integer = 2
            PrintControl1.SetTableCellText("Table1", 0 + i * 4, 0, "学年")
            PrintControl1.SetTableCellText("Table1", 0 + i * 4, 1, "回収金額")
            PrintControl1.SetTableCellText("Table1", 0 + i * 4, 2, "回収人数")
            PrintControl1.SetTableCellText("Table1", 0 + i * 4, 3, DtHimokuM.Rows(0).Item("費目名"))
            PrintControl1.SetTableCellText("Table1", 0 + i * 4, 4, DtHimokuM.Rows(1).Item("費目名"))
            PrintControl1.SetTableCellText("Table1", 0 + i * 4, 5, DtHimokuM.Rows(2).Item("費目名"))
            PrintControl1.SetTableCellText("Table1", 0 + i * 4, 6, DtHimokuM.Rows(3).Item("費目名"))
            PrintControl1.SetTableCellText("Table1", 0 + i * 4 + msHan, 1, DtHimokuM.Rows(4).Item("費目名"))
            PrintControl1.SetTableCellText("Table1", 0 + i * 4 + msHan, 2, DtHimokuM.Rows(5).Item("費目名"))
            PrintControl1.SetTableCellText("Table1", 0 + i * 4 + msHan, 3, DtHimokuM.Rows(6).Item("費目名"))
            PrintControl1.SetTableCellText("Table1", 0 + i * 4 + msHan, 4, DtHimokuM.Rows(7).Item("費目名"))
            PrintControl1.SetTableCellText("Table1", 0 + i * 4 + msHan, 5, DtHimokuM.Rows(8).Item("費目名"))
            PrintControl1.SetTableCellText("Table1", 0 + i * 4 + msHan, 6, DtHimokuM.Rows(9).Item("費目名"))
            ' 学年 0 marks the total row built at the end of DataMk.
            If DtShogo.Rows(i).Item("学年") = 0 Then
                PrintControl1.SetTableCellText("Table1", 1 + i * 4, 0, "合計")
            Else
                PrintControl1.SetTableCellText("Table1", 1 + i * 4, 0, DtShogo.Rows(i).Item("学年").ToString)
            End If
            ' The format "#,###" prints zero as an empty string, so zero amounts and counts appear
            ' blank.
            PrintControl1.SetTableCellText("Table1", 1 + i * 4, 1, CDec(DtShogo.Rows(i).Item("回収金額").ToString).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", 1 + i * 4, 2, CDec(DtShogo.Rows(i).Item("回収人数").ToString).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", 1 + i * 4, 3, CDec(DtShogo.Rows(i).Item("金額01").ToString).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", 1 + i * 4, 4, CDec(DtShogo.Rows(i).Item("金額02").ToString).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", 1 + i * 4, 5, CDec(DtShogo.Rows(i).Item("金額03").ToString).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", 1 + i * 4, 6, CDec(DtShogo.Rows(i).Item("金額04").ToString).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", 1 + i * 4 + msHan, 1, CDec(DtShogo.Rows(i).Item("金額05").ToString).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", 1 + i * 4 + msHan, 2, CDec(DtShogo.Rows(i).Item("金額06").ToString).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", 1 + i * 4 + msHan, 3, CDec(DtShogo.Rows(i).Item("金額07").ToString).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", 1 + i * 4 + msHan, 4, CDec(DtShogo.Rows(i).Item("金額08").ToString).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", 1 + i * 4 + msHan, 5, CDec(DtShogo.Rows(i).Item("金額09").ToString).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", 1 + i * 4 + msHan, 6, CDec(DtShogo.Rows(i).Item("金額10").ToString).ToString("#,###"))
        Next
        '// 印刷ページを印刷
        PrintControl1.PrintPage(g)
        ' Resets after the last page, so printing after the preview starts again at page 1.
        If intMaxPage = intPage Then
            intPage = 0
            intGyo = 0
        End If


    End Sub

    Private Sub btnEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnd.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Stores the chosen method as a code in the hidden LblKbn. It unchecks ChkGenkin on every
    ''' change so an earlier choice does not carry over, and enables it only for transfer and cash,
    ''' where DataMk can add code 0.
    ''' </summary>
    Private Sub CmbKbn_SelectedIndexChanged_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbKbn.SelectedIndexChanged
        If CmbKbn.SelectedIndex > -1 Then
            Select Case CmbKbn.SelectedIndex.ToString.Trim
                Case 1
                    LblKbn.Text = "0"
                    ChkGenkin.Checked = False
                    ChkGenkin.Enabled = True
                Case 2
                    LblKbn.Text = "1"
                    ChkGenkin.Checked = False
                    ChkGenkin.Enabled = True
                Case 3
                    LblKbn.Text = "2"
                    ChkGenkin.Checked = False
                    ChkGenkin.Enabled = False
                Case Else
                    LblKbn.Text = ""
                    ChkGenkin.Checked = False
                    ChkGenkin.Enabled = False
            End Select
        End If
    End Sub
End Class
