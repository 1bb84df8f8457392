' Shows, for one fiscal year, each student's planned monthly amounts from 納入計画パ next to the
' amounts actually received from 入金. Load fills the district lookup and the collection-type combo.
' Button1 and Button2 run sub納入金Ｄパス, which builds a filtered, grouped query from the filter boxes,
' adds a payment row for each plan row, totals both kinds, binds the result to DDgvEx1 and calls
' subDrvFormat. The select-list order is shared by the query builder and the grid handlers, which
' address columns by index. Button5 hands DtNou to clsDB.update after a confirmation.
Imports System.Data.OleDb
Public Class frmKeikaku4
    Dim Cdb As clsDB
    Dim Strsql As String
    Dim DtSeito As New DataTable
    Dim DtNou As New DataTable
    Dim DtNou0 As New DataTable
    ''' <summary>
    ''' Grand totals for LblTtlCho and LblTtlNyu. DecTtlChoushuu sums 計 over non-payment rows and
    ''' DecTtlNyukin sums 計 over payment rows (区分 2). Both are reset on every query run.
    ''' </summary>
    Dim DecTtlChoushuu As Decimal
    Dim DecTtlNyukin As Decimal

    ''' <summary>
    ''' District master kept in memory, so TxtTiku_Validated can find a name from a typed code
    ''' without another query.
    ''' </summary>
    Dim DtTiku As New DataTable
    Dim DvTiku As New DataView

    Private Sub frmSeito_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TxtNendo.Text = mdl_西暦年度
        Try
            Using cn As New OleDbConnection
                cn.ConnectionString = mdl_conn
                cn.Open()
                Strsql = "select 地区CD,地区名 from 地区"
                Strsql += " order by 地区CD"
                Cdb = New clsDB(Strsql)
                Cdb.pConn = cn
                Cdb.read()
                ' Copied so the table survives Cdb being replaced by later queries.
                DtTiku = Cdb.pTable.Copy
                DvTiku = New DataView(DtTiku)

                ' The blank first entry means no collection-type filter.
                ' CmbKbn_SelectedIndexChanged maps the item index, not its text, to a 徴収区分 code.
                CmbKbn.Items.Add("")
                CmbKbn.Items.Add("口座振替")
                CmbKbn.Items.Add("現   金")
                LblKbn.Text = ""
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Form1_Loadでエラー")
            Return
        End Try

    End Sub
    ''' <summary>
    ''' Runs the plan query with the current filters and merges in one payment row per plan row. It
    ''' then numbers and totals the rows and binds them to DDgvEx1. A CLng on non-numeric filter
    ''' text throws, and Button1_Click reports that in a message box.
    ''' </summary>
    Private Sub sub納入金Ｄパス(ByVal para As String)
        Using cn As New OleDbConnection
            cn.ConnectionString = mdl_conn
            cn.Open()
            Dim wherepara As String = ""
            Dim wherepara2 As String = ""

            '抽出SQL---------------------------------------------------------------------
            '納入予定[納入計画パ]
            If String.IsNullOrEmpty(para) Then

                Strsql = "select * from 納入計画パ where 年度=" & TxtNendo.Text.Trim

            Else
                Strsql = para
            End If

            '２）保護者負担額表示
            ' 納入予定[納入計画パ]・入金[納入金]
            Strsql = "select N.年度,N.区分,S.学年,S.クラス,S.番号,S.児童名"
            ' The select-list order is fixed: 年度, 区分, 学年, クラス, 番号 and 児童名 at indexes 0-5, the
            ' twelve months 4月 to 3月 at 6-17, and 計 at 18. Loops here, in subDrvFormat and in
            ' CellFormatting rely on these positions.
            Strsql += ",sum(金額04) as 4月,sum(金額05) as  5月,sum(金額06) as  6月,sum(金額07) as  7月,sum(金額08) as 8月"
            Strsql += ",sum(金額09) as 9月,sum(金額10) as 10月,sum(金額11) as 11月,sum(金額12) as 12月,sum(金額01) as 1月"
            ' SEQNo is selected as a constant 0 only so the column exists. It is filled with a
            ' running number after sorting.
            Strsql += ",sum(金額02) as 2月,sum(金額03) as  3月,sum(金額計) as   計,max(備考)   as 備考,N.SSEQ,N.長子SSEQ, 0 as SEQNo"
            ' With a district filter, the real S.地区CD is selected and later added to GROUP BY.
            ' Otherwise a constant keeps the column present without splitting groups by district.
            If Not String.IsNullOrEmpty(TxtChikuCd.Text) Then
                Strsql += ",S.地区CD"
            Else
                Strsql += ",0 As 地区CD"
            End If
            ' Without a collection-type filter, Min collapses the values per group, so GROUP BY
            ' need not list 徴収区分.
            If Not String.IsNullOrEmpty(LblKbn.Text) Then
                Strsql += ",S.徴収区分"
            Else
                Strsql += ",Min(S.徴収区分) As 徴収区分"
            End If

            Strsql += " from 納入計画パ N"
            ' The left outer join keeps plan rows that have no matching 生徒台帳 entry. Their S
            ' columns are null, so any S-based filter below excludes them.
            Strsql += " left outer join 生徒台帳 S on S.SSEQ = N.SSEQ"

            '抽出条件----------------------------------------------------------------------------------------------
            If IsNumeric(TxtNendo.Text) Then wherepara = "N.年度=" & TxtNendo.Text.Trim

            ' Each condition is prefixed with " and " only when wherepara already holds one, so
            ' the first condition present starts the clause. CLng validates each numeric box and
            ' normalises text such as "07" to 7.
            If Not String.IsNullOrEmpty(TxtChikuCd.Text) Then
                If Not String.IsNullOrEmpty(wherepara) Then
                    wherepara += " and S.地区CD=" & CLng(TxtChikuCd.Text.Trim).ToString
                Else
                    wherepara = "S.地区CD=" & CLng(TxtChikuCd.Text.Trim).ToString
                End If
            Else

            End If
            If Not String.IsNullOrEmpty(LblKbn.Text) Then
                If Not String.IsNullOrEmpty(wherepara) Then
                    wherepara += " and S.徴収区分=" & LblKbn.Text.Trim
                Else
                    wherepara = "S.徴収区分=" & LblKbn.Text.Trim
                End If
            Else

            End If
            If Not String.IsNullOrEmpty(TxtGakunen.Text) Then
                If Not String.IsNullOrEmpty(wherepara) Then
                    wherepara += " and S.学年=" & CLng(TxtGakunen.Text.Trim).ToString
                Else
                    wherepara = "S.学年=" & CLng(TxtGakunen.Text.Trim).ToString
                End If
            End If
            If Not String.IsNullOrEmpty(TxtKumi.Text) Then
                If Not String.IsNullOrEmpty(wherepara) Then
                    wherepara += " and S.クラス=" & CLng(TxtKumi.Text.Trim).ToString
                Else
                    wherepara = "S.クラス=" & CLng(TxtKumi.Text.Trim).ToString
                End If
            End If
            If Not String.IsNullOrEmpty(TxtBango.Text) Then
                If Not String.IsNullOrEmpty(wherepara) Then
                    wherepara += " and S.番号=" & CLng(TxtBango.Text.Trim).ToString
                Else
                    wherepara = "S.番号=" & CLng(TxtBango.Text.Trim).ToString
                End If
            End If
            If Not String.IsNullOrEmpty(TxtChosi.Text) Then
                If Not String.IsNullOrEmpty(wherepara) Or Len(wherepara) > 0 Then
                    Dim PP4 As String
                    ' Line feeds, carriage returns and tabs become commas and spaces are dropped,
                    ' so a list pasted one per line becomes comma-separated. A trailing comma is
                    ' then ensured, which makes Split yield one extra empty element.
                    PP4 = Replace(TxtChosi.Text, vbLf, ",")
                    PP4 = Replace(PP4, vbCr, ",")
                    PP4 = Replace(PP4, vbTab, ",")
                    PP4 = Replace(PP4, " ", "")
                    PP4 = Replace(PP4, vbCr, "")
                    If Strings.Right(PP4, 1) <> "," Then
                        PP4 = PP4 & ","
                    End If
                    Dim PP5() As String = Split(PP4, ",")
                    ' Example: "12" becomes "12," and splits into ("12",""), so UBound is 1 and a
                    ' single equality results. "12" CRLF "34" becomes "12,,34," and splits into
                    ' four elements, so the loop over 0 to 2 skips the empty one and builds " (
                    ' S.長子SSEQ=12 Or S.長子SSEQ=34 )".
                    If UBound(PP5) = 0 Then
                        wherepara += " and S.長子SSEQ=" & CLng(TxtChosi.Text.Trim).ToString
                    ElseIf UBound(PP5) = 1 Then
                        If Not String.IsNullOrEmpty(PP5(0)) Then
                            wherepara += " and S.長子SSEQ=" & CLng(PP5(0)).ToString
                        End If
                    Else
                        For pp = 0 To UBound(PP5) - 1
                            If Not String.IsNullOrEmpty(PP5(pp)) Then
                                If String.IsNullOrEmpty(wherepara2) Or Len(wherepara2) = 0 Then
                                    wherepara2 += " (  S.長子SSEQ=" & CLng(PP5(pp)).ToString
                                Else
                                    wherepara2 += " Or S.長子SSEQ=" & CLng(PP5(pp)).ToString
                                End If
                            End If
                        Next
                        ' The OR group is parenthesised so it acts as one term against the earlier
                        ' AND conditions. If every element was empty, nothing is appended.
                        If String.IsNullOrEmpty(wherepara2) Or Len(wherepara2) = 0 Then
                        Else
                            wherepara2 += " )"
                            wherepara += " and " & wherepara2
                        End If

                    End If
                Else
                    ' Reached only when no earlier condition exists, for example when the year is
                    ' not numeric. In that case the whole text is converted as one number.
                    wherepara = "S.長子SSEQ=" & CLng(TxtChosi.Text.Trim).ToString
                End If

            End If

            If Not String.IsNullOrEmpty(wherepara) Then
                Strsql += " where " & wherepara
            End If

            ' GROUP BY must list every non-aggregated select column, so S.地区CD and S.徴収区分 appear
            ' only in branches where they were selected as plain columns. The 学年-descending ORDER
            ' BY is later replaced by the sort on DtNou2.
            If Not String.IsNullOrEmpty(TxtChikuCd.Text) Then
                If Not String.IsNullOrEmpty(LblKbn.Text) Then
                    wherepara = "N.年度,S.学年  ,S.クラス,S.番号,N.区分,S.児童名,N.SSEQ,S.地区CD,S.徴収区分,N.長子SSEQ"
                    Strsql += " group by " & wherepara
                Else
                    wherepara = "N.年度,S.学年  ,S.クラス,S.番号,N.区分,S.児童名,N.SSEQ,S.地区CD,N.長子SSEQ"
                    Strsql += " group by " & wherepara
                End If
                wherepara = "N.年度,S.学年 desc,S.クラス,S.番号,N.区分,S.児童名,N.SSEQ,N.長子SSEQ"
                Strsql += " order by " & wherepara
            Else
                If Not String.IsNullOrEmpty(LblKbn.Text) Then
                    wherepara = "N.年度,S.学年  ,S.クラス,S.番号,N.区分,S.児童名,N.SSEQ,S.徴収区分,N.長子SSEQ"
                    Strsql += " group by " & wherepara
                Else
                    wherepara = "N.年度,S.学年  ,S.クラス,S.番号,N.区分,S.児童名,N.SSEQ,N.長子SSEQ"
                    Strsql += " group by " & wherepara
                End If
                wherepara = "N.年度,S.学年 desc,S.クラス,S.番号,N.区分,S.児童名,N.SSEQ,N.長子SSEQ"
                Strsql += " order by " & wherepara
            End If

            Cdb = New clsDB(Strsql)
            Cdb.pConn = cn
            Cdb.read()
            DtNou = Cdb.pTable.Copy

            '備考セット
            For I As Integer = 0 To DtNou.Rows.Count - 1

                ' Rows already of 区分 2 get their student columns blanked and 備考 labelled. All
                ' other rows get an empty 備考, which the payment rows built below inherit.
                If DtNou.Rows(I)("区分").ToString.Trim = "2" Then
                    DtNou.Rows(I)("備考") = "保護者負担額"
                    DtNou.Rows(I)("学年") = 0
                    DtNou.Rows(I)("クラス") = 0
                    DtNou.Rows(I)("番号") = 0
                    DtNou.Rows(I)("児童名") = ""
                Else
                    DtNou.Rows(I)("備考") = ""
                End If
            Next
            '---------------------------------------------------------------------------------------------------
            '２）保護者負担額
            Dim DtNou1 As New DataTable
            Dim DtNou2 As New DataTable
            ' DtNou1 is read as the source while DtNou2 receives the new payment rows, so the loop
            ' never walks over rows it has just added.
            DtNou1 = DtNou.Copy
            DtNou2 = DtNou.Copy
            '入金データ取得
            Strsql = "select SSEQ,月分,SUM(金額) as 入金額 from 入金"
            ' Only 入金 rows for the year with 徴収区分 below 5 count. Grouping by SSEQ and 月分 gives one
            ' amount per student per month.
            Strsql += " where 徴収区分<5 and 年度=" & TxtNendo.Text.Trim
            Strsql += " group by SSEQ,月分 order by SSEQ"
            Cdb = New clsDB(Strsql)
            Cdb.pConn = cn
            Cdb.read()
            Dim Dt入金 As New DataTable
            Dim Dv入金 As New DataView
            Dt入金 = Cdb.pTable.Copy
            Dv入金 = New DataView(Dt入金)

            Dim Sfil As String = ""
            For I As Integer = 0 To DtNou1.Rows.Count - 1

                ' The view is narrowed to one student's payments for each plan row and cleared
                ' again after use.
                Sfil = "SSEQ=" & DtNou1.Rows(I)("SSEQ").ToString
                Dv入金.RowFilter = Sfil

                Dim dr1 As DataRow = DtNou2.NewRow()

                dr1("年度") = DtNou1.Rows(I)("年度")
                ' Tagging the new row 区分 2 marks it as a payment row. It is then blanked, totalled
                ' into DecTtlNyukin, compared with the row above in CellFormatting, and left
                ' uncoloured.
                dr1("区分") = 2
                dr1("学年") = DtNou1.Rows(I)("学年")
                dr1("クラス") = DtNou1.Rows(I)("クラス")
                dr1("番号") = DtNou1.Rows(I)("番号")
                dr1("児童名") = DtNou1.Rows(I)("児童名")
                dr1("備考") = DtNou1.Rows(I)("備考")
                dr1("SSEQ") = DtNou1.Rows(I)("SSEQ")
                dr1("長子SSEQ") = DtNou1.Rows(I)("長子SSEQ")
                dr1("SEQNo") = DtNou1.Rows(I)("SEQNo")
                ' Columns 6 to 18 are the twelve months plus 計. Zeroing them makes unpaid months
                ' show 0 and gives 計 a start value for the += below.
                For num = 6 To 18
                    dr1(num) = 0
                Next
                If Dv入金.Count > 0 Then
                    For J As Integer = 0 To Dv入金.Count - 1
                        ' 月分 becomes a column name, so 月分 7 writes to "7月". A 月分 outside 1-12
                        ' would name no column and throw.
                        dr1(Dv入金(J)("月分").ToString & "月") = Dv入金(J)("入金額")
                        dr1("計") += Dv入金(J)("入金額")
                    Next
                End If
                DtNou2.Rows.Add(dr1)
                Dv入金.RowFilter = ""
            Next
            Dim dt As New DataTable
            dt = DtNou2.Copy
            Dim dv As New DataView(dt)
            ' Sorting by 学年, クラス, 番号 and 区分 puts each payment row right after the same student's
            ' plan row, the adjacency CellFormatting relies on. Student columns are blanked only
            ' after this sort; blanking first would sort every payment row to the top as grade 0.
            dv.Sort = "学年,クラス,番号,区分"
            DtNou2 = dv.ToTable.Copy
            DecTtlChoushuu = 0
            DecTtlNyukin = 0
            For I As Integer = 0 To DtNou2.Rows.Count - 1
                ' SEQNo becomes the 1-based display position.
                DtNou2.Rows(I)("SEQNo") = I + 1
                If DtNou2.Rows(I)("区分").ToString = "2" Then
                    DtNou2.Rows(I)("学年") = 0
                    DtNou2.Rows(I)("クラス") = 0
                    DtNou2.Rows(I)("番号") = 0
                    DtNou2.Rows(I)("児童名") = ""
                    DecTtlNyukin += DtNou2.Rows(I)("計")
                Else
                    DecTtlChoushuu += DtNou2.Rows(I)("計")
                End If
            Next
            DtNou = DtNou2.Copy
            ' These rows are built here from sums, not read from 納入計画パ: 更新 must not insert them.
            DtNou.AcceptChanges()
            '-----------------------------------------------------------------------------------------------------------------
            DDgvEx1.DataSource = DtNou
            Lbl人数.Text = DtNou.Rows.Count.ToString & " 件"
            LblTtlCho.Text = DecTtlChoushuu.ToString("#,##0")
            LblTtlNyu.Text = DecTtlNyukin.ToString("#,##0")

            subDrvFormat()

        End Using
    End Sub
    '
    Private Sub subDrvFormat()

        ' Styles columns by position, so the grid's columns must match DtNou's one to one.
        For I As Integer = 0 To DtNou.Columns.Count - 1
            DDgvEx1.Columns(I).DefaultCellStyle.Font = New Font("MS UI Gothic", 10)
            DDgvEx1.Columns(I).SortMode = DataGridViewColumnSortMode.NotSortable
        Next
        DDgvEx1.Columns("年度").Visible = False

        DDgvEx1.Columns("区分").Visible = False

        DDgvEx1.Columns("学年").Width = 40
        DDgvEx1.Columns("学年").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        DDgvEx1.Columns("クラス").Width = 40
        DDgvEx1.Columns("クラス").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        DDgvEx1.Columns("番号").Width = 40
        DDgvEx1.Columns("番号").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        ' The custom format "#" renders 0 as an empty string, so the zeroed student columns of
        ' payment rows show blank.
        DDgvEx1.Columns("学年").DefaultCellStyle.Format = "#"
        DDgvEx1.Columns("クラス").DefaultCellStyle.Format = "#"
        DDgvEx1.Columns("番号").DefaultCellStyle.Format = "#"

        DDgvEx1.Columns("地区CD").Visible = False
        DDgvEx1.Columns("徴収区分").Visible = False

        '２）徴収金額

        For I As Integer = 6 To 18
            ' Indexes 6-18 are the month and 計 columns.
            DDgvEx1.Columns(I).Width = 60
            DDgvEx1.Columns(I).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DDgvEx1.Columns(I).DefaultCellStyle.Format = "#,##0"
        Next

        '納入金データに色を付ける
        For II As Integer = 0 To DDgvEx1.RowCount - 1
            ' Rows with 区分 1 are tinted, while payment rows (区分 2) keep the default background.
            If DDgvEx1.Rows(II).Cells("区分").Value = 1 Then
                DDgvEx1.Rows(II).DefaultCellStyle.BackColor = Color.LightCyan
            End If
        Next

        DDgvEx1.ReadOnly = True
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        Try
            ' Errors from the query, including CLng on non-numeric filter text, are shown here as
            ' a message.
            sub納入金Ｄパス(Strsql)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return
        End Try

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        TxtGakunen.Text = ""
        TxtKumi.Text = ""
        TxtBango.Text = ""

        ' Reruns the query with the remaining filters: year, district, collection type and 長子.
        Button1_Click(Me, Nothing)

    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Me.Dispose()
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click

        If MessageBox.Show("表示内容で更新しますか？", "確認", MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.No Then
            Return
        End If
        ' Moving the current cell away and back ends any edit in progress, so the edited value
        ' reaches DtNou before it is passed on.
        Dim DGC As DataGridViewCell = DDgvEx1.CurrentCell
        DDgvEx1.CurrentCell = Nothing
        DDgvEx1.CurrentCell = DGC

        'SQL文の設定
        Try
            Using cn As New OleDbConnection
                cn.ConnectionString = mdl_conn
                cn.Open()

                'SQL文の設定
                Strsql = "select * from 納入計画パ where 年度=9900"
                ' The select sets up clsDB against 納入計画パ. Its rows are then cleared and the table
                ' is replaced with DtNou, so DtNou is what update receives.
                Cdb = New clsDB(Strsql)
                Cdb.pConn = cn
                Cdb.read()
                Cdb.pTable.Rows.Clear()
                Cdb.pTable = DtNou
                Cdb.update()
            End Using
            MessageBox.Show("データ更新が終了しました。")
        Catch ex As Exception
            MessageBox.Show(ex.Message, "更新エラー")
            Return
        End Try
    End Sub
    Private Sub DDgvEx1_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DDgvEx1.CellEnter
        ' Column index 3 enters edit mode at once with the IME on. Every other column needs a
        ' keystroke or F2 and has the IME disabled.
        If e.ColumnIndex = 3 Then
            DDgvEx1.ImeMode = ImeMode.On
            DDgvEx1.EditMode = DataGridViewEditMode.EditOnEnter
        Else
            DDgvEx1.ImeMode = ImeMode.Disable
            DDgvEx1.EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
        End If
    End Sub

    Private Sub DDgvEx1_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DDgvEx1.CellValueChanged
        ' An edit in columns 4 to 15 re-sums those twelve cells into column 16, treating
        ' non-numeric values as 0.
        If e.ColumnIndex > 3 AndAlso e.ColumnIndex < 16 Then
            Dim dec1 As Decimal = 0
            Dim dec2 As Decimal = 0
            For II As Integer = 4 To 15
                If IsNumeric(DDgvEx1.Rows(e.RowIndex).Cells(II).Value) Then
                    dec1 = DDgvEx1.Rows(e.RowIndex).Cells(II).Value
                Else
                    dec1 = 0
                End If
                dec2 += dec1
            Next
            DDgvEx1.Rows(e.RowIndex).Cells(16).Value = dec2
        End If
    End Sub
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        Dim frm1 As New frmPrnDaicho
        frm1.ShowDialog()
    End Sub

    Private Sub DDgvEx1_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DDgvEx1.CellFormatting


        Dim dgvs As DataGridView = DirectCast(sender, DataGridView)


        Dim mo As Integer = System.DateTime.Today.Month
        ' mo is one past the last column index to check: the current month plus 2, plus 12 more
        ' for January-March. In June mo is 8, so columns 6 and 7 (4月, 5月) are checked; in February
        ' mo is 16, covering 4月 through 1月.
        mo += 2
        If System.DateTime.Today.Month < 4 Then mo += 12
        '書式設定されているか調べ、必要ならセルの書式を変更する
        If e.ColumnIndex > 5 AndAlso e.ColumnIndex < mo AndAlso TypeOf e.Value Is Decimal AndAlso DDgvEx1.Rows(e.RowIndex).Cells("区分").Value = 2 AndAlso DDgvEx1.Rows(e.RowIndex - 1).Cells(e.ColumnIndex).Value <> DDgvEx1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value Then

            Dim tDec As Decimal = e.Value
            ' A payment row's month cell turns yellow when it differs from the same cell in the
            ' row above, which after the sort is that student's plan row. AndAlso stops before
            ' RowIndex - 1 is read unless the row is a payment row.
            e.CellStyle.BackColor = Color.Yellow

        End If
    End Sub

    Private Sub TxtChikuCd_DoubleClick(sender As Object, e As EventArgs) Handles TxtChikuCd.DoubleClick
        Dim frm1 As New frmSelectvb
        frm1.PPsql = "select 地区CD,地区名 from 地区 order by 地区CD"
        frm1.ShowDialog()

        ' The picker's chosen code and name are copied back before the form is disposed.
        TxtChikuCd.Text = frm1.PPKakka
        LblChikuMei.Text = frm1.PPKakkaName
        frm1.Dispose()
    End Sub

    Private Sub TxtTiku_Validated(sender As Object, e As EventArgs) Handles TxtChikuCd.Validated
        DvTiku.RowFilter = ""
        ' Non-numeric input clears both code and name, so the query never receives a district code
        ' that CLng would reject.
        If Not IsNumeric(TxtChikuCd.Text.Trim) Then
            LblChikuMei.Text = ""
            TxtChikuCd.Text = ""
            Return
        End If
        ' Looks up the name for the typed code in the cached district table, leaving it blank when
        ' no row matches.
        DvTiku.RowFilter = "地区CD=" & TxtChikuCd.Text
        If DvTiku.Count > 0 Then
            LblChikuMei.Text = DvTiku(0)("地区名").ToString
        Else
            LblChikuMei.Text = ""
        End If
    End Sub

    Private Sub Button8_Tiku_Click(sender As Object, e As EventArgs) Handles Button8_Tiku.Click
        Dim frm1 As New frmPrnDaichoTiku
        frm1.ShowDialog()


    End Sub

    Private Sub CmbKbn_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbKbn.SelectedIndexChanged
        If CmbKbn.SelectedIndex > -1 Then
            Dim Sk = CmbKbn.SelectedIndex.ToString.Trim
            Select Case Sk
                ' Maps the index to the 徴収区分 code used in the query: 口座振替 to 0, 現金 to 1, and the
                ' blank entry to no filter.
                Case 0 : LblKbn.Text = ""
                Case 1 : LblKbn.Text = "0"
                Case 2 : LblKbn.Text = "1"
                Case Else : LblKbn.Text = ""
            End Select
        End If
    End Sub

    Private Sub TxtChosi_DoubleClick(sender As Object, e As EventArgs) Handles TxtChosi.DoubleClick
        Dim frm1 As New frmSelectJido
        ' The picker is given the year, and its PPKakka is written into TxtChosi, which sub納入金Ｄパス
        ' parses as a list of 長子SSEQ values.
        frm1.PPNendo = TxtNendo.Text
        frm1.ShowDialog()
        TxtChosi.Text = frm1.PPKakka
    End Sub
End Class
