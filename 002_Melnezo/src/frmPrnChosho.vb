Option Explicit On

Imports System.Data.OleDb
Imports System.Drawing.Printing

''' <summary>
''' 調書（支出・戻入・収入・戻出）を会計管理の１行につき１枚印刷する。prSeqDV があればその SEQ の行、
''' 無ければ支出調書=1 の行を印刷し、印刷後にその支出調書を 0 に戻す。
''' </summary>
Public Class frmPrnChosho

    ''' <summary>
    ''' Page counter shared by Button1 and PrintPage; it holds how many rows have been drawn so far
    ''' in the current pass.
    ''' </summary>
    Dim a As Integer
    Dim sqlstr As String
    Dim wdb As clsDB

    Dim DtPrn As DataTable          '印刷する調書（１行１枚）
    Dim DtKessai As DataTable       '書式決裁者マスタ
    ''' <summary>
    ''' Holds the SEQ of every row fetched, including rows dropped by the filters below, so all of
    ''' them get their flag cleared.
    ''' </summary>
    Dim wSeqList As New List(Of Object)   '支出調書を戻す行の SEQ

    ''' <summary>
    ''' When set, exactly the SEQs in this view are printed and no flag is cleared; when Nothing,
    ''' flagged rows are printed and then unflagged.
    ''' </summary>
    Public Property prSeqDV As DataView

    ''' <summary>
    ''' Builds the rows, lets the user print through a maximized preview, then clears the flags.
    ''' Cancelling the optional print dialog exits before clearing, so the rows stay flagged for
    ''' next time. Closing the preview clears them whether or not anything was actually printed.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            ' Resets the counter so a second click starts again at the first row.
            a = 0
            subDataMk()

            If DtPrn.Rows.Count = 0 Then
                MessageBox.Show("印刷するデータはありません。", "印刷データなし")
                ' Even with nothing to print, the fetched rows are unflagged, because wSeqList can
                ' hold rows whose report type is not set to print.
                sub調書ﾌﾗｸﾞ解除()
                Exit Sub
            End If

            If mdl_PrnDlg = 1 Then
                Dim pridlg As PrintDialog = New PrintDialog
                pridlg.Document = PrintDocument1
                If pridlg.ShowDialog() <> DialogResult.OK Then
                    Exit Sub
                End If
            End If
            With PrintPreviewDialog1.PrintPreviewControl
                .StartPage = 0
                .Zoom = 1
            End With
            PrintPreviewDialog1.Document = PrintDocument1
            PrintPreviewDialog1.WindowState = FormWindowState.Maximized
            PrintPreviewDialog1.ShowDialog()

            sub調書ﾌﾗｸﾞ解除()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "印刷処理でエラー")
        End Try
    End Sub

    Private Sub subDataMk()
        Dim dt As New DataTable
        ' 会計名は会計科目マスタ（同じ年度）から
        sqlstr = "select KK.*,KM.会計名 from 会計管理 KK"
        sqlstr &= " left outer join 会計科目マスタ KM"
        sqlstr &= " on KM.会計名コード=KK.会計名コード and KM.年度=KK.西暦年度"

        Using cn As New OleDbConnection(mdl_conn)
            cn.Open()
            If prSeqDV Is Nothing Then
                wdb = New clsDB(sqlstr & " where KK.支出調書=1 order by KK.SEQ")
                wdb.pConn = cn
                wdb.read()
                dt = wdb.pTable
            Else
                ' One query per view row, with Fill appending each result to dt in view order; a
                ' SEQ listed twice prints twice.
                Using cmd As New OleDbCommand(sqlstr & " where KK.SEQ=?", cn), da As New OleDbDataAdapter(cmd)
                    For Each drv As DataRowView In prSeqDV
                        ' The same command is reused, so the previous positional ? value must be
                        ' cleared before adding the next.
                        cmd.Parameters.Clear()
                        cmd.Parameters.AddWithValue("@SEQ", drv("SEQ"))
                        da.Fill(dt)
                    Next
                End Using
            End If

            wdb = New clsDB("select * from 書式決裁者マスタ")
            wdb.pConn = cn
            wdb.read()
            DtKessai = wdb.pTable
        End Using

        ' Clone copies only the schema; the three added columns carry the report name, type number
        ' and amount for PrintPage.
        DtPrn = dt.Clone
        DtPrn.Columns.Add("調書", GetType(String))
        DtPrn.Columns.Add("区分", GetType(Integer))
        DtPrn.Columns.Add("金額", GetType(Decimal))
        wSeqList.Clear()

        For Each r As DataRow In dt.Rows
            wSeqList.Add(r("SEQ"))
            Dim w調書 As String
            Dim w区分 As Integer
            Dim w金額 As Decimal
            ' 収支と金額の符号で調書を決める（区分 1 収入, 2 支出, 3 戻出, 4 戻入）
            Select Case r("収支").ToString
                Case "収入"
                    w金額 = fncNulRep0(r("収入額"))
                    If w金額 < 0 Then
                        w調書 = "戻出調書" : w区分 = 3
                    Else
                        w調書 = "収入調書" : w区分 = 1
                    End If
                Case "支出"
                    w金額 = fncNulRep0(r("支出額"))
                    If w金額 < 0 Then
                        w調書 = "戻入調書" : w区分 = 4
                    Else
                        w調書 = "支出調書" : w区分 = 2
                    End If
                Case Else
                    ' Rows with any other 収支 value are skipped but their SEQ is already recorded.
                    Continue For
            End Select
            ' Prints only when fnc調書印刷 returns 1 for the first two characters of the account code
            ' and this report name.
            If fnc調書印刷(Microsoft.VisualBasic.Left(r("会計名コード").ToString, 2), w調書) = 1 Then
                DtPrn.ImportRow(r)
                ' ImportRow appends, so the last row is the one just imported.
                Dim p As DataRow = DtPrn.Rows(DtPrn.Rows.Count - 1)
                p("調書") = w調書
                p("区分") = w区分
                p("金額") = Math.Abs(w金額)
            End If
        Next
    End Sub

    ' 支出調書=1 の行を印刷したときは、そのフラグを 0 に戻す
    Private Sub sub調書ﾌﾗｸﾞ解除()
        If prSeqDV IsNot Nothing Then Exit Sub
        Using cn As New OleDbConnection(mdl_conn), cmd As New OleDbCommand("update 会計管理 set 支出調書=0 where SEQ=?", cn)
            cn.Open()
            For Each wSeq As Object In wSeqList
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@SEQ", wSeq)
                cmd.ExecuteNonQuery()
            Next
        End Using
    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        Dim g As Graphics = e.Graphics
        Dim p As Pen = New Pen(Color.Black, 0.2)
        Dim fnt1 As Font = New Font("ＭＳ 明朝", 11)
        Dim fnt3 As Font = New Font("ＭＳ 明朝", 9)
        Dim font5 As Font = New Font("ＭＳ 明朝", 20, FontStyle.Bold)
        Dim b As Brush = Brushes.Black

        ' The row drawn is a-1, so each page is one row. With 3 rows, pages 1 and 2 set
        ' HasMorePages; page 3 stops and resets a to 0. That reset lets the preview re-render or
        ' print again from the first row.
        a = a + 1
        Dim r As DataRow = DtPrn.Rows(a - 1)
        If a >= DtPrn.Rows.Count Then
            e.HasMorePages = False
            a = 0
        Else
            e.HasMorePages = True
        End If

        ' All coordinates below are millimetres; mdl_Yohaku shifts the whole page sideways.
        g.PageUnit = GraphicsUnit.Millimeter
        Dim nX0 As Integer = 10 + mdl_Yohaku
        Dim nX00 As Integer = 195 + mdl_Yohaku

        ' 表題（支　出　調　書 など）
        Dim w表題 As String = String.Join("　", r("調書").ToString.ToCharArray)
        g.DrawString(w表題, font5, b, nX0 + 50, 12)

        ' 決裁者欄（書式決裁者マスタの区分の決裁者１～７）
        Dim strKessai(6) As String
        For Each k As DataRow In DtKessai.Rows
            If CInt(k("区分")) = CInt(r("区分")) Then
                For n As Integer = 0 To 6
                    strKessai(n) = k(n + 1).ToString
                Next
            End If
        Next
        ' The approver box is 140 mm wide: seven 20 mm cells from y 30 to 52, with a heading line
        ' at 36.
        Dim nKX As Integer = nX00 - 140
        g.DrawLine(p, nKX, 30, nX00, 30)
        g.DrawLine(p, nKX, 36, nX00, 36)
        g.DrawLine(p, nKX, 52, nX00, 52)
        For n As Integer = 0 To 6
            g.DrawLine(p, nKX + n * 20, 30, nKX + n * 20, 52)
            g.DrawString(strKessai(n), fnt3, b, nKX + n * 20 + 1, 31)
        Next
        g.DrawLine(p, nX00, 30, nX00, 52)

        ' 明細（年月日、会計名、項、目、節、摘要、支払先、金額）
        Dim w見出し() As String = {"年月日", "会計名", "項", "目", "節", "摘要", "支払先", "金額"}
        ' Each entry lines up by index with the heading above; the amount is shown without its
        ' sign and with thousands separators.
        Dim w内容() As String = {
            r("元号").ToString & r("年").ToString & "年" & r("月").ToString & "月" & r("日").ToString & "日",
            r("会計名").ToString, r("項").ToString, r("目").ToString, r("節").ToString,
            r("摘要").ToString, r("支払先").ToString, CDec(r("金額")).ToString("#,##0") & " 円"}
        ' Eight 12 mm rows starting at y 65, so the table ends at y 161.
        Dim nY As Integer = 65
        Dim nYH As Integer = 12
        For n As Integer = 0 To w見出し.Length - 1
            g.DrawLine(p, nX0, nY + n * nYH, nX00, nY + n * nYH)
            g.DrawString(w見出し(n), fnt1, b, nX0 + 3, nY + n * nYH + 3)
            g.DrawString(w内容(n), fnt1, b, nX0 + 38, nY + n * nYH + 3)
        Next
        Dim nYE As Integer = nY + w見出し.Length * nYH
        g.DrawLine(p, nX0, nYE, nX00, nYE)
        g.DrawLine(p, nX0, nY, nX0, nYE)
        ' Divides headings from values; values start 3 mm to its right, at +38.
        g.DrawLine(p, nX0 + 35, nY, nX0 + 35, nYE)
        g.DrawLine(p, nX00, nY, nX00, nYE)

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

End Class
