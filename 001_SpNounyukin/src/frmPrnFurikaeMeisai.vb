' Prints a landscape, paged table of transfer amounts from the DataTable given through pDtPrn,
' with nine item columns whose captions come from pHimoku. The caller sets these properties before
' the form runs. On execute, 保護者名 may first be overwritten with 児童名 looked up in 生徒台帳, then the
' page count is computed and the print dialog and preview are shown. PrintPage draws one page per
' call, and the shared counters intPage and intGyo carry its position between calls until they are
' reset after the last page.
Option Explicit On

Public Class frmPrnFurikaeMeisai

    Dim strSql As String
    Dim wDB As clsDB

    ''' <summary>
    ''' Rows to print; PrintPage reads 学年, クラス, 番号, 保護者名, 振替金額, HIM01 to HIM09 and 備考 from each, so
    ''' all must exist.
    ''' </summary>
    Dim wTableWaku As New DataTable

    ''' <summary>項目名</summary>
    Dim StrHimoku() As String

    Private strTitle As String
    Private intNendo As Integer
    Private strHikiDate As String
    ''' <summary>
    ''' Paging state shared by btnExec_Click and PrintPage: intPage is the last page drawn and
    ''' intGyo the index of the next row to print.
    ''' </summary>
    Private intMaxPage As Integer = 1
    Private intPage As Integer = 0
    Private intMaxGyo As Integer = 30
    Private intGyo As Integer = 0
    Private intMeisaiSta As Integer = 2

    Public Property pTitle() As String
        Get
            Return strTitle
        End Get
        Set(ByVal Value As String)
            strTitle = Value
        End Set
    End Property
    Public Property pHikiDate() As String
        Get
            Return strHikiDate
        End Get
        Set(ByVal Value As String)
            strHikiDate = Value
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

    Public Property pDtPrn() As DataTable
        Get
            Return wTableWaku
        End Get
        Set(ByVal Value As DataTable)
            wTableWaku = Value
        End Set
    End Property
    ''' <summary>項目名称プロパティ</summary>
    Public Property pHimoku() As String()
        Get
            Return StrHimoku
        End Get
        Set(ByVal Value As String())
            StrHimoku = Value
        End Set
    End Property


    Private Sub frmPrnHimokuM_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        LblTitle.Text = strTitle + "を印刷します。"
        ' Checked by default, so names are taken from 生徒台帳 unless the user clears it.
        ChkSeitoMei.Checked = True

    End Sub

    Private Sub btnExec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExec.Click

        If wTableWaku.Rows.Count = 0 Then
            MessageBox.Show("印刷するデータはありません")
            Exit Sub
        End If

        If ChkSeitoMei.Checked = True Then
            Using cn As New OleDb.OleDbConnection
                ''オープン
                cn.ConnectionString = mdl_conn
                cn.Open()


                ' Loads the year's students once; each printed row is then matched in memory
                ' through the DataView filter rather than by its own query.
                strSql = "select * from 生徒台帳 where 年度=" + mdl_西暦年度.ToString + " order by 学年 desc,クラス,番号"
                Dim wDb As New clsDB(strSql)

                wDb.pConn = cn
                wDb.read()


                Dim ww As New DataView(wDb.pTable)

                Dim row As Integer
                For row = 0 To wTableWaku.Rows.Count - 1
                    ww.RowFilter = ""
                    ' Rows with a non-numeric key are skipped, which also keeps the filter
                    ' expression well formed; rows with no match keep their existing 保護者名.
                    If IsNumeric(wTableWaku(row)("学年").ToString) AndAlso IsNumeric(wTableWaku(row)("クラス").ToString) AndAlso IsNumeric(wTableWaku(row)("番号").ToString) Then
                        ww.RowFilter = "学年=" + wTableWaku(row)("学年").ToString + " and クラス=" + wTableWaku(row)("クラス").ToString + " and 番号=" + wTableWaku(row)("番号").ToString
                        If ww.Count > 0 Then
                            ' Only the first match is used, and it is written into the same table
                            ' that pDtPrn exposes.
                            wTableWaku(row)("保護者名") = ww(0)("児童名").ToString
                        End If
                    End If

                Next row

            End Using

        End If

        ' Example: 65 rows at 30 per page gives Ceiling(2.17) = 3 pages; the empty-table exit
        ' above keeps this at least 1.
        intMaxPage = Math.Ceiling(wTableWaku.Rows.Count / intMaxGyo)
        intPage = 0
        intGyo = 0

        PrintDocument1.DefaultPageSettings.Landscape = True

        PrintPreviewDialog1.PrintPreviewControl.StartPage = 0
        PrintPreviewDialog1.PrintPreviewControl.Zoom = 1.0
        PrintPreviewDialog1.WindowState = FormWindowState.Maximized
        Dim PrintDialog As New PrintDialog
        PrintDialog.Document = PrintDocument1
        '印刷ダイアログを開く
        If PrintDialog.ShowDialog() = DialogResult.OK Then
            PrintPreviewDialog1.ShowDialog()
        End If

        Me.Close()

    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        PrintControl1.OpenFile(Application.StartupPath & "\ReportN\08振替明細.rpr")
        Dim g As Graphics = e.Graphics

        intPage += 1
        ' intPage is incremented first, so it is 1-based here; reaching the last page ends the
        ' job.
        If intPage = intMaxPage Then
            e.HasMorePages = False
        Else
            e.HasMorePages = True
        End If

        If ChkSeitoMei.Checked = True Then
            PrintControl1.SetText("Txt氏名", mdl_SeitoKoumoku)
        Else
            PrintControl1.SetText("Txt氏名", "保護者名")
        End If

        PrintControl1.SetText("TxtPrintDate", "印刷日: " & DateAndTime.Today.ToShortDateString)
        PrintControl1.SetText("TxtPage", "Page: " & intPage.ToString)
        PrintControl1.SetText("TxtFurikae", "振替金額")
        PrintControl1.SetText("TxtHimoku01", StrHimoku(0))
        PrintControl1.SetText("TxtHimoku02", StrHimoku(1))
        PrintControl1.SetText("TxtHimoku03", StrHimoku(2))
        PrintControl1.SetText("TxtHimoku04", StrHimoku(3))
        PrintControl1.SetText("TxtHimoku05", StrHimoku(4))
        PrintControl1.SetText("TxtHimoku06", StrHimoku(5))
        PrintControl1.SetText("TxtHimoku07", StrHimoku(6))
        PrintControl1.SetText("TxtHimoku08", StrHimoku(7))
        PrintControl1.SetText("TxtHimoku09", StrHimoku(8))

        ' Exclusive end row for this page, capped at the row count. With 65 rows, page 3 gives
        ' min(90, 65) = 65, so rows 60 to 64 print.
        Dim wKazu As Integer = intMaxGyo * intPage
        If wTableWaku.Rows.Count < wKazu Then wKazu = wTableWaku.Rows.Count

        For j As Integer = intGyo To wKazu - 1

            ' Row within the page's table: on page 3, row 60 maps to 60 - 30*2 = 0. intGyo
            ' advances with j, so the two stay equal.
            Dim rowW As Integer = intGyo - (intMaxGyo * (intPage - 1))
            Dim gakuan As String

            gakuan = wTableWaku.Rows(j)("学年").ToString & "-" & wTableWaku.Rows(j)("クラス").ToString & "-" & wTableWaku.Rows(j)("番号").ToString
            PrintControl1.SetTableCellText("Table1", rowW, 0, gakuan)
            PrintControl1.SetTableCellText("Table1", rowW, 1, wTableWaku.Rows(j)("保護者名").ToString)

            ' The "#,###" pattern adds thousand separators and prints a zero as an empty cell.
            PrintControl1.SetTableCellText("Table1", rowW, 2, CDec(wTableWaku.Rows(j)("振替金額").ToString).ToString("#,###"))

            PrintControl1.SetTableCellText("Table1", rowW, 3, CDec(wTableWaku.Rows(j)("HIM01")).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", rowW, 4, CDec(wTableWaku.Rows(j)("HIM02")).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", rowW, 5, CDec(wTableWaku.Rows(j)("HIM03")).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", rowW, 6, CDec(wTableWaku.Rows(j)("HIM04")).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", rowW, 7, CDec(wTableWaku.Rows(j)("HIM05")).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", rowW, 8, CDec(wTableWaku.Rows(j)("HIM06")).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", rowW, 9, CDec(wTableWaku.Rows(j)("HIM07")).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", rowW, 10, CDec(wTableWaku.Rows(j)("HIM08")).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", rowW, 11, CDec(wTableWaku.Rows(j)("HIM09")).ToString("#,###"))

            PrintControl1.SetTableCellText("Table1", rowW, 12, wTableWaku.Rows(j)("備考").ToString)
            intGyo += 1

        Next


        PrintControl1.PrintPage(g)

        ' Resetting after the last page lets the preview or a later print render the document from
        ' its first row again.
        If intMaxPage = intPage Then
            intPage = 0
            intGyo = 0
        End If

    End Sub

    Private Sub btnEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnd.Click

        Me.Close()

    End Sub


End Class
