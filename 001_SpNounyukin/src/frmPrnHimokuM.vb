''' <summary>
''' Prints a landscape report of fee-item (費目) amounts by month for a range of grades, with a total
''' row for each grade. btnExec_Click checks the grade range and calls DataMk, which reads the rows
''' for the year and builds wTableWaku with total rows added. A print dialog then opens a preview,
''' which raises PrintPage once per page. PrintPage fills 30 rows per page into a report template.
''' The counters intPage and intGyo are shared between btnExec_Click and PrintPage and are reset
''' after the last page, so a later print from the preview starts again at page 1.
''' </summary>
Public Class frmPrnHimokuM
    Dim strSql As String
    Dim wDB As clsDB
    Dim wTable As New DataTable
    Dim wTableWaku As New DataTable
    Dim wTableKensuu As New DataTable

    Dim strTitle As String
    Dim intNendo As Integer
    Dim strHakkoNo As String

    Dim intMaxPage As Integer = 1
    Dim intPage As Integer = 0
    Dim intMaxGyo As Integer = 33
    Dim intGyo As Integer = 0
    Dim intMeisaiSta As Integer = 2
    Dim IntGaFR As Integer
    Dim IntGaTO As Integer

    Property pTitle() As String
        Get
            Return strTitle
        End Get
        Set(ByVal Value As String)
            strTitle = Value
        End Set
    End Property

    Property pNendo() As Integer
        Get
            Return intNendo
        End Get
        Set(ByVal Value As Integer)
            intNendo = Value
        End Set
    End Property
    Property pHakkoNo() As String
        Get
            Return strHakkoNo
        End Get
        Set(ByVal Value As String)
            strHakkoNo = Value
        End Set
    End Property

    Private Sub frmPrnHimokuM_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Default grade range is 1 to 6.
        TxtGaFR.Text = "1"
        TxtGaTO.Text = "6"
    End Sub
    Private Sub btnExec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExec.Click
        TxtGaFR.Text = TxtGaFR.Text.Trim
        TxtGaTO.Text = TxtGaTO.Text.Trim
        ' Inputs that are not numeric stop here, before the CType conversions below.
        If Not IsNumeric(TxtGaFR.Text) OrElse Not IsNumeric(TxtGaTO.Text) Then
            MessageBox.Show("数値を入力してください")
            Exit Sub
        End If
        IntGaFR = CType(TxtGaFR.Text, Integer)
        IntGaTO = CType(TxtGaTO.Text, Integer)
        ' Only a reversed range is rejected; equal bounds select a single grade.
        If IntGaFR > IntGaTO Then
            MessageBox.Show("範囲を確認してください")
            Exit Sub
        End If

        DataMk()
        If wTableWaku.Rows.Count = 0 Then
            MessageBox.Show("印刷するデータはありません")
            Exit Sub
        End If

        ' Must match the 30 rows per page used in PrintPage. For example, 65 rows including totals
        ' gives 65 / 30 = 2.17, rounded up to 3 pages.
        intMaxPage = Math.Ceiling(wTableWaku.Rows.Count / 30)
        ' The counters are reset before the preview so that page 1 starts at row 0.
        intPage = 0
        intGyo = 0
        PrintDocument1.DefaultPageSettings.Landscape = True
        PrintPreviewDialog1.PrintPreviewControl.StartPage = 0
        PrintPreviewDialog1.PrintPreviewControl.Zoom = 1
        PrintPreviewDialog1.WindowState = FormWindowState.Maximized

        Dim dialog As New PrintDialog
        dialog.Document = PrintDocument1
        ' The preview opens only if the print dialog returns OK. Printing from the preview runs
        ' PrintPage again, which relies on the reset done after the last page.
        If dialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            PrintPreviewDialog1.ShowDialog()
        End If

    End Sub
    Private Sub DataMk()

        Using Conn As New System.Data.OleDb.OleDbConnection
            Conn.ConnectionString = mdl_conn
            Conn.Open()
            ' The two constant-zero columns 区分1 and 区分2 become sort keys. Total rows get 区分1 = 2,
            ' so they sort after their grade's detail rows.
            strSql = "select " & _
                        "*, 0 as 区分1,0 as 区分2" & _
                        " from 費目"
            strSql &= " where 年度=" & mdl_西暦年度.ToString
            strSql &= " and (学年 between " & IntGaFR.ToString & " and " & IntGaTO.ToString & ")"

            ' Ordering by grade is required because the loop below finds group boundaries by
            ' comparing each row's grade with the previous one.
            strSql += " order by 学年,費目CD"
            wDB = New clsDB(strSql)
            wDB.pConn = Conn
            wDB.read()
            wTable = wDB.pTable.Copy
            ' wTableWaku is the working copy that receives the total rows and is printed.
            wTableWaku = wDB.pTable.Copy

        End Using
        Dim rdta As DataRow

        ' Running sums for one grade: indices 0 to 11 hold April through March, and index 12 holds
        ' the yearly total column.
        Dim data(12) As Decimal
        Dim intGaku As Integer
        Dim intMax As Integer
        Dim intI As Integer
        Dim intJ As Integer


        If wTableWaku.Rows.Count = 0 Then
            Exit Sub
        End If


        ' Seeded with the first row's grade, so the first row does not count as a grade change.
        intGaku = wTableWaku.Rows(0)("学年")
        intMax = wTableWaku.Rows.Count
        ' intMax is read before the loop, so total rows appended inside the loop are never visited
        ' or summed.
        For intI = 0 To intMax - 1


            wTableWaku.Rows(intI)("区分1") = 0
            wTableWaku.Rows(intI)("区分2") = 0


            ' On a grade change, the previous grade's sums are written out as a total row with
            ' 費目CD 0, and then the sums are cleared. With grades 1,1,2, the total for grade 1 is
            ' appended when index 2 is reached, before index 2's amounts are added.
            If intGaku <> wTableWaku.Rows(intI)("学年") Then
                rdta = wTableWaku.NewRow
                rdta("学年") = intGaku
                rdta("費目CD") = 0
                rdta("費目名") = "　　　(合計)"
                rdta("区分1") = 2
                rdta("区分2") = 0

                rdta("金額04") = data(0)
                rdta("金額05") = data(1)
                rdta("金額06") = data(2)
                rdta("金額07") = data(3)
                rdta("金額08") = data(4)
                rdta("金額09") = data(5)
                rdta("金額10") = data(6)
                rdta("金額11") = data(7)
                rdta("金額12") = data(8)
                rdta("金額01") = data(9)
                rdta("金額02") = data(10)
                rdta("金額03") = data(11)
                rdta("金額計") = data(12)
                For intJ = 0 To 12
                    data(intJ) = 0
                Next
                wTableWaku.Rows.Add(rdta)
                intGaku = wTableWaku.Rows(intI)("学年")
            End If

            ' The current row is added after any flush, so it counts toward its own grade.
            data(0) += wTableWaku(intI)("金額04")
            data(1) += wTableWaku(intI)("金額05")
            data(2) += wTableWaku(intI)("金額06")
            data(3) += wTableWaku(intI)("金額07")
            data(4) += wTableWaku(intI)("金額08")
            data(5) += wTableWaku(intI)("金額09")
            data(6) += wTableWaku(intI)("金額10")
            data(7) += wTableWaku(intI)("金額11")
            data(8) += wTableWaku(intI)("金額12")
            data(9) += wTableWaku(intI)("金額01")
            data(10) += wTableWaku(intI)("金額02")
            data(11) += wTableWaku(intI)("金額03")
            data(12) += wTableWaku(intI)("金額計")


            ' The last group has no following grade change, so its total is written out after the
            ' final row is added.
            If intI = intMax - 1 Then
                rdta = wTableWaku.NewRow
                rdta("学年") = wTableWaku.Rows(intI)("学年")
                rdta("費目CD") = 0
                rdta("費目名") = "　　　(合計)"
                rdta("区分1") = 2
                rdta("区分2") = 0
                rdta("金額04") = data(0)
                rdta("金額05") = data(1)
                rdta("金額06") = data(2)
                rdta("金額07") = data(3)
                rdta("金額08") = data(4)
                rdta("金額09") = data(5)
                rdta("金額10") = data(6)
                rdta("金額11") = data(7)
                rdta("金額12") = data(8)
                rdta("金額01") = data(9)
                rdta("金額02") = data(10)
                rdta("金額03") = data(11)
                rdta("金額計") = data(12)
                For intJ = 0 To 12
                    data(intJ) = 0
                Next
                wTableWaku.Rows.Add(rdta)
                intGaku = wTableWaku.Rows(intI)("学年")
            End If


        Next


        If wTableWaku.Rows.Count > 0 Then
            Dim dviss As New DataView(wTableWaku)
            ' New rows were appended at the end of the table; sorting by grade, 区分1 and 費目CD moves
            ' each total row to just after its grade's details.
            dviss.Sort = "学年,区分1,費目CD"
            wTableWaku = dviss.ToTable
        End If

        Exit Sub

    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        ' The template is reloaded at the start of every page before its cells are filled.
        PrintControl1.OpenFile(Application.StartupPath & "\ReportN\01学年毎費目.rpr")
        Dim g As Graphics
        g = e.Graphics

        ' intPage becomes the 1-based number of the page being drawn. HasMorePages is false only
        ' when it reaches intMaxPage.
        intPage += 1
        If intPage = intMaxPage Then
            e.HasMorePages = False
        Else
            e.HasMorePages = True
        End If

        Dim i As Integer
        Dim Cnt As Integer = 0

        Dim d1 As Integer
        Dim rowmax As Integer
        '日付の設定
        PrintControl1.SetText("TxtPrintDate", "印刷日: " + Today().ToShortDateString())
        PrintControl1.SetText("TxtPage", "Page: " + intPage.ToString())

        ' 9900 is used as a starting value that is not a grade. This makes the first row of each
        ' page show its grade; after that, the grade is shown only when it changes.
        d1 = 9900

        ' This is the end bound for the page's rows, capped at the table size. With 65 rows, page
        ' 3 gives 90, which is capped to 65, so rows 60 to 64 are printed.
        rowmax = 30 * intPage
        If wTableWaku.Rows.Count < rowmax Then
            rowmax = wTableWaku.Rows.Count
        End If

        For i = intGyo To rowmax - 1

            Cnt += 1

            Dim intYY As Integer
            ' intYY is the row index within the page. For example, intGyo 62 on page 3 gives 62 -
            ' 60 = 2.
            intYY = intGyo - (30 * (intPage - 1))
            If d1 <> wTableWaku.Rows(i)("学年") Then
                PrintControl1.SetTableCellText("Table1", intYY, 0, wTableWaku.Rows(i)("学年").ToString)
            End If
            ' Total rows have 費目CD 0, so their code cell stays blank.
            If wTableWaku.Rows(i)("費目CD") > 0 Then
                PrintControl1.SetTableCellText("Table1", intYY, 1, wTableWaku.Rows(i)("費目CD").ToString)
            End If
            PrintControl1.SetTableCellText("Table1", intYY, 2, wTableWaku.Rows(i)("費目名").ToString)
            ' Each amount is converted to Decimal through its string form. The "#,###" format
            ' prints zero as empty text.
            PrintControl1.SetTableCellText("Table1", intYY, 3, CType(wTableWaku.Rows(i)("金額04").ToString, Decimal).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", intYY, 4, CType(wTableWaku.Rows(i)("金額05").ToString, Decimal).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", intYY, 5, CType(wTableWaku.Rows(i)("金額06").ToString, Decimal).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", intYY, 6, CType(wTableWaku.Rows(i)("金額07").ToString, Decimal).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", intYY, 7, CType(wTableWaku.Rows(i)("金額08").ToString, Decimal).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", intYY, 8, CType(wTableWaku.Rows(i)("金額09").ToString, Decimal).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", intYY, 9, CType(wTableWaku.Rows(i)("金額10").ToString, Decimal).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", intYY, 10, CType(wTableWaku.Rows(i)("金額11").ToString, Decimal).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", intYY, 11, CType(wTableWaku.Rows(i)("金額12").ToString, Decimal).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", intYY, 12, CType(wTableWaku.Rows(i)("金額01").ToString, Decimal).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", intYY, 13, CType(wTableWaku.Rows(i)("金額02").ToString, Decimal).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", intYY, 14, CType(wTableWaku.Rows(i)("金額03").ToString, Decimal).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", intYY, 15, CType(wTableWaku.Rows(i)("金額計").ToString, Decimal).ToString("#,###"))
            intGyo += 1
            d1 = wTableWaku.Rows(i)("学年")
        Next

        PrintControl1.PrintPage(g)

        ' After the last page, the counters return to their starting values so that the next print
        ' run starts from the top.
        If intMaxPage = intPage Then
            intPage = 0
            intGyo = 0
        End If
    End Sub


    Private Sub btnEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnd.Click
        Me.Close()
    End Sub

End Class
