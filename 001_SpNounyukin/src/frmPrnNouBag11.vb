Public Class frmPrnNouBag11
    Private strSql As String
    Private wDB As clsDB
    Private wTable As New DataTable
    Private wTableSeito As New DataTable
    Private wTableSeitoPrn As New DataTable
    Private DtSeito As New DataTable
    Private DvSeito As New DataView

    Private DtKanri As New DataTable
    Private DtTiku As New DataTable
    Private DvTiku As New DataView
    Private intType As Integer
    Private flgHogo As Boolean
    Private intHimoku As String
    Private strHimoku As String

    Private intMaxPage As Integer = 1
    Private intPage As Integer = 0
    Private intMaxGyo As Integer = 33
    Private intGyo As Integer = 0
    Private intMeisaiSta As Integer = 0

    Private StrDate再 As String
    Private StrDate前回 As String
    Private StrDate印刷 As String
    Public Property pTable() As DataTable
        Get
            pTable = wTable
        End Get
        Set(ByVal value As DataTable)
            wTable = value
        End Set
    End Property
    Public Property pType() As Integer
        Get
            pType = intType
        End Get
        Set(ByVal value As Integer)
            intType = value
        End Set
    End Property
    Public Property pHogo() As Boolean
        Get
            pHogo = flgHogo
        End Get
        Set(ByVal value As Boolean)
            flgHogo = value
        End Set
    End Property
    Public Property pHimokuCnt() As Integer
        Get
            pHimokuCnt = intHimoku
        End Get
        Set(ByVal value As Integer)
            intHimoku = value
        End Set
    End Property
    Public Property pHimokuName() As String
        Get
            pHimokuName = strHimoku
        End Get
        Set(ByVal value As String)
            strHimoku = value
        End Set
    End Property
    Private Sub frmPrnHimokuM_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        RbA4.Checked = True

        Using cn As New OleDb.OleDbConnection
            cn.ConnectionString = mdl_conn
            cn.Open()

            strSql = "select 地区CD,地区名 from 地区"
            strSql += " order by 地区CD"
            wDB = New clsDB(strSql)
            wDB.pConn = cn
            wDB.read()
            DtTiku = wDB.pTable.Copy
            DvTiku = New DataView(DtTiku)

            strSql = "select * from 基本情報 where KSEQ=1"
            wDB = New clsDB(strSql)
            wDB.pConn = cn
            wDB.read()
            DtKanri = wDB.pTable.Copy
            If DtKanri.Rows.Count = 0 Then
                MessageBox.Show("基本情報が設定されていません。")
            End If


            strSql = "select SSEQ,児童名,保護者名,長子SSEQ,学年,クラス,地区CD from 生徒台帳"
            strSql += " where 年度=" & mdl_西暦年度.ToString
            strSql += " order by 学年 desc,クラス"
            wDB = New clsDB(strSql)
            wDB.pConn = cn
            wDB.read()
            DtSeito = wDB.pTable.Copy
            DvSeito = New DataView(DtSeito)

        End Using


        DataMk()

    End Sub
    Private Sub btnExec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExec.Click
        wTableSeitoPrn = wTable.Copy

        If RbFu.Checked = True Then
            intMaxPage = wTableSeitoPrn.Rows.Count
            PrintDocument1.DefaultPageSettings.Landscape = False
        Else
            intMaxPage = Math.Ceiling(wTableSeitoPrn.Rows.Count / 2)
            PrintDocument1.DefaultPageSettings.Landscape = True
        End If
        intPage = 0
        intGyo = 0
        PrintPreviewDialog1.PrintPreviewControl.StartPage = 0
        PrintPreviewDialog1.PrintPreviewControl.Zoom = 1
        PrintPreviewDialog1.WindowState = FormWindowState.Maximized
        Dim pd As New PrintDialog
        pd.Document = PrintDocument1


        If pd.ShowDialog() = DialogResult.OK Then

            PrintPreviewDialog1.ShowDialog()

        End If

    End Sub
    Private Sub DataMk()
        Dim r As DataRow
        Dim i, j As Integer

        wTableSeito = wTable.Copy
        i = wTable.Columns.Count - 1

    End Sub
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, _
            ByVal e As System.Drawing.Printing.PrintPageEventArgs) _
            Handles PrintDocument1.PrintPage

        If RbFu.Checked = True Then
            PrintControl1.OpenFile(Application.StartupPath & "\ReportN\06納入袋Fu.rpr")
        Else
            PrintControl1.OpenFile(Application.StartupPath & "\ReportN\06納入袋.rpr")
        End If

        Dim g As System.Drawing.Graphics = e.Graphics

        Dim i, j, k, m, intStartRecord As Integer

        intPage += 1

        If intPage = intMaxPage Then
            e.HasMorePages = False
        Else
            e.HasMorePages = True
        End If

        intStartRecord = intMeisaiSta

        m = 0

        If RbFu.Checked = True Then
            k = intStartRecord
        Else
            k = intStartRecord + 1
        End If

        Dim jj As Integer

        For jj = intStartRecord To k

            If jj < wTableSeito.Rows.Count Then

                Dim r As DataRow = wTableSeito.Rows(jj)

                DvSeito.RowFilter = ""
                DvSeito.RowFilter = "SSEQ=" & r.Item("SSEQ").ToString

                m += 1

                If DtKanri.Rows.Count > 0 Then
                    PrintControl1.SetText("Txt学校" & m.ToString, DtKanri.Rows(0).Item("学校名称").ToString)
                End If

                DvTiku.RowFilter = ""
                DvTiku.RowFilter = "地区CD=" & DvSeito(0).Item("地区CD").ToString
                If DvTiku.Count > 0 Then
                    PrintControl1.SetText("Txt地区" & m.ToString, DvTiku(0).Item("地区名").ToString)
                End If


                PrintControl1.SetText("Txt年度" & m.ToString, mdl_西暦年度.ToString)

                Dim strwk As String = ""
                If intHimoku = 1 Then
                    strwk = strHimoku.Replace("'", "").Trim & "納入袋"
                Else
                    strwk = "諸会費納入袋"
                End If

                PrintControl1.SetText("Txt会費" & m.ToString, strwk)

                PrintControl1.SetText("Txt保護者" & m.ToString, DvSeito(0).Item("保護者名").ToString)

                ' When pHogo is set, the student list becomes every row whose 長子SSEQ equals this
                ' record's SSEQ. Otherwise it is just the student's own row. Both properties read
                ' flgHogo.
                DvSeito.RowFilter = ""
                If pHogo Then
                    DvSeito.RowFilter = "長子SSEQ=" & r.Item("SSEQ").ToString
                Else
                    DvSeito.RowFilter = "SSEQ=" & r.Item("SSEQ").ToString
                End If

                For j = 0 To DvSeito.Count - 1

                    If j = 0 Then
                        PrintControl1.SetTableCellText("TableJido" & m.ToString, 0, 1, DvSeito(j).Item("学年").ToString & "年" & DvSeito(j).Item("クラス").ToString & "組")
                        PrintControl1.SetTableCellText("TableJido" & m.ToString, 0, 2, DvSeito(j).Item("児童名").ToString)
                    End If

                    ' In pHogo mode, TableJido holds up to six children in two column pairs. j = 0
                    ' to 2 fill rows 0 to 2 of columns 1 and 2. j = 3 to 5 fill rows 0 to 2 of
                    ' columns 3 and 4. A seventh child or later (j ≥ 6) is not printed. Without
                    ' pHogo, only j = 0 is written.
                    If flgHogo Then
                        If j = 1 Then
                            PrintControl1.SetTableCellText("TableJido" & m.ToString, 1, 1, DvSeito(j).Item("学年").ToString & "年" & DvSeito(j).Item("クラス").ToString & "組")
                            PrintControl1.SetTableCellText("TableJido" & m.ToString, 1, 2, DvSeito(j).Item("児童名").ToString)
                        End If
                        If j = 2 Then
                            PrintControl1.SetTableCellText("TableJido" & m.ToString, 2, 1, DvSeito(j).Item("学年").ToString & "年" & DvSeito(j).Item("クラス").ToString & "組")
                            PrintControl1.SetTableCellText("TableJido" & m.ToString, 2, 2, DvSeito(j).Item("児童名").ToString)
                        End If

                        If j = 3 Then
                            PrintControl1.SetTableCellText("TableJido" & m.ToString, 0, 3, DvSeito(j).Item("学年").ToString & "年" & DvSeito(j).Item("クラス").ToString & "組")
                            PrintControl1.SetTableCellText("TableJido" & m.ToString, 0, 4, DvSeito(j).Item("児童名").ToString)
                        End If
                        If j = 4 Then
                            PrintControl1.SetTableCellText("TableJido" & m.ToString, 1, 3, DvSeito(j).Item("学年").ToString & "年" & DvSeito(j).Item("クラス").ToString & "組")
                            PrintControl1.SetTableCellText("TableJido" & m.ToString, 1, 4, DvSeito(j).Item("児童名").ToString)
                        End If
                        If j = 5 Then
                            PrintControl1.SetTableCellText("TableJido" & m.ToString, 2, 3, DvSeito(j).Item("学年").ToString & "年" & DvSeito(j).Item("クラス").ToString & "組")
                            PrintControl1.SetTableCellText("TableJido" & m.ToString, 2, 4, DvSeito(j).Item("児童名").ToString)
                        End If
                    End If

                Next

                ' April to September go in column 2 of rows 2, 4, 6, 8, 10 and 12. October to
                ' March use the same rows in column 6. Each value passes through CDec, so every
                ' month column and 計 must hold a numeric value.
                PrintControl1.SetTableCellText("Table" & m.ToString, 2, 2, CDec(r.Item("K4月")).ToString("#,##0") & "円")
                PrintControl1.SetTableCellText("Table" & m.ToString, 4, 2, CDec(r.Item("K5月")).ToString("#,##0") & "円")
                PrintControl1.SetTableCellText("Table" & m.ToString, 6, 2, CDec(r.Item("K6月")).ToString("#,##0") & "円")
                PrintControl1.SetTableCellText("Table" & m.ToString, 8, 2, CDec(r.Item("K7月")).ToString("#,##0") & "円")
                PrintControl1.SetTableCellText("Table" & m.ToString, 10, 2, CDec(r.Item("K8月")).ToString("#,##0") & "円")
                PrintControl1.SetTableCellText("Table" & m.ToString, 12, 2, CDec(r.Item("K9月")).ToString("#,##0") & "円")

                PrintControl1.SetTableCellText("Table" & m.ToString, 2, 6, CDec(r.Item("K10月")).ToString("#,##0") & "円")
                PrintControl1.SetTableCellText("Table" & m.ToString, 4, 6, CDec(r.Item("K11月")).ToString("#,##0") & "円")
                PrintControl1.SetTableCellText("Table" & m.ToString, 6, 6, CDec(r.Item("K12月")).ToString("#,##0") & "円")
                PrintControl1.SetTableCellText("Table" & m.ToString, 8, 6, CDec(r.Item("K1月")).ToString("#,##0") & "円")
                PrintControl1.SetTableCellText("Table" & m.ToString, 10, 6, CDec(r.Item("K2月")).ToString("#,##0") & "円")
                PrintControl1.SetTableCellText("Table" & m.ToString, 12, 6, CDec(r.Item("K3月")).ToString("#,##0") & "円")

                PrintControl1.SetText("Txt予定" & m.ToString, CDec(r.Item("計")).ToString("#,##0") & "円")

            End If

        Next

        ' This step must match k above so the next page starts right after the records just
        ' printed.
        If RbFu.Checked Then
            intMeisaiSta += 1
        Else
            intMeisaiSta += 2
        End If

        ' The page is drawn only after every field is set. The whole template is rendered onto the
        ' page's Graphics.
        PrintControl1.PrintPage(g)

        ' After the last page, the counters return to zero. A later print or preview of the same
        ' document then starts again from the first record.
        If intMaxPage = intPage Then
            intPage = 0
            intGyo = 0
            intMeisaiSta = 0
        End If
    End Sub
    ''' <summary>
    ''' Closes the form.
    ''' </summary>
    Private Sub btnEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnd.Click
        Close()
    End Sub

End Class
