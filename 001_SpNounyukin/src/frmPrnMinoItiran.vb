' Prints a paged list of amounts billed, paid and unpaid, one row per entry in a DataTable the
' caller supplies, filling a report template at 40 rows per page. The caller sets pTitle,
' pHikiDate and pDtPrn before the form opens. btnExec works out the page count, resets the
' counters and opens a print dialog and then a preview. The preview fires PrintPage once per page.
' PrintPage uses the shared fields intPage and intGyo to carry its position from one call to the
' next. Each printed row also looks up its district name through FncGetChikuName.
Imports System.Data.OleDb
Imports Musashi

Public Class frmPrnMinoItiran
    Private strSql As String
    Private wDB As clsDB
    Private wTableWaku As New DataTable      '印刷ワークテーブル
    Private strTitle As String              'タイトル
    Private intNendo As Integer             '対象年度
    Private strHikiDate As String           '処理日付
    '---------------------------------------------------------------------------------------------------------
    '引数を受ける
    '---------------------------------------------------------------------------------------------------------
    Public Property pTitle() As String
        Get
            Return strTitle
        End Get
        Set(ByVal value As String)
            strTitle = value
        End Set
    End Property
    Public Property pHikiDate() As String
        Get
            Return strHikiDate
        End Get
        Set(ByVal value As String)
            strHikiDate = value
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
    Public Property pDtPrn() As DataTable
        Get
            Return wTableWaku
        End Get
        Set(ByVal value As DataTable)
            wTableWaku = value
        End Set
    End Property


    ''' <summary>
    ''' intPage counts the pages printed so far, and intGyo is the next row of wTableWaku to print;
    ''' both persist between PrintPage calls.
    ''' </summary>
    Private intMaxPage As Integer = 1
    Private intPage As Integer = 0
    Private intMaxGyo As Integer = 40  '1ページ最大行数
    Private intGyo As Integer = 0      '印刷行数
    Private intMeisaiSta As Integer = 2 'データ開始位置

    Private Sub frmPrnHimokuM_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        LblTitle.Text = strTitle & "を印刷します。"

        Chk児童名.Checked = True

    End Sub
    Private Sub btnExec_Click(sender As Object, e As EventArgs) Handles btnExec.Click

        If wTableWaku.Rows.Count = 0 Then
            MessageBox.Show("印刷するデータはありません")
            Exit Sub
        End If

        ' Math.Ceiling rounds a partial last page up, so 85 rows / 40 = 2.125 gives 3 pages.
        intMaxPage = Math.Ceiling(wTableWaku.Rows.Count / intMaxGyo) ' ワークテーブルをある行数で割って、最大ページを取得

        ' Resetting both counters here makes every run start from the first row and page 1.
        intPage = 0 'ページ数を初期化
        intGyo = 0  '行数を初期化
        '印刷するデータがある場合---
        PrintDocument1.DefaultPageSettings.Landscape = False

        PrintPreviewDialog1.PrintPreviewControl.StartPage = 0
        PrintPreviewDialog1.PrintPreviewControl.Zoom = 1
        PrintPreviewDialog1.WindowState = FormWindowState.Maximized

        Dim frm As New PrintDialog
        frm.Document = PrintDocument1
        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The preview renders every page through PrintPage, and printing from the preview runs
            ' PrintPage again from page 1, which relies on the counter reset at the end of
            ' PrintPage.
            PrintPreviewDialog1.ShowDialog() '＊印刷ボタンをクリックするとPrintDocument1_PrintPageが実行される
        End If
    End Sub

    Private Sub PrintDocument1_PrintPage(sender As Object, e As Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' The template is loaded at the start of every page, before any field or cell is filled.
        PrintControl1.OpenFile(Application.StartupPath & "\ReportN\09未納者一覧表.rpr")
        Dim g As System.Drawing.Graphics = e.Graphics

        Dim X As Integer
        Dim intCntGyo As Integer   '印刷行数
        Dim intGyoHeight As Integer  '行間隔

        intPage += 1

        ' Setting HasMorePages to False on the page equal to intMaxPage ends the print job; any
        ' earlier page asks for another PrintPage call.
        If intPage = intMaxPage Then
            e.HasMorePages = False
            '次ページ無しを指示
        Else
            e.HasMorePages = True
            '次ページ有を指示
        End If

        intCntGyo = 0

        X = 0

        '学校情報
        Call PrintControl1.SetText("Txtタイトル", strTitle)
        Call PrintControl1.SetText("TxtPrintDate", "印刷日: " + Today.ToShortDateString)
        Call PrintControl1.SetText("TxtPage", "Page: " + intPage.ToString)
        Call PrintControl1.SetText("Txt年月", strHikiDate)
        If Chk児童名.Checked = True Then
            Call PrintControl1.SetText("Txt名称", mdl_SeitoKoumoku)
        Else
            Call PrintControl1.SetText("Txt名称", "保護者名")
        End If

        intGyoHeight = 9900
        ' iEnd is the exclusive last row for this page, capped at the row count; with 85 rows,
        ' page 3 gives 120, capped to 85, so rows 80 to 84 print.
        Dim iEnd As Integer = (intMaxGyo * intPage)
        If wTableWaku.Rows.Count < iEnd Then
            iEnd = wTableWaku.Rows.Count
        End If
        ' The loop starts at intGyo, which the previous page left at its end, so page 2 begins at
        ' row 40.
        For i As Integer = intGyo To iEnd - 1
            '----------------------------------
            '１行ごとループする
            '----------------------------------
            intCntGyo += 1
            ' loopyou converts the table row into the template's 0-based row on this page, so row
            ' 45 on page 2 gives 45 - 40 = 5.
            Dim loopyou As Integer = intGyo - (intMaxGyo * (intPage - 1))

            Dim GradeClass As String = ""
            GradeClass = wTableWaku.Rows(i).Item("学年").ToString & "-" & wTableWaku.Rows(i).Item("クラス").ToString & "-" & wTableWaku.Rows(i).Item("番号").ToString

            Call PrintControl1.SetTableCellText("Table1", loopyou, 0, GradeClass)
            If Chk児童名.Checked = True Then PrintControl1.SetTableCellText("Table1", loopyou, 1, wTableWaku.Rows(i).Item("児童名").ToString)
            If Chk児童名.Checked = False Then PrintControl1.SetTableCellText("Table1", loopyou, 1, wTableWaku.Rows(i).Item("保護者名").ToString)
            Call PrintControl1.SetTableCellText("Table1", loopyou, 2, wTableWaku.Rows(i).Item("地区CD").ToString & ":" & FncGetChikuName(wTableWaku.Rows(i).Item("地区CD").ToString))
            ' The "#,###" format prints a zero amount as an empty cell, and CDec throws if the
            ' column text isn't numeric.
            Call PrintControl1.SetTableCellText("Table1", loopyou, 3, CDec(wTableWaku.Rows(i).Item("徴収額").ToString).ToString("#,###"))
            Call PrintControl1.SetTableCellText("Table1", loopyou, 4, CDec(wTableWaku.Rows(i).Item("入金額").ToString).ToString("#,###"))
            Call PrintControl1.SetTableCellText("Table1", loopyou, 5, CDec(wTableWaku.Rows(i).Item("未納額").ToString).ToString("#,###"))

            intGyo += 1

        Next
        PrintControl1.PrintPage(g)

        'ページ終了後カウンター再設定---------
        If intMaxPage = intPage Then
            intPage = 0  '印字ページをクリア
            intGyo = 0   '印字行数をクリア
        End If

    End Sub
    Private Sub btnEnd_Click(sender As Object, e As EventArgs) Handles btnEnd.Click
        Me.Close()
    End Sub
    Public Function FncGetChikuName(ByVal a As String) As String
        ' Blank or non-numeric codes return an empty name without touching the database.
        If String.IsNullOrEmpty(a.Trim) Then Return ""
        Dim lngChikuCd As Long
        If Not Long.TryParse(a.Trim, lngChikuCd) Then Return ""
        ' A new connection is opened for every call, so each printed row runs its own query.
        Using Conn As New System.Data.OleDb.OleDbConnection
            Dim wDB As clsDB
            Conn.ConnectionString = mdl_conn
            Conn.Open()

            ' Only the parsed Long is placed in the SQL text, so only digits reach the query.
            strSql = "select 地区CD,地区名 from 地区 where 地区CD=" + lngChikuCd.ToString
            wDB = New clsDB(strSql)
            wDB.pConn = Conn
            wDB.read()
            ' The first matching row supplies the name; no match gives an empty string.
            If wDB.pTable.Rows.Count > 0 Then
                Return wDB.pTable.Rows(0)("地区名").ToString
            Else
                Return ""
            End If
        End Using
    End Function
End Class
