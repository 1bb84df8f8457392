''' <summary>
''' Lets the user pick rows from a caller-supplied table and prints one report page for each picked
''' row. The caller sets pTable, and optionally the date strings, before the form loads. Load reads
''' the basic-info row, the message row, the student ledger for the current year and the
''' financial-institution list over one connection. DataMk then copies pTable into wTableSeito, adds
''' a CK flag column and binds it to the grid. btnExec copies the CK=1 rows into wTableSeitoPrn and
''' opens the print dialog and then the preview. PrintPage fills the report template from the row at
''' intPage-1, with intPage and intMaxPage as the page state shared between the two.
''' </summary>
Public Class frmPrnTokusokuKoz

    Private strSql As String
    Private wDB As clsDB
    Private wTable As New DataTable
    Private wTableSeito As New DataTable
    Private wTableSeitoPrn As New DataTable
    Private DtSeito As New DataTable
    Private DvSeito As New DataView
    Private DtKinyu As New DataTable
    Private DvKinyu As New DataView
    Private DtKanri As New DataTable
    Private DtMsg As New DataTable
    Private strTitle As String
    Private intNendo As Integer
    Private strHakkoNo As String

    ''' <summary>
    ''' intMaxPage is set to the number of checked rows, and intPage counts the pages rendered so
    ''' far in the current print run.
    ''' </summary>
    Private intMaxPage As Integer = 1
    Private intPage As Integer = 0
    Private intMaxGyo As Integer = 33
    Private intGyo As Integer = 0
    Private intMeisaiSta As Integer = 2

    Private StrDate再 As String
    Private StrDate前回 As String
    Private StrDate印刷 As String

    Public Property pTitle() As String
        Get
            Return strTitle
        End Get
        Set(ByVal StrTmp As String)
            strTitle = StrTmp
        End Set
    End Property
    Public Property pNendo() As Integer
        Get
            Return intNendo
        End Get
        Set(ByVal StrTmp As Integer)
            intNendo = StrTmp
        End Set
    End Property
    Public Property pHakkoNo() As String
        Get
            Return strHakkoNo
        End Get
        Set(ByVal StrTmp As String)
            strHakkoNo = StrTmp
        End Set
    End Property
    ''' <summary>
    ''' The three date properties hold strings that are parsed only in Load; a value that IsDate
    ''' rejects leaves the picker at its default.
    ''' </summary>
    Public Property pDate再() As String
        Get
            Return StrDate再
        End Get
        Set(ByVal StrTmp項目 As String)
            StrDate再 = StrTmp項目
        End Set
    End Property
    Public Property pDate前回() As String
        Get
            Return StrDate前回
        End Get
        Set(ByVal StrTmp項目 As String)
            StrDate前回 = StrTmp項目
        End Set
    End Property
    Public Property pDate印刷() As String
        Get
            Return StrDate印刷
        End Get
        Set(ByVal StrTmp項目 As String)
            StrDate印刷 = StrTmp項目
        End Set
    End Property

    ''' <summary>
    ''' The rows supplied here must carry the columns PrintPage reads: 長子SSEQ, 銀行NO, 支店NO, 学年, クラス,
    ''' 口座番号, 口座名義カナ and 振替金額.
    ''' </summary>
    Public Property pTable() As DataTable
        Get
            Return wTable
        End Get
        Set(ByVal Table As DataTable)
            wTable = Table
        End Set
    End Property

    Private Sub frmPrnHimokuM_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If IsDate(StrDate再) = True Then
            DtpDate再.Value = CDate(StrDate再)
        End If

        If IsDate(StrDate前回) = True Then
            DtpDate前回.Value = CDate(StrDate前回)
        End If

        ' The four reads below share one open connection. Each result is copied out with Copy
        ' before wDB is replaced by the next query.
        Using conn As New OleDb.OleDbConnection
            conn.ConnectionString = mdl_conn
            conn.Open()

            strSql = "select * from 基本情報 where KSEQ=1"
            wDB = New clsDB(strSql)
            wDB.pConn = conn
            wDB.read()
            DtKanri = wDB.pTable.Copy
            ' A missing row only produces a warning. PrintPage checks the row count, so the school
            ' and name fields are simply left unset.
            If DtKanri.Rows.Count = 0 Then
                MessageBox.Show("基本情報が設定されていません。")
            End If

            strSql = "select * from メッセージ where MCD=1"
            wDB = New clsDB(strSql)
            wDB.pConn = conn
            wDB.read()
            DtMsg = wDB.pTable.Copy
            If DtMsg.Rows.Count = 0 Then
                MessageBox.Show("督促状メッセージが設定されていません。")
            End If

            ' The ledger is limited to the year in mdl_西暦年度, so a 長子SSEQ from another year finds
            ' no row in DvSeito.
            strSql = "select SSEQ,児童名 from 生徒台帳"
            strSql += " where 年度=" & mdl_西暦年度.ToString
            wDB = New clsDB(strSql)
            wDB.pConn = conn
            wDB.read()
            DtSeito = wDB.pTable.Copy
            DvSeito = New DataView(DtSeito)

            strSql = "select 銀行NO,支店NO,名称 from 金融機関"
            wDB = New clsDB(strSql)
            wDB.pConn = conn
            wDB.read()
            DtKinyu = wDB.pTable.Copy
            DvKinyu = New DataView(DtKinyu)
        End Using

        DataMk()

    End Sub


    Private Sub btnExec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExec.Click

        ' Clearing the current cell ends any edit in progress, so a checkbox the user just toggled
        ' reaches wTableSeito before the CK filter runs.
        DataGridView1.CurrentCell = Nothing

        Dim Dv As New DataView(wTableSeito)
        Dv.RowFilter = "CK=1"
        ' The printed set is a separate snapshot, so changing checks while the preview is open
        ' does not change the pages.
        wTableSeitoPrn = Dv.ToTable.Copy

        If wTableSeitoPrn.Rows.Count = 0 Then
            MessageBox.Show("印刷するデータはありません。")
            Exit Sub
        End If


        ' Each checked row becomes exactly one page.
        intMaxPage = wTableSeitoPrn.Rows.Count


        intPage = 0
        intGyo = 0
        PrintDocument1.DefaultPageSettings.Landscape = False

        PrintPreviewDialog1.PrintPreviewControl.StartPage = 0
        PrintPreviewDialog1.PrintPreviewControl.Zoom = 1
        PrintPreviewDialog1.WindowState = FormWindowState.Maximized


        Dim PrintDialog1 As New PrintDialog
        PrintDialog1.Document = PrintDocument1
        ' The preview is shown only after the user confirms the print dialog, and it uses the
        ' printer settings that dialog stored on PrintDocument1.
        If (PrintDialog1.ShowDialog() = DialogResult.OK) Then
            PrintPreviewDialog1.ShowDialog()
        End If

    End Sub

    Private Sub DataMk()

        '児童追加
        wTableSeito = wTable.Copy
        Dim int生徒項目数 As Integer = wTable.Columns.Count - 1

        DataGridView1.AutoGenerateColumns = False


        ' Every row starts unchecked, with CK set to 0. The grid shows only its designer-defined
        ' columns because AutoGenerateColumns is off.
        wTableSeito.Columns.Add("CK", Type.GetType("System.Int64"))
        For i = 0 To wTable.Rows.Count - 1
            wTableSeito.Rows(i)("CK") = 0
        Next
        DataGridView1.DataSource = wTableSeito

        'データグリッドビューカラムの設定
        For i = 0 To DataGridView1.ColumnCount - 1
            DataGridView1.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridView1.Columns(i).DefaultCellStyle.Font = New Font("MS UI Gothic", 10)
        Next


    End Sub


    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' The template is reopened at the start of every page, before any fields are filled.
        PrintControl1.OpenFile(Application.StartupPath + "\ReportN\" + "05督促状再.rpr")
        Dim g As System.Drawing.Graphics = e.Graphics

        intPage += 1

        ' HasMorePages becomes false once intPage reaches the checked-row count. For example, with
        ' 3 rows, pages 1 and 2 request more and page 3 ends the run.
        If intPage = intMaxPage Then
            e.HasMorePages = False
        Else
            e.HasMorePages = True
        End If


        Dim drTmp明細 As DataRow
        drTmp明細 = wTableSeitoPrn.Rows(intPage - 1)

        ' The filters narrow the name lookups to the current row: students whose SSEQ equals the
        ' row's 長子SSEQ, and the institution matching both bank and branch numbers.
        DvSeito.RowFilter = "SSEQ=" & wTableSeitoPrn.Rows(intPage - 1).Item("長子SSEQ").ToString
        DvKinyu.RowFilter = "銀行NO=" & wTableSeitoPrn.Rows(intPage - 1).Item("銀行NO").ToString + " and 支店NO=" & wTableSeitoPrn.Rows(intPage - 1).Item("支店NO").ToString

        PrintControl1.SetText("TxtPrintDate", DtpDate印刷.Value.ToString("yyyy年M月d日"))

        '--学校名称でスペースを印字してから校長名を印字
        Dim intMaxByte As Integer = 32
        Dim strTmp As String = If(DtKanri.Rows.Count > 0, DtKanri.Rows(0).Item("学校名称").ToString, "")
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")
        Dim bt() As Byte = enc.GetBytes(strTmp)

        ' Under Shift_JIS a full-width character takes 2 bytes. A 20-character name is 40 bytes,
        ' so the loop goes down from 20 characters until 16 characters fit in exactly 32 bytes.
        ' The padding below then fills any shortfall, so the field is always 32 bytes wide; a
        ' 10-character name (20 bytes) gets 12 spaces.
        If bt.Length > intMaxByte Then
            ' The loop starts at no more than 32 characters because every character needs at least
            ' one byte.
            For i = Math.Min(intMaxByte, strTmp.Length) To 1 Step -1
                Dim strTmp2 As String = strTmp.Substring(0, i)
                '日本語の文字数を取得
                Dim nihongoBytes As Integer = enc.GetBytes(strTmp2).Length

                If nihongoBytes <= intMaxByte Then
                    strTmp = strTmp2
                    Exit For
                End If
            Next

        End If
        Dim len As Integer = intMaxByte - enc.GetBytes(strTmp).Length
        Dim space_ As String = New String(" "c, len)
        strTmp += space_

        If DtKanri.Rows.Count > 0 Then
            PrintControl1.SetText("Txt学校名", strTmp)
            PrintControl1.SetText("Txt校長N", "校   長")
            PrintControl1.SetText("TxtPTAN", "PTA会長")
            PrintControl1.SetText("Txt校長", DtKanri.Rows(0).Item("代表者名").ToString)
            PrintControl1.SetText("TxtPTA", DtKanri.Rows(0).Item("PTA").ToString)
        End If

        If DtMsg.Rows.Count > 0 Then
            PrintControl1.SetText("Txtメッセージ", DtMsg.Rows(0).Item("Txt表題").ToString)
            PrintControl1.SetTableCellText("TableMsg", 0, 0, DtMsg.Rows(0).Item("TableMsg").ToString)
        End If

        PrintControl1.SetText("Txt児童名", DvSeito.Item(0).Item("児童名").ToString & " さん")
        PrintControl1.SetTableCellText("TableInfo", 0, 1, drTmp明細.Item("学年").ToString & "年" & drTmp明細.Item("クラス").ToString & "組")

        ' A three-character value is spaced out, so "ABC" prints as "A B C"; any other length
        ' prints as it is.
        If mdl_SeitoKoumoku.Length = 3 Then
            PrintControl1.SetTableCellText("TableInfo", 1, 0, mdl_SeitoKoumoku.Substring(0, 1) & " " & mdl_SeitoKoumoku.Substring(1, 1) & " " & mdl_SeitoKoumoku.Substring(2, 1))
        Else
            PrintControl1.SetTableCellText("TableInfo", 1, 0, mdl_SeitoKoumoku)
        End If

        If DvSeito.Count = 1 Then
            PrintControl1.SetTableCellText("TableInfo", 1, 1, DvSeito.Item(0).Item("児童名").ToString)
        ElseIf DvSeito.Count = 1 Then
            PrintControl1.SetTableCellText("TableInfo", 1, 1, DvSeito.Item(0).Item("児童名").ToString & " 他 " & (DvSeito.Count - 1).ToString & "名")
        End If


        If DvKinyu.Count > 0 Then
            PrintControl1.SetTableCellText("TableInfo", 2, 1, DvKinyu.Item(0).Item("名称").ToString)
        End If

        ' Only numbers longer than 6 characters are written, masked to their first 4 characters,
        ' so "1234567" prints as "1234***". Shorter numbers leave this cell unset.
        If drTmp明細.Item("口座番号").ToString.Length > 6 Then
            PrintControl1.SetTableCellText("TableInfo", 3, 1, drTmp明細.Item("口座番号").ToString.Substring(0, 4) & "***")
        End If


        PrintControl1.SetTableCellText("TableInfo", 4, 1, drTmp明細.Item("口座名義カナ").ToString)
        ' The amount is converted to Decimal and grouped by thousands, so 12345 prints as "12,345
        ' 円". A value that CDec cannot convert stops the page with an exception.
        PrintControl1.SetTableCellText("TableInfo", 5, 1, CDec(drTmp明細.Item("振替金額")).ToString("#,##0") & " 円")

        PrintControl1.SetTableCellText("TableDate", 0, 0, DtpDate再.Value.ToString("M月d日"))
        PrintControl1.SetTableCellText("TableDate", 0, 1, "(前回振替日 " & DtpDate前回.Value.ToString("M月d日") & ")")

        If DtMsg.Rows.Count > 0 Then
            PrintControl1.SetTableCellText("TableBiko", 0, 0, DtMsg.Rows(0).Item("TableBiko").ToString)
            PrintControl1.SetText("Txt連絡先", DtMsg.Rows(0).Item("Txt連絡先").ToString)
        End If


        PrintControl1.PrintPage(g)

        ' Resetting the counters after the last page lets the same document be rendered again from
        ' the first row, for example when printing from the preview window.
        If intMaxPage = intPage Then
            intPage = 0
            intGyo = 0
        End If

    End Sub

    Private Sub btnEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnd.Click
        Me.Close()
    End Sub

    Private Sub ChkOnOff_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkOnOff.CheckedChanged

        ' Every row is set to the same CK value, 1 or 0. AcceptChanges then marks the rows as
        ' unchanged.
        If ChkOnOff.Checked = True Then
            For i = 0 To wTableSeito.Rows.Count - 1
                wTableSeito.Rows(i)("CK") = 1
            Next

        Else
            For i = 0 To wTableSeito.Rows.Count - 1
                wTableSeito.Rows(i)("CK") = 0
            Next

        End If

        wTableSeito.AcceptChanges()

    End Sub

End Class
