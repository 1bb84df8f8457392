''' <summary>
''' A form that prints a landscape payment ledger for each student. On load it fills the 費目 combo
''' and caches the 地区 table. On execute it checks the grade, class and number inputs, then DataMk
''' sums the monthly amounts from 納入計画パ joined to 生徒台帳 per student and 区分, adds two total rows and
''' leaves the sorted rows in wTableWaku. PrintPage then copies 30 rows per page into Table1 of a
''' report layout through PrintControl1. intPage and intGyo carry the position from one page event
''' to the next and are reset after the last page.
''' </summary>
Public Class frmPrnDaichosHimoku
    Dim strSql As String
    Dim wDB As clsDB
    ''' <summary>
    ''' Raw aggregated query result, refilled by each DataMk call; btnExec_Click checks it for
    ''' emptiness before printing.
    ''' </summary>
    Dim wTable As New DataTable
    ''' <summary>
    ''' The printable rows, which include the total rows DataMk adds; its row count sets the page
    ''' count and PrintPage reads rows from it by index.
    ''' </summary>
    Dim wTableWaku As New DataTable
    Dim wTableKensuu As New DataTable
    ''' <summary>
    ''' Reused for both load-time queries, so each result is copied out before the next query
    ''' replaces it.
    ''' </summary>
    Dim Cdb As clsDB
    Dim DtHimoku As New DataTable
    Dim DvHimoku As DataView
    '印刷関連
    Private strTitle As String    'タイトル
    Private intNendo As Integer  '印刷指定年度
    Private strHakkoNo As String '８桁の発行№
    '1ページ当たり印刷最大行数
    Dim intMaxPage As Integer = 1
    ''' <summary>
    ''' Raised by one on each PrintPage call and set back to 0 before each run and after the last
    ''' page.
    ''' </summary>
    Dim intPage As Integer = 0
    Dim intMaxGyo As Integer = 33
    ''' <summary>
    ''' Index in wTableWaku of the next row to print; it keeps counting across pages and is not
    ''' reset per page.
    ''' </summary>
    Dim intGyo As Integer = 0 'ワークテーブルの行位置
    Dim intMeisaiSta As Integer = 2
    '抽せき項目
    Dim IntGakunen As Integer
    Dim IntKumi As Integer
    Dim IntBango As Integer

    ''' <summary>
    ''' District codes and names cached on load so TxtTiku_Validated can look up a name without a
    ''' query.
    ''' </summary>
    Dim DtTiku As New DataTable
    Dim DvTiku As New DataView

    'プロパティ-------------------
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

    ''' <summary>
    ''' Both queries share one connection, which the Using block closes even on error. Each combo
    ''' gets a blank first item, so an empty selection means no filter in DataMk.
    ''' </summary>
    Private Sub frmPrnHimokuM_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Using con As New OleDb.OleDbConnection
                con.ConnectionString = mdl_conn
                con.Open()
                strSql = "select * from 費目"
                strSql &= " where 学年=99 and 年度=" & mdl_西暦年度.ToString
                strSql &= " order by 費目CD"
                Cdb = New clsDB(strSql)
                Cdb.pConn = con
                Cdb.read()
                ' Copied because Cdb is replaced by the district query below.
                DtHimoku = Cdb.pTable.Copy
                DvHimoku = New DataView(DtHimoku)
                CmbHimoku.Items.Add("")
                For iX = 0 To Cdb.pTable.Rows.Count - 1
                    CmbHimoku.Items.Add(Cdb.pTable.Rows(iX).Item("費目名").ToString)
                Next

                '地区名-----------------------------------------------------------
                strSql = "select 地区CD,地区名 from 地区"
                strSql &= " order by 地区CD"
                Cdb = New clsDB(strSql)
                Cdb.pConn = con
                Cdb.read()
                DtTiku = Cdb.pTable.Copy
                DvTiku = New DataView(DtTiku)

                ' The item order matters: CmbKbn_SelectedIndexChanged maps index 1 to "0" and
                ' index 2 to "1" in LblKbn.
                CmbKbn.Items.Add("")
                CmbKbn.Items.Add("口座振替")
                CmbKbn.Items.Add("現   金")
                LblKbn.Text = ""
                '-------------------------------------------------------------------


            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Form1_Loadでエラー")
        End Try

    End Sub
    ''' <summary>
    ''' The fields are trimmed in place so DataMk reads the trimmed text. A blank field is allowed
    ''' and means no filter; a non-numeric one stops the run with a message.
    ''' </summary>
    Private Sub btnExec_Click(sender As Object, e As EventArgs) Handles btnExec.Click
        '--入力チェック
        TxtGakunen.Text = TxtGakunen.Text.Trim
        TxtKumi.Text = TxtKumi.Text.Trim
        TxtBango.Text = TxtBango.Text.Trim

        If Not String.IsNullOrEmpty(TxtGakunen.Text) Then
            If Not IsNumeric(TxtGakunen.Text) Then
                MessageBox.Show("学年は数値を入力してください")
                Exit Sub
            End If
        End If

        If Not String.IsNullOrEmpty(TxtKumi.Text) Then
            If Not IsNumeric(TxtKumi.Text) Then
                MessageBox.Show("組は数値を入力してください")
                Exit Sub
            End If
        End If

        If Not String.IsNullOrEmpty(TxtBango.Text) Then
            If Not IsNumeric(TxtBango.Text) Then
                MessageBox.Show("番号は数値を入力してください")
                Exit Sub
            End If
        End If

        '----------------

        DataMk()
        ' Only the query's own rows are counted here, because the two total rows are added only to
        ' wTableWaku.
        If wTable.Rows.Count = 0 Then
            MessageBox.Show("印刷するデータはありません")
            Exit Sub
        End If
        ' Pages hold 30 rows. For example, 58 student rows plus 2 total rows gives 60 rows, and
        ' Ceiling(60/30) = 2 pages; 61 rows gives 3 pages.
        intMaxPage = Math.Ceiling(wTableWaku.Rows.Count / 30)
        ' Resetting here makes a second run start at page 1, row 0.
        intPage = 0
        intGyo = 0
        Me.PrintDocument1.DefaultPageSettings.Landscape = True
        ' プリント プレビュー ダイアログ ページを NULL にリセット
        PrintPreviewDialog1.PrintPreviewControl.StartPage = 0
        PrintPreviewDialog1.PrintPreviewControl.Zoom = 1
        PrintPreviewDialog1.WindowState = FormWindowState.Maximized

        Dim PrintDialog1 As New System.Windows.Forms.PrintDialog
        PrintDialog1.Document = Me.PrintDocument1
        ' The preview opens only when the print dialog returns OK; printing from the preview
        ' raises PrintPage again from the reset counters.
        If PrintDialog1.ShowDialog = _
            System.Windows.Forms.DialogResult.OK Then
            PrintPreviewDialog1.ShowDialog()
        End If


    End Sub

    ''' <summary>
    ''' Builds a grouped query from the filter fields, fills wTable, then makes wTableWaku: the
    ''' query rows plus two total rows, optionally limited to 区分=1 and sorted. The district and
    ''' collection-method columns are grouped on when their filter is set; otherwise Min() keeps
    ''' them in the select list without splitting the groups.
    ''' </summary>
    Private Sub DataMk()
        'S.地区CD
        Dim strGroup As String
        '------------------------------------------
        Dim bufKingaku1(13) As Decimal      'SSEQ単位の金額1系計
        Dim bufKingaku2(13) As Decimal      'SSEQ単位の金額1系計

        Dim wWorkRow As DataRow 'Workテーブル行

        Dim con As New System.Data.OleDb.OleDbConnection
        Try
            con.ConnectionString = mdl_conn
            con.Open()
            Dim cmd As New System.Data.OleDb.OleDbCommand
            cmd.Connection = con
            ' The first six columns (年度, 区分, 学年, クラス, 番号, 児童名) take positions 0 to 5, so 金額04 is
            ' column 6 and 金額計 is column 18. The summing loops below depend on this order.
            strSql = "select N.年度,N.区分,S.学年,S.クラス,S.番号,S.児童名"
            strSql &= ",sum(金額04) as 金額04,sum(金額05) as 金額05,sum(金額06) as 金額06,sum(金額07) as 金額07,sum(金額08) as 金額08"
            strSql &= ",sum(金額09) as 金額09,sum(金額10) as 金額10,sum(金額11) as 金額11,sum(金額12) as 金額12,sum(金額01) as 金額01"
            strSql &= ",sum(金額02) as 金額02,sum(金額03) as 金額03,sum(金額計) as 金額計,max(備考)   as 備考  ,N.SSEQ"
            If Not String.IsNullOrEmpty(TxtChikuCd.Text) Then
                strSql &= ",S.地区CD"
            Else
                strSql &= ",Min(S.地区CD) As 地区CD"
            End If
            If Not String.IsNullOrEmpty(LblKbn.Text) Then
                strSql &= ",S.徴収区分"
            Else
                strSql &= ",Min(S.徴収区分) As 徴収区分"
            End If
            strSql &= " from 納入計画パ N"
            strSql &= " left outer join 生徒台帳 S on S.SSEQ = N.SSEQ"
            strSql &= " where N.年度=" & mdl_西暦年度.ToString
            ' Because this condition is on S, rows of 納入計画パ with no matching student drop out
            ' despite the outer join.
            strSql &= " and S.学年>0"


            ' OleDb binds each ? by position, so parameters must be added in the same order their
            ' conditions are appended; these blocks keep that order.
            If Not String.IsNullOrEmpty(TxtChikuCd.Text) Then
                strSql &= " and S.地区CD=?"
                cmd.Parameters.AddWithValue("@地区CD", CDec(TxtChikuCd.Text.Trim))
            End If
            If Not String.IsNullOrEmpty(LblKbn.Text) Then
                ' LblKbn holds "", "0" or "1" as set by the combo handler. It is appended as a
                ' literal, so it adds no entry to cmd.Parameters.
                strSql &= " and S.徴収区分=" & LblKbn.Text.Trim
            End If
            If Not String.IsNullOrEmpty(TxtGakunen.Text) Then
                strSql &= " and S.学年=?"
                cmd.Parameters.AddWithValue("@学年", CDec(TxtGakunen.Text.Trim))
            End If
            If Not String.IsNullOrEmpty(TxtKumi.Text) Then
                strSql &= " and S.クラス=?"
                cmd.Parameters.AddWithValue("@クラス", CDec(TxtKumi.Text.Trim))
            End If
            If Not String.IsNullOrEmpty(TxtBango.Text) Then
                strSql &= " and S.番号=?"
                cmd.Parameters.AddWithValue("@番号", CDec(TxtBango.Text.Trim))
            End If
            If Not String.IsNullOrEmpty(CmbHimoku.Text) Then
                strSql &= " and N.費目名=?"
                cmd.Parameters.AddWithValue("@費目名", CmbHimoku.Text.Trim)
            End If
            ' Each group is one student in one 区分, so a student normally yields one row per 区分.
            If Not String.IsNullOrEmpty(TxtChikuCd.Text) Then
                If Not String.IsNullOrEmpty(LblKbn.Text) Then
                    strGroup = "N.年度,S.学年  ,S.クラス,S.番号,N.区分,S.児童名,N.SSEQ,S.地区CD,S.徴収区分"
                    strSql &= " group by " & strGroup
                Else
                    strGroup = "N.年度,S.学年  ,S.クラス,S.番号,N.区分,S.児童名,N.SSEQ,S.地区CD"
                    strSql &= " group by " & strGroup
                End If
                ' This ordering only shapes wTable; wTableWaku is re-sorted below.
                strGroup = "N.年度,S.地区CD,S.学年 desc,S.クラス,S.番号,N.区分,S.児童名,N.SSEQ"
                strSql &= " order by " & strGroup
            Else
                If Not String.IsNullOrEmpty(LblKbn.Text) Then
                    strGroup = "N.年度,S.学年  ,S.クラス,S.番号,N.区分,S.児童名,N.SSEQ,S.徴収区分"
                    strSql &= " group by " & strGroup
                Else
                    strGroup = "N.年度,S.学年  ,S.クラス,S.番号,N.区分,S.児童名,N.SSEQ"
                    strSql &= " group by " & strGroup
                End If
                strGroup = "N.年度,S.学年 desc,S.クラス,S.番号,N.区分,S.児童名,N.SSEQ"
                strSql &= " order by " & strGroup
            End If

            '----------------------------------------------------------------------
            cmd.CommandText = strSql
            wTable = New DataTable
            Using da As New System.Data.OleDb.OleDbDataAdapter(cmd)
                da.Fill(wTable)
            End Using
            wTableWaku = wTable.Copy

            Dim wTable1 As New DataTable
            wTable1 = wTableWaku.Copy
            Dim wView1 As New DataView(wTable1)
            ' Adds each amount column into the buffer for its 区分. For example, 金額04 values of 1000
            ' and 2500 in 区分=1 give bufKingaku1(0) = 3500.
            For j = 1 To 2
                wView1.RowFilter = "区分=" & j.ToString

                For i = 0 To wView1.Count - 1
                    For iC = 6 To 18
                        If j = 1 Then
                            bufKingaku1(iC - 6) += CDec(wView1(i).Item(iC))
                        Else
                            bufKingaku2(iC - 6) += CDec(wView1(i).Item(iC))
                        End If

                    Next
                Next
            Next
            ' Adds one total row per 区分. 学年=999 sorts them after every student and tells PrintPage
            ' to leave the district and grade-class-number cells blank.
            For j = 1 To 2
                wWorkRow = wTable1.NewRow
                wWorkRow("年度") = mdl_西暦年度
                wWorkRow("区分") = j
                wWorkRow("学年") = 999
                wWorkRow("クラス") = 0
                wWorkRow("番号") = 0
                If j = 1 Then
                    wWorkRow("児童名") = "金額合計"
                Else
                    wWorkRow("児童名") = ""
                End If
                wWorkRow("備考") = ""
                wWorkRow("SSEQ") = 0
                wWorkRow("地区CD") = 0
                For iC = 6 To 18
                    If j = 1 Then
                        wWorkRow(iC) = bufKingaku1(iC - 6)
                    Else
                        wWorkRow(iC) = bufKingaku2(iC - 6)
                    End If
                Next
                wTable1.Rows.Add(wWorkRow)
            Next
            wView1 = New DataView(wTable1)
            ' When checked, only 区分=1 rows are kept, including the 区分=1 total row.
            If CBChoshu.Checked Then
                wView1.RowFilter = "区分=1"
            Else
                wView1.RowFilter = ""
            End If
            ' Sorting ends on 区分, so each student's 区分=1 row comes just before its 区分=2 row, which
            ' is the order PrintPage's labels expect.
            wView1.Sort = "学年,クラス,番号,区分"
            wTableWaku = wView1.ToTable.Copy
        Finally
            ' Exceptions are not caught here; the connection is disposed and the error goes on to
            ' btnExec_Click.
            If con IsNot Nothing Then
                CType(con, IDisposable).Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Called once per page. It reopens the layout chosen by CBChoshu, fills the header, and writes
    ''' rows intGyo to wMax-1, where wMax = 30 × intPage capped at the row count. For example, 45
    ''' rows print rows 0 to 29 on page 1 and rows 30 to 44 on page 2.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(sender As Object, e As Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        Dim intKamokuCnt As Integer = 0
        Dim g As Graphics
        If CBChoshu.Checked Then
            PrintControl1.OpenFile(Application.StartupPath & "\ReportN\02納入台帳TikuCho.rpr")
        Else
            PrintControl1.OpenFile(Application.StartupPath & "\ReportN\02納入台帳Tiku.rpr")
        End If
        g = e.Graphics


        intPage += 1
        ' More pages are requested until intPage reaches the count set in btnExec_Click.
        If intPage = intMaxPage Then
            e.HasMorePages = False
        Else
            e.HasMorePages = True
        End If
        Dim wG As Integer = 0
        Dim wGG As Integer = 0

        PrintControl1.SetText("TxtPrintDate", "印刷日: " & Today.ToShortDateString)
        PrintControl1.SetText("TxtPage", "Page: " & intPage.ToString)

        PrintControl1.SetText("TxtSeitoKo", mdl_SeitoKoumoku)


        If Not String.IsNullOrEmpty(CmbHimoku.Text) Then
            PrintControl1.SetText("Txt費目名", "(" & CmbHimoku.Text & ")")
        End If

        If Not String.IsNullOrEmpty(TxtChikuCd.Text) Then
            PrintControl1.SetText("Txt地区名", "( " & TxtChikuCd.Text & ":" & LblChikuMei.Text & " )")
        End If
        Dim bai As Integer = 30
        Dim wSet As Integer = 9900

        Dim wMax As Integer = bai * intPage
        If wTableWaku.Rows.Count < wMax Then
            wMax = wTableWaku.Rows.Count
        End If
        For i = intGyo To wMax - 1

            wG += 1
            ' Gives the row within the page's table: on page 2 with intGyo = 31, wI = 31 − 30 = 1.
            Dim wI As Integer = intGyo - bai * (intPage - 1)

            '桁数オーバー時は半角スペースで自動設定
            If wTableWaku.Rows(i).Item("区分").ToString = "1" Then
                If Not wTableWaku.Rows(i).Item("学年").ToString = "999" Then
                    PrintControl1.SetTableCellText("Table1", wI, 0, wTableWaku.Rows(i).Item("地区CD").ToString)
                    PrintControl1.SetTableCellText("Table1", wI, 1, wTableWaku.Rows(i).Item("学年").ToString & "-" & wTableWaku.Rows(i).Item("クラス").ToString & "-" & wTableWaku.Rows(i).Item("番号").ToString)
                End If
                intKamokuCnt = 1
                PrintControl1.SetTableCellText("Table1", wI, intKamokuCnt + 1, wTableWaku.Rows(i).Item("児童名").ToString)
                PrintControl1.SetTableCellText("Table1", wI, intKamokuCnt + 2, "徴 収")
            Else
                PrintControl1.SetTableCellText("Table1", wI, intKamokuCnt + 2, "入 金")
            End If


            ' Each amount goes through its text form into Decimal. The "#,###" format prints 12345
            ' as "12,345" and zero as an empty cell.
            PrintControl1.SetTableCellText("Table1", wI, intKamokuCnt + 3, CType(wTableWaku.Rows(i).Item("金額04").ToString, Decimal).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", wI, intKamokuCnt + 4, CType(wTableWaku.Rows(i).Item("金額05").ToString, Decimal).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", wI, intKamokuCnt + 5, CType(wTableWaku.Rows(i).Item("金額06").ToString, Decimal).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", wI, intKamokuCnt + 6, CType(wTableWaku.Rows(i).Item("金額07").ToString, Decimal).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", wI, intKamokuCnt + 7, CType(wTableWaku.Rows(i).Item("金額08").ToString, Decimal).ToString("#,###"))

            PrintControl1.SetTableCellText("Table1", wI, intKamokuCnt + 8, CType(wTableWaku.Rows(i).Item("金額09").ToString, Decimal).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", wI, intKamokuCnt + 9, CType(wTableWaku.Rows(i).Item("金額10").ToString, Decimal).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", wI, intKamokuCnt + 10, CType(wTableWaku.Rows(i).Item("金額11").ToString, Decimal).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", wI, intKamokuCnt + 11, CType(wTableWaku.Rows(i).Item("金額12").ToString, Decimal).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", wI, intKamokuCnt + 12, CType(wTableWaku.Rows(i).Item("金額01").ToString, Decimal).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", wI, intKamokuCnt + 13, CType(wTableWaku.Rows(i).Item("金額02").ToString, Decimal).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", wI, intKamokuCnt + 14, CType(wTableWaku.Rows(i).Item("金額03").ToString, Decimal).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", wI, intKamokuCnt + 15, CType(wTableWaku.Rows(i).Item("金額計").ToString, Decimal).ToString("#,###"))
            ' Moving intGyo forward per row lets the next page continue where this one stopped.
            intGyo += 1

            If Not IsDBNull(wTableWaku.Rows(i).Item("学年")) Then
                wSet = CInt(wTableWaku.Rows(i).Item("学年"))
            Else
                wSet = 0
            End If
        Next
        ' The layout is rendered onto the page only after all the cells are set.
        PrintControl1.PrintPage(g)

        ' The counters are reset after the last page, so printing again from the preview starts
        ' from the top.
        If intMaxPage = intPage Then
            intPage = 0
            intGyo = 0
        End If
    End Sub

    Private Sub btnEnd_Click(sender As Object, e As EventArgs) Handles btnEnd.Click
        Me.Close()
    End Sub

    Private Sub LblChikuMei_Click(sender As Object, e As EventArgs) Handles LblChikuMei.Click

    End Sub

    Private Sub TxtBango_TextChanged(sender As Object, e As EventArgs) Handles TxtBango.TextChanged

    End Sub

    ''' <summary>
    ''' Opens the selection dialog with the district query and copies the chosen code and name back
    ''' from PPKakka and PPKakkaName.
    ''' </summary>
    Private Sub TxtChikuCd_DoubleClick(sender As Object, e As EventArgs) Handles TxtChikuCd.DoubleClick
        'Menu -> 管理ファイルへ
        '直接SQL発行
        Dim frm42 As New frmSelectvb
        frm42.PPsql = "select 地区CD,地区名 from 地区 order by 地区CD"
        frm42.ShowDialog()

        TxtChikuCd.Text = frm42.PPKakka
        LblChikuMei.Text = frm42.PPKakkaName
        frm42.Dispose()
    End Sub
    ''' <summary>
    ''' Clears the filter first so the lookup always starts from the whole table. Non-numeric input
    ''' clears both the code and the name; an unknown numeric code keeps the code but blanks the
    ''' name.
    ''' </summary>
    Private Sub TxtTiku_Validated(sender As Object, e As EventArgs) Handles TxtChikuCd.Validated
        DvTiku.RowFilter = ""
        If Not IsNumeric(TxtChikuCd.Text.Trim) Then
            LblChikuMei.Text = ""
            TxtChikuCd.Text = ""
            Exit Sub
        End If
        ' This runs only after the IsNumeric check, so the code goes into the filter expression as
        ' a number.
        DvTiku.RowFilter = "地区CD=" & TxtChikuCd.Text
        If DvTiku.Count > 0 Then
            LblChikuMei.Text = DvTiku.Item(0).Item("地区名").ToString
        Else
            LblChikuMei.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Index 0 (blank) clears the filter, 口座振替 sets "0" and 現金 sets "1"; DataMk puts this value
    ''' into its 徴収区分 condition.
    ''' </summary>
    Private Sub CmbKbn_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbKbn.SelectedIndexChanged
        If CmbKbn.SelectedIndex > -1 Then
            Select Case Me.CmbKbn.SelectedIndex.ToString.Trim
                Case 0
                    LblKbn.Text = ""
                Case 1
                    LblKbn.Text = "0"
                Case 2
                    LblKbn.Text = "1"
                Case Else
                    LblKbn.Text = ""
                    Exit Sub
            End Select
        End If
    End Sub
End Class
