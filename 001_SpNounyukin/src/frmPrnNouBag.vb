' Prints fee envelopes, two to a landscape page, from the rows handed in through pTable. Load
' reads the districts, the basic-info row and the current year's student ledger into tables and
' views. DataMk then copies pTable into wTableSeito, so pTable must be set before the form loads.
' btnExec sets the page count and shows the print dialog and then the preview. Each PrintPage call
' fills slots 1 and 2 of the report layout from the next two rows, tracked by intMeisaiSta, and
' resets that counter after the last page so the next print starts again from the first row.
Imports System.Data.OleDb

Public Class frmPrnNouBag
    Dim strSql As String
    Dim wDB As clsDB
    Dim wTable As New DataTable
    Public Property pTable() As DataTable
        Get
            Return wTable
        End Get
        Set(ByVal value As DataTable)
            wTable = value
        End Set
    End Property

    Dim wTableSeito As New DataTable
    Dim wTableSeitoPrn As New DataTable
    Dim DtSeito As New DataTable
    Dim DvSeito As New DataView
    Dim DtKanri As New DataTable
    Dim DtTiku As New DataTable
    Dim DvTiku As New DataView

    Dim intType As Integer
    Public Property pType() As Integer
        Get
            Return intType
        End Get
        Set(ByVal value As Integer)
            intType = value
        End Set
    End Property

    Dim flgHogo As Boolean
    Public Property pHogo() As Boolean
        Get
            Return flgHogo
        End Get
        Set(ByVal value As Boolean)
            flgHogo = value
        End Set
    End Property

    ''' <summary>
    ''' Holds the value set through pHimokuCnt, which PrintPage compares with 1 to choose the
    ''' envelope title.
    ''' </summary>
    Dim intHimoku As String
    Public Property pHimokuCnt() As Integer
        Get
            Return intHimoku
        End Get
        Set(ByVal value As Integer)
            intHimoku = value
        End Set
    End Property
    Dim strHimoku As String
    Public Property pHimokuName() As String
        Get
            Return strHimoku
        End Get
        Set(ByVal value As String)
            strHimoku = value
        End Set
    End Property
    ''' <summary>
    ''' intPage counts the pages printed so far and stops at intMaxPage, and intMeisaiSta is the
    ''' index of the first row on the next page.
    ''' </summary>
    Dim intMaxPage As Integer = 1
    Dim intPage As Integer = 0
    Dim intMaxGyo As Integer = 33
    Dim intGyo As Integer = 0
    Dim intMeisaiSta As Integer = 0
    Dim StrDate再 As String
    Dim StrDate前回 As String
    Dim StrDate印刷 As String
    Private Sub frmPrnHimokuM_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Using Cn As New OleDbConnection
            Cn.ConnectionString = mdl_conn
            Cn.Open()

            strSql = "select 地区CD,地区名 from 地区"
            strSql &= " order by 地区CD"
            wDB = New clsDB(strSql)
            wDB.pConn = Cn
            wDB.read()
            ' Each result is copied out because wDB is replaced by the next query and the
            ' connection closes at End Using.
            DtTiku = wDB.pTable.Copy
            DvTiku = New DataView(DtTiku)

            ' Only row 0 of this result is read, for the school name; if it is missing the user is
            ' told and the school name is left blank on the envelopes.
            strSql = "select * from 基本情報 where KSEQ=1"
            wDB = New clsDB(strSql)
            wDB.pConn = Cn
            wDB.read()
            DtKanri = wDB.pTable.Copy
            If DtKanri.Rows.Count = 0 Then
                MessageBox.Show("基本情報が設定されていません。")
            End If
            ' Limited to the current fiscal year; the ordering, grade descending then class, is
            ' also the order in which siblings are listed, since the view has no Sort.
            strSql = "select SSEQ,児童名,保護者名,長子SSEQ,学年,クラス,地区CD from 生徒台帳"
            strSql &= " where 年度=" & mdl_西暦年度.ToString()
            strSql &= " order by 学年 desc,クラス"

            wDB = New clsDB(strSql)
            wDB.pConn = Cn
            wDB.read()

            DtSeito = wDB.pTable.Copy
            DvSeito = New DataView(DtSeito)

        End Using
        DataMk()
    End Sub

    Private Sub btnExec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExec.Click
        wTableSeitoPrn = wTable.Copy
        ' Two envelopes per page, rounded up: 5 rows give 2.5, so 3 pages, and the last page has
        ' only slot 1 filled.
        intMaxPage = Math.Ceiling(wTableSeitoPrn.Rows.Count / 2)
        intPage = 0
        intGyo = 0
        Me.PrintDocument1.DefaultPageSettings.Landscape = True
        Me.PrintPreviewDialog1.PrintPreviewControl.StartPage = 0
        Me.PrintPreviewDialog1.PrintPreviewControl.Zoom = 1.0

        Me.PrintPreviewDialog1.WindowState = FormWindowState.Maximized

        Dim PrintDialog As New PrintDialog
        PrintDialog.Document = Me.PrintDocument1

        ' The preview opens only when the user confirms the print dialog.
        If PrintDialog.ShowDialog() = DialogResult.OK Then
            Me.PrintPreviewDialog1.ShowDialog()
        End If
    End Sub

    Private Sub DataMk()
        wTableSeito = wTable.Copy
        Dim cnt As Integer = wTable.Columns.Count - 1
    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' The layout is reopened at the start of every page before its fields are set.
        Me.PrintControl1.OpenFile(Application.StartupPath & "\ReportN\06納入袋.rpr")
        Dim g As Graphics = e.Graphics
        intPage += 1
        ' Marks whether the preview or printer should ask for another page; it compares intPage
        ' after the increment, so with intMaxPage = 3 the third call stops.
        If intPage >= intMaxPage Then
            e.HasMorePages = False
        Else
            e.HasMorePages = True
        End If

        Dim intGyoSta As Integer = intMeisaiSta
        Dim intPCnt As Integer = 0
        ' Takes the two rows starting at intMeisaiSta; an index past the last row is skipped,
        ' which leaves slot 2 empty on an odd final page.
        For i As Integer = intGyoSta To intGyoSta + 1
            If i >= wTableSeito.Rows.Count Then
                Continue For
            End If
            With wTableSeito.Rows(i)
                DvSeito.RowFilter = ""
                ' Finds this student's ledger row for the district and guardian name; DvSeito(0)
                ' is that row.
                DvSeito.RowFilter = "SSEQ=" & .Item("SSEQ").ToString
                intPCnt = intPCnt + 1
                ' The slot number, 1 or 2, is the suffix that picks the control, for example
                ' Txt学校1 or Table2.
                Dim strNo As String = intPCnt.ToString
                If DtKanri.Rows.Count > 0 Then
                    PrintControl1.SetText("Txt学校" & strNo, DtKanri.Rows(0).Item("学校名称").ToString)
                End If
                DvTiku.RowFilter = ""
                DvTiku.RowFilter = "地区CD=" & DvSeito(0).Item("地区CD").ToString
                If DvTiku.Count > 0 Then
                    PrintControl1.SetText("Txt地区" & strNo, DvTiku(0).Item("地区名").ToString)
                End If

                PrintControl1.SetText("Txt年度" & strNo, mdl_西暦年度.ToString)

                Dim strJtitle As String = ""
                ' With a single fee item the title is that item's name, with apostrophes removed,
                ' followed by 納入袋; otherwise a general title is used.
                If intHimoku = 1 Then
                    strJtitle = strHimoku.Replace("'", "").Trim & "納入袋"
                Else
                    strJtitle = "諸会費納入袋"
                End If

                PrintControl1.SetText("Txt会費" & strNo, strJtitle)
                PrintControl1.SetText("Txt保護者" & strNo, DvSeito(0).Item("保護者名").ToString)

                DvSeito.RowFilter = ""
                ' With pHogo set, the view lists every child whose 長子SSEQ is this row's SSEQ, so
                ' siblings share one envelope; otherwise only this child is listed.
                If pHogo Then
                    DvSeito.RowFilter = "長子SSEQ=" & .Item("SSEQ").ToString
                Else
                    DvSeito.RowFilter = "SSEQ=" & .Item("SSEQ").ToString
                End If

                ' The name grid holds six children: j = 0 to 2 go to rows 0 to 2 in columns 1 and
                ' 2, and j = 3 to 5 go to rows 0 to 2 in columns 3 and 4. Children past the sixth
                ' are not printed, and without flgHogo only j = 0 is written.
                For j As Integer = 0 To DvSeito.Count - 1
                    If j = 0 Then
                        PrintControl1.SetTableCellText("TableJido" & strNo, 0, 1, DvSeito(j).Item("学年").ToString & "年" & DvSeito(j).Item("クラス").ToString & "組")
                        PrintControl1.SetTableCellText("TableJido" & strNo, 0, 2, DvSeito(j).Item("児童名").ToString)
                    End If
                    If flgHogo Then
                        If j = 1 Then
                            PrintControl1.SetTableCellText("TableJido" & strNo, 1, 1, DvSeito(j).Item("学年").ToString & "年" & DvSeito(j).Item("クラス").ToString & "組")
                            PrintControl1.SetTableCellText("TableJido" & strNo, 1, 2, DvSeito(j).Item("児童名").ToString)
                        End If
                        If j = 2 Then
                            PrintControl1.SetTableCellText("TableJido" & strNo, 2, 1, DvSeito(j).Item("学年").ToString & "年" & DvSeito(j).Item("クラス").ToString & "組")
                            PrintControl1.SetTableCellText("TableJido" & strNo, 2, 2, DvSeito(j).Item("児童名").ToString)
                        End If
                        If j = 3 Then
                            PrintControl1.SetTableCellText("TableJido" & strNo, 0, 3, DvSeito(j).Item("学年").ToString & "年" & DvSeito(j).Item("クラス").ToString & "組")
                            PrintControl1.SetTableCellText("TableJido" & strNo, 0, 4, DvSeito(j).Item("児童名").ToString)
                        End If
                        If j = 4 Then
                            PrintControl1.SetTableCellText("TableJido" & strNo, 1, 3, DvSeito(j).Item("学年").ToString & "年" & DvSeito(j).Item("クラス").ToString & "組")
                            PrintControl1.SetTableCellText("TableJido" & strNo, 1, 4, DvSeito(j).Item("児童名").ToString)
                        End If
                        If j = 5 Then
                            PrintControl1.SetTableCellText("TableJido" & strNo, 2, 3, DvSeito(j).Item("学年").ToString & "年" & DvSeito(j).Item("クラス").ToString & "組")
                            PrintControl1.SetTableCellText("TableJido" & strNo, 2, 4, DvSeito(j).Item("児童名").ToString)
                        End If
                    End If
                Next

                ' April to September fill column 2 at rows 2, 4, …, 12, and October to March fill
                ' column 6 at the same rows. Each amount is formatted with thousands separators,
                ' so 12345 prints as 12,345円.
                PrintControl1.SetTableCellText("Table" & strNo, 2, 2, CDec(.Item("K4月")).ToString("#,##0") & "円")
                PrintControl1.SetTableCellText("Table" & strNo, 4, 2, CDec(.Item("K5月")).ToString("#,##0") & "円")
                PrintControl1.SetTableCellText("Table" & strNo, 6, 2, CDec(.Item("K6月")).ToString("#,##0") & "円")
                PrintControl1.SetTableCellText("Table" & strNo, 8, 2, CDec(.Item("K7月")).ToString("#,##0") & "円")
                PrintControl1.SetTableCellText("Table" & strNo, 10, 2, CDec(.Item("K8月")).ToString("#,##0") & "円")
                PrintControl1.SetTableCellText("Table" & strNo, 12, 2, CDec(.Item("K9月")).ToString("#,##0") & "円")

                PrintControl1.SetTableCellText("Table" & strNo, 2, 6, CDec(.Item("K10月")).ToString("#,##0") & "円")
                PrintControl1.SetTableCellText("Table" & strNo, 4, 6, CDec(.Item("K11月")).ToString("#,##0") & "円")
                PrintControl1.SetTableCellText("Table" & strNo, 6, 6, CDec(.Item("K12月")).ToString("#,##0") & "円")
                PrintControl1.SetTableCellText("Table" & strNo, 8, 6, CDec(.Item("K1月")).ToString("#,##0") & "円")
                PrintControl1.SetTableCellText("Table" & strNo, 10, 6, CDec(.Item("K2月")).ToString("#,##0") & "円")
                PrintControl1.SetTableCellText("Table" & strNo, 12, 6, CDec(.Item("K3月")).ToString("#,##0") & "円")

                ' The total for the row goes in the 予定 field.
                PrintControl1.SetText("Txt予定" & strNo, CDec(.Item("計")).ToString("#,##0") & "円")
            End With
        Next
        ' Moves to the next pair of rows for the following PrintPage call.
        intMeisaiSta += 2

        Me.PrintControl1.PrintPage(g)
        ' After the last page the counters go back to zero, so printing again from the preview
        ' starts at the first envelope.
        If intPage >= intMaxPage Then
            intPage = 0
            intGyo = 0
            intMeisaiSta = 0
        End If
    End Sub

    Private Sub btnEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnd.Click
        Me.Close()
    End Sub
End Class
