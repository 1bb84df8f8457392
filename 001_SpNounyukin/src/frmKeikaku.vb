Imports System.Data.OleDb
Public Class frmKeikaku
    ''' <summary>
    ''' Cdb and Strsql are shared by the data methods below and are overwritten on each call, so
    ''' neither keeps meaning from one handler to the next.
    ''' </summary>
    Private Cdb As clsDB
    Private Strsql As String
    Private DtSeito As New DataTable
    ''' <summary>
    ''' DtNou holds the plan rows bound to the grid. Button5 saves it as it stands, Button9 deletes
    ''' by its NSEQ values, and sub計画作成 replaces it with the generated table until Button1_Click
    ''' reloads it.
    ''' </summary>
    Private DtNou As New DataTable
    Private DtNyukin As New DataTable
    Private DvNyukin As New DataView
    ''' <summary>
    ''' StrJidoHenko keeps the SSEQ returned by the student picker in Button3. An empty string means
    ''' no student was chosen.
    ''' </summary>
    Private StrJidoHenko As String
    ''' <summary>
    ''' These three keep the grade, class and fee code last returned by the condition dialog in
    ''' Button8. A zero is passed through to sub計画作成, where it drops that filter.
    ''' </summary>
    Private IntGakunenHi As Integer = 0
    Private IntKumiHi As Integer = 0
    Private IntHimokuCdHi As Integer = 0

    Private Sub frmSeito_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The year box is filled first because the 費目 query below and every later query take their
        ' year from it.
        TxtNendo.Text = mdl_西暦年度
        ' A failure while loading is shown in a message box, and the form stays open with whatever
        ' lists were already filled.
        Try
            Using CnSS As New OleDb.OleDbConnection
                CnSS.ConnectionString = mdl_conn
                CnSS.Open()

                ' Fee names come from the 費目 rows of the year whose 学年 is 99, in 費目CD order. The
                ' blank first entry lets Button1_Click skip the fee-name filter.
                Strsql = "select * from 費目"
                Strsql &= " where 学年=99 and 年度=" & TxtNendo.Text.Trim.ToString
                Strsql &= " order by 費目CD"

                ' The same clsDB pattern is used throughout: build it with the query, give it the
                ' open connection, call read, then use pTable.
                Cdb = New clsDB(Strsql)
                Cdb.pConn = CnSS
                Cdb.read()
                CmbHimoku.Items.Add("")
                For i = 0 To Cdb.pTable.Rows.Count - 1
                    CmbHimoku.Items.Add(Cdb.pTable.Rows(i).Item("費目名").ToString)
                Next i
                ' The item order matters. CmbKbn_SelectedIndexChanged copies the selected index
                ' into LblKbn, so 納入額 becomes 区分 1 and 保護者負担 becomes 区分 2, while the blank entry
                ' clears the filter.
                CmbKbn.Items.Add("")
                CmbKbn.Items.Add("納入額")
                CmbKbn.Items.Add("保護者負担")
                LblKbn.Text = ""
                ' Each sibling option text must match a branch in Button1_Click exactly. 全て
                ' matches none of them and adds no sibling filter.
                Cmb末子.Items.Add("全て")
                Cmb末子.Items.Add("長子")
                Cmb末子.Items.Add("長子　兄弟有")
                Cmb末子.Items.Add("末子")
                Cmb末子.Items.Add("末子　兄弟有")
                Cmb末子.Items.Add("長子以外　兄弟有")
                Cmb末子.Items.Add("末子以外　兄弟有")
                Cmb末子.Text = "全て"
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Form1_Loadでエラー")

        End Try

    End Sub
    ''' <summary>
    ''' An empty para loads every plan row of the year. Otherwise para is run as the complete query,
    ''' which is how Button1_Click passes its filtered SQL.
    ''' </summary>
    Private Sub sub納入金Ｄパス(ByVal para As String)
        Using CnSS As New OleDb.OleDbConnection
            CnSS.ConnectionString = mdl_conn
            CnSS.Open()
            If String.IsNullOrEmpty(para) Then
                Strsql = "select * from 納入計画 where 年度=" & TxtNendo.Text.Trim
            Else
                Strsql = para
            End If
            Cdb = New clsDB(Strsql)
            Cdb.pConn = CnSS
            Cdb.read()
            ' The grid binds to a copy, so when Cdb is reused later its table does not touch the
            ' displayed rows.
            DtNou = Cdb.pTable.Copy


            Me.DDgvEx1.DataSource = DtNou

            Lbl人数.Text = DtNou.Rows.Count.ToString & " 件"

            ' Formatting must follow the DataSource assignment because it looks up the freshly
            ' bound columns by name and by position.
            subDrvFormat()
        End Using


    End Sub

    Private Sub subDrvFormat()
        ' Turning sorting off keeps the grid rows in the query's order.
        For i = 0 To DtNou.Columns.Count - 1
            DDgvEx1.Columns(i).DefaultCellStyle.Font = New Font("MS UI Gothic", 10)
            DDgvEx1.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        ' Rows with 区分 1 are tinted once, when the grid is bound. Editing 区分 later does not
        ' recolor the row.
        For i = 0 To DDgvEx1.RowCount - 1
            If DDgvEx1.Rows(i).Cells("区分").Value = 1 Then
                DDgvEx1.Rows(i).DefaultCellStyle.BackColor = Color.LightCyan
            End If
        Next
        DDgvEx1.Columns("年度").Visible = False
        DDgvEx1.Columns("区分").Visible = False

        DDgvEx1.Columns("学年").Width = 40
        DDgvEx1.Columns("学年").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DDgvEx1.Columns("クラス").Width = 40
        DDgvEx1.Columns("クラス").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DDgvEx1.Columns("番号").Width = 40
        DDgvEx1.Columns("番号").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DDgvEx1.Columns("費目CD").Width = 40
        DDgvEx1.Columns("費目CD").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        ' Positions 8 to 19 are the twelve month amounts and position 20 is their total. "#,##0"
        ' shows 12000 as 12,000. The total is read-only because DDgvEx1_CellValueChanged
        ' recomputes it.
        For i = 8 To 20
            DDgvEx1.Columns(i).Width = 60
            DDgvEx1.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DDgvEx1.Columns(i).DefaultCellStyle.Format = "#,##0"
        Next
        DDgvEx1.Columns(20).ReadOnly = True
    End Sub



    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Each filter joins with " and " when earlier conditions exist and starts the clause
        ' otherwise. Val turns text such as "3" into 3 and non-numeric text into 0.
        Strsql = "select * from 納入計画"

        Dim where句 As String = ""
        If IsNumeric(TxtNendo.Text) Then
            where句 = "年度=" & TxtNendo.Text.Trim
        End If
        If Not String.IsNullOrEmpty(TxtGakunen.Text) Then
            If Not String.IsNullOrEmpty(where句) Then
                where句 &= " and 学年=" & Val(TxtGakunen.Text.Trim)
            Else
                where句 = "学年=" & Val(TxtGakunen.Text.Trim)
            End If
        End If
        If Not String.IsNullOrEmpty(TxtKumi.Text) Then
            If Not String.IsNullOrEmpty(where句) Then
                where句 &= " and クラス=" & Val(TxtKumi.Text.Trim)
            Else
                where句 = "クラス=" & Val(TxtKumi.Text.Trim)
            End If
        End If
        If Not String.IsNullOrEmpty(TxtBango.Text) Then
            If Not String.IsNullOrEmpty(where句) Then
                where句 &= " and 番号=" & Val(TxtBango.Text.Trim)
            Else
                where句 = "番号=" & Val(TxtBango.Text.Trim)
            End If
        End If
        If Not String.IsNullOrEmpty(CmbHimoku.Text) Then
            If Not String.IsNullOrEmpty(where句) Then
                ' Quotes in the fee name are doubled so that a name containing ' stays a single
                ' SQL literal.
                where句 &= " and 費目名='" & CmbHimoku.Text.Trim.Replace("'", "''") & "'"
            Else
                where句 = "費目名='" & CmbHimoku.Text.Trim.Replace("'", "''") & "'"
            End If
        End If

        If Not String.IsNullOrEmpty(LblKbn.Text) Then
            If Not String.IsNullOrEmpty(where句) Then
                ' LblKbn holds "1" or "2" set from CmbKbn, or is blank when no 区分 condition
                ' applies.
                where句 &= " and 区分=" & LblKbn.Text.Trim
            Else
                where句 = "区分=" & LblKbn.Text.Trim
            End If
        End If

        ' Each sibling option adds an SSEQ subquery on 生徒台帳 for the same year, combining the 長子区分
        ' and よび2 conditions shown.
        If Cmb末子.Text = "長子" Then
            where句 &= " and SSEQ in (select SSEQ from 生徒台帳 WHERE 年度=" & TxtNendo.Text & " and 長子区分=1)"
        ElseIf Cmb末子.Text = "長子　兄弟有" Then
            where句 &= " and SSEQ in (select SSEQ from 生徒台帳 WHERE 年度=" & TxtNendo.Text & " and 長子区分=1 and よび2='1')"
        ElseIf Cmb末子.Text = "末子　兄弟有" Then
            where句 &= " and SSEQ in (select SSEQ from 生徒台帳 WHERE 年度=" & TxtNendo.Text & " and 長子区分<>1 and よび2='999')"
        ElseIf Cmb末子.Text = "末子" Then
            where句 &= " and SSEQ in (select SSEQ from 生徒台帳 WHERE 年度=" & TxtNendo.Text & " and よび2='999')"
        ElseIf Cmb末子.Text = "長子以外　兄弟有" Then
            where句 &= " and SSEQ in (select SSEQ from 生徒台帳 WHERE 年度=" & TxtNendo.Text & " and 長子区分<>1)"
        ElseIf Cmb末子.Text = "末子以外　兄弟有" Then
            where句 &= " and SSEQ in (select SSEQ from 生徒台帳 WHERE 年度=" & TxtNendo.Text & " and よび2<>'999')"
        End If

        If Not String.IsNullOrEmpty(where句) Then
            Strsql &= " where " & where句
        End If

        ' Grade sorts descending and everything else ascending, so rows are grouped by grade,
        ' class and number, then by 区分 and 費目CD.
        Dim order句 As String = "年度,学年 desc,クラス,番号,区分,費目CD" '代入
        If Not String.IsNullOrEmpty(order句) Then
            Strsql &= " order by " & order句
        End If

        ' A failing query is reported, and the grid keeps its previous rows.
        Try
            sub納入金Ｄパス(Strsql)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Only grade, class and number are cleared. The year, fee, 区分 and sibling choices still
        ' apply to the reload.
        TxtGakunen.Text = ""
        TxtKumi.Text = ""
        TxtBango.Text = ""

        Call Button1_Click(Me, Nothing)
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Disposing the form closes it.
        Me.Dispose()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        If MessageBox.Show("表示内容で更新しますか？", "確認", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        ' EndEdit and clearing CurrentCell push a cell that is still being edited into DtNou
        ' before it is written.
        DDgvEx1.EndEdit()

        Dim TempCell As DataGridViewCell = DDgvEx1.CurrentCell
        DDgvEx1.CurrentCell = Nothing
        LblProc.Visible = True
        LblProc.Update()

        Try
            Using CnSS As New OleDb.OleDbConnection
                CnSS.ConnectionString = mdl_conn
                CnSS.Open()

                ' The rows returned by this read are cleared, and the table is then replaced by
                ' DtNou, so update() works on the grid's rows with their change states.
                Strsql = "select * from 納入計画 where 年度=9900"
                Cdb = New clsDB(Strsql)
                Cdb.pConn = CnSS
                Cdb.read()
                Cdb.pTable.Rows.Clear()
                Cdb.pTable = DtNou
                Cdb.update()
            End Using
            MessageBox.Show("データ更新が終了しました。")
        Catch ex As Exception
            MessageBox.Show(ex.Message, "更新エラー")
        End Try
        LblProc.Visible = False
    End Sub

    Private Sub DDgvEx1_CellEnter(ByVal sender As System.Object, _
                                    ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) _
                                    Handles DDgvEx1.CellEnter
        ' Column 3 turns the IME on and starts editing as soon as the cell is entered. Every other
        ' column disables the IME and waits for a keystroke or F2.
        If e.ColumnIndex = 3 Then
            DDgvEx1.ImeMode = ImeMode.On
            DDgvEx1.EditMode = DataGridViewEditMode.EditOnEnter

        Else
            DDgvEx1.ImeMode = ImeMode.Disable
            DDgvEx1.EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
        End If
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        If MessageBox.Show("計画データを再作成します。", "確認", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        LblProc.Visible = True
        LblProc.Update()
        ' An empty SSEQ and zero grade, class and fee code apply no narrowing, so the whole year's
        ' plans are rebuilt. The grid is reloaded afterward because DtNou now holds the generated
        ' table.
        Call sub計画作成("", 0, 0, 0)

        LblProc.Visible = False
        Call Button1_Click(Me, Nothing)

    End Sub
    ''' <summary>
    ''' Rebuilds plan rows in two steps on one connection. First it deletes the existing rows that
    ''' match the filters, then clsKeikaku generates rows for the same filters and they are written.
    ''' An empty pSSEQ or a zero number drops that filter.
    ''' </summary>
    Private Sub sub計画作成(ByVal pSSEQ As String, ByVal pGakunen As Integer, ByVal pKumi As Integer, ByVal pHimokuCd As Integer)
        Dim del As New OleDbCommand
        Dim dtDel As New DataTable
        Dim dtHimoku As New DataTable
        Dim dvHimoku As New DataView

        Using CnSS3 As New OleDb.OleDbConnection
            CnSS3.ConnectionString = mdl_conn
            CnSS3.Open()

            ' The left join keeps plan rows whose SSEQ has no 生徒台帳 row. With the 地区CD condition at
            ' the end, only rows whose student has 地区CD below 999, or who has no student row, are
            ' deleted; other plans survive the rebuild.
            Strsql = "delete N.* from 納入計画 N"
            Strsql &= " left outer join 生徒台帳 S on S.SSEQ = N.SSEQ"
            Strsql &= " where N.年度=" & TxtNendo.Text.Trim
            If pSSEQ <> "" Then
                Strsql &= " and N.SSEQ=" & pSSEQ
            End If
            If pGakunen <> 0 Then
                Strsql &= " and N.学年=" & pGakunen.ToString
            End If
            If pKumi <> 0 Then
                Strsql &= " and N.クラス=" & pKumi.ToString
            End If
            If pHimokuCd <> 0 Then
                Strsql &= " and N.費目CD=" & pHimokuCd.ToString
            End If
            Strsql &= " and (S.地区CD<999 or S.地区CD Is Null)"

            del = CnSS3.CreateCommand
            del.CommandText = Strsql
            del.ExecuteNonQuery()

            Dim clK As New clsKeikaku
            ' The generator receives the same year and the same four filters that the delete above
            ' used.
            clK.PpNendo = CInt(TxtNendo.Text)
            clK.PpJidoSSeq = pSSEQ
            clK.PpGakunen = pGakunen
            clK.PpKumi = pKumi
            clK.PpHimoku = pHimokuCd
            clK.MakeKeikaki()
            ' From here DtNou refers to the generated table rather than the grid's bound table,
            ' until the caller reloads through Button1_Click.
            DtNou = clK.PpKekkaTbl

            ' This is the same write pattern as Button5_Click: the rows read are discarded and the
            ' generated table is handed to update().
            Strsql = "select * from 納入計画 where 年度=9900"
            Cdb = New clsDB(Strsql)
            Cdb.pConn = CnSS3
            Cdb.read()
            Cdb.pTable.Rows.Clear()
            Cdb.pTable = DtNou
            Cdb.update()

            ' The completion message appears for every rebuild, whether it covers the whole year,
            ' one student or a filtered set.
            MessageBox.Show("データ更新が終了しました。")
        End Using
    End Sub

    Private Sub DDgvEx1_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DDgvEx1.CellValueChanged
        ' Only month columns 8 to 19 trigger the total. Column 20 falls outside that range, so
        ' writing the total does not re-enter this handler. A blank or non-numeric month cell is
        ' set to 0 and counts as 0; twelve months of 1000 give 12000.
        If e.ColumnIndex > 7 AndAlso e.ColumnIndex < 20 Then
            Dim DWork As Decimal = 0
            Dim DGokei As Decimal = 0
            For i = 8 To 19
                If IsNumeric(DDgvEx1.Rows(e.RowIndex).Cells(i).Value) = True Then
                    DWork = DDgvEx1.Rows(e.RowIndex).Cells(i).Value
                Else
                    DWork = 0
                    DDgvEx1.Rows(e.RowIndex).Cells(i).Value = 0
                End If
                DGokei += DWork
            Next
            DDgvEx1.Rows(e.RowIndex).Cells(20).Value = DGokei
        End If

    End Sub

    Private Sub CmbKbn_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbKbn.SelectedIndexChanged
        ' Choosing the blank entry gives index 0, which becomes "", so Button1_Click adds no 区分
        ' condition.
        If CmbKbn.SelectedIndex > -1 Then
            LblKbn.Text = CmbKbn.SelectedIndex.ToString.Trim
        End If
        If LblKbn.Text.Trim = "0" Then LblKbn.Text = ""
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim selectJ As New frmSelectJido
        ' The picker is shown modally, and its result is read only after it closes.
        selectJ.PPNendo = CInt(TxtNendo.Text)
        selectJ.ShowDialog()
        StrJidoHenko = selectJ.PPKakka
        If StrJidoHenko = "" Then
        Else
            If MessageBox.Show(selectJ.PPKakkaName & "　さんのデータを変更します。", "確認", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                Call sub計画作成(StrJidoHenko, 0, 0, 0)
            End If
        End If
        ' The grid is reloaded whether or not a rebuild ran.
        Call Button1_Click(Me, Nothing)

    End Sub

    Private Sub DDgvEx1_DataError(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DDgvEx1.DataError
        ' Any grid data error, such as text typed into a numeric column, is reported with this
        ' same message.
        MessageBox.Show("数値を入力してください。")
        e.Cancel = False
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        If Not IsNumeric(TxtChoMonth.Text) Then
            MessageBox.Show("調整月は1～12を入力してください。")
            Exit Sub
        End If
        ' Both checks show the same message; only 1 to 12 pass.
        If CInt(TxtChoMonth.Text) < 1 OrElse CInt(TxtChoMonth.Text) > 12 Then
            MessageBox.Show("調整月は1～12を入力してください。")
            Exit Sub
        End If
        Dim ChoM As Integer = CInt(TxtChoMonth.Text)

        If Not IsNumeric(TxtChoKingaku.Text) Then
            MessageBox.Show("調整金額は数値を入力してください。")
            Exit Sub
        End If
        Dim ChoK As Decimal = CDec(TxtChoKingaku.Text)
        If MessageBox.Show(TxtChoMonth.Text & "月の額に" & " " & TxtChoKingaku.Text & " 円 加算します。", "確認", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        ' Months map to columns with April first. Month 4 gives 4 + 4 = 8, month 12 gives 16, and
        ' month 3 gives 3 + 4 + 12 = 19, which covers the month columns 8 to 19.
        Dim iCell As Integer = ChoM + 4
        If ChoM < 4 Then
            iCell += 12
        End If
        ' Pending edits are committed first so that the adjustment adds to the latest values.
        DDgvEx1.EndEdit()
        Me.Validate()
        ' The amount is added to that month in every displayed row, and each change recomputes the
        ' row total through DDgvEx1_CellValueChanged. A result below zero becomes 0, so 1000 with
        ' -1500 becomes 0.
        For i = 0 To DDgvEx1.Rows.Count - 1
            DDgvEx1.Rows(i).Cells(iCell).Value += CDec(TxtChoKingaku.Text)
            If CDec(DDgvEx1.Rows(i).Cells(iCell).Value) < 0 Then
                DDgvEx1.Rows(i).Cells(iCell).Value = 0
            End If
        Next i
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click

        Dim frmKeikaJ As New frmKeikakuJouken
        frmKeikaJ.ShowDialog()
        ' The dialog's values are read even if it closed without running. They are used only when
        ' PpJikko is True.
        IntGakunenHi = frmKeikaJ.PpGakunen
        IntKumiHi = frmKeikaJ.PpKumi
        IntHimokuCdHi = frmKeikaJ.PpHimokuCD

        If frmKeikaJ.PpJikko = True Then
            If MessageBox.Show("データを変更します。", "確認", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                Call sub計画作成("", IntGakunenHi, IntKumiHi, IntHimokuCdHi)
            End If
        End If
        Call Button1_Click(Me, Nothing)


    End Sub

    Private Sub Btn文字更新_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn文字更新.Click
        ' Only the current cell's column is checked here. Each selected cell is checked in the
        ' loop below.
        If DDgvEx1.CurrentCell Is Nothing = True Then
            MessageBox.Show("セルが選択されていません")
            Exit Sub
        End If
        Dim Col As Integer = DDgvEx1.CurrentCell.ColumnIndex
        If Col < 8 OrElse Col > 19 Then
            Exit Sub
        End If

        ' Narrow conversion turns full-width input such as "１２００" into "1200" before the numeric
        ' check, and the converted text is written back to the box.
        TxtMoji.Text = StrConv(TxtMoji.Text.Trim, VbStrConv.Narrow)

        If Not IsNumeric(TxtMoji.Text.Trim) Then
            MessageBox.Show("数値を入力してください")
            Exit Sub
        End If

        Dim Sel As DataGridViewCell
        For Each Sel In DDgvEx1.SelectedCells
            ' A leading sign adds to each selected cell, so a cell of 1000 with "-300" becomes
            ' 700, and results below zero become 0. Text without a sign overwrites the cell.
            ' Selected cells outside the month columns are skipped.
            If Sel.ColumnIndex < 8 OrElse Sel.ColumnIndex > 19 Then Continue For
            Select Case Strings.Left(TxtMoji.Text.Trim, 1)
                Case "-", "+"
                    Sel.Value += TxtMoji.Text.Trim
                    If CDec(Sel.Value) < 0 Then Sel.Value = 0
                Case Else
                    Sel.Value = TxtMoji.Text.Trim
            End Select
        Next Sel

    End Sub


    ' --- 貼り付け ---
    Private Sub pasteExl(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DDgvEx1.KeyDown

        ' Ctrl+V pastes tab-separated clipboard text into the grid. The target depends on the
        ' selection's left column: month columns 8 to 19 take numbers, column 21 takes text in
        ' that column only, column 5 takes one value, and any other column is refused.
        If e.Control And e.KeyCode = Keys.V Then
            Dim iClmCount As Integer = 0
            Dim iRowCount, iRows, iClm As Integer
            Dim iStartClm, iStartRow, iEndClm, iEndRow As Integer
            Dim StrClip As String

            Const iFirstClm As Integer = 8
            Const iLastClm As Integer = 19
            Const iRegS As Integer = 21
            Const iRegIdou As Integer = 5
            Dim ArStr As String()
            Dim RecList As List(Of String)

            Try
                If DDgvEx1.CurrentCell Is Nothing = True Then
                    MessageBox.Show("セルが選択されていません")
                    Exit Sub
                End If
                ' - クリップボード データの取込 -
                StrClip = Clipboard.GetText()
                ' sプリットする - クリップボードの行数
                ArStr = Split(StrClip, vbCrLf)

                ' The line count ignores the empty piece after a final CRLF. For example,
                ' "100\t200\r\n300\t400\r\n" splits into three pieces and counts as 2 lines.
                iRows = UBound(Split(StrClip, vbCrLf)) + 1
                If Strings.Right(StrClip, Len(vbCrLf)) = vbCrLf Then iRows = iRows - 1

                RecList = New List(Of String)
                ' Splitting on CR alone leaves an LF at the start of every line after the first.
                ' Integer.Parse ignores that leading white space, and a field that is only an LF
                ' is treated as empty below.
                For Each s As String In Clipboard.GetText().Split(vbCr)
                    RecList.Add(s.ToString)
                Next s

                ' -- 選択セル 行列　最小値・最大値の取得　--
                iStartClm = DDgvEx1.CurrentCell.ColumnIndex
                ' The selection rectangle is the minimum and maximum row and column over all
                ' selected cells, starting from the current cell.
                iStartRow = DDgvEx1.CurrentCell.RowIndex
                iEndClm = DDgvEx1.CurrentCell.ColumnIndex
                iEndRow = DDgvEx1.CurrentCell.RowIndex
                For Each SelGrid As DataGridViewCell In DDgvEx1.SelectedCells
                    If iStartClm > SelGrid.ColumnIndex Then iStartClm = SelGrid.ColumnIndex
                    If iStartRow > SelGrid.RowIndex Then iStartRow = SelGrid.RowIndex
                    If iEndClm < SelGrid.ColumnIndex Then iEndClm = SelGrid.ColumnIndex
                    If iEndRow < SelGrid.RowIndex Then iEndRow = SelGrid.RowIndex
                Next

                Dim iGridRowCount As Integer = DDgvEx1.RowCount

                '--一列・一行検索
                If iStartClm = iEndClm Then      ' GRID.セル１つ選択
                    ' With a single cell selected, the paste may spread right to the last month
                    ' column and down to the end of the grid. A larger selection clips the paste
                    ' to its rectangle.
                    If iStartRow = iEndRow Then
                        iEndClm = iLastClm
                        iEndRow = iGridRowCount
                    End If
                End If

                '' 貼付対象 8列目～最終列判定(19列目)
                If iStartClm >= iFirstClm AndAlso iStartClm <= iLastClm Then
                    iRowCount = 0
                    iClmCount = 0
                    ' Each clipboard line fills one grid row. The loop stops at the grid's last
                    ' row, at the selection's last row, or after iRows lines, since iRowCount
                    ' reaches iRows - 1 on the last counted line.
                    For iRow As Integer = 0 To iRows
                        If iStartRow + iRow >= iGridRowCount Then
                            Exit For
                        End If
                        If iStartRow + iRow > iEndRow Then
                            Exit For
                        End If
                        iClm = 0
                        For Each Str As String In RecList(iRow).ToString.Split(vbTab)
                            If iStartClm + iClm > iLastClm Then
                                Exit For
                            End If
                            If iStartClm + iClm > iEndClm Then
                                Exit For
                            End If
                            ' Empty fields write 0. Other fields drop thousands separators, so
                            ' "1,200" becomes 1200, and text that is not an integer raises an
                            ' error that the Catch below shows.
                            If String.IsNullOrEmpty(Str.ToString) Then
                                DDgvEx1.Item(iStartClm + iClm, iStartRow + iRow).Value = 0
                            ElseIf Str.ToString = vbLf Then
                                DDgvEx1.Item(iStartClm + iClm, iStartRow + iRow).Value = 0
                            Else
                                DDgvEx1.Item(iStartClm + iClm, iStartRow + iRow).Value = Integer.Parse(Replace(Str.ToString, ",", ""))
                            End If
                            iClmCount = iClmCount + 1
                            iClm = iClm + 1
                        Next
                        If iRowCount >= iRows - 1 Then
                            Exit For
                        Else
                            iRowCount += 1
                        End If
                    Next

                    '' 貼付対象 21列目判定
                ElseIf iStartClm = iRegS Then
                    iRowCount = 0
                    For iRow As Integer = 0 To iRows
                        iClm = 0
                        For Each Str As String In RecList(iRow).ToString.Split(vbTab)
                            ' Only the first field of each line is used, because any second field
                            ' would go past column 21.
                            If iStartClm + iClm > iRegS Then
                                Exit For
                            End If

                            If String.IsNullOrEmpty(Str.ToString) Then
                                DDgvEx1.Item(iStartClm + iClm, iStartRow + iRow).Value = ""
                            ElseIf Str.ToString = vbLf Then
                                DDgvEx1.Item(iStartClm + iClm, iStartRow + iRow).Value = ""
                            Else
                                DDgvEx1.Item(iStartClm + iClm, iStartRow + iRow).Value = Str.ToString
                            End If
                            iClmCount = iClmCount + 1
                            iClm = iClm + 1
                        Next
                        If iRowCount >= iRows - 1 Then
                            Exit For
                        Else
                            iRowCount += 1
                        End If
                    Next

                    '' 5列目のみ貼付
                ElseIf iStartClm = iRegIdou Then
                    ' Only the first field of the clipboard's first line is written, and it goes
                    ' into the current cell.
                    Dim ArStrHogo As String() = RecList(0).ToString.Split(vbTab)
                    If String.IsNullOrEmpty(ArStrHogo(0).ToString) Then
                        DDgvEx1.Item(iStartClm, iStartRow).Value = ""
                    ElseIf ArStrHogo(0).ToString = vbLf Then
                        DDgvEx1.Item(iStartClm, iStartRow).Value = ""
                    Else
                        DDgvEx1.Item(iStartClm, iStartRow).Value = ArStrHogo(0).ToString
                    End If

                Else
                    ' Any other starting column is refused, and its index is shown in the message.
                    MessageBox.Show("貼付許可 範囲外です : 列番号 " & iStartClm)
                End If

            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End If

    End Sub

    Private Sub Button9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button9.Click
        Dim row As Decimal = 0
        Dim row除く As Decimal = 0
        Dim dtNyuTai As New DataTable
        Dim dvNyuTai As New DataView
        Dim dtNouWk As New DataTable
        Dim dvNouWk As New DataView

        ' Deletion works from the rows shown by the last extraction, so an empty grid stops here.
        If DtNou.Rows.Count = 0 Then
            MsgBox("削除するにはまず抽出を行ってください。" & vbLf & _
                    "表示された計画データ(台帳) を削除します。" & vbLf, _
                   MsgBoxStyle.Exclamation, "確認")
            Exit Sub
        End If
        If MessageBox.Show("表示した計画データ(台帳) を削除しますか？" & vbLf & _
                           " 削除件数：" & DtNou.Rows.Count & "件" & vbLf & "", _
                           "確認", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        If MessageBox.Show("完全に削除されます。本当に削除しますか？", "確認", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        ' Pending edits are committed and the current cell is cleared before the stored rows are
        ' read.
        DDgvEx1.EndEdit()
        Dim TempCell As DataGridViewCell = DDgvEx1.CurrentCell
        DDgvEx1.CurrentCell = Nothing

        LblProc.Visible = True
        LblProc.Update()
        Try
            Using CnSS As New OleDb.OleDbConnection
                CnSS.ConnectionString = mdl_conn
                CnSS.Open()
                Strsql = "select * from 納入計画"

                Dim where句 As String = ""
                If IsNumeric(TxtNendo.Text) Then where句 = "年度=" & TxtNendo.Text.Trim

                If Not String.IsNullOrEmpty(where句) Then
                    Strsql &= " order by " & where句
                End If

                Cdb = New clsDB(Strsql)
                Cdb.pConn = CnSS
                Cdb.read()

                ' Every plan row read is copied, and AcceptChanges marks them all unchanged, so
                ' only the rows deleted below carry a change.
                dtNyuTai = Cdb.pTable.Copy
                dtNyuTai.AcceptChanges()

                dvNyuTai = New DataView(dtNyuTai)
                ' Each displayed row is matched by NSEQ and its copy is marked deleted. row counts
                ' the matches, and row除く counts displayed rows no longer found in the table.
                For i = 0 To DtNou.Rows.Count - 1
                    dvNyuTai.RowFilter = ""
                    dvNyuTai.RowFilter = "NSEQ=" & DtNou.Rows(i).Item("NSEQ").ToString
                    If dvNyuTai.Count > 0 Then ''行がある
                        dvNyuTai.Item(0).Delete()
                        row += 1
                    Else                      ''行がない
                        row除く += 1
                    End If
                Next

            End Using
        Catch ex As Exception
            ' If reading or marking fails, nothing is written: the grid is reloaded and the method
            ' stops.
            MessageBox.Show("計画データ(台帳)削除処理失敗しました。" & vbLf & ex.Message & vbLf & _
                            "削除処理を中止します。" & vbLf, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Call Button1_Click(Me, Nothing)
            LblProc.Update()
            LblProc.Visible = False
            Exit Sub
        End Try
        LblProc.Update()
        Try
            Using CnSS2 As New OleDb.OleDbConnection
                CnSS2.ConnectionString = mdl_conn
                CnSS2.Open()
                ' The copy keeps the Deleted marks, so update() receives a table whose only
                ' changed rows are those deletions. The grid is reloaded after the count is shown.
                Strsql = "select * from 納入計画 where 年度=9900"
                Cdb = New clsDB(Strsql)
                Cdb.pConn = CnSS2
                Cdb.read()
                Cdb.pTable = dtNyuTai.Copy
                Cdb.update()

                MessageBox.Show("計画データ(台帳)削除処理 終了" & vbLf & _
                                row & "件 削除しました。" & vbLf, "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Call Button1_Click(Me, Nothing)
            End Using
        Catch ex As Exception
            MessageBox.Show("計画データ(台帳)削除処理失敗しました。" & vbLf & ex.Message & vbLf & _
                             "計画データ(台帳) 要確認" & vbLf, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
        LblProc.Update()
        LblProc.Visible = False
    End Sub
End Class
