''' <summary>
''' Builds and prints a per-class reconciliation of payments received on one date, with up to ten
''' fee-item columns and a grand-total row. btnExec_Click checks the date and calls DataMk, which
''' runs aggregate queries and fills DtShogo. It then sizes the page count and shows the print
''' dialog followed by the preview. PrintPage reads DtShogo and DtHimokuM ten records at a time,
''' tracking its position in intPage across calls. The collection-type combo decides which 徴収区分
''' values DataMk includes and whether ChkGenkin can add cash (0) to them.
''' </summary>
Public Class frmPrnShogohyoCl
    Dim strSql As String
    Dim wDB As clsDB
    Dim DtShogo As New DataTable 'データテーブル
    Dim wTableSeito As New DataTable  '生徒用テーブル
    Dim wTableGakuHi As New DataTable  '学年費目別テーブル
    Dim wTableGaku As New DataTable  '学年用テーブル
    Dim DvSeito As New DataView
    Dim DvGakuHi As New DataView
    Dim wTableWaku As New DataTable
    Dim wTableKensuu As New DataTable
    Dim DtHimokuM As New DataTable  '費目マスター用テーブル
    Dim DvHimokuM As New DataView '抽出した費目
    ''' <summary>
    ''' Resized in DataMk but never filled there; the headcount total is kept in DecKingaku(1)
    ''' instead.
    ''' </summary>
    Dim DecNinzu() As Integer '人数
    ''' <summary>
    ''' Grand-total accumulators: (0) is the overall amount, (1) is the summed headcount, and (2) to
    ''' (11) hold the sums of 金額01 to 金額10.
    ''' </summary>
    Dim DecKingaku() As Decimal '金額 

    '印刷用
    Private strTitle As String
    Private intNendo As Integer
    Private strHakkoNo As String
    Private intMaxPage As Integer = 1
    Private intPage As Integer = 0
    ''' <summary>
    ''' Records per printed page; each record uses four rows of the template table.
    ''' </summary>
    Private intMaxGyo As Integer = 10
    Private intGyo As Integer = 0
    Private intMeisaiSta As Integer = 2
    Private Datymd As Date  '更新用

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


    Private Sub frmPrnHimokuM_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TxtDate.Text = Today.ToShortDateString
        '徴収区分
        CmbKbn.Items.Add("全て")
        CmbKbn.Items.Add("口座振替")
        CmbKbn.Items.Add("現   金")
        CmbKbn.Items.Add("振替の現金集金")
        LblKbn.Text = ""
        LblKbn.Visible = False
        ' Setting the index raises CmbKbn_SelectedIndexChanged_1 during Load, so the form opens
        ' with ChkGenkin enabled and unchecked.
        CmbKbn.SelectedIndex = 1
    End Sub

#Region "印刷ボタン"
    Private Sub btnExec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExec.Click
        TxtDate.Text = TxtDate.Text.Trim
        If Not IsDate(TxtDate.Text) Then
            MessageBox.Show("日付を入力してください")
            Exit Sub
        Else
            ' The implicit String-to-Date conversion cannot fail here because IsDate has just
            ' accepted the text.
            Datymd = TxtDate.Text
        End If
        Call DataMk()
        ' DataMk always appends a total row, so there is at least one page; for example, 23 rows
        ' gives Ceiling(2.3) = 3 pages.
        intMaxPage = Math.Ceiling(DtShogo.Rows.Count / intMaxGyo)
        ' Counters are reset before each run because PrintPage advances them on every call.
        intPage = 0
        intGyo = 0
        PrintDocument1.DefaultPageSettings.Landscape = False

        'PrintPreviewを最大サイズに設定
        PrintPreviewDialog1.PrintPreviewControl.StartPage = 0    'PrintPreviewDialogコントロールを最大サイズに 
        PrintPreviewDialog1.PrintPreviewControl.Zoom = 1         '100%表示 
        PrintPreviewDialog1.WindowState = FormWindowState.Maximized

        'PrintDocumentオブジェクトのプロパティにて用紙設定情報等を設定
        Dim PrintDialogA As New PrintDialog()
        PrintDialogA.Document = PrintDocument1
        ' The print dialog binds the chosen printer to PrintDocument1, and the preview opens only
        ' when it returns OK.
        If PrintDialogA.ShowDialog = Windows.Forms.DialogResult.OK Then
            'プレビュー画面を表示
            PrintPreviewDialog1.ShowDialog()
        End If
    End Sub

    'データを調べる
    Private Sub DataMk()
        Dim DvTenant As New DataView
        Dim wRow As DataRow
        '生徒と学年と金額を取り出す
        Using Cn As New OleDb.OleDbConnection
            Cn.ConnectionString = mdl_conn
            Cn.Open()
            ' Query 1 returns one row per student (SSEQ) per class; it is used only to count
            ' paying students per class.
            strSql = " select N.SSEQ,S.学年,S.クラス,sum(N.金額) as 金額 from 入金 N"
            strSql &= " left outer join 生徒台帳 S on S.SSEQ=N.SSEQ"
            strSql &= " where N.年度=" & mdl_西暦年度.ToString()
            ' The escaped slashes keep the date separator as "/" whatever the culture, which is
            ' needed for the #...# date literal.
            strSql &= " and N.入金日=#" & Datymd.ToString("yyyy\/MM\/dd") & "#"
            ' The index is stored as a String, and Select Case converts it back to a number to
            ' match the Integer cases.
            Dim WSS As String = CmbKbn.SelectedIndex
            Select Case WSS.ToString.Trim
                ' Index 1 selects 徴収区分 3, index 2 selects 1, and index 3 selects 0. ChkGenkin adds
                ' 0 for the first two, and index 0 (全て) takes all three.
                Case 1
                    If ChkGenkin.Checked Then
                        strSql &= " and (N.徴収区分=3 or N.徴収区分=0)"
                    Else
                        strSql &= " and N.徴収区分=3"
                    End If
                Case 2
                    If ChkGenkin.Checked Then
                        strSql &= " and (N.徴収区分=1 or N.徴収区分=0)"
                    Else
                        strSql &= " and N.徴収区分=1"
                    End If
                Case 3
                    strSql &= " and N.徴収区分=0"
                Case Else
                    strSql &= " and (N.徴収区分=3 or N.徴収区分=0 or N.徴収区分=1)"
            End Select
            strSql &= " group by N.SSEQ,S.学年,S.クラス"
            strSql &= " order by N.SSEQ,S.学年,S.クラス"
            wDB = New clsDB(strSql)
            wDB.pConn = Cn
            wDB.read()
            wTableSeito = wDB.pTable.Copy
            DvSeito = New DataView(wTableSeito)
            '費目と学年と金額を取り出す
            strSql = " select S.学年,S.クラス,N.費目CD,sum(N.金額) as 金額 from 入金 N"
            strSql &= " left outer join 生徒台帳 S on S.SSEQ=N.SSEQ"
            strSql &= " where N.年度=" & mdl_西暦年度.ToString()
            strSql &= " and N.入金日=#" & Datymd.ToString("yyyy\/MM\/dd") & "#"
            WSS = CmbKbn.SelectedIndex
            Select Case WSS.ToString.Trim
                Case 1
                    If ChkGenkin.Checked Then
                        strSql &= " and (N.徴収区分=3 or N.徴収区分=0)"
                    Else
                        strSql &= " and N.徴収区分=3"
                    End If
                Case 2
                    If ChkGenkin.Checked Then
                        strSql &= " and (N.徴収区分=1 or N.徴収区分=0)"
                    Else
                        strSql &= " and N.徴収区分=1"
                    End If
                Case 3
                    strSql &= " and N.徴収区分=0"
                Case Else
                    strSql &= " and (N.徴収区分=3 or N.徴収区分=0 or N.徴収区分=1)"
            End Select
            strSql &= " group by S.学年,S.クラス,N.費目CD"
            strSql &= " order by S.学年,S.クラス,N.費目CD"
            wDB = New clsDB(strSql)
            wDB.pConn = Cn
            wDB.read()
            wTableGakuHi = wDB.pTable.Copy
            DvGakuHi = New DataView(wTableGakuHi)
            '学年ごと人数と金額を取り出す
            strSql = " select S.学年,S.クラス,sum(N.金額) as 金額 from 入金 N"
            strSql &= " left outer join 生徒台帳 S on S.SSEQ=N.SSEQ"
            strSql &= " where N.年度=" & mdl_西暦年度.ToString() & " and S.学年>0"
            strSql &= " and N.入金日=#" & Datymd.ToString("yyyy\/MM\/dd") & "#"
            WSS = CmbKbn.SelectedIndex
            Select Case WSS.ToString.Trim
                Case 1
                    If ChkGenkin.Checked Then
                        strSql &= " and (N.徴収区分=3 or N.徴収区分=0)"
                    Else
                        strSql &= " and N.徴収区分=3"
                    End If
                Case 2
                    If ChkGenkin.Checked Then
                        strSql &= " and (N.徴収区分=1 or N.徴収区分=0)"
                    Else
                        strSql &= " and N.徴収区分=1"
                    End If
                Case 3
                    strSql &= " and N.徴収区分=0"
                Case Else
                    strSql &= " and (N.徴収区分=3 or N.徴収区分=0 or N.徴収区分=1)"
            End Select
            strSql &= " group by S.学年,S.クラス"
            strSql &= " order by S.学年,S.クラス"
            wDB = New clsDB(strSql)
            wDB.pConn = Cn
            wDB.read()
            wTableGaku = wDB.pTable.Copy
            '費目マスター取得  
            strSql = " select 費目CD,費目名 from 費目"
            strSql &= " where 年度=" & mdl_西暦年度.ToString()
            strSql &= " and 学年=99"
            strSql &= " order by 費目CD"
            wDB = New clsDB(strSql)
            wDB.pConn = Cn
            wDB.read()
            DtHimokuM = wDB.pTable.Copy
            ' The master is padded to exactly ten rows so PrintPage can read rows 0 to 9. For
            ' example, with 7 items, rows 8 to 10 get codes 98, 99 and 100 and blank names.
            If DtHimokuM.Rows.Count < 10 Then
                Dim Shokika As Integer = DtHimokuM.Rows.Count + 1
                For i = Shokika To 10
                    wRow = DtHimokuM.NewRow
                    wRow("費目CD") = 90 + i
                    wRow("費目名") = ""
                    DtHimokuM.Rows.Add(wRow)
                Next
            End If

            DvHimokuM = New DataView(DtHimokuM)

            '照合表を保持しているテーブルの作成
            strSql = "select * from 資金照合表"
            wDB = New clsDB(strSql)
            wDB.pConn = Cn
            wDB.read()
            DtShogo = wDB.pTable.Copy

        End Using
        ReDim DecNinzu(11)
        ReDim DecKingaku(11)

        For i = 0 To wTableGaku.Rows.Count - 1
            DvGakuHi.RowFilter = ""
            DvSeito.RowFilter = ""
            ' Grade and class are placed in the filter unquoted, so both must be numeric values.
            DvSeito.RowFilter = "学年=" & wTableGaku.Rows(i)("学年").ToString & " and クラス=" & wTableGaku.Rows(i)("クラス").ToString
            wRow = DtShogo.NewRow
            wRow("学年") = wTableGaku.Rows(i)("学年")
            wRow("クラス") = wTableGaku.Rows(i)("クラス")
            wRow("回収金額") = wTableGaku.Rows(i)("金額")
            ' Counts the per-student rows from query 1 that belong to this class, which gives the
            ' number of students who paid.
            wRow("回収人数") = DvSeito.Count
            ' Zero-fills all ten item columns so items with no payment in this class still add as
            ' 0 in the totals.
            For j = 0 To 9
                If j < 11 Then
                    wRow("金額" & (j + 1).ToString("00")) = 0
                End If
            Next

            For j = 0 To DtHimokuM.Rows.Count - 1
                DvGakuHi.RowFilter = ""
                ' Master row j feeds column 金額(j+1); for example, the fourth item (j=3) goes to
                ' 金額04.
                DvGakuHi.RowFilter = "学年=" & wTableGaku.Rows(i)("学年").ToString() & " and クラス=" & wTableGaku.Rows(i)("クラス").ToString() & " and 費目CD=" & DtHimokuM(j)("費目CD").ToString()
                If j < 11 Then
                    If DvGakuHi.Count = 1 Then
                        wRow("金額" & (j + 1).ToString("00")) = DvGakuHi(0)("金額")
                    End If
                End If
            Next
            DtShogo.Rows.Add(wRow)
        Next

        ' Sums over every DtShogo row, including any loaded from 資金照合表.
        For i = 0 To DtShogo.Rows.Count - 1
            DecKingaku(1) += DtShogo.Rows(i)("回収人数")
            DecKingaku(2) += DtShogo.Rows(i)("金額01")
            DecKingaku(3) += DtShogo.Rows(i)("金額02")
            DecKingaku(4) += DtShogo.Rows(i)("金額03")
            DecKingaku(5) += DtShogo.Rows(i)("金額04")
            DecKingaku(6) += DtShogo.Rows(i)("金額05")
            DecKingaku(7) += DtShogo.Rows(i)("金額06")
            DecKingaku(8) += DtShogo.Rows(i)("金額07")
            DecKingaku(9) += DtShogo.Rows(i)("金額08")
            DecKingaku(10) += DtShogo.Rows(i)("金額09")
            DecKingaku(11) += DtShogo.Rows(i)("金額10")
        Next
        ' The grand total is the sum of the ten item columns. It equals the sum of 回収金額 only when
        ' every payment's 費目CD is among the master codes placed in those columns.
        DecKingaku(0) += DecKingaku(2) + DecKingaku(3) + DecKingaku(4) + DecKingaku(5) + DecKingaku(6) +
                DecKingaku(7) + DecKingaku(8) + DecKingaku(9) + DecKingaku(10) + DecKingaku(11)
        wRow = DtShogo.NewRow
        ' A grade of 0 marks the total row; PrintPage prints "合計" for it, and computed class rows
        ' always have a grade above 0.
        wRow("学年") = 0
        wRow("クラス") = 0
        wRow("回収金額") = DecKingaku(0)
        wRow("回収人数") = DecKingaku(1)
        wRow("金額01") = DecKingaku(2)
        wRow("金額02") = DecKingaku(3)
        wRow("金額03") = DecKingaku(4)
        wRow("金額04") = DecKingaku(5)
        wRow("金額05") = DecKingaku(6)
        wRow("金額06") = DecKingaku(7)
        wRow("金額07") = DecKingaku(8)
        wRow("金額08") = DecKingaku(9)
        wRow("金額09") = DecKingaku(10)
        wRow("金額10") = DecKingaku(11)
        DtShogo.Rows.Add(wRow)
    End Sub

#End Region

#Region "印刷"
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        ' The template is reloaded on every page so values set for the previous page do not carry
        ' over.
        PrintControl1.OpenFile(Application.StartupPath & "\ReportN\" & "03照合表.rpr")

        Dim g As Graphics = e.Graphics
        intPage += 1

        ' The last page is reached when the page counter equals the count worked out in
        ' btnExec_Click.
        If intPage = intMaxPage Then
            e.HasMorePages = False
        Else
            e.HasMorePages = True
        End If
        PrintControl1.SetText("Txt振替日", TxtDate.Text)
        PrintControl1.SetText("TxtPrintDate", "印刷日: " & Today.ToShortDateString)
        PrintControl1.SetText("TxtPage", "Page: " & intPage.ToString)

        Dim intGyoSta As Integer
        Dim intGyoEnd As Integer

        ' Selects the records for this page and clamps to the row count. For example, page 3 of 23
        ' rows covers records 20 to 22.
        intGyoEnd = intMaxGyo * intPage
        If DtShogo.Rows.Count < intGyoEnd Then
            intGyoEnd = DtShogo.Rows.Count
        End If
        intGyoSta = intMaxGyo * (intPage - 1)
        For i As Integer = intGyoSta To intGyoEnd - 1
            Dim B As Integer = 2
            ' Each record occupies four template rows: item headings, values, second headings
            ' (offset B), and second values. Record 13 sits on page 2 at slot 3, in rows 12 to 15.
            intGyo = i - intMaxGyo * (intPage - 1)
            PrintControl1.SetTableCellText("Table1", 0 + intGyo * 4, 0, "クラス")
            PrintControl1.SetTableCellText("Table1", 0 + intGyo * 4, 1, "回収金額")
            PrintControl1.SetTableCellText("Table1", 0 + intGyo * 4, 2, "回収人数")
            ' Headings are written again for every record, so each block is labelled on its own.
            PrintControl1.SetTableCellText("Table1", 0 + intGyo * 4, 3, DtHimokuM.Rows(0)("費目名"))
            PrintControl1.SetTableCellText("Table1", 0 + intGyo * 4, 4, DtHimokuM.Rows(1)("費目名"))
            PrintControl1.SetTableCellText("Table1", 0 + intGyo * 4, 5, DtHimokuM.Rows(2)("費目名"))
            PrintControl1.SetTableCellText("Table1", 0 + intGyo * 4, 6, DtHimokuM.Rows(3)("費目名"))

            PrintControl1.SetTableCellText("Table1", 0 + intGyo * 4 + B, 1, DtHimokuM.Rows(4)("費目名"))
            PrintControl1.SetTableCellText("Table1", 0 + intGyo * 4 + B, 2, DtHimokuM.Rows(5)("費目名"))
            PrintControl1.SetTableCellText("Table1", 0 + intGyo * 4 + B, 3, DtHimokuM.Rows(6)("費目名"))
            PrintControl1.SetTableCellText("Table1", 0 + intGyo * 4 + B, 4, DtHimokuM.Rows(7)("費目名"))
            PrintControl1.SetTableCellText("Table1", 0 + intGyo * 4 + B, 5, DtHimokuM.Rows(8)("費目名"))
            PrintControl1.SetTableCellText("Table1", 0 + intGyo * 4 + B, 6, DtHimokuM.Rows(9)("費目名"))

            If DtShogo.Rows(i)("学年") = 0 Then
                PrintControl1.SetTableCellText("Table1", 1 + intGyo * 4, 0, "合計")
            Else
                PrintControl1.SetTableCellText("Table1", 1 + intGyo * 4, 0, DtShogo.Rows(i)("学年").ToString() & "-" & DtShogo.Rows(i)("クラス").ToString())
            End If
            ' The "#,###" format prints zero as an empty string, so zero amounts and counts appear
            ' blank.
            PrintControl1.SetTableCellText("Table1", 1 + intGyo * 4, 1, CDec(DtShogo.Rows(i)("回収金額").ToString).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", 1 + intGyo * 4, 2, CDec(DtShogo.Rows(i)("回収人数").ToString).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", 1 + intGyo * 4, 3, CDec(DtShogo.Rows(i)("金額01").ToString).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", 1 + intGyo * 4, 4, CDec(DtShogo.Rows(i)("金額02").ToString).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", 1 + intGyo * 4, 5, CDec(DtShogo.Rows(i)("金額03").ToString).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", 1 + intGyo * 4, 6, CDec(DtShogo.Rows(i)("金額04").ToString).ToString("#,###"))

            PrintControl1.SetTableCellText("Table1", 1 + intGyo * 4 + B, 1, CDec(DtShogo.Rows(i)("金額05").ToString).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", 1 + intGyo * 4 + B, 2, CDec(DtShogo.Rows(i)("金額06").ToString).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", 1 + intGyo * 4 + B, 3, CDec(DtShogo.Rows(i)("金額07").ToString).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", 1 + intGyo * 4 + B, 4, CDec(DtShogo.Rows(i)("金額08").ToString).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", 1 + intGyo * 4 + B, 5, CDec(DtShogo.Rows(i)("金額09").ToString).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", 1 + intGyo * 4 + B, 6, CDec(DtShogo.Rows(i)("金額10").ToString).ToString("#,###"))

        Next

        PrintControl1.PrintPage(g)
        ' Resetting after the last page lets printing from the preview start again at page 1 with
        ' the same data.
        If intMaxPage = intPage Then
            intPage = 0
            intGyo = 0
        End If
    End Sub
#End Region

#Region "終了"
    Private Sub btnEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnd.Click
        Me.Close()
    End Sub

#End Region

    Private Sub CmbKbn_SelectedIndexChanged_1(sender As Object, e As EventArgs) Handles CmbKbn.SelectedIndexChanged
        ' An index of -1 means nothing is selected, and the label and checkbox are left unchanged.
        If CmbKbn.SelectedIndex > -1 Then
            Dim WSS As String = CmbKbn.SelectedIndex.ToString.Trim
            Select Case WSS
                ' LblKbn gets the index minus one. ChkGenkin is cleared on every change and
                ' enabled only for indices 1 and 2, the two filters it can widen.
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
