''' <summary>
''' Loads, filters, edits, regenerates and deletes the payment-plan pattern rows in 納入計画パ for the
''' year in TxtNendo, shown in the grid DDgvEx1. On load, the adjustment month and the item and
''' sibling-filter combo boxes are filled. Button1_Click builds a WHERE clause from the filter
''' fields and passes it to sub納入金Ｄパス, which fills the shared table DtNou, binds it to the grid and
''' formats it. Month cells in columns 8–19 can be changed by typing, pasting, a bulk add or a
''' per-column text update, and column 20 holds their recalculated total. Button5 writes DtNou back
''' through clsDB, subパターン作成 deletes matching rows and rebuilds them through clsKeikaku, and
''' Button10 deletes the displayed rows; most of these actions end by calling Button1_Click to
''' refresh the list.
''' </summary>
Public Class frmKeikaku3
    '生徒台帳
    Dim Cdb As clsDB
    ''' <summary>
    ''' Shared SQL text that each method overwrites before use, so its value is only meaningful
    ''' inside the method that last set it.
    ''' </summary>
    Dim Strsql As String
    Dim DtSeito As New DataTable
    ''' <summary>
    ''' The table bound to the grid: replaced on every load and by subパターン作成, written back by
    ''' Button5, and its NSEQ values pick the rows Button10 deletes.
    ''' </summary>
    Dim DtNou As New DataTable
    Dim DtNou0 As New DataTable
    ''' <summary>
    ''' Receives the selection returned by frmSelectJido in Button3 and becomes the SSEQ passed to
    ''' subパターン作成.
    ''' </summary>
    Dim StrJidoHenko As String
    ''' <summary>
    ''' Grade, class and item code from frmKeikakuJouken; 0 means that condition is not applied when
    ''' rows are regenerated.
    ''' </summary>
    Dim IntGakunenHi As Integer = 0
    Dim IntKumiHi As Integer = 0
    Dim IntHimokuCdHi As Integer = 0


    Private Sub frmSeito_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TxtNendo.Text = mdl_西暦年度
        Try
            Using Cn As New OleDb.OleDbConnection
                Cn.ConnectionString = mdl_conn
                Cn.Open()
                Strsql = "select * from 基本情報"
                Cdb = New clsDB(Strsql) : Cdb.pConn = Cn : Cdb.read()
                If Cdb.pTable.Rows.Count > 0 Then
                    ' A null or non-numeric 調整月 sets mdl_ChoseiMonth to 0 rather than throwing.
                    If IsDBNull(Cdb.pTable.Rows(0)("調整月")) Then mdl_ChoseiMonth = 0 Else If Not IsNumeric(Cdb.pTable.Rows(0)("調整月")) Then mdl_ChoseiMonth = 0 Else mdl_ChoseiMonth = Cdb.pTable.Rows(0)("調整月")
                End If
                ' Only 費目 rows with 学年=99 for the entered year become choices; the blank item
                ' added first stands for no item filter, because Button1 skips an empty
                ' CmbHimoku.Text.
                Strsql = "select * from 費目"
                Strsql &= " where 学年=99 and 年度=" & TxtNendo.Text.Trim.ToString()
                Strsql &= " order by 費目CD"
                Cdb = New clsDB(Strsql) : Cdb.pConn = Cn : Cdb.read()
                Dim i As Integer
                CmbHimoku.Items.Add("")
                For i = 0 To Cdb.pTable.Rows.Count - 1
                    CmbHimoku.Items.Add(Cdb.pTable.Rows(i)("費目名").ToString)
                Next
                CmbKbn.Items.Add("")
                CmbKbn.Items.Add("納入額")
                CmbKbn.Items.Add("保護者負担")
                LblKbn.Text = ""
                ' The text of each choice is matched literally in Button1_Click; "全て" matches none
                ' of its branches and so adds no condition.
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
    ''' An empty para loads every row of the entered year; otherwise para is run unchanged as the
    ''' full query.
    ''' </summary>
    Private Sub sub納入金Ｄパス(ByVal para As String)
        Using Cn As New OleDb.OleDbConnection
            Cn.ConnectionString = mdl_conn
            Cn.Open()
            If String.IsNullOrEmpty(para) Then
                Strsql = "select * from 納入計画パ where 年度=" & TxtNendo.Text.Trim
            Else
                Strsql = para
            End If
            Cdb = New clsDB(Strsql) : Cdb.pConn = Cn : Cdb.read()
            ' A copy is bound so that DtNou does not share its rows with the table held by clsDB.
            DtNou = Cdb.pTable.Copy
            DDgvEx1.DataSource = DtNou
            Lbl人数.Text = DtNou.Rows.Count.ToString + " 件"
            ' Formatting has to follow the binding because it addresses the grid columns by name
            ' and index.
            subDrvFormat()
        End Using
    End Sub

    ''' <summary>
    ''' Parses with the invariant culture and NumberStyles.Number, which allows surrounding spaces,
    ''' a sign and thousands separators, then returns the invariant text, so only a numeric literal
    ''' reaches the SQL; for example "1,200" becomes "1200", and "abc" throws a FormatException that
    ''' Button1_Click shows in a message box.
    ''' </summary>
    Private Function fncNumLiteral(ByVal s As String) As String
        Dim d As Decimal
        If Not Decimal.TryParse(s.Trim, Globalization.NumberStyles.Number, Globalization.CultureInfo.InvariantCulture, d) Then
            Throw New FormatException("数値を入力してください。 : " & s)
        End If
        Return d.ToString(Globalization.CultureInfo.InvariantCulture)
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
        Strsql = "select * from 納入計画パ"
        Dim Jyouken As String = ""
        Dim stmp As String = ""
        ' The year condition is added only when the text is numeric; each later condition is
        ' joined with " and ", or starts the clause if nothing precedes it.
        If IsNumeric(TxtNendo.Text) Then
            Jyouken = "年度=" & TxtNendo.Text.Trim
        End If
        If Not String.IsNullOrEmpty(TxtGakunen.Text) Then
            If Not String.IsNullOrEmpty(Jyouken) Then
                Jyouken &= " and 学年=" & fncNumLiteral(TxtGakunen.Text)
            Else
                Jyouken = "学年=" & fncNumLiteral(TxtGakunen.Text)
            End If
        End If
        If Not String.IsNullOrEmpty(TxtKumi.Text) Then
            If Not String.IsNullOrEmpty(Jyouken) Then
                Jyouken &= " and クラス=" & fncNumLiteral(TxtKumi.Text)
            Else
                Jyouken = "クラス=" & fncNumLiteral(TxtKumi.Text)
            End If
        End If
        If Not String.IsNullOrEmpty(TxtBango.Text) Then
            If Not String.IsNullOrEmpty(Jyouken) Then
                Jyouken &= " and 番号=" & fncNumLiteral(TxtBango.Text)
            Else
                Jyouken = "番号=" & fncNumLiteral(TxtBango.Text)
            End If
        End If

        ' When other conditions exist, TxtChosi may hold several SSEQ values separated by line
        ' breaks, tabs or commas; with no other condition, the whole text is parsed as a single
        ' value.
        If Not String.IsNullOrEmpty(TxtChosi.Text) Then
            If Not String.IsNullOrEmpty(Jyouken) Or Len(Jyouken) > 0 Then
                Dim strJyoken2 As String
                strJyoken2 = Replace(TxtChosi.Text, vbLf, ",")
                strJyoken2 = Replace(strJyoken2, vbCr, ",")
                strJyoken2 = Replace(strJyoken2, vbTab, ",")
                strJyoken2 = Replace(strJyoken2, " ", "")
                strJyoken2 = Replace(strJyoken2, vbCr, "")
                ' The trailing comma means Split always ends with an empty element, so one value
                ' gives two elements and n values give at least n+1.
                If Strings.Right(strJyoken2, 1) <> "," Then
                    strJyoken2 &= ","
                End If
                ' Example: "12" + CRLF + "15" becomes "12,,15,", splits to 12, "", 15, "" (UBound
                ' 3), and the loop below skips the blanks, producing " (  長子SSEQ=12 Or 長子SSEQ=15
                ' )"; a single "12" gives UBound 1 and "長子SSEQ=12".
                Dim arystrJyouken() As String = Split(strJyoken2, ",")
                '
                If UBound(arystrJyouken) = 0 Then
                    Jyouken &= " and 長子SSEQ=" & fncNumLiteral(TxtChosi.Text)
                ElseIf UBound(arystrJyouken) = 1 Then
                    If Not String.IsNullOrEmpty(arystrJyouken(0)) Then
                        Jyouken &= " and 長子SSEQ=" & fncNumLiteral(arystrJyouken(0).ToString)
                    End If
                Else
                    For i As Integer = 0 To UBound(arystrJyouken) - 1
                        If Not String.IsNullOrEmpty(arystrJyouken(i)) Then
                            If String.IsNullOrEmpty(stmp) Or Len(stmp) = 0 Then
                                stmp &= " (  長子SSEQ=" & fncNumLiteral(arystrJyouken(i).ToString)
                            Else
                                stmp &= " Or 長子SSEQ=" & fncNumLiteral(arystrJyouken(i).ToString)
                            End If
                        End If
                    Next
                    If String.IsNullOrEmpty(stmp) Or Len(stmp) = 0 Then
                        '次の条件 & も無し
                    Else
                        stmp &= " )"
                        Jyouken &= " and " & stmp
                    End If
                End If
            Else
                Jyouken = "長子SSEQ=" & fncNumLiteral(TxtChosi.Text)
            End If
        End If
        If Not String.IsNullOrEmpty(CmbHimoku.Text) Then
            If Not String.IsNullOrEmpty(Jyouken) Then
                ' Single quotes are doubled so the item name remains one string literal.
                Jyouken &= " and 費目名='" & Replace(CmbHimoku.Text.Trim, "'", "''") & "'"
            Else
                Jyouken = "費目名='" & Replace(CmbHimoku.Text.Trim, "'", "''") & "'"
            End If
        End If
        ' Each sibling choice restricts SSEQ through a subquery on 生徒台帳 for the same year, using
        ' its 長子区分 and よび2 values.
        If Cmb末子.Text = "長子" Then '0116
            Jyouken &= " and SSEQ in (select SSEQ from 生徒台帳 WHERE 年度=" & TxtNendo.Text & " and 長子区分=1)"
        ElseIf Cmb末子.Text = "長子　兄弟有" Then '0116
            Jyouken &= " and SSEQ in (select SSEQ from 生徒台帳 WHERE 年度=" & TxtNendo.Text & " and 長子区分=1 and よび2='1')"
        ElseIf Cmb末子.Text = "末子　兄弟有" Then '0116
            Jyouken &= " and SSEQ in (select SSEQ from 生徒台帳 WHERE 年度=" & TxtNendo.Text & " and 長子区分<>1 and よび2='999')"
        ElseIf Cmb末子.Text = "末子" Then '0116
            Jyouken &= " and SSEQ in (select SSEQ from 生徒台帳 WHERE 年度=" & TxtNendo.Text & " and よび2='999')"
        ElseIf Cmb末子.Text = "長子以外　兄弟有" Then '0116
            Jyouken &= " and SSEQ in (select SSEQ from 生徒台帳 WHERE 年度=" & TxtNendo.Text & " and 長子区分<>1)"
        ElseIf Cmb末子.Text = "末子以外　兄弟有" Then '0116
            Jyouken &= " and SSEQ in (select SSEQ from 生徒台帳 WHERE 年度=" & TxtNendo.Text & " and よび2<>'999')"
        End If
        '
        If Not String.IsNullOrEmpty(Jyouken) Then
            Strsql &= " where " & Jyouken
        End If
        Dim order As String
        ' When several SSEQ values were given (stmp not empty), rows are ordered by 長子SSEQ first
        ' so that each sibling group stays together.
        If String.IsNullOrEmpty(stmp) Or Len(stmp) = 0 Then
            order = "年度,学年 desc,クラス,番号,区分,費目CD"
        Else
            order = "年度,長子SSEQ,学年 desc,クラス,番号,区分,費目CD"
        End If
        If Not String.IsNullOrEmpty(order) Then
            Strsql &= " order by " & order
        End If
            ' Any exception while building the clause, including a FormatException from
            ' fncNumLiteral, goes to the message box before a query is run.
            sub納入金Ｄパス(Strsql)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The year and the sibling choice are kept; the other filters are cleared before the list
        ' is reloaded.
        TxtGakunen.Text = ""
        TxtKumi.Text = ""
        TxtBango.Text = ""
        CmbHimoku.Text = ""
        TxtChosi.Text = ""
        Button1_Click(Me, Nothing)
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.Dispose()
    End Sub

    '<<<*** 更　新　***>>>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        If MessageBox.Show("表示内容で更新しますか？", "確認", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        ' EndEdit and clearing CurrentCell commit any cell still being edited into DtNou before it
        ' is saved.
        DDgvEx1.EndEdit()
        Dim dgCell As DataGridViewCell
        dgCell = DDgvEx1.CurrentCell
        DDgvEx1.CurrentCell = Nothing
        LblProc.Visible = True : LblProc.Update()

        Try
            Using Cn As New OleDb.OleDbConnection
                Cn.ConnectionString = mdl_conn
                Cn.Open()

                ' The fixed select is read through clsDB, its rows are cleared, and its table is
                ' then replaced by DtNou, so update receives the grid's table rather than the rows
                ' that were read.
                Strsql = "select * from 納入計画パ where 年度=9900"
                Cdb = New clsDB(Strsql) : Cdb.pConn = Cn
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

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        If MessageBox.Show("データを再作成します。", "確認", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        LblProc.Visible = True : LblProc.Update()
        ' Empty and zero arguments apply no SSEQ, grade, class or item condition, so every pattern
        ' row of the year is deleted and rebuilt.
        subパターン作成("", 0, 0, 0)
        LblProc.Visible = False
        Button1_Click(Me, Nothing)
    End Sub
    ''' <summary>
    ''' Deletes the pattern rows that match the given conditions, then lets clsKeikaku rebuild them
    ''' under the same conditions; "" or 0 leaves a condition out. For example, pGakunen=2 and
    ''' pHimokuCd=5 delete with "年度=&lt;year&gt; and 学年=2 and 費目CD=5".
    ''' </summary>
    Private Sub subパターン作成(ByVal pSSEQ As String, ByVal pGakunen As Integer, ByVal pKumi As Integer, ByVal pHimokuCd As Integer)
        Dim Dcom As New System.Data.OleDb.OleDbCommand
        Dim DT As New DataTable
        Dim DV As New DataView
        Dim Dt計画 As New DataTable
        Dim Dv計画 As New DataView
        '        
        '<<< *** 計画データ(パターン) クリア* >>>
        '
        Using Cn As New OleDb.OleDbConnection
            Cn.ConnectionString = mdl_conn
            Cn.Open()

            Strsql = "delete from 納入計画パ where 年度=" & TxtNendo.Text.Trim
            If pSSEQ <> "" Then
                Strsql &= " and SSEQ=" & pSSEQ
            End If
            If pGakunen <> 0 Then
                Strsql &= " and 学年=" & pGakunen.ToString
            End If
            If pKumi <> 0 Then
                Strsql &= " and クラス=" & pKumi.ToString
            End If
            If pHimokuCd <> 0 Then
                Strsql &= " and 費目CD=" & pHimokuCd.ToString
            End If
            'クリア実行
            Dcom = Cn.CreateCommand
            Dcom.CommandText = Strsql
            Dcom.ExecuteNonQuery()
            '
            ' *** 計画データ作成* 
            '
            Dim k As New clsKeikaku
            k.PpNendo = TxtNendo.Text
            k.PpJidoSSeq = pSSEQ
            k.PpGakunen = pGakunen
            k.PpKumi = pKumi
            k.PpHimoku = pHimokuCd
            k.MakeKeikakiP()
            ' The generated table replaces DtNou and is written with the same clsDB swap used by
            ' Button5.
            DtNou = k.PpKekkaTbl
            Strsql = "select * from 納入計画パ where 年度=9900"
            Cdb = New clsDB(Strsql) : Cdb.pConn = Cn
            Cdb.read()
            Cdb.pTable.Rows.Clear()
            Cdb.pTable = DtNou
            Cdb.update()
            ' An empty result is reported separately from a successful update.
            If DtNou.Rows.Count > 0 Then
                MessageBox.Show("計画データ(パターン)更新が終了しました。")
            Else
                MessageBox.Show("納入計画データを確認してください。")
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Column positions are fixed: 8–19 are the month amounts, 20 is their total, and named columns
    ''' are sized or hidden.
    ''' </summary>
    Private Sub subDrvFormat()
        Dim i As Integer
        For i = 0 To DtNou.Columns.Count - 1
            DDgvEx1.Columns(i).DefaultCellStyle.Font = New Font("MS UI Gothic", 10)
            DDgvEx1.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
        Next
        For i = 0 To DDgvEx1.RowCount - 1
            ' Rows whose 費目CD equals 1 are shaded.
            If DDgvEx1.Rows(i).Cells("費目CD").Value = 1 Then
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
        DDgvEx1.Columns("SSEQ").Visible = False
        For i = 8 To 20
            DDgvEx1.Columns(i).Width = 60
            DDgvEx1.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DDgvEx1.Columns(i).DefaultCellStyle.Format = "#,##0"
        Next
        ' The total is read-only because DDgvEx1_CellValueChanged recalculates it.
        DDgvEx1.Columns(20).ReadOnly = True
    End Sub

    ''' <summary>
    ''' Maps a month to its grid column: April–December add 4 (4→8, 12→16), and January–March first
    ''' add 12 (1→17, 3→19).
    ''' </summary>
    Private Function subTIX(ByVal a As Integer) As Integer
        If a <= 3 Then
            a += 12
        End If
        Return a + 4
    End Function

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim F As New frmSelectJido
        F.PPNendo = TxtNendo.Text
        F.ShowDialog()
        StrJidoHenko = F.PPKakka
        If StrJidoHenko <> "" Then
            ' The chosen student's rows are rebuilt only after confirmation, but the list is
            ' reloaded either way.
            If MessageBox.Show(F.PPKakkaName & "　さんのデータを変更します。", "確認", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                subパターン作成(StrJidoHenko, 0, 0, 0)
            End If
        End If
        Button1_Click(Me, Nothing)
    End Sub

    Private Sub TxtChosi_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtChosi.DoubleClick
        Dim F As New frmSelectJido '2016
        F.PPNendo = TxtNendo.Text
        F.ShowDialog()
        ' Fills the sibling filter with the selection from the dialog, which may be empty if
        ' nothing was chosen.
        TxtChosi.Text = F.PPKakka
    End Sub

    Private Sub DDgvEx1_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DDgvEx1.CellEnter
        ' IME input is turned on only for column 3, and editing starts as soon as a cell there is
        ' entered; other columns need a keystroke or F2.
        If e.ColumnIndex = 3 Then
            DDgvEx1.ImeMode = ImeMode.On
            DDgvEx1.EditMode = DataGridViewEditMode.EditOnEnter
        Else
            DDgvEx1.ImeMode = ImeMode.Disable
            DDgvEx1.EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
        End If
    End Sub

    Private Sub DDgvEx1_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DDgvEx1.CellValueChanged
        Dim i As Integer
        ' A change in any month column recalculates column 20; column 20 itself is excluded, so
        ' writing the total does not re-enter this sum.
        If e.ColumnIndex > 7 AndAlso e.ColumnIndex < 20 Then
            Dim dec As Decimal = 0
            Dim dec2 As Decimal = 0
            For i = 8 To 19
                ' A non-numeric month value is reset to 0 and counted as 0; that assignment raises
                ' this event again, but the cell is then numeric.
                If IsNumeric(DDgvEx1.Rows(e.RowIndex).Cells(i).Value) Then
                    dec = DDgvEx1.Rows(e.RowIndex).Cells(i).Value
                Else
                    dec = 0
                    DDgvEx1.Rows(e.RowIndex).Cells(i).Value = 0
                End If
                dec2 += dec
            Next
            DDgvEx1.Rows(e.RowIndex).Cells(20).Value = dec2
        End If
    End Sub

    ''' <summary>
    ''' Adds the entered amount, which may be negative, to one month column in every displayed row
    ''' and clamps results below 0 to 0.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim iix As Integer
        Dim dec As Decimal
        Dim i As Integer
        If Not IsNumeric(TxtChoMonth.Text) Then
            MessageBox.Show("調整月は1～12を入力してください。")
            Return
        End If
        If CInt(TxtChoMonth.Text) < 1 OrElse CInt(TxtChoMonth.Text) > 12 Then
            MessageBox.Show("調整月は1～12を入力してください。")
            Return
        End If
        iix = CInt(TxtChoMonth.Text)
        If Not IsNumeric(TxtChoKingaku.Text) Then
            MessageBox.Show("調整金額は数値を入力してください。")
            Return
        End If
        dec = TxtChoKingaku.Text
        If MessageBox.Show(TxtChoMonth.Text & "月の額に " & TxtChoKingaku.Text & " 円 加算します。", "確認", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            ' Same mapping as subTIX: month 4 → column 8, month 2 → 6 + 12 = 18.
            Dim iCol As Integer = iix + 4
            If iix < 4 Then '　翌年度は　12 加算
                iCol += 12
            End If
            ' Pending edits are committed first so the addition starts from the values actually
            ' shown; each new value fires CellValueChanged, keeping totals current.
            DDgvEx1.EndEdit()
            Me.Validate()
            For i = 0 To DDgvEx1.Rows.Count - 1
                DDgvEx1.Rows(i).Cells(iCol).Value += CDec(TxtChoKingaku.Text)
                If CDec(DDgvEx1.Rows(i).Cells(iCol).Value) < 0 Then
                    DDgvEx1.Rows(i).Cells(iCol).Value = 0
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Shows a message for values the grid cannot convert, such as text in a numeric column.
    ''' </summary>
    Private Sub DDgvEx1_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DDgvEx1.DataError
        MessageBox.Show("数値を入力してください。")
        e.Cancel = False
        Return
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Dim p As New frmKeikakuJouken
        p.ShowDialog()
        IntGakunenHi = p.PpGakunen
        IntKumiHi = p.PpKumi
        IntHimokuCdHi = p.PpHimokuCD
        ' Rows are rebuilt only when the condition dialog reports PpJikko and the user confirms;
        ' the list is reloaded in every case.
        If p.PpJikko Then
            If MessageBox.Show("データを変更します。", "確認", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                subパターン作成("", IntGakunenHi, IntKumiHi, IntHimokuCdHi)
            End If
        Else
            '何もしない
        End If
        Button1_Click(Me, Nothing)
    End Sub

    Private Sub Btn文字更新_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn文字更新.Click
        Dim do_cell As DataGridViewCell, stmp As String
        If DDgvEx1.CurrentCell Is Nothing Then
            MessageBox.Show("セルが選択されていません")
            Exit Sub
        End If
        ' Only a month column (8–19) can be updated, and only the selected cells in the same
        ' column as the current cell are changed.
        Dim intX As Integer = DDgvEx1.CurrentCell.ColumnIndex
        If intX < 8 OrElse intX > 19 Then Exit Sub
        '月の列
        TxtMoji.Text = StrConv(TxtMoji.Text.Trim, vbNarrow)
        If Not IsNumeric(TxtMoji.Text.Trim) Then
            MessageBox.Show("数値を入力してください")
            Exit Sub
        End If
        For Each do_cell In DDgvEx1.SelectedCells
            If do_cell.ColumnIndex = intX Then
                stmp = Strings.Left(TxtMoji.Text.Trim, 1)
                ' A leading sign makes the text an adjustment, added numerically by late binding
                ' and clamped at 0 (1000 with "-1500" gives 0); any other number replaces the
                ' value.
                If stmp = "-" Or stmp = "+" Then
                    do_cell.Value += TxtMoji.Text.Trim
                    If CDec(do_cell.Value) < 0 Then
                        do_cell.Value = 0
                    End If
                Else
                    do_cell.Value = TxtMoji.Text.Trim
                End If
            End If
        Next
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Dim f As New frmPrnDaichosHimoku
        f.ShowDialog()
    End Sub
    Private Sub pasteExl(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DDgvEx1.KeyDown
        ' Pastes tab- and line-separated clipboard text, such as a copied spreadsheet range,
        ' starting at the top-left of the selection.
        If e.Control = True And e.KeyCode = Keys.V Then
            Try
                If DDgvEx1.CurrentCell Is Nothing Then
                    MessageBox.Show("セルが選択されていません")
                    Exit Sub
                End If
                'クリップボードから文字列を取得する
                Dim data As String = Clipboard.GetText()
                Dim val_ar() As String = Split(data, vbCrLf)
                ' A trailing CRLF would add an empty last line, so it is not counted in maxRow.
                Dim maxRow As Integer = UBound(Split(data, vbCrLf)) + 1  '最後が改行コードの場合必要
                If Strings.Right(data, Len(vbCrLf)) = vbCrLf Then
                    maxRow -= 1
                    '今回貼り付ける行数 
                End If
                Dim lst As New List(Of String)
                ' Splitting on CR alone leaves a leading LF on every line after the first;
                ' Integer.Parse accepts it as leading white space, and a cell that is only LF is
                ' treated as empty.
                For Each locStr As String In Clipboard.GetText().Split(vbCr)
                    lst.Add(locStr.ToString)
                Next
                Dim sCol, sRow As Integer '貼り付けセルの行列位置
                sCol = DDgvEx1.CurrentCell.ColumnIndex
                sRow = DDgvEx1.CurrentCell.RowIndex
                Dim mCols, mRows As Integer '貼り付け範囲の行列最大に使用
                mCols = DDgvEx1.CurrentCell.ColumnIndex
                mRows = DDgvEx1.CurrentCell.RowIndex
                For Each cell As DataGridViewCell In DDgvEx1.SelectedCells
                    If sCol > cell.ColumnIndex Then
                        sCol = cell.ColumnIndex
                    End If
                    If sRow > cell.RowIndex Then
                        sRow = cell.RowIndex
                    End If
                    If mCols < cell.ColumnIndex Then
                        mCols = cell.ColumnIndex
                    End If
                    If mRows < cell.RowIndex Then
                        mRows = cell.RowIndex
                    End If
                Next
                Dim iMaxRow As Integer = DDgvEx1.RowCount
                ' With a single cell selected, the paste area extends to column 19 and the last
                ' row; otherwise it is clipped to the selection's bounding box.
                If sCol = mCols Then
                    If sRow = mRows Then
                        mCols = 19
                        mRows = iMaxRow
                    End If
                End If
                If sCol >= 8 AndAlso sCol <= 19 Then
                    Dim i, ii, iCnt As Integer

                    iCnt = 0
                    ' Example: current cell at column 10, row 3 and two clipboard lines of three
                    ' values fill columns 10–12 in rows 3–4; values are clipped at column 19 and
                    ' at the last grid row.
                    For ii = 0 To maxRow
                        If sRow + ii >= iMaxRow Then Exit For
                        If sRow + ii > mRows Then Exit For
                        i = 0
                        For Each val As String In lst(ii).ToString.Split(vbTab)
                            If sCol + i > 19 Then Exit For
                            If sCol + i > mCols Then Exit For
                            If String.IsNullOrEmpty(val.ToString) Then
                                DDgvEx1(sCol + i, sRow + ii).Value = 0
                            Else
                                If val.ToString = vbLf Then
                                    DDgvEx1(sCol + i, sRow + ii).Value = 0
                                Else
                                    ' Thousands separators are removed, so "1,200" is stored as
                                    ' 1200; non-integer text throws and is caught below.
                                    DDgvEx1(sCol + i, sRow + ii).Value = Integer.Parse(Replace(val.ToString, ",", ""))
                                End If
                            End If
                            iCnt += 1
                            i += 1
                        Next
                        ' The loop stops after line maxRow - 1, so at most the counted lines are
                        ' pasted.
                        If ii >= maxRow - 1 Then
                            Exit For
                        End If
                    Next
                ElseIf sCol = 21 Then
                    Dim i, ii, iCnt As Integer
                    For ii = 0 To maxRow
                        i = 0
                        For Each val As String In lst(ii).ToString.Split(vbTab)
                            If sCol + i > 21 Then Exit For
                            If String.IsNullOrEmpty(val.ToString) Then
                                DDgvEx1(sCol + i, sRow + ii).Value = ""
                            Else
                                If val.ToString = vbLf Then
                                    DDgvEx1(sCol + i, sRow + ii).Value = ""
                                Else
                                    DDgvEx1(sCol + i, sRow + ii).Value = val.ToString
                                End If
                            End If
                            iCnt += 1
                            i += 1
                        Next
                        If ii >= maxRow - 1 Then
                            Exit For
                        End If
                    Next
                ElseIf sCol = 5 Then
                    Dim val_col() As String = lst(0).ToString.Split(vbTab)
                    If String.IsNullOrEmpty(val_col(0).ToString) Then
                        DDgvEx1(sCol, sRow).Value = ""
                    Else
                        If val_col(0).ToString = vbLf Then
                            DDgvEx1(sCol, sRow).Value = ""
                        Else
                            DDgvEx1(sCol, sRow).Value = val_col(0).ToString
                        End If
                    End If

                Else
                    MessageBox.Show("貼付許可 範囲外です : 列番号 " & sCol)
                    Exit Sub
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End If
    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        Dim iOK, iERR As Decimal
        Dim DT As New DataTable
        Dim DV As New DataView
        Dim Dt計画 As New DataTable
        Dim Dv計画 As New DataView
        '
        '<<< *** 初期処理* >>>
        '
        If DtNou.Rows.Count = 0 Then
            MsgBox("削除するにはまず抽出を行ってください。" & vbLf & "表示された計画データ(パターン) を削除します。" & vbLf, vbExclamation, "確認")
            Exit Sub
        Else
            If MessageBox.Show("表示した計画データ(パターン) を削除しますか？" & vbLf & _
                               " 削除件数：" & DtNou.Rows.Count & "件" & vbLf, "確認", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                If MessageBox.Show("完全に削除されます。本当に削除しますか？", "確認", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                Else
                    Exit Sub
                End If
            Else
                Exit Sub
            End If
        End If

        ' Commits edits and clears the current cell before DtNou's NSEQ values are read.
        DDgvEx1.EndEdit()
        Dim dgCell As DataGridViewCell
        dgCell = DDgvEx1.CurrentCell
        DDgvEx1.CurrentCell = Nothing
        LblProc.Visible = True : LblProc.Update()

        Try
            Using Cn As New OleDb.OleDbConnection
                Cn.ConnectionString = mdl_conn
                Cn.Open()

                Strsql = "select * from 納入計画パ"
                Dim order As String = ""
                If IsNumeric(TxtNendo.Text) Then
                    order = "年度=" & TxtNendo.Text.Trim
                End If
                If Not String.IsNullOrEmpty(order) Then
                    Strsql &= " order by " & order
                End If
                ' All pattern rows are copied and AcceptChanges marks them unchanged, so only the
                ' Delete calls below register as changes.
                Cdb = New clsDB(Strsql) : Cdb.pConn = Cn : Cdb.read()
                Dt計画 = Cdb.pTable.Copy
                Dt計画.AcceptChanges()
                Dv計画 = New DataView(Dt計画)
                Dim i As Integer
                For i = 0 To DtNou.Rows.Count - 1
                    Dv計画.RowFilter = ""
                    ' Each displayed row is matched by NSEQ; a match is marked deleted and counted
                    ' in iOK, and a displayed row with no match is counted in iERR.
                    Dv計画.RowFilter = "NSEQ=" & DtNou.Rows(i)("NSEQ").ToString
                    If Dv計画.Count > 0 Then
                        Dv計画.Item(0).Delete()
                        iOK += 1
                    Else
                        iERR += 1
                    End If
                Next
            End Using

        Catch ex As Exception
            MessageBox.Show("計画データ(パターン) 削除処理失敗しました。" & vbLf & ex.Message & vbLf & "削除処理を中止します。" & vbLf, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Button1_Click(Me, Nothing)
            LblProc.Update()
            LblProc.Visible = False
            Exit Sub
        End Try
        LblProc.Update()
        '
        'update
        '
        Try
            Using Cn As New OleDb.OleDbConnection
                Cn.ConnectionString = mdl_conn
                Cn.Open()

                Strsql = "select * from 納入計画パ where 年度=9900"
                Cdb = New clsDB(Strsql) : Cdb.pConn = Cn : Cdb.read()
                ' DataTable.Copy keeps the deleted row states, so update receives the deletions
                ' marked above.
                Cdb.pTable = Dt計画.Copy
                Cdb.update()
                MessageBox.Show("計画データ(パターン) 削除処理 終了" & vbLf & iOK & "件 削除しました。" & vbLf, "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Button1_Click(Me, Nothing)
            End Using
        Catch ex As Exception
            MessageBox.Show("計画データ(パターン) 削除処理失敗しました。" & vbLf & ex.Message & vbLf & "計画データ(台帳) 要確認" & vbLf, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
        LblProc.Update()
        LblProc.Visible = False
    End Sub

    Private Sub Label5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label5.Click
        If DtNou.Rows.Count = 0 Then
            Exit Sub
        End If
        ' Column 0's sort mode decides the toggle; subDrvFormat leaves columns not sortable, so
        ' the first click enables sorting on every column and the next click disables it.
        If DDgvEx1.Columns(0).SortMode = DataGridViewColumnSortMode.Automatic Then
            For i As Integer = 0 To DtNou.Columns.Count - 1
                DDgvEx1.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        Else
            For i As Integer = 0 To DtNou.Columns.Count - 1
                DDgvEx1.Columns(i).SortMode = DataGridViewColumnSortMode.Automatic
            Next
        End If
    End Sub
End Class
