' Prints a one-page settlement request from values the caller sets through the properties and from
' a table of fee items with paid, required and settlement amounts. The execute button folds the
' item table to at most ten rows, resets the page counters and shows a print dialog. Only if that
' dialog is confirmed does the preview open, which raises PrintPage to fill the report layout.
' PrintPage takes the header fields from the string properties and writes one table row per item.
' It shares the page counters with the execute handler, which keep each run to a single page.
Imports System
Public Class frmPrnSeisan

    Dim strSql As String
    Dim wDB As clsDB
    Dim wTable As New DataTable
    Dim wTableSeito As New DataTable
    Dim wTableSeitoPrn As New DataTable
    Dim DtSeito As New DataTable
    Dim DvSeito As New DataView
    Dim DtKinyu As New DataTable
    Dim DvKinyu As New DataView
    Dim DtKanri As New DataTable
    Dim DtMsg As New DataTable
    Dim strTitle As String
    Dim intNendo As Integer
    ''' <summary>
    ''' These page counters are shared by btnExec_Click and PrintPage; with intMaxPage at 1, every
    ''' print run ends after one page.
    ''' </summary>
    Dim intMaxPage As Integer = 1
    Dim intPage As Integer = 0
    Dim intMaxGyo As Integer = 33
    Dim intGyo As Integer = 0
    Dim intMeisaiSta As Integer = 2
    Dim StrMessage1 As String
    Dim StrMessage2 As String
    Dim StrRiyu As String
    Dim StrKingaku As String
    Dim StrRenraku As String
    Dim StrJidoMei As String
    Dim StrGakko As String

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

    Public Property pJidoMei() As String
        Get
            Return StrJidoMei
        End Get
        Set(ByVal value As String)
            StrJidoMei = value
        End Set
    End Property


    Public Property pMessage1() As String
        Get
            Return StrMessage1
        End Get
        Set(ByVal value As String)
            StrMessage1 = value
        End Set
    End Property

    Public Property pMessage2() As String
        Get
            Return StrMessage2
        End Get
        Set(ByVal value As String)
            StrMessage2 = value
        End Set
    End Property

    Public Property pRiyu() As String
        Get
            Return StrRiyu
        End Get
        Set(ByVal value As String)
            StrRiyu = value
        End Set
    End Property

    Public Property pKingaku() As String
        Get
            Return StrKingaku
        End Get
        Set(ByVal value As String)
            StrKingaku = value
        End Set
    End Property

    Public Property pRenraku() As String
        Get
            Return StrRenraku
        End Get
        Set(ByVal value As String)
            StrRenraku = value
        End Set
    End Property

    Public Property pGakko() As String
        Get
            Return StrGakko
        End Get
        Set(ByVal value As String)
            StrGakko = value
        End Set
    End Property

    ''' <summary>
    ''' Columns 費目名, 納入済み, 必要額 and 精算額 are read by name when folding and printing, so the supplied
    ''' table must have them.
    ''' </summary>
    Public Property pTable() As DataTable
        Get
            Return wTable
        End Get
        Set(ByVal value As DataTable)
            wTable = value
        End Set
    End Property

    ''' <summary>
    ''' Runs DataMk when the form opens, before any printing can start.
    ''' </summary>
    Private Sub frmPrnHimokuM_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        DataMk()

    End Sub

    Private Sub btnExec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExec.Click


        'メインプレビュー　確定用

        wTableSeitoPrn = wTable.Copy

        ' The work is done on a copy: rows from index 10 on are added into row 9, which is
        ' relabelled その他, so at most ten lines print. For example, with 12 rows, the three amounts
        ' of rows 10 and 11 are summed into row 9, and those rows are then deleted.
        If wTableSeitoPrn.Rows.Count > 10 Then
            For i As Integer = 0 To wTableSeitoPrn.Rows.Count - 1
                If i > 9 Then
                    wTableSeitoPrn.Rows(9).Item("費目名") = "その他"
                    wTableSeitoPrn.Rows(9).Item("納入済み") += wTableSeitoPrn.Rows(i).Item("納入済み")
                    wTableSeitoPrn.Rows(9).Item("必要額") += wTableSeitoPrn.Rows(i).Item("必要額")
                    wTableSeitoPrn.Rows(9).Item("精算額") += wTableSeitoPrn.Rows(i).Item("精算額")
                    wTableSeitoPrn.Rows(i).Delete()
                End If
            Next
            ' Commits the deletions so that the row count PrintPage loops over is the folded one.
            wTableSeitoPrn.AcceptChanges()
        End If

        ' Storing the folded copy back means pTable returns it afterwards, and a second click
        ' finds ten rows or fewer and changes nothing.
        wTable = wTableSeitoPrn.Copy

        ' Reset so that a preview started after an earlier run begins again at page 1.
        intMaxPage = 1
        intPage = 0
        intGyo = 0

        PrintDocument1.DefaultPageSettings.Landscape = False
        PrintPreviewDialog1.PrintPreviewControl.StartPage = 0
        PrintPreviewDialog1.PrintPreviewControl.Zoom = 1
        CType(PrintPreviewDialog1, System.Windows.Forms.Form).WindowState = FormWindowState.Maximized

        Dim ptd As New System.Windows.Forms.PrintDialog
        ptd.Document = Me.PrintDocument1


        ' The preview opens only when the print dialog is confirmed, and the printer chosen there
        ' is set on PrintDocument1, which the preview renders.
        If ptd.ShowDialog() = Windows.Forms.DialogResult.OK Then
            PrintPreviewDialog1.ShowDialog()
        End If

    End Sub

    Private Sub DataMk()

        Dim W_Grid_Gyo As Integer = wTable.Columns.Count - 1


    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        Dim i As Integer

        ' The layout is loaded from the ReportN folder under the startup path on every page event.
        PrintControl1.OpenFile(Application.StartupPath + "\ReportN\11精算のお願い.rpr")

        Dim G2 As Graphics = e.Graphics

        ' 行数確認　1ページに入りきらない日は改ページする。
        intPage += 1
        ' With intMaxPage at 1, the first call sets intPage to 1 and stops paging.
        If intPage = intMaxPage Then
            e.HasMorePages = False
        Else
            e.HasMorePages = True
        End If

        ' ヘッダー項目
        PrintControl1.SetText("TxtPrintDate", DtpDate印刷.Value.ToString("yyyy年M月d日"))
        PrintControl1.SetText("Txt学校名", StrGakko)
        PrintControl1.SetText("Txt児童名", StrJidoMei)

        PrintControl1.SetText("Txtメッセージ", StrMessage1)
        PrintControl1.SetText("Txt案内", StrMessage2)
        PrintControl1.SetText("Txt理由", StrRiyu)
        ' The amount is shown with a yen suffix in one field and without it in the total field.
        PrintControl1.SetText("Txt精算額", StrKingaku + " 円")
        PrintControl1.SetText("Txt合計", StrKingaku)
        PrintControl1.SetText("Txt連絡先", StrRenraku)

        For i = 0 To wTable.Rows.Count - 1

            PrintControl1.SetTableCellText("TableInfo", i, 0, wTable.Rows(i).Item("費目名").ToString)

            ' CInt followed by "#,###" gives grouped digits, e.g. 12345 becomes 12,345, while a
            ' zero amount formats to an empty cell.
            PrintControl1.SetTableCellText("TableInfo", i, 1, CInt(wTable.Rows(i).Item("納入済み")).ToString("#,###"))

            PrintControl1.SetTableCellText("TableInfo", i, 2, CInt(wTable.Rows(i).Item("必要額")).ToString("#,###"))

            PrintControl1.SetTableCellText("TableInfo", i, 3, CInt(wTable.Rows(i).Item("精算額")).ToString("#,###"))


        Next


        PrintControl1.SetText("Txt連絡先", StrRenraku)


        PrintControl1.PrintPage(G2)

        ' 行数と現在の改ページ数が同じなら行数カウントリセット
        If intMaxPage = intPage Then
            ' The counters return to zero after the last page, so printing from the preview
            ' window, which raises PrintPage again, restarts at page 1.
            intPage = 0
            intGyo = 0
        End If


    End Sub

    ''' <summary>
    ''' Closes the form without printing.
    ''' </summary>
    Private Sub btnEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnd.Click
        Me.Close()

    End Sub



End Class
