''' <summary>
''' Shows, for one school year, each student's monthly payment plan next to the amounts actually
''' received, in one grid. Load fills the fee-item combo and the district lookup for the year. The
''' search builds an aggregated query over 納入計画パ joined to 生徒台帳 from whichever filter boxes are
''' filled, then adds one 区分 2 row per plan row, made from summed 入金 amounts. Sorting puts each
''' received row directly under its plan row, and the formatting handler relies on that to highlight
''' past months where the two differ. Totals split by 区分 appear in labels, and the update button
''' hands the grid's table to clsDB.
''' </summary>
Public Class frmKeikaku4s
    ''' <summary>
    ''' Cdb and Strsql are reused by every query; Strsql keeps the last SQL built, which Button1
    ''' passes back in.
    ''' </summary>
    Dim Cdb As clsDB
    Dim Strsql As String
    Dim DtSeito As New DataTable
    Dim DtNou As New DataTable
    Dim DtNou0 As New DataTable
    Dim DtHimoku As New DataTable
    Dim DvHimoku As DataView
    ''' <summary>
    ''' DecTtlChoushuu sums 計 of rows whose 区分 is not 2, and DecTtlNyukin sums 計 of 区分 2 rows; both
    ''' are reset on each search.
    ''' </summary>
    Dim DecTtlChoushuu As Decimal
    Dim DecTtlNyukin As Decimal
    Dim DtTiku As New DataTable
    Dim DvTiku As New DataView
    Private Sub frmSeito_Load(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles MyBase.Load

        ' The year box is set before the queries because the 費目 filter and every later search read
        ' it.
        TxtNendo.Text = mdl_西暦年度
        Try
            ''
            Using Conn As New OleDb.OleDbConnection
                Conn.ConnectionString = mdl_conn

                Conn.Open()
                ''費目

                Strsql = "select * from 費目"
                ' Only fee items with 学年=99 for the year are loaded; DtHimoku rows follow the same
                ' order as the combo entries after its leading blank.
                Strsql += " where 学年=99 and 年度=" & TxtNendo.Text.Trim.ToString
                Strsql += " order by 費目CD"
                Cdb = New clsDB(Strsql)
                Cdb.pConn = Conn
                Cdb.read()
                DtHimoku = Cdb.pTable.Copy
                DvHimoku = New DataView(DtHimoku)
                ' The blank first entry lets a search run without a fee-item filter, since an
                ' empty CmbHimoku.Text skips the 費目名 condition.
                CmbHimoku.Items.Add("")
                Dim I As Integer
                For I = 0 To Cdb.pTable.Rows.Count - 1
                    CmbHimoku.Items.Add(Cdb.pTable.Rows(I)("費目名").ToString)
                Next

                ''地区
                Strsql = "select 地区CD,地区名 from 地区"

                Strsql += " order by 地区CD"
                Cdb = New clsDB(Strsql)
                Cdb.pConn = Conn
                Cdb.read()
                ' DtTiku backs DvTiku, which TxtTiku_Validated filters to show a district name.
                DtTiku = Cdb.pTable.Copy
                DvTiku = New DataView(DtTiku)

                '徴収区分
                CmbKbn.Items.Add("")
                ' Positions matter: CmbKbn_SelectedIndexChanged maps index 1 to 徴収区分 "0" and index
                ' 2 to "1".
                CmbKbn.Items.Add("口座振替")
                CmbKbn.Items.Add("現   金")
                LblKbn.Text = ""

            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Form1_Loadでエラー")
            Exit Sub
        End Try

    End Sub
    Private Sub sub納入金Ｄパス(ByVal para As String)
        Using Conn As New OleDb.OleDbConnection

            Conn.ConnectionString = mdl_conn

            Conn.Open()
            If String.IsNullOrEmpty(para) Then
                Strsql = "select * from 納入計画パ where 年度=" & TxtNendo.Text.Trim
            Else
                Strsql = para
            End If
            ' Later code depends on this column order: 年度 0, 区分 1, 学年 to 児童名 2–5, 4月 to 3月 6–17, 計
            ' 18, then 備考, SSEQ, 地区CD, 徴収区分; the loops over 6 to 18 here and in subDrvFormat use
            ' those positions.
            Strsql = "select N.年度,N.区分,S.学年,S.クラス,S.番号,S.児童名"
            Strsql += ",sum(金額04) as 4月,sum(金額05) as 5月,sum(金額06) as 6月,sum(金額07) as 7月,sum(金額08) as 8月"
            Strsql += ",sum(金額09) as 9月,sum(金額10) as 10月,sum(金額11) as 11月,sum(金額12) as 12月,sum(金額01) as 1月"
            Strsql += ",sum(金額02) as 2月,sum(金額03) as 3月,sum(金額計) as 計,max(備考) as 備考,N.SSEQ"
            ' Without a district filter a constant 0 keeps a 地区CD column so later row code can
            ' still assign it; likewise 徴収区分 is taken with Min when it is not grouped on.
            If Not String.IsNullOrEmpty(TxtChikuCd.Text) Then
                Strsql += ",S.地区CD"
            Else
                Strsql += ",0 As 地区CD"
            End If
            If Not String.IsNullOrEmpty(LblKbn.Text) Then
                Strsql += ",S.徴収区分"
            Else
                Strsql += ",Min(S.徴収区分) As 徴収区分"
            End If


            Strsql += " from 納入計画パ N"
            Strsql += " left outer join 生徒台帳 S on S.SSEQ = N.SSEQ"
            Dim Where1 As String = ""
            Dim Chosi As String = ""
            ' Each filled box adds one AND condition; the numeric boxes go through Val, so
            ' non-numeric text becomes 0 instead of raising an error.
            If IsNumeric(TxtNendo.Text) Then
                Where1 = "N.年度=" & TxtNendo.Text.Trim
            End If
            If Not String.IsNullOrEmpty(TxtChikuCd.Text) Then

                If Not String.IsNullOrEmpty(Where1) Then
                    Where1 += " and S.地区CD=" & Val(TxtChikuCd.Text.Trim)
                Else
                    Where1 = "S.地区CD=" & Val(TxtChikuCd.Text.Trim)
                End If
            Else
            End If
            If Not String.IsNullOrEmpty(LblKbn.Text) Then

                If Not String.IsNullOrEmpty(Where1) Then
                    Where1 += " and S.徴収区分=" & LblKbn.Text.Trim
                Else
                    Where1 = "S.徴収区分=" & LblKbn.Text.Trim
                End If
            Else
            End If
            If Not String.IsNullOrEmpty(TxtGakunen.Text) Then

                If Not String.IsNullOrEmpty(Where1) Then
                    Where1 += " and S.学年=" & Val(TxtGakunen.Text.Trim)
                Else
                    Where1 = "S.学年=" & Val(TxtGakunen.Text.Trim)
                End If
            End If
            If Not String.IsNullOrEmpty(TxtKumi.Text) Then

                If Not String.IsNullOrEmpty(Where1) Then
                    Where1 += " and S.クラス=" & Val(TxtKumi.Text.Trim)
                Else
                    Where1 = "S.クラス=" & Val(TxtKumi.Text.Trim)
                End If
            End If
            If Not String.IsNullOrEmpty(TxtBango.Text) Then

                If Not String.IsNullOrEmpty(Where1) Then
                    Where1 += " and S.番号=" & Val(TxtBango.Text.Trim)
                Else
                    Where1 = "S.番号=" & Val(TxtBango.Text.Trim)
                End If
            End If
            If Not String.IsNullOrEmpty(CmbHimoku.Text) Then

                If Not String.IsNullOrEmpty(Where1) Then
                    ' Single quotes in the fee name are doubled so the value stays inside the SQL
                    ' string literal.
                    Where1 += " and N.費目名='" & CmbHimoku.Text.Trim.Replace("'", "''") & "'"
                Else
                    Where1 = "N.費目名='" & CmbHimoku.Text.Trim.Replace("'", "''") & "'"
                End If
            End If
            '長子SEQ
            If Not String.IsNullOrEmpty(TxtChosi.Text) Then

                If Not String.IsNullOrEmpty(Where1) Or Len(Where1) > 0 Then
                    Dim Ptnc() As String
                    Dim NoStr As String
                    ' Line breaks and tabs become commas and spaces are removed so a pasted list
                    ' splits cleanly; a trailing comma is then ensured. Example: "12", CRLF, "34"
                    ' becomes "12,,34," and splits into "12","","34","" (UBound 3).
                    NoStr = Replace(TxtChosi.Text, vbLf, ",")
                    NoStr = Replace(NoStr, vbCr, ",")
                    NoStr = Replace(NoStr, vbTab, ",")
                    NoStr = Replace(NoStr, " ", "")
                    NoStr = Replace(NoStr, vbCr, "")

                    If Strings.Right(NoStr, 1) = "," Then
                    Else
                        NoStr += ","
                    End If
                    Ptnc = Split(NoStr, ",")
                    If UBound(Ptnc) = 0 Then
                        Where1 = Where1 & " and S.長子SSEQ=" & Val(TxtChosi.Text.Trim)
                    ElseIf UBound(Ptnc) = 1 Then
                        If Not String.IsNullOrEmpty(Ptnc(0)) Then
                            Where1 = Where1 & " and S.長子SSEQ=" & Val(Ptnc(0).ToString)
                        End If
                    Else
                        Dim K As Integer
                        ' The last piece is the empty one after the trailing comma, so the loop
                        ' stops one short; empty pieces from doubled separators are skipped. With
                        ' the example above Chosi becomes " (  S.長子SSEQ=12 Or S.長子SSEQ=34 )".
                        For K = 0 To UBound(Ptnc) - 1
                            If Not String.IsNullOrEmpty(Ptnc(K)) Then
                                If String.IsNullOrEmpty(Chosi) Or Len(Chosi) = 0 Then
                                    Chosi = Chosi & " (  S.長子SSEQ=" & Val(Ptnc(K).ToString)
                                Else
                                    Chosi = Chosi & " Or S.長子SSEQ=" & Val(Ptnc(K).ToString)

                                End If

                            End If
                        Next
                        If String.IsNullOrEmpty(Chosi) Or Len(Chosi) = 0 Then
                        Else
                            Chosi = Chosi + " )"
                            Where1 = Where1 & " and " & Chosi
                        End If
                    End If
                Else

                    ' With no other condition, the whole text goes through Val as one value,
                    ' without splitting.
                    Where1 = "S.長子SSEQ=" & Val(TxtChosi.Text.Trim)

                End If
            End If
            ''##################################################長子がある場合追加
            If Not String.IsNullOrEmpty(Where1) Then

                Strsql += " where " & Where1

            End If
            ''地区CDでソートをするか
            If Not String.IsNullOrEmpty(TxtChikuCd.Text) Then
                ''徴収区分
                If Not String.IsNullOrEmpty(LblKbn.Text) Then
                    Where1 = "N.年度,S.学年  ,S.クラス,S.番号,N.区分,S.児童名,N.SSEQ,S.地区CD,S.徴収区分"
                    Strsql += " group by " & Where1
                Else
                    Where1 = "N.年度,S.学年  ,S.クラス,S.番号,N.区分,S.児童名,N.SSEQ,S.地区CD"
                    Strsql += " group by " & Where1
                End If

                ' This ordering is replaced later by the Dv4 sort, so it does not decide the grid
                ' order.
                Where1 = "N.年度,S.学年 desc,S.クラス,S.番号,N.区分,S.児童名,N.SSEQ"
                Strsql += " order by " & Where1

            Else

                If Not String.IsNullOrEmpty(LblKbn.Text) Then

                    Where1 = "N.年度,S.学年  ,S.クラス,S.番号,N.区分,S.児童名,N.SSEQ,S.徴収区分"
                    Strsql += " group by " & Where1
                Else
                    Where1 = "N.年度,S.学年  ,S.クラス,S.番号,N.区分,S.児童名,N.SSEQ"
                    Strsql += " group by " & Where1
                End If

                Where1 = "N.年度,S.学年 desc,S.クラス,S.番号,N.区分,S.児童名,N.SSEQ"
                Strsql += " order by " & Where1

            End If
            ''


            Cdb = New clsDB(Strsql)
            Cdb.pConn = Conn
            Cdb.read()
            DtNou = Cdb.pTable.Copy
            '' 保護者の負担を修正
            Dim I As Integer
            For I = 0 To DtNou.Rows.Count - 1
                ' Parent-borne rows get their student fields zeroed or blanked so they do not show
                ' as a child's line.
                If DtNou.Rows(I)("区分").ToString.Trim = "2" Then ' 区分="2" 保護者負担

                    DtNou.Rows(I)("備考") = "保護者負担額"
                    DtNou.Rows(I)("学年") = 0
                    DtNou.Rows(I)("クラス") = 0
                    DtNou.Rows(I)("番号") = 0
                    DtNou.Rows(I)("児童名") = ""
                    DtNou.Rows(I)("地区CD") = 0
                    DtNou.Rows(I)("徴収区分") = 0
                Else
                    DtNou.Rows(I)("備考") = ""
                End If
            Next

            ''############################################

            Dim Dt As New DataTable
            ' Dt is the plan list that gets iterated; Dt2入納予 starts with the same rows and
            ' receives one new received-amount row for each.
            Dim Dt2入納予 As New DataTable
            Dt = DtNou.Copy
            Dt2入納予 = DtNou.Copy
            ''2入金のBD設定 SSEQ別に入金月分のTABLEから月ごとの合計を取得

            Strsql = "select SSEQ,月分,SUM(金額) as 入金額 from 入金"
            ' Payments are summed per student and month; a 費目CD condition is added only when a fee
            ' item is chosen, looked up from its name through DvHimoku.
            Strsql += " where 徴収区分<5 and 年度=" & TxtNendo.Text.Trim
            If Not String.IsNullOrEmpty(CmbHimoku.Text) Then

                DvHimoku.RowFilter = ""
                DvHimoku.RowFilter = "費目名='" & CmbHimoku.Text & "'"

                Strsql += " and 費目CD=" & DvHimoku(0)("費目CD").ToString

            End If
            Strsql += " group by SSEQ,月分 order by SSEQ"
            Cdb = New clsDB(Strsql)
            Cdb.pConn = Conn
            Cdb.read()
            Dim Dt3 As New DataTable
            Dim Dv3 As New DataView
            Dt3 = Cdb.pTable.Copy
            Dv3 = New DataView(Dt3)

            Dim Where2 As String = ""
            For I = 0 To Dt.Rows.Count - 1
                ' Dv3 is filtered to the current row's SSEQ, so a student with several plan rows
                ' gets the same payment totals on each of their received rows.
                Where2 = "SSEQ=" + Dt.Rows(I)("SSEQ").ToString
                Dv3.RowFilter = Where2
                Dim R As DataRow
                R = Dt2入納予.NewRow
                R("年度") = Dt.Rows(I)("年度")
                R("区分") = 2
                R("学年") = Dt.Rows(I)("学年")
                R("クラス") = Dt.Rows(I)("クラス")
                R("番号") = Dt.Rows(I)("番号")
                R("児童名") = Dt.Rows(I)("児童名")
                R("備考") = Dt.Rows(I)("備考")
                R("SSEQ") = Dt.Rows(I)("SSEQ")
                R("地区CD") = Dt.Rows(I)("地区CD")
                R("徴収区分") = Dt.Rows(I)("徴収区分")
                ' Columns 6 to 18 (the months and 計) start at 0, so months without payments show
                ' zero and 計 can be accumulated.
                For J = 6 To 18
                    R(J) = 0
                Next
                If Dv3.Count > 0 Then
                    For J = 0 To Dv3.Count - 1
                        ' The target column name is 月分 plus "月", so 月分 must read like "4" or "12"
                        ' to match a column such as 4月. Example: 3000 in 月分 5 and 2000 in 月分 6
                        ' give 5月=3000, 6月=2000 and 計=5000.
                        R(Dv3(J)("月分").ToString & "月") = Dv3(J)("入金額")
                        R("計") += Dv3(J)("入金額")
                    Next

                End If
                Dt2入納予.Rows.Add(R)
                Dv3.RowFilter = ""
            Next

            Dim Dt4 As New DataTable
            Dt4 = Dt2入納予.Copy
            Dim Dv4 As New DataView(Dt4)

            ' Sorting with 区分 last puts each received row (区分 2) directly under its plan row,
            ' which DDgvEx1_CellFormatting relies on when it compares a cell with the row above.
            Dv4.Sort = "学年,クラス,番号,区分"
            Dt2入納予 = Dv4.ToTable.Copy

            '金額合計

            DecTtlChoushuu = 0
            DecTtlNyukin = 0
            For I = 0 To Dt2入納予.Rows.Count - 1
                ' SEQ NO付与
                Dt2入納予.Rows(I)("SSEQ") = I + 1

                ' Received rows lose their student fields only after the sort; clearing them
                ' earlier would sort them apart from their plan rows. From here on SSEQ holds the
                ' row position, not the student key.
                If Dt2入納予.Rows(I)("区分").ToString = "2" Then
                    Dt2入納予.Rows(I)("学年") = 0
                    Dt2入納予.Rows(I)("クラス") = 0
                    Dt2入納予.Rows(I)("番号") = 0
                    Dt2入納予.Rows(I)("児童名") = ""
                    Dt2入納予.Rows(I)("地区CD") = 0
                    Dt2入納予.Rows(I)("徴収区分") = 0
                    DecTtlNyukin += Dt2入納予.Rows(I)("計")
                Else

                    DecTtlChoushuu += Dt2入納予.Rows(I)("計")
                End If

            Next

            DtNou = Dt2入納予.Copy
            ' These rows are built here from sums, not read from 納入計画パ: 更新 must not insert them.
            DtNou.AcceptChanges()
            DDgvEx1.DataSource = DtNou
            Lbl人数.Text = DtNou.Rows.Count.ToString & " 件"
            LblTtlCho.Text = DecTtlChoushuu.ToString("#,##0")
            LblTtlNyu.Text = DecTtlNyukin.ToString("#,##0")
            subDrvFormat()
        End Using

    End Sub
    Private Sub subDrvFormat()
        '金額のフォーマット
        Dim recCount As Integer
        ' With column sorting disabled, users cannot reorder rows, so the plan/received pairs stay
        ' adjacent.
        For recCount = 0 To DtNou.Columns.Count - 1
            DDgvEx1.Columns(recCount).DefaultCellStyle.Font = New Font("MS UI Gothic", 10)
            DDgvEx1.Columns(recCount).SortMode = DataGridViewColumnSortMode.NotSortable
        Next
        DDgvEx1.Columns("年度").Visible = False
        DDgvEx1.Columns("区分").Visible = False
        DDgvEx1.Columns("学年").Width = 40
        DDgvEx1.Columns("学年").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DDgvEx1.Columns("クラス").Width = 40
        DDgvEx1.Columns("クラス").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DDgvEx1.Columns("番号").Width = 40
        DDgvEx1.Columns("番号").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        DDgvEx1.Columns("学年").DefaultCellStyle.Format = "#"
        DDgvEx1.Columns("クラス").DefaultCellStyle.Format = "#"
        DDgvEx1.Columns("番号").DefaultCellStyle.Format = "#"
        DDgvEx1.Columns("地区CD").Visible = False
        DDgvEx1.Columns("徴収区分").Visible = False
        ' Columns 6 to 18 are the twelve months and 計, in the select's order.
        For recCount = 6 To 18
            DDgvEx1.Columns(recCount).Width = 60

            DDgvEx1.Columns(recCount).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DDgvEx1.Columns(recCount).DefaultCellStyle.Format = "#,##0"
        Next
        For I As Integer = 0 To DDgvEx1.RowCount - 1
            ' 区分 1 rows are tinted so they stand apart from the received rows beneath them.
            If DDgvEx1.Rows(I).Cells("区分").Value = 1 Then
                ' 背景色を変える
                DDgvEx1.Rows(I).DefaultCellStyle.BackColor = Color.LightCyan
            End If
        Next
        DDgvEx1.ReadOnly = True

    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            ' Any error is shown in a message box; the grid keeps its previous data because
            ' DataSource is only set at the end of the search.
            sub納入金Ｄパス(Strsql)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return
        End Try
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ''チェック項目クリア
        TxtGakunen.Text = ""
        TxtKumi.Text = ""
        TxtBango.Text = ""
        Button1_Click(Me, Nothing)

    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Me.Dispose()
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Dim result As DialogResult = _
        MessageBox.Show("表示内容で更新しますか？", _
            "確認", _
            MessageBoxButtons.YesNo)
        If result = DialogResult.No Then
            Exit Sub
        End If

        ' 編集後に[更新]を押すとデータが反映されなかったので
        ' 下記２行を入れてデータ更新を行うことで対応
        Dim Current As DataGridViewCell = DDgvEx1.CurrentCell
        DDgvEx1.CurrentCell = Nothing
        DDgvEx1.CurrentCell = Current
        Try
            ''
            Using Conn As New OleDb.OleDbConnection
                Conn.ConnectionString = mdl_conn
                Conn.Open()
                ' The read sets Cdb up on 納入計画パ; its rows are then cleared and pTable is replaced
                ' by DtNou, so update() works on the grid's table.
                Strsql = "select * from 納入計画パ where 年度=9900"
                Cdb = New clsDB(Strsql)
                Cdb.pConn = Conn
                Cdb.read()
                Cdb.pTable.Rows.Clear()
                Cdb.pTable = DtNou
                Cdb.update()
            End Using
            MessageBox.Show("データ更新が終了しました。")
        Catch ex As Exception
            MessageBox.Show(ex.Message, "更新エラー")
            'DBの書き込みでエラーが発生した時は処理を終了する
            Exit Sub
        End Try

    End Sub
    Private Sub DDgvEx1_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DDgvEx1.CellEnter

        ' 3列目にフォーカス設定された場合
        If (e.ColumnIndex = 3) Then
            ' IMEをONにする
            DDgvEx1.ImeMode = Windows.Forms.ImeMode.On
            ' F2キーを押さずに編集モードにする
            DDgvEx1.EditMode = DataGridViewEditMode.EditOnEnter
        Else
            ' IMEをOFFにする
            DDgvEx1.ImeMode = Windows.Forms.ImeMode.Disable
            ' F2キーを押して編集モードにする（デフォルト）
            DDgvEx1.EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
        End If
    End Sub

    Private Sub DDgvEx1_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DDgvEx1.CellValueChanged

        ' Only edits in columns 4 to 15 trigger a recalculation. The sum is written to cell 16,
        ' outside that range, so setting the total does not fire another one. Non-numeric cells
        ' count as 0.
        If (e.ColumnIndex > 3) AndAlso (e.ColumnIndex < 16) Then
            Dim Tngt As Decimal
            Dim Ttl As Decimal

            Dim ForI As Integer
            For ForI = 4 To 15

                '## 年間合計の計算
                If IsNumeric(DDgvEx1.Rows(e.RowIndex).Cells(ForI).Value) Then
                    Tngt = DDgvEx1.Rows(e.RowIndex).Cells(ForI).Value

                Else : Tngt = 0
                End If
                Ttl += Tngt
            Next

            ' 項目「一覧」列に金額
            DDgvEx1.Rows(e.RowIndex).Cells(16).Value = Ttl
        End If
    End Sub

    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        ''　印刷メニューの表示
        Dim f As New frmPrnDaichos
        f.ShowDialog()
    End Sub

    Private Sub DDgvEx1_CellFormatting(sender As Object, _
     e As DataGridViewCellFormattingEventArgs) _
     Handles DDgvEx1.CellFormatting

        Dim grid As DataGridView = DirectCast(sender, DataGridView)

        ' 現在の月（1月～12月をを2月～13月にして、4月をはじまりにする）
        Dim Mo As Integer = Today.Month
        Mo = Mo + 2
        If Today.Month < 4 Then Mo = Mo + 12

        If e.ColumnIndex > 5 AndAlso e.ColumnIndex < Mo Then
            ' (TypeOf e.Value Is Decimalの意味はオブジェクトが指定された型 (この場合は Decimal) のインスタンスであるかどうかを調べることです。)

            If TypeOf e.Value Is Decimal Then
                ' Only received rows (区分 2) are compared, against the plan row directly above, and
                ' a difference turns the cell yellow.
                If DDgvEx1.Rows(e.RowIndex).Cells("区分").Value = 2 Then
                    ' O区分が2徴収予定が変わっている場合
                    If DDgvEx1.Rows(e.RowIndex - 1).Cells(e.ColumnIndex).Value <> DDgvEx1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value Then
                        Dim Fukushu As Decimal = e.Value

                        e.CellStyle.BackColor = Color.Yellow
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub Button8_Tiku_Click(sender As Object, e As EventArgs) Handles Button8_Tiku.Click
        ''　印刷メニューの表示
        Dim f As New frmPrnDaichosTiku
        f.ShowDialog()
    End Sub

    Private Sub TxtChikuCd_DoubleClick(sender As Object, e As EventArgs) Handles TxtChikuCd.DoubleClick
        Dim f As New frmSelectvb
        f.PPsql = "select 地区CD,地区名 from 地区 order by 地区CD"
        f.ShowDialog()
        ' The picker's chosen code and name replace the box and its label.
        TxtChikuCd.Text = f.PPKakka
        LblChikuMei.Text = f.PPKakkaName
        f.Dispose()
    End Sub
    Private Sub TxtTiku_Validated(sender As Object, e As EventArgs) Handles TxtChikuCd.Validated
        DvTiku.RowFilter = ""
        ' Non-numeric input clears both the code and the name; a numeric code not found in 地区
        ' keeps the code but blanks the name.
        If Not IsNumeric(TxtChikuCd.Text.Trim) Then

            LblChikuMei.Text = ""
            TxtChikuCd.Text = ""
        Else
            DvTiku.RowFilter = "地区CD=" & TxtChikuCd.Text
            If DvTiku.Count > 0 Then
                LblChikuMei.Text = DvTiku(0)("地区名").ToString
            Else
                LblChikuMei.Text = ""
            End If
        End If
    End Sub

    Private Sub CmbKbn_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbKbn.SelectedIndexChanged
        ' LblKbn holds the 徴収区分 value the search uses: "" for no filter, "0" for 口座振替, "1" for 現金.
        ' It also decides whether 徴収区分 is grouped on.
        If CmbKbn.SelectedIndex > -1 Then

            Select Case CmbKbn.SelectedIndex.ToString.Trim
                Case 0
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

    Private Sub TxtChosi_DoubleClick(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles TxtChosi.DoubleClick

        Dim F As New frmSelectJido
        ' The picker is given the year, and its result overwrites any list already typed in
        ' TxtChosi.
        F.PPNendo = CInt(TxtNendo.Text)
        F.ShowDialog()
        TxtChosi.Text = F.PPKakka

    End Sub

End Class
