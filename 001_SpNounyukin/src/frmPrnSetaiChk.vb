''' <summary>
''' Prints a two-sided household check list from a DataTable through a report template, showing a
''' print dialog and then, on OK, a maximized preview. The caller sets the title, year, date and
''' data table through the properties before the run button is pressed. The click handler works out
''' the page count and resets the shared counters intPage and intGyo. Each PrintPage call then fills
''' up to intMaxGyo rows into the template table and advances those counters, resetting them after
''' the last page. A separate function looks up a district name by numeric code.
''' </summary>
Public Class frmPrnSetaiChk
    Private strSql As String
    Private wDB As clsDB

    Private wTableWaku As New DataTable
    Private strTitle As String
    Private intNendo As Integer
    Private strHikiDate As String

    Private intMaxPage As Integer = 1
    ''' <summary>
    ''' intPage is the 1-based number of the page being drawn, and intGyo is the absolute index of
    ''' the next data row; both persist across PrintPage calls.
    ''' </summary>
    Private intPage As Integer = 0
    Private intMaxGyo As Integer = 40
    Private intGyo As Integer = 0

    Private intMeisaiSta As Integer = 2

    Property pTitle() As String
        Get
            Return strTitle
        End Get
        Set(ByVal Value As String)
            strTitle = Value
        End Set
    End Property
    Property pHikiDate() As String
        Get
            Return strHikiDate
        End Get
        Set(ByVal Value As String)
            strHikiDate = Value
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

    Property pDtPrn() As DataTable
        Get
            Return wTableWaku
        End Get
        Set(ByVal value As DataTable)
            wTableWaku = value
        End Set
    End Property

    Private Sub frmPrnHimokuM_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LblTitle.Text = strTitle + "を印刷します。"
        Chk児童名.Checked = True
    End Sub

    Private Sub btnExec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExec.Click
        If wTableWaku.Rows.Count = 0 Then
            MessageBox.Show("印刷するデータはありません")
            Exit Sub
        End If
        '
        intMaxPage = Math.Ceiling(wTableWaku.Rows.Count / intMaxGyo)
        ' The page count is computed just above by rounding up, e.g. 85 rows / 40 = 2.125 gives 3
        ' pages; the counters restart at zero so each run begins at the first row.
        intPage = 0
        intGyo = 0

        PrintDocument1.DefaultPageSettings.Landscape = False
        PrintPreviewDialog1.PrintPreviewControl.StartPage = 0
        PrintPreviewDialog1.PrintPreviewControl.Zoom = 1
        PrintPreviewDialog1.WindowState = FormWindowState.Maximized

        Dim pvw As New PrintDialog
        pvw.Document = PrintDocument1

        ' The preview is shown only when the print dialog is confirmed with OK; cancelling ends
        ' the run without output.
        If pvw.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            PrintPreviewDialog1.ShowDialog()
        End If
    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' The layout file under ReportN in the application start folder is opened again for every
        ' page before its fields are filled.
        PrintControl1.OpenFile(Application.StartupPath + "\ReportN\12世帯確認表.rpr")
        Dim g As Graphics = e.Graphics

        '印刷範囲内の印刷可能な高さと幅(MARGINSを含む)
        Dim intBodyY As Integer
        Dim intBodyX As Integer

        intPage += 1

        ' Clearing HasMorePages on the final page is what stops further PrintPage calls.
        If intPage = intMaxPage Then
            e.HasMorePages = False
        Else
            e.HasMorePages = True
        End If

        intBodyY = 0
        intBodyX = 0


        'タイトル
        PrintControl1.SetText("Txtタイトル", strTitle)

        '印刷日
        PrintControl1.SetText("TxtPrintDate", "印刷日: " + Today.ToShortDateString())
        'ページ数
        PrintControl1.SetText("TxtPage", "Page: " + intPage.ToString)

        PrintControl1.SetText("TxtSeitoKo1", mdl_SeitoKoumoku)
        PrintControl1.SetText("TxtSeitoKo2", mdl_SeitoKoumoku)
        '
        Dim intEndGyo As Integer = 9900
        Dim intNextPageTopGyo As Integer
        '
        '１ページの行数分データを配列に移してから印刷
        intNextPageTopGyo = intMaxGyo * intPage

        ' intNextPageTopGyo is the exclusive end row for this page, capped at the row count, e.g.
        ' page 3 of 85 rows gives 120 capped to 85, so rows 80 to 84 are printed.
        If wTableWaku.Rows.Count < intNextPageTopGyo Then
            intNextPageTopGyo = wTableWaku.Rows.Count
        End If

        Dim strOldKyo As String = ""
        Dim strOldKyo2 As String = ""

        For i As Integer = intGyo To intNextPageTopGyo - 1
            intBodyY += 1
            ' Converts the absolute row index to a position in the page table, e.g. intGyo 82 on
            ' page 3 gives 82 - 40 * 2 = 2.
            Dim intSeitoGyo As Integer = intGyo - intMaxGyo * (intPage - 1)

            ' No and the eldest-child class are written only when the class changes from the
            ' previous row, so repeats print blank; the tracker starts empty on each page, so a
            ' non-empty class is always shown on a page's first row.
            If strOldKyo <> wTableWaku.Rows(i).Item("長子クラス").ToString() Then
                PrintControl1.SetTableCellText("Table1", intSeitoGyo, 0, wTableWaku.Rows(i).Item("No").ToString())
                PrintControl1.SetTableCellText("Table1", intSeitoGyo, 1, wTableWaku.Rows(i).Item("長子クラス").ToString())
            End If

            PrintControl1.SetTableCellText("Table1", intSeitoGyo, 2, wTableWaku.Rows(i).Item("クラス").ToString())
            PrintControl1.SetTableCellText("Table1", intSeitoGyo, 3, wTableWaku.Rows(i).Item("氏名").ToString())
            PrintControl1.SetTableCellText("Table1", intSeitoGyo, 4, wTableWaku.Rows(i).Item("SSEQ").ToString())
            PrintControl1.SetTableCellText("Table1", intSeitoGyo, 5, wTableWaku.Rows(i).Item("人数").ToString())

            ' The right-hand pair of columns keeps its own tracker, so its grouping is independent
            ' of the left half.
            If strOldKyo2 <> wTableWaku.Rows(i).Item("長子クラス2").ToString() Then
                PrintControl1.SetTableCellText("Table1", intSeitoGyo, 6, wTableWaku.Rows(i).Item("No2").ToString())
                PrintControl1.SetTableCellText("Table1", intSeitoGyo, 7, wTableWaku.Rows(i).Item("長子クラス2").ToString())
            End If

            PrintControl1.SetTableCellText("Table1", intSeitoGyo, 8, wTableWaku.Rows(i).Item("クラス2").ToString())
            PrintControl1.SetTableCellText("Table1", intSeitoGyo, 9, wTableWaku.Rows(i).Item("氏名2").ToString())
            PrintControl1.SetTableCellText("Table1", intSeitoGyo, 10, wTableWaku.Rows(i).Item("SSEQ2").ToString())
            PrintControl1.SetTableCellText("Table1", intSeitoGyo, 11, wTableWaku.Rows(i).Item("人数2").ToString())

            ' intGyo advances once per row and is not reset between pages, so the next call
            ' continues from the following row.
            intGyo += 1

            strOldKyo = wTableWaku.Rows(i).Item("長子クラス").ToString()
            strOldKyo2 = wTableWaku.Rows(i).Item("長子クラス2").ToString()

        Next

        PrintControl1.PrintPage(g)

        ' Resetting after the last page lets a print started from the preview run again from the
        ' first row.
        If intMaxPage = intPage Then
            intPage = 0
            intGyo = 0
        End If
    End Sub

    Private Sub btnEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnd.Click
        Me.Close()

    End Sub
    ''' <summary>
    ''' Returns the district name for a code, or an empty string when the code is blank, not a whole
    ''' number, or has no matching row.
    ''' </summary>
    Function FncGetChikuName(ByVal strChikuCD As String) As String
        FncGetChikuName = ""

        If strChikuCD.Trim = "" Then
            Exit Function
        End If
        '
        Dim lngChikuCD As Long
        If Not Long.TryParse(strChikuCD.Trim(), lngChikuCD) Then
            Exit Function
        End If
        '
        Dim wCn As New OleDb.OleDbConnection
        Dim wDB As clsDB
        '
        Try
            wCn.ConnectionString = mdl_conn
            wCn.Open()
            strSql = "select 地区CD,地区名 from 地区 where 地区CD="
            ' The code is appended as the parsed Long, so the text placed into the query is a
            ' formatted number.
            strSql += lngChikuCD.ToString()

            wDB = New clsDB(strSql)
            wDB.pConn = wCn
            wDB.read()
            '
            If wDB.pTable.Rows.Count > 0 Then
                FncGetChikuName = wDB.pTable.Rows(0).Item("地区名").ToString()
            Else
                FncGetChikuName = ""
                Exit Function
            End If
        Finally
            ' The connection is disposed here whether the lookup returns normally, exits early or
            ' throws.
            wCn.Dispose()
        End Try
    End Function

End Class
