' Prints a landscape ledger that pairs each eldest child's planned monthly charges with the
' payments actually received, with optional filters for district, collection type, grade, class
' and number. On load the form caches the district table for code-to-name lookups. btnExec
' validates the inputs and calls DataMk, which builds the row table wTableWaku. It then sets the
' page count and opens the print dialog and the preview. PrintPage fills 30 table rows per page
' from wTableWaku, keeping its position across calls in the form fields intPage and intGyo.
Imports System.Windows.Forms

Public Class frmPrnDaicho_HogoTiku
    Dim strSql As String
    Dim wDB As clsDB
    ''' <summary>
    ''' Rows exactly as the ledger query returned them. btnExec uses it only to test for an empty
    ''' result, and DataMk walks it to build one payment row per student.
    ''' </summary>
    Dim wTable As New DataTable           '抽出データテーブル
    ''' <summary>
    ''' Table that PrintPage reads. DataMk first fills it with the query rows, then appends payment
    ''' rows, and finally replaces it with a sorted and filtered copy that includes the total rows.
    ''' </summary>
    Dim wTableWaku As New DataTable       '印刷用テーブル
    Dim wTableKensuu As New DataTable
    Dim Cdb As clsDB                      ' a0523 追加
    Private strTitle As String
    Private intNendo As Integer
    Private strHakkoNo As String

    ''' <summary>
    ''' Page counter state shared by btnExec and PrintPage. intPage is the page now being printed,
    ''' counted from 1 once PrintPage has incremented it.
    ''' </summary>
    Dim intMaxPage As Integer = 1
    Dim intPage As Integer = 0
    Dim intMaxGyo As Integer = 33
    ''' <summary>
    ''' Absolute index into wTableWaku of the next row to print. It is not a row within the page,
    ''' and it carries over between PrintPage calls.
    ''' </summary>
    Dim intGyo As Integer = 0
    Dim intMeisaiSta As Integer = 2

    Dim IntGakunen As Integer
    Dim IntKumi As Integer
    Dim IntBango As Integer

    ''' <summary>
    ''' In-memory copy of the district table, filtered by TxtTiku_Validated to show the name for a
    ''' typed code without another database query.
    ''' </summary>
    Dim DtTiku As New DataTable
    Dim DvTiku As New DataView

    Public Property pTitle() As String
        Get
            Return strTitle
        End Get
        Set(ByVal value As String)
            strTitle = value
        End Set
    End Property

    '発行年度の設定
    Public Property pNendo() As Integer
        Get
            Return intNendo
        End Get
        Set(ByVal value As Integer)
            intNendo = value
        End Set
    End Property

    '発行番号の設定
    Public Property pHakkoNo() As String
        Get
            Return strHakkoNo
        End Get
        Set(ByVal value As String)
            strHakkoNo = value
        End Set
    End Property


    ''' <summary>
    ''' Loads the district list and fills the collection-type combo. Any exception is shown in a
    ''' message box and the form stays open.
    ''' </summary>
    Private Sub frmPrnHimokuM_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Using conn As New OleDb.OleDbConnection
                conn.ConnectionString = mdl_conn
                conn.Open()

                strSql = "select 地区CD,地区名 from 地区"

                strSql &= " order by 地区CD"

                Cdb = New clsDB(strSql)
                Cdb.pConn = conn
                Cdb.read()

                ' Copy keeps the data usable after the Using block closes the connection.
                DtTiku = Cdb.pTable.Copy
                DvTiku = New DataView(DtTiku)
                '--------
                CmbKbn.Items.Add("")
                CmbKbn.Items.Add("口座振替")
                CmbKbn.Items.Add("現   金")
                LblKbn.Text = ""
            End Using

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Form1_Loadでエラー")
        End Try
    End Sub

    ''' <summary>
    ''' Validates the filter boxes, builds the data, and previews the ledger. Only a numeric check
    ''' is made here, and DataMk relies on it because SqlNum throws on non-numeric text.
    ''' </summary>
    Private Sub btnExec_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExec.Click
        '入力チェック
        TxtGakunen.Text = TxtGakunen.Text.Trim
        TxtKumi.Text = TxtKumi.Text.Trim
        TxtBango.Text = TxtBango.Text.Trim

        If Not String.IsNullOrEmpty(TxtChikuCd.Text) Then
            If Not IsNumeric(TxtChikuCd.Text.Trim) Then
                MessageBox.Show("地区は数値を入力してください")
                Exit Sub
            End If
        End If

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

        'データの編集
        Call DataMk()

        ' Tests the raw query rows, not wTableWaku, so a result with no students stops here before
        ' the total rows can make a non-empty print table.
        If wTable.Rows.Count = 0 Then
            MessageBox.Show("印刷するデータはありません")
            Exit Sub
        End If

        ' 30 rows per page, matching PrintPage. For example, 61 rows gives Ceiling(2.03) = 3
        ' pages. The count includes the total rows and any CBChoshu filtering, because DataMk has
        ' already replaced wTableWaku.
        intMaxPage = Math.Ceiling(wTableWaku.Rows.Count / 30)   'maxpage算出
        ' Both counters are reset so a new run starts from the first row even if an earlier
        ' preview was left partway through.
        intPage = 0
        intGyo = 0

        PrintDocument1.DefaultPageSettings.Landscape = True
        PrintPreviewDialog1.PrintPreviewControl.StartPage = 0
        PrintPreviewDialog1.PrintPreviewControl.Zoom = 1        'プレビュー時の倍率を設定
        PrintPreviewDialog1.WindowState = FormWindowState.Maximized 'プレビュー時のウィンドウをMAXにする

        'プリンタの設定
        Dim PDialog As New PrintDialog()
        ' Linking the document makes the printer the user picks apply to PrintDocument1.
        ' Cancelling skips the preview entirely.
        PDialog.Document = PrintDocument1        'PrintDialogで表示するプリンタを指定
        If PDialog.ShowDialog() <> DialogResult.OK Then
            Exit Sub
        End If
        'プリント
        PrintPreviewDialog1.ShowDialog()

    End Sub

    ''' <summary>
    ''' Builds wTableWaku. It takes one grouped planned-charge row per eldest child from the query,
    ''' adds a payment row (区分 2) per child from the 入金 table, appends two grand-total rows, and
    ''' then sorts and optionally filters the result.
    ''' </summary>
    Private Sub DataMk()
        'データの読込
        Dim wstrOrderby As String
        ' Running totals for the 13 amount columns, ordinals 6 to 18, kept per 区分 value. earr
        ' holds 区分 1 and narr holds 区分 2. Indexes 0 to 12 are used.
        Dim earr(13) As Decimal     'D)2013/04/18
        Dim narr(13) As Decimal

        Using conn As New OleDb.OleDbConnection
            conn.ConnectionString = mdl_conn
            conn.Open()

            strSql = "select N.年度,N.区分,S.学年,S.クラス,S.番号,S.保護者名"
            strSql &= ",sum(金額04) as 金額04,sum(金額05) as 金額05,sum(金額06) as 金額06,sum(金額07) as 金額07,sum(金額08) as 金額08"
            strSql &= ",sum(金額09) as 金額09,sum(金額10) as 金額10,sum(金額11) as 金額11,sum(金額12) as 金額12,sum(金額01) as 金額01"
            strSql &= ",sum(金額02) as 金額02,sum(金額03) as 金額03,sum(金額計) as 金額計,max(備考)   as 備考,N.長子SSEQ"

            '地区順に変更　ax         展開　以下　行追加
            If Not String.IsNullOrEmpty(Me.TxtChikuCd.Text) Then
                strSql &= ",S.地区CD"           'd) 2014/02/2013/04/19
            Else
                strSql &= ",Min(S.地区CD) As 地区CD"
            End If
            If Not String.IsNullOrEmpty(Me.LblKbn.Text) Then
                strSql &= ",S.徴収区分"         'd) 2014/02/2013/04/19
            Else
                strSql &= ",Min(S.徴収区分) As 徴収区分"
            End If

            strSql &= " from 納入計画パ N"
            ' The four branches differ only in whether the student subquery is narrowed by
            ' district and by 徴収区分. Each one keeps only eldest-child rows (長子区分 = 1) for the
            ' current year.
            If Not String.IsNullOrEmpty(Me.TxtChikuCd.Text) Then
                If Not String.IsNullOrEmpty(Me.LblKbn.Text) Then
                    strSql &= " right outer join (select * from 生徒台帳"          'd 2014/02/18
                    strSql &= " where"                              '生徒情報の存在する場合のみ、出力
                    strSql &= "     長子区分 =1"
                    strSql &= " and 年度     = " & mdl_西暦年度.ToString.Trim
                    strSql &= " and 地区CD   = " & SqlNum(Me.TxtChikuCd.Text)          '地区追加　2014/02/18
                    strSql &= " and 徴収区分 = " & SqlNum(Me.LblKbn.Text)
                    strSql &= ") S on S.SSEQ = N.長子SSEQ"
                Else
                    strSql &= " right outer join (select * from 生徒台帳"          'd 2014/02/18
                    strSql &= " where"                              '生徒情報の存在する場合のみ、出力
                    strSql &= "     長子区分 =1"
                    strSql &= " and 年度     = " & mdl_西暦年度.ToString.Trim
                    strSql &= " and 地区CD   = " & SqlNum(Me.TxtChikuCd.Text)          '地区追加　2014/02/18
                    strSql &= ") S on S.SSEQ = N.長子SSEQ"
                End If
            Else
                If Not String.IsNullOrEmpty(Me.LblKbn.Text) Then
                    strSql &= " right outer join (select * from 生徒台帳"          'd 2014/02/18
                    strSql &= " where"                              '生徒情報の存在する場合のみ、出力
                    strSql &= "     長子区分 =1"
                    strSql &= " and 年度     = " & mdl_西暦年度.ToString.Trim
                    strSql &= " and 徴収区分 = " & SqlNum(Me.LblKbn.Text)
                    strSql &= ") S on S.SSEQ = N.長子SSEQ"
                Else
                    strSql &= " right outer join (select * from 生徒台帳"          'd 2014/02/18
                    strSql &= " where"                              '生徒情報の存在する場合のみ、出力
                    strSql &= "     長子区分 =1"
                    strSql &= " and 年度     = " & mdl_西暦年度.ToString.Trim
                    strSql &= ") S on S.SSEQ = N.長子SSEQ"
                End If
            End If


            ' Grade must be above 0. The same district, collection-type, grade, class and number
            ' filters are applied again to the joined result.
            strSql &= " where N.年度=" & mdl_西暦年度.ToString & " and S.学年>0"                    '条件　年度　
            If Not String.IsNullOrEmpty(Me.TxtChikuCd.Text) Then                        '後処理
                strSql &= " and S.地区CD=" & SqlNum(Me.TxtChikuCd.Text)
            End If
            If Not String.IsNullOrEmpty(Me.LblKbn.Text) Then                        '後処理
                strSql &= " and S.徴収区分=" & SqlNum(Me.LblKbn.Text)
            End If

            If Not String.IsNullOrEmpty(Me.TxtGakunen.Text) Then                        '後処理
                strSql &= " and S.学年=" & SqlNum(Me.TxtGakunen.Text)
            End If

            If Not String.IsNullOrEmpty(Me.TxtKumi.Text) Then                        '後処理
                strSql &= " and S.クラス=" & SqlNum(Me.TxtKumi.Text)
            End If

            If Not String.IsNullOrEmpty(Me.TxtBango.Text) Then                        '後処理
                strSql &= " and S.番号=" & SqlNum(Me.TxtBango.Text)
            End If

            '地区順に変更　ax
            If Not String.IsNullOrEmpty(Me.TxtChikuCd.Text) Then             '後処理
                If Not String.IsNullOrEmpty(Me.LblKbn.Text) Then
                    wstrOrderby = "N.年度         ,S.学年     ,S.クラス,S.番号,N.区分,S.保護者名,N.長子SSEQ,S.地区CD,S.徴収区分"
                    strSql &= " group by " & wstrOrderby         ' ORDER　BY句作成
                Else
                    wstrOrderby = "N.年度         ,S.学年     ,S.クラス,S.番号,N.区分,S.保護者名,N.長子SSEQ,S.地区CD"
                    strSql &= " group by " & wstrOrderby         ' ORDER　BY句作成
                End If
                wstrOrderby = "N.年度,S.地区CD,S.学年 desc,S.クラス,S.番号,N.区分,S.保護者名,N.長子SSEQ"
                strSql &= " order by " & wstrOrderby
            Else
                If Not String.IsNullOrEmpty(Me.LblKbn.Text) Then
                    wstrOrderby = "N.年度         ,S.学年     ,S.クラス,S.番号,N.区分,S.保護者名,N.長子SSEQ,S.徴収区分"
                    strSql &= " group by " & wstrOrderby         ' ORDER　BY句作成
                Else
                    wstrOrderby = "N.年度         ,S.学年     ,S.クラス,S.番号,N.区分,S.保護者名,N.長子SSEQ"
                    strSql &= " group by " & wstrOrderby         ' ORDER　BY句作成
                End If
                wstrOrderby = "N.年度,S.学年 desc,S.クラス,S.番号,N.区分,S.保護者名,N.長子SSEQ"
                strSql &= " order by " & wstrOrderby
            End If


            wDB = New clsDB(strSql)
            wDB.pConn = conn
            wDB.read()

            wTable = wDB.pTable.Copy

            '印字用テーブル
            wTableWaku = wDB.pTable.Copy  'コピー枠作成

            '入金データを取得
            strSql = "select 長子SSEQ,月分,SUM(金額) as 入金額 from 入金"

            strSql &= " where 徴収区分<5 and 年度=" & mdl_西暦年度.ToString
            strSql &= " group by 長子SSEQ,月分 order by 長子SSEQ"

            wDB = New clsDB(strSql)
            wDB.pConn = conn
            wDB.read()

            'データテーブルにコピー
            Dim Reader1 As New DataTable
            Dim DView1 As New DataView

            Reader1 = wDB.pTable.Copy

            DView1 = New DataView(Reader1)

            Dim strFilter As String = ""
            Dim I, K As Integer

            ' For each query row, the payment view is filtered to that child, and one payment row
            ' with the same identity columns is built.
            For I = 0 To wTable.Rows.Count - 1
                strFilter = "長子SSEQ=" & wTable.Rows(I).Item("長子SSEQ").ToString
                DView1.RowFilter = strFilter

                Dim wNewRW As DataRow              '行オブジェクト
                wNewRW = wTableWaku.NewRow()       'ブランク行設定

                wNewRW.Item("年度") = mdl_西暦年度
                ' 区分 2 marks this as a payment row. PrintPage labels it "入 金" instead of "徴 収".
                wNewRW.Item("区分") = 2
                wNewRW.Item("学年") = wTable.Rows(I).Item("学年")
                wNewRW.Item("クラス") = wTable.Rows(I).Item("クラス")
                wNewRW.Item("番号") = wTable.Rows(I).Item("番号")
                wNewRW.Item("保護者名") = wTable.Rows(I).Item("保護者名")
                wNewRW.Item("備考") = wTable.Rows(I).Item("備考")
                wNewRW.Item("長子SSEQ") = wTable.Rows(I).Item("長子SSEQ")
                wNewRW.Item("地区CD") = wTable.Rows(I).Item("地区CD")
                wNewRW.Item("徴収区分") = wTable.Rows(I).Item("徴収区分")

                ' Ordinals 6 to 18 are the SELECT's columns 金額04 through 金額03 plus 金額計. Zeroing
                ' them lets months with no payment print as blank and lets 金額計 be accumulated with
                ' +=.
                For K = 6 To 18
                    wNewRW.Item(K) = 0
                Next

                '月データ展開
                If DView1.Count > 0 Then
                    For Kx As Integer = 0 To DView1.Count - 1
                        ' 月分の金額を設定
                        wNewRW.Item("金額" & CInt(DView1(Kx)("月分")).ToString("00")) = DView1(Kx)("入金額")
                        wNewRW("金額計") += DView1(Kx)("入金額")
                    Next
                End If

                wTableWaku.Rows.Add(wNewRW)      'ブランク行
                DView1.RowFilter = ""
            Next

            ' The totals are built on a copy, so wTableWaku keeps only detail rows until it is
            ' replaced at the end.
            Dim TableKei As New DataTable
            TableKei = wTableWaku.Copy  'コピー枠作成

            Dim DViewKei As New DataView(TableKei)

            Dim Ix As Integer
            ' Adds up columns 6 to 18 of all rows with 区分 1 into earr and all rows with 区分 2 into
            ' narr. Rows with any other 区分 value are not counted.
            For Ix = 1 To 2
                DViewKei.RowFilter = "区分=" & Ix.ToString
                For J As Integer = 0 To DViewKei.Count - 1
                    For KY As Integer = 6 To 18
                        If Ix = 1 Then
                            earr(KY - 6) += CDec(DViewKei(J)(KY))
                        Else
                            narr(KY - 6) += CDec(DViewKei(J)(KY))
                        End If
                    Next
                Next
            Next


            ' Adds one total row for each 区分. Only the 区分 1 row carries the caption "金額合計", so the
            ' payment total prints as an unlabelled line beneath it.
            For Ix = 1 To 2
                Dim wNewRW1 As DataRow              '行オブジェクト
                wNewRW1 = TableKei.NewRow()       'ブランク行設定

                wNewRW1.Item("年度") = mdl_西暦年度
                wNewRW1.Item("区分") = Ix
                ' Grade 999 sorts the total rows after real grades. PrintPage also uses it to skip
                ' the district and grade-class-number cells.
                wNewRW1.Item("学年") = 999
                wNewRW1.Item("クラス") = 0
                wNewRW1.Item("番号") = 0
                If Ix = 1 Then
                    wNewRW1.Item("保護者名") = "金額合計"
                Else
                    wNewRW1.Item("保護者名") = ""
                End If
                wNewRW1.Item("備考") = ""
                wNewRW1.Item("長子SSEQ") = 0
                wNewRW1.Item("地区CD") = 0
                wNewRW1.Item("徴収区分") = 0

                For KY As Integer = 6 To 18
                    If Ix = 1 Then
                        wNewRW1.Item(KY) = earr(KY - 6)
                    Else
                        wNewRW1.Item(KY) = narr(KY - 6)
                    End If
                Next

                TableKei.Rows.Add(wNewRW1)      '計行を作成

            Next

            DViewKei = New DataView(TableKei)                'ソート機能追加

            ' When CBChoshu is checked, only 区分 1 rows stay, meaning the planned rows and their
            ' total, so payment rows and the payment total are dropped.
            If CBChoshu.Checked = True Then
                DViewKei.RowFilter = "区分=1"
            Else
                DViewKei.RowFilter = ""
            End If

            ' This sort fixes the printed order: grade ascending, then class and number, with each
            ' child's 区分 1 row before its 区分 2 row.
            DViewKei.Sort = "学年,クラス,番号,区分"            '出力　起動　生成　完了　まで

            ' ToTable materialises the filtered and sorted view, so PrintPage can index the rows
            ' in display order.
            wTableWaku = DViewKei.ToTable.Copy

        End Using

    End Sub

    ''' <summary>
    ''' Called once per page by PrintDocument1. It fills rows intGyo to intPos - 1 into the report
    ''' template and draws the page, resuming from where the previous call stopped.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, _
 ByVal e As System.Drawing.Printing.PrintPageEventArgs) _
 Handles PrintDocument1.PrintPage

        Dim lngCount As Integer
        Dim lngLnCont As Integer
        Dim ZENGAKU As Integer = 0

        ' The layout file depends on CBChoshu, matching whether DataMk kept only 区分 1 rows. The
        ' file is reopened on every page.
        If CBChoshu.Checked = True Then
            PrintControl1.OpenFile(Application.StartupPath & "\ReportN\02納入台帳TikuCho.rpr")
        Else
            PrintControl1.OpenFile(Application.StartupPath & "\ReportN\02納入台帳Tiku.rpr")
        End If
        Dim g As System.Drawing.Graphics
        g = e.Graphics

        '対象データの存在するページを印字
        intPage += 1
        If intPage = intMaxPage Then
            e.HasMorePages = False
        Else
            e.HasMorePages = True
        End If

        Dim w_jyusyoSeitoName As String

        Dim intCnt As Integer
        Dim LnCont As Integer

        Dim PreGakunen As Integer = 9900

        intCnt = 0
        LnCont = 0
        PrintControl1.SetText("TxtPrintDate", "印刷日: " & Today.ToShortDateString)
        PrintControl1.SetText("TxtPage", "Page: " & intPage.ToString)
        PrintControl1.SetText("TxtSeitoKo", "保護者名")

        If Not String.IsNullOrEmpty(Me.TxtChikuCd.Text) Then
            PrintControl1.SetText("Txt地区名", "( " & Me.TxtChikuCd.Text & ":" & Me.LblChikuMei.Text & " )")
        End If

        '行
        Dim intPos As Integer
        ' intPos is the row after this page's last row, capped at the table size. With 61 rows,
        ' page 3 gives intPos = 61 instead of 90, so rows 60 to 60 are printed.
        intPos = 30 * intPage
        If wTableWaku.Rows.Count < intPos Then
            intPos = wTableWaku.Rows.Count
        End If

        For lngCount = intGyo To intPos - 1
            intCnt = intCnt + 1
            ' Row within the page, from 0 to 29. For example, on page 2 the first row has intGyo =
            ' 30, and 30 - 30×1 = 0.
            lngLnCont = intGyo - 30 * (intPage - 1)          ' ページ内行数

            ' A 区分 1 row prints district, grade-class-number, guardian name and the "徴 収" label.
            ' Any other 区分 prints only the "入 金" label and the amounts, which reads as a
            ' continuation line under the child above.
            If wTableWaku.Rows(lngCount).Item("区分").ToString = "1" Then
                If wTableWaku.Rows(lngCount).Item("学年").ToString <> "999" Then
                    PrintControl1.SetTableCellText("Table1", lngLnCont, 0, wTableWaku.Rows(lngCount).Item("地区CD").ToString)
                    PrintControl1.SetTableCellText("Table1", lngLnCont, 1, wTableWaku.Rows(lngCount).Item("学年").ToString & "-" & wTableWaku.Rows(lngCount).Item("クラス").ToString & "-" & wTableWaku.Rows(lngCount).Item("番号").ToString)
                End If
                ' ZENGAKU starts at 0 on each call and is set to 1 by the first 区分 1 row, so later
                ' rows on the page place their label and amounts one column further right.
                ZENGAKU = 1
                PrintControl1.SetTableCellText("Table1", lngLnCont, ZENGAKU + 1, wTableWaku.Rows(lngCount).Item("保護者名").ToString)
                PrintControl1.SetTableCellText("Table1", lngLnCont, ZENGAKU + 2, "徴 収")
            Else
                PrintControl1.SetTableCellText("Table1", lngLnCont, ZENGAKU + 2, "入 金")
            End If
            ' The "#,###" format prints 12345 as "12,345" and prints 0 as an empty string, so
            ' months with no amount stay blank.
            PrintControl1.SetTableCellText("Table1", lngLnCont, ZENGAKU + 3, (CDec(wTableWaku.Rows(lngCount).Item("金額04").ToString)).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", lngLnCont, ZENGAKU + 4, (CDec(wTableWaku.Rows(lngCount).Item("金額05").ToString)).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", lngLnCont, ZENGAKU + 5, (CDec(wTableWaku.Rows(lngCount).Item("金額06").ToString)).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", lngLnCont, ZENGAKU + 6, (CDec(wTableWaku.Rows(lngCount).Item("金額07").ToString)).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", lngLnCont, ZENGAKU + 7, (CDec(wTableWaku.Rows(lngCount).Item("金額08").ToString)).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", lngLnCont, ZENGAKU + 8, (CDec(wTableWaku.Rows(lngCount).Item("金額09").ToString)).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", lngLnCont, ZENGAKU + 9, (CDec(wTableWaku.Rows(lngCount).Item("金額10").ToString)).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", lngLnCont, ZENGAKU + 10, (CDec(wTableWaku.Rows(lngCount).Item("金額11").ToString)).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", lngLnCont, ZENGAKU + 11, (CDec(wTableWaku.Rows(lngCount).Item("金額12").ToString)).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", lngLnCont, ZENGAKU + 12, (CDec(wTableWaku.Rows(lngCount).Item("金額01").ToString)).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", lngLnCont, ZENGAKU + 13, (CDec(wTableWaku.Rows(lngCount).Item("金額02").ToString)).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", lngLnCont, ZENGAKU + 14, (CDec(wTableWaku.Rows(lngCount).Item("金額03").ToString)).ToString("#,###"))
            PrintControl1.SetTableCellText("Table1", lngLnCont, ZENGAKU + 15, (CDec(wTableWaku.Rows(lngCount).Item("金額計").ToString)).ToString("#,###"))

            ' intGyo advances by one per printed row, and this position is what carries over to
            ' the next page.
            intGyo += 1

            If Not IsDBNull(wTableWaku.Rows(lngCount).Item("学年")) Then
                PreGakunen = wTableWaku.Rows.Item(lngCount).Item("学年")
            Else
                PreGakunen = 0
            End If

        Next

        PrintControl1.PrintPage(g)

        ' After the last page both counters go back to 0. A second rendering of the same document,
        ' such as printing from the preview, then starts again at row 0.
        If intMaxPage = intPage Then
            intPage = 0
            intGyo = 0
        End If

    End Sub


    Private Sub btnEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnd.Click
        Me.Close()

    End Sub

    ''' <summary>
    ''' Turns validated text into a numeric SQL literal using invariant culture, so no
    ''' locale-specific separators are produced. For example, " 07" becomes "7". Non-numeric text
    ''' makes CDec throw.
    ''' </summary>
    Private Function SqlNum(ByVal value As String) As String
        Return CDec(value.Trim).ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

#Region "校舎"
    ''' <summary>
    ''' Opens a selection dialog listing the districts and copies the chosen code and name into the
    ''' text box and label.
    ''' </summary>
    Private Sub TxtChikuCd_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtChikuCd.DoubleClick
        Dim frm As New frmSelectvb
        frm.PPsql = "select 地区CD,地区名 from 地区 order by 地区CD"
        frm.ShowDialog()

        Me.TxtChikuCd.Text = frm.PPKakka
        Me.LblChikuMei.Text = frm.PPKakkaName
        frm.Dispose()
    End Sub

    ''' <summary>
    ''' Checks the typed district code against the cached table. Blank or non-numeric input clears
    ''' both code and name. An unknown numeric code keeps the code but blanks the name.
    ''' </summary>
    Private Sub TxtTiku_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtChikuCd.Validated
        DvTiku.RowFilter = ""

        If IsNumeric(TxtChikuCd.Text.Trim) = False Then
            LblChikuMei.Text = ""
            TxtChikuCd.Text = ""
        Else
            '地区名取得
            DvTiku.RowFilter = "地区CD=" & SqlNum(TxtChikuCd.Text)
            If DvTiku.Count > 0 Then
                LblChikuMei.Text = DvTiku(0).Item("地区名").ToString
            Else
                LblChikuMei.Text = ""
            End If
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Maps the combo index to the 徴収区分 code that DataMk filters on. Index 0 (blank) gives "",
    ''' meaning no filter. 口座振替 gives "0" and 現金 gives "1".
    ''' </summary>
    Private Sub CmbKbn_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbKbn.SelectedIndexChanged
        If CmbKbn.SelectedIndex > -1 Then
            Select Case CmbKbn.SelectedIndex.ToString.Trim
                Case 0  'ALLa
                    LblKbn.Text = ""
                Case 1
                    LblKbn.Text = "0"
                Case 2
                    LblKbn.Text = "1"
                Case Else
                    LblKbn.Text = ""
            End Select
        End If

    End Sub
End Class
