' Prints one reminder letter per row of the table the caller passes in through pTable, filling a
' report layout field by field. On load the form reads the settings row, the reminder message,
' this year's student list and the bank list. DataMk and btnExec_Click each copy the caller's
' table, and PrintPage reads both copies by the same row index. btnExec_Click sets the page count
' and the counters, then the print dialog and the preview drive PrintPage once per row. pTable
' must therefore be set before the form loads.
Imports Musashi.RprtNET
Imports System.Drawing.Printing
Imports System.Globalization

Public Class frmPrnTokusoku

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
    Dim strHakkoNo As String

    Dim intMaxPage As Integer = 1    '全ページ数
    Dim intPage As Integer = 0     'ページNo
    Dim intMaxGyo As Integer = 33
    Dim intGyo As Integer = 0     '行No

    Dim intMeisaiSta As Integer = 2

    Dim StrDate再 As String
    Dim StrDate前回 As String
    Dim StrDate印刷 As String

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

    Public Property pDate再() As String
        Get
            Return StrDate再
        End Get
        Set(ByVal value As String)
            StrDate再 = value
        End Set
    End Property

    Public Property pDate前回() As String
        Get
            Return StrDate前回
        End Get
        Set(ByVal value As String)
            StrDate前回 = value
        End Set
    End Property

    Public Property pDate印刷() As String
        Get
            Return StrDate印刷
        End Get
        Set(ByVal value As String)
            StrDate印刷 = value
        End Set
    End Property

    Public Property pTable As DataTable
        Get
            Return wTable
        End Get
        Set(ByVal value As DataTable)
            wTable = value
        End Set
    End Property

    ''' <summary>
    ''' Each lookup reuses one open connection and copies the result out of the clsDB object before
    ''' it is replaced. An empty settings or message table only shows a warning: loading goes on,
    ''' and PrintPage checks the row counts before using either table.
    ''' </summary>
    Private Sub frmPrnHimokuM_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Using ConnSql = New OleDb.OleDbConnection
            ConnSql.ConnectionString = mdl_conn
            ConnSql.Open()

            '基本情報参照 
            strSql = "select * from 基本情報 where KSEQ=1"
            wDB = New clsDB(strSql)
            wDB.pConn = ConnSql
            wDB.read()
            DtKanri = wDB.pTable.Copy

            If DtKanri.Rows.Count = 0 Then
                MessageBox.Show("基本情報が設定されていません。")
            End If

            '督促状メッセージ参照 
            strSql = "select * from メッセージ where MCD=2"
            wDB = New clsDB(strSql)
            wDB.pConn = ConnSql
            wDB.read()
            DtMsg = wDB.pTable.Copy

            If DtMsg.Rows.Count = 0 Then
                MessageBox.Show("督促状メッセージが設定されていません。")
            End If

            ' The rows are ordered by eldest-child SSEQ, then よび2, then SSEQ, so a view filtered
            ' to one family lists its children in that order.
            strSql = "select SSEQ,児童名,長子SSEQ from 生徒台帳"
            strSql += " where 年度=" & mdl_西暦年度.ToString
            strSql += " Order by 長子SSEQ,よび2,SSEQ "

            '生徒台帳
            wDB = New clsDB(strSql)
            wDB.pConn = ConnSql
            wDB.read()
            DtSeito = wDB.pTable.Copy
            DvSeito = New DataView(DtSeito)

            '金融機関台帳参照
            strSql = "select 銀行NO,支店NO,名称 from 金融機関"
            wDB = New clsDB(strSql)
            wDB.pConn = ConnSql
            wDB.read()
            DtKinyu = wDB.pTable.Copy
            DvKinyu = New DataView(DtKinyu)

        End Using

        DataMk()

    End Sub

    ''' <summary>
    ''' The print table is copied again here, so each run starts from the rows currently in pTable.
    ''' There is one page per row.
    ''' </summary>
    Private Sub btnExec_Click(sender As System.Object, e As System.EventArgs) Handles btnExec.Click

        '印刷用テーブル
        wTableSeitoPrn = wTable.Copy()
        intMaxPage = wTableSeitoPrn.Rows.Count()
        intPage = 0
        intGyo = 0

        PrintDocument1.DefaultPageSettings.Landscape = False
        PrintPreviewDialog1.PrintPreviewControl.StartPage = 0
        PrintPreviewDialog1.PrintPreviewControl.Zoom = 1
        PrintPreviewDialog1.WindowState = FormWindowState.Maximized

        Dim PrtDgl As New PrintDialog
        PrtDgl.Document = PrintDocument1
        ' The preview opens only when the printer dialog returns OK, so the printer chosen there
        ' is the one PrintDocument1 uses.
        If PrtDgl.ShowDialog = Windows.Forms.DialogResult.OK Then
            PrintPreviewDialog1.ShowDialog()
        End If

    End Sub

    ''' <summary>
    ''' The copy made here is the one PrintPage reads grade, class and unpaid amount from. Its rows
    ''' must line up by index with wTableSeitoPrn.
    ''' </summary>
    Private Sub DataMk()

        wTableSeito = wTable.Copy()
        Dim intMax As Integer = wTable.Columns.Count - 1

    End Sub


    ''' <summary>
    ''' Page N uses row N-1 of both table copies. HasMorePages stays True until the counter reaches
    ''' the row count.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        ' The layout file is opened from the ReportN folder next to the executable on every page,
        ' before any field is set.
        PrintControl1.OpenFile(Application.StartupPath & "\ReportN\05督促状.rpr")

        Dim g As Graphics = e.Graphics

        Dim Dr朝 As DataRow

        intPage += 1

        If intPage = intMaxPage Then
            e.HasMorePages = False
        Else
            e.HasMorePages = True
        End If

        Dr朝 = wTableSeito.Rows(intPage - 1)

        If DtKanri.Rows.Count > 0 Then
            ' When 口座集計 is 1, the view selects every student whose eldest-child SSEQ equals the
            ' row's S_SSEQ, so one letter covers the whole family. Otherwise it selects only that
            ' student. With no settings row the previous filter is left as it was.
            If DtKanri.Rows(0).Item("口座集計").ToString = 1 Then
                DvSeito.RowFilter = "長子SSEQ=" & wTableSeitoPrn.Rows(intPage - 1).Item("S_SSEQ").ToString
            Else
                DvSeito.RowFilter = "SSEQ=" & wTableSeitoPrn.Rows(intPage - 1).Item("S_SSEQ").ToString

            End If
        End If

        PrintControl1.SetText("TxtPrintDate", DtpDate印刷.Value.ToString("yyyy年M月d日"))

        '----------------------------
        '学校名称
        '--------------------------
        Dim defLength As Integer = 32
        Dim defStr As String = If(DtKanri.Rows.Count > 0, DtKanri.Rows(0).Item("学校名称").ToString, "")
        Dim enc As System.Text.Encoding

        enc = System.Text.Encoding.GetEncoding("Shift_JIS")
        Dim encByte() As Byte = enc.GetBytes(defStr)

        ' The school name must take exactly 32 Shift_JIS bytes. If it is longer, the loop tries
        ' shorter prefixes until one fits, so no character is split. A 20-character full-width
        ' name (40 bytes) is cut to 16 characters (32 bytes).
        If encByte.Length > defLength Then
            For i As Integer = Math.Min(defLength, defStr.Length) To 1 Step -1
                Dim buf As String = defStr.Substring(0, i)
                Dim bufEncByte() As Byte = enc.GetBytes(buf)
                If bufEncByte.Length <= defLength Then
                    defStr = buf
                    Exit For
                End If
            Next i
        End If

        ' The name is padded with half-width spaces up to 32 bytes. A 10-character full-width name
        ' (20 bytes) gets 12 spaces.
        Dim hole As Integer = defLength - enc.GetBytes(defStr).Length
        Dim insertStr As New String(" "c, hole)
        defStr = defStr & insertStr

        '基本情報から項目取得
        If DtKanri.Rows.Count > 0 Then

            '学校名
            PrintControl1.SetText("Txt学校名", defStr)

            PrintControl1.SetText("Txt校長N", "校   長")

            PrintControl1.SetText("TxtPTAN", "PTA会長")

            '校長名・PTA会長
            PrintControl1.SetText("Txt校長", DtKanri.Rows(0).Item("代表者名").ToString)

            PrintControl1.SetText("TxtPTA", DtKanri.Rows(0).Item("PTA").ToString)

        End If

        'メッセージ基本文
        If DtMsg.Rows.Count > 0 Then
            PrintControl1.SetText("Txtメッセージ", DtMsg.Rows(0).Item("Txt表題").ToString)
            PrintControl1.SetTableCellText("TableMsg", 0, 0, DtMsg.Rows(0).Item("TableMsg").ToString)
        End If

        '児童名
        PrintControl1.SetText("Txt児童名", If(DvSeito.Count > 0, DvSeito(0).Item("児童名").ToString + " さん", ""))

        '学年・組等
        PrintControl1.SetTableCellText("TableInfo", 0, 1, ConvertToFullWidth(Dr朝("学年").ToString) + "年" + ConvertToFullWidth(Dr朝("クラス").ToString) + "組")

        '学年に何か入力されているか？
        If mdl_SeitoKoumoku.Length = 3 Then
            PrintControl1.SetTableCellText("TableInfo", 1, 0, mdl_SeitoKoumoku.Substring(0, 1) + " " + mdl_SeitoKoumoku.Substring(1, 1) + " " + mdl_SeitoKoumoku.Substring(2, 1))

        Else
            PrintControl1.SetTableCellText("TableInfo", 1, 0, mdl_SeitoKoumoku)

        End If

        ' No match leaves the cell blank. One match prints that child's name. Several matches
        ' print the first child's name followed by 他.
        If DvSeito.Count = 0 Then
            PrintControl1.SetTableCellText("TableInfo", 1, 1, "")
        ElseIf DvSeito.Count = 1 Then
            PrintControl1.SetTableCellText("TableInfo", 1, 1, DvSeito(0).Item("児童名").ToString + " さん")
        Else
            PrintControl1.SetTableCellText("TableInfo", 1, 1, DvSeito(0).Item("児童名").ToString + " さん 他 ")
        End If

        ' Only digits are widened, so 12345 prints as "１２,３４５ 円", with the comma left half-width.
        PrintControl1.SetTableCellText("TableInfo", 2, 1, ConvertToFullWidth(CDec(Dr朝("未納額")).ToString("#,##0")) + " 円")

        '納入期限
        Dim wYMD As String = Dtp期限.Value.ToString("M月d日（dddd）", New CultureInfo("ja-JP"))
        Dim wJYMD As String = ConvertToFullWidth(wYMD)

        If DtMsg.Rows.Count > 0 Then
            PrintControl1.SetText("Txt期限", wJYMD + "までに、" + DtMsg.Rows(0).Item("Txt納入方法").ToString)

            '未納内容
            PrintControl1.SetText("Txt未納内容", DtMsg.Rows(0).Item("Txt未納内容").ToString)
        End If

        'メッセージ基本文
        If DtMsg.Rows.Count > 0 Then
            PrintControl1.SetTableCellText("TableBiko", 0, 0, DtMsg.Rows(0).Item("TableBiko").ToString)
            PrintControl1.SetText("Txt連絡先", DtMsg.Rows(0).Item("Txt連絡先").ToString)
        End If

        PrintControl1.PrintPage(g)

        ' The counters are reset after the last page. This lets the preview's own print run, or a
        ' second preview, start again from the first row.
        If intMaxPage = intPage Then
            intPage = 0
            intGyo = 0
            Exit Sub
        End If

    End Sub
    Private Sub btnEnd_Click(sender As System.Object, e As System.EventArgs) Handles btnEnd.Click

        Me.Close()

    End Sub


    ''' <summary>
    ''' Each character for which Char.IsDigit is true is shifted by FF10 minus 30 hex. For ASCII
    ''' digits this maps '0' to '９' onto '０' to '９', so '5' (U+0035) becomes '５' (U+FF15). Every
    ''' other character is copied unchanged.
    ''' </summary>
    Public Function ConvertToFullWidth(input As String) As String
        Dim result As String = ""

        For Each ch As Char In input
            If Char.IsDigit(ch) Then
                ' 半角数字を全角数字に変換
                result += ChrW(AscW(ch) + &HFF10 - &H30)
            Else
                ' 数字以外の文字はそのまま
                result += ch
            End If
        Next

        Return result
    End Function

End Class
