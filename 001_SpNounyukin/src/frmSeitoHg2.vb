''' <summary>
''' Maintains one school year's pupil ledger (生徒台帳) in an editable grid: pupils are searched and
''' sorted, then edited by hand, through picker dialogs, by pasting from the clipboard or by bulk
''' fill. Records that share a phone number or a bank account are grouped into households, with the
''' highest-grade pupil as 長子, and the result is saved back. Every search passes its SQL through
''' sub納入金Ｄパス, which loads DtSeito and binds it to DDgvEx1. Grid edits therefore land in DtSeito,
''' and Button5_Click saves that table's pending changes. Btn長子_Click chains Button6_Click (number
''' padding and kana normalisation), the household pass and then Button5_Click. Button7_Click
''' rereads the year to print a two-column household check sheet.
''' </summary>
Public Class frmSeitoHg2

    ''' <summary>
    ''' Shared by every method that reads data: each one builds a new clsDB from Strsql, gives it an
    ''' open connection and copies pTable from it.
    ''' </summary>
    Dim Cdb As clsDB
    ''' <summary>
    ''' Shared SQL text. sub納入金Ｄパス falls back to whatever query was stored here last when it is
    ''' passed an empty string.
    ''' </summary>
    Dim Strsql As String
    ''' <summary>
    ''' The grid's data source and the table that Button5_Click saves. Its columns follow the select
    ''' list in Button1_Click, and the grid's column indexes 0–17 depend on that order.
    ''' </summary>
    Dim DtSeito As New DataTable
    Dim DtTiku As New DataTable
    ''' <summary>
    ''' Filtered in TxtChikuCd_Validated to turn a typed 地区CD into 地区名 without another database
    ''' round trip.
    ''' </summary>
    Dim DvTiku As New DataView

    ''' <summary>
    ''' Sets the year box, caches the 地区 list for code lookups and fills the sort combos. It does
    ''' not load any pupils until Button1_Click runs.
    ''' </summary>
    Private Sub frmSeito_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Lbl長子設定を実行.Text = ""

        TxtNendo.Text = mdl_西暦年度

        Try
            Using con As New OleDb.OleDbConnection
                con.ConnectionString = mdl_conn
                con.Open()

                ''年度リストの作成
                Strsql = "select 地区CD,地区名 from 地区"
                Strsql += " order by 地区CD"

                Cdb = New clsDB(Strsql)
                Cdb.pConn = con
                Cdb.read()
                ' The table is copied so that DtTiku stays usable after the connection is disposed
                ' at End Using.
                DtTiku = Cdb.pTable.Copy
                DvTiku = New DataView(DtTiku)
            End Using

            ' Runs after the Try-block query, so the combos stay empty if that query throws.
            Subコンボセット()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Form1_Loadでエラー")
        End Try
    End Sub

    ''' <summary>
    ''' Runs a query into DtSeito, binds it to the grid and formats the columns. Columns are set by
    ''' position, so the query must return the 18 columns of Button1_Click's select list in that
    ''' order.
    ''' </summary>
    Private Sub sub納入金Ｄパス(ByVal para As String)

        Using con As New OleDb.OleDbConnection

            con.ConnectionString = mdl_conn
            con.Open()

            ' When para is empty, Strsql is left unchanged and the previous query runs again.
            If String.IsNullOrEmpty(para) Then
            Else
                Strsql = para
            End If

            Cdb = New clsDB(Strsql)
            Cdb.pConn = con
            Cdb.read()
            DtSeito = Cdb.pTable.Copy
            DDgvEx1.DataSource = DtSeito
            DDgvEx1.Columns(1).Frozen = True
            Lbl人数.Text = DtSeito.Rows.Count.ToString + " 名"

            For i As Integer = 0 To DtSeito.Columns.Count - 1
                DDgvEx1.Columns(i).DefaultCellStyle.Font = New Font("MS UI Gothic", 10)
            Next


            ' Column 0 is SSEQ. It stays in the table for saving and for 長子SSEQ links, but it is
            ' hidden from the user.
            DDgvEx1.Columns(0).Visible = False
            DDgvEx1.Columns(1).Width = 40
            DDgvEx1.Columns(2).Width = 55
            DDgvEx1.Columns(3).Width = 40
            DDgvEx1.Columns(4).Width = 100
            DDgvEx1.Columns(5).Width = 100
            DDgvEx1.Columns(6).Width = 100
            DDgvEx1.Columns(7).Width = 70
            DDgvEx1.Columns(8).Width = 70
            DDgvEx1.Columns(9).Width = 50
            DDgvEx1.Columns(10).Width = 80
            DDgvEx1.Columns(11).Width = 120
            DDgvEx1.Columns(12).Width = 50
            DDgvEx1.Columns(13).Width = 50
            DDgvEx1.Columns(14).Width = 50
            DDgvEx1.Columns(15).Width = 80
            DDgvEx1.Columns(16).Width = 80


            ' Yellow marks the two columns that are filled by double-click pickers (see
            ' DDgvEx1_CellDoubleClick).
            DDgvEx1.Columns("納入パターン").DefaultCellStyle.BackColor = Color.Yellow
            DDgvEx1.Columns("長子児童").DefaultCellStyle.BackColor = Color.Yellow

            DDgvEx1.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DDgvEx1.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DDgvEx1.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DDgvEx1.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DDgvEx1.Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DDgvEx1.Columns(13).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DDgvEx1.Columns(14).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            ' Header-click sorting is turned off, so rows keep the ORDER BY order built in
            ' Button1_Click.
            For i As Integer = 0 To DDgvEx1.ColumnCount - 1
                DDgvEx1.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            Next

            DDgvEx1.Columns(5).Frozen = True
        End Using

    End Sub

    ''' <summary>
    ''' Fills CmbSort1–3 with identical lists. Each item is a 生徒台帳 column name, because
    ''' Button1_Click pastes the text straight into ORDER BY. The first item is blank, meaning no
    ''' sort key at that level.
    ''' </summary>
    Private Sub Subコンボセット()

        For Each con As Control In Me.Controls

            ' The controls are matched by name, so only combos placed directly on the form, not
            ' inside containers, are filled.
            If con.Name = "CmbSort1" Or con.Name = "CmbSort2" Or con.Name = "CmbSort3" Then
                Dim cmb As ComboBox = con
                cmb.Items.Add("")
                cmb.Items.Add("学年")
                cmb.Items.Add("クラス")
                cmb.Items.Add("番号")
                cmb.Items.Add("電話番号")
                cmb.Items.Add("郵便番号")
                cmb.Items.Add("住所")
                cmb.Items.Add("口座番号")
            End If
        Next

        ' The default order is 学年, then クラス, then 番号.
        CmbSort1.Text = "学年"
        CmbSort2.Text = "クラス"
        CmbSort3.Text = "番号"
    End Sub


    ''' <summary>
    ''' Builds the search SQL from the filter boxes and sort combos, then loads it through
    ''' sub納入金Ｄパス. Any exception, including FncNumLiteral's FormatException, is shown in a message
    ''' box and the grid keeps its old contents.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Try
            Strsql = "select SSEQ,学年,クラス,番号,児童名,保護者名,電話番号,銀行NO,支店NO,種目,口座番号,口座名義カナ,徴収区分,納入パターン,長子区分,長子児童,長子SSEQ,よび2 from 生徒台帳"
            Dim strwhere As String = ""
            ' A non-numeric year is dropped silently, so the search then covers every year.
            If IsNumeric(TxtNendo.Text) Then
                strwhere = "年度=" + TxtNendo.Text.Trim
            End If

            ' Each filter is joined with " and " after the first one. For example, 学年 " 3 " and
            ' クラス "2" with no other filter give "where 学年=3 and クラス=2".
            If Not String.IsNullOrEmpty(TxtChikuCd.Text) Then
                If Not String.IsNullOrEmpty(strwhere) Then
                    strwhere = strwhere + " and 地区CD=" + FncNumLiteral(TxtChikuCd.Text)
                Else
                    strwhere = "地区CD=" + FncNumLiteral(TxtChikuCd.Text)
                End If
            End If
            If Not String.IsNullOrEmpty(TxtGakunen.Text) Then
                If Not String.IsNullOrEmpty(strwhere) Then
                    strwhere = strwhere + " and 学年=" + FncNumLiteral(TxtGakunen.Text)
                Else
                    strwhere = "学年=" + FncNumLiteral(TxtGakunen.Text)
                End If
            End If
            If Not String.IsNullOrEmpty(TxtKumi.Text) Then
                If Not String.IsNullOrEmpty(strwhere) Then
                    strwhere = strwhere + " and クラス=" + FncNumLiteral(TxtKumi.Text)
                Else
                    strwhere = "クラス=" + FncNumLiteral(TxtKumi.Text)
                End If
            End If
            If Not String.IsNullOrEmpty(TxtName.Text) Then
                ' Double quotes delimit the LIKE pattern, so any double quote typed into the name
                ' box is doubled. The % on both sides makes it a substring match.
                Dim strName As String = TxtName.Text.Trim.Replace(Chr(34), Chr(34) + Chr(34))
                If Not String.IsNullOrEmpty(strwhere) Then
                    strwhere = strwhere + " and (児童名 like " + Chr(34) + "%" + strName + "%" + Chr(34) + ")"
                Else
                    strwhere = "(児童名 like " + Chr(34) + "%" + strName + "%" + Chr(34) + ")"
                End If
            End If

            If Not String.IsNullOrEmpty(strwhere) Then
                Strsql += " where " + strwhere
            End If
            ' strwhere is reused here to collect the ORDER BY list.
            strwhere = ""

            ' Blank combos are skipped. For example, 学年, blank, 番号 gives "order by 学年 asc,番号 asc".
            If Not String.IsNullOrEmpty(CmbSort1.Text) Then
                strwhere = CmbSort1.Text + " asc"
            End If
            If Not String.IsNullOrEmpty(CmbSort2.Text) Then
                If Not String.IsNullOrEmpty(strwhere) Then
                    strwhere = strwhere + "," + CmbSort2.Text + " asc"
                Else
                    strwhere = CmbSort2.Text + " asc"
                End If
            End If
            If Not String.IsNullOrEmpty(CmbSort3.Text) Then
                If Not String.IsNullOrEmpty(strwhere) Then
                    strwhere = strwhere + "," + CmbSort3.Text + " asc"
                Else
                    strwhere = CmbSort3.Text + " asc"
                End If
            End If

            If Not String.IsNullOrEmpty(strwhere) Then
                Strsql += " order by " + strwhere
            End If

            sub納入金Ｄパス(Strsql)

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Turns a filter box value into a numeric SQL literal. Only a leading sign and a decimal point
    ''' are accepted, parsed with invariant culture after trimming, so " 03 " becomes "3". Anything
    ''' else, such as "3a" or "1,000", throws FormatException with the numeric-input message.
    ''' </summary>
    Private Function FncNumLiteral(ByVal value As String) As String
        Dim num As Decimal
        If Not Decimal.TryParse(value.Trim, System.Globalization.NumberStyles.AllowLeadingSign Or System.Globalization.NumberStyles.AllowDecimalPoint, System.Globalization.CultureInfo.InvariantCulture, num) Then
            Throw New FormatException("数値を入力してください。")
        End If
        ' Decimal keeps the scale of its input, so "1.50" comes back as "1.50" and not "1.5".
        Return num.ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' Clears the 地区, 学年, クラス and name filters and searches again. The year and the sort order are
    ''' kept.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        TxtChikuCd.Text = ""
        LblChikuMei.Text = ""

        TxtGakunen.Text = ""
        TxtKumi.Text = ""
        TxtName.Text = ""

        ' Passing Nothing for e is harmless because Button1_Click never reads its arguments.
        Button1_Click(Me, Nothing)
    End Sub
    ''' <summary>
    ''' Index 0 is the blank item, so every sort level is cleared and the next search has no ORDER
    ''' BY.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        CmbSort1.SelectedIndex = 0
        CmbSort2.SelectedIndex = 0
        CmbSort3.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Opens the 地区 picker. Its chosen code and name are copied back whether or not anything was
    ''' picked.
    ''' </summary>
    Private Sub TxtChikuCd_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtChikuCd.DoubleClick
        Dim Dsp As New frmSelectvb
        Dsp.PPsql = "select 地区CD,地区名 from 地区 order by 地区CD"
        Dsp.ShowDialog()
        TxtChikuCd.Text = Dsp.PPKakka
        LblChikuMei.Text = Dsp.PPKakkaName
        Dsp.Dispose()
    End Sub
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        MyBase.Dispose()
    End Sub
    ''' <summary>
    ''' Saves DtSeito. The kana column is normalised first, the pending changes are written through
    ''' clsDB, and then 長子SSEQ is pushed to 納入計画 and 納入計画パ for each changed row. The form closes on
    ''' success. On failure it stays open and shows the error.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim ret As Integer = MessageBox.Show("表示内容で更新しますか？", "確認", MessageBoxButtons.YesNo)
        If ret = DialogResult.No Then
            Return
        End If

        ' Clearing and restoring CurrentCell ends the active cell edit, so the value being typed
        ' reaches DtSeito before GetChanges.
        Dim srgc As DataGridViewCell = DDgvEx1.CurrentCell
        DDgvEx1.CurrentCell = Nothing
        DDgvEx1.CurrentCell = srgc

        ' The changed rows are captured before the kana loop below, so the 長子SSEQ updates cover
        ' rows changed by the user or by Btn長子_Click.
        Dim dtmod As New DataTable
        If DtSeito.GetChanges IsNot Nothing Then
            dtmod = New DataTable
            dtmod = DtSeito.GetChanges.Copy
        End If

        LblProc.Visible = True
        LblProc.Update()

        Try

            Using con As New OleDb.OleDbConnection

                con.ConnectionString = mdl_conn
                con.Open()

                ' FncSmBgRep's result replaces 口座名義カナ on every row, not only on changed ones.
                If Not DtSeito Is Nothing Then
                    For i As Integer = 0 To DtSeito.Rows.Count - 1
                        Dim strTemp As String = FncSmBgRep(DtSeito.Rows(i).Item("口座名義カナ").ToString.Trim)
                        DtSeito.Rows(i).Item("口座名義カナ") = strTemp
                    Next
                End If


                ' This query only gives clsDB the 生徒台帳 column layout. Its rows are cleared and
                ' pTable is swapped for DtSeito, so update() then works on DtSeito.
                Strsql = "select SSEQ,学年,クラス,番号,児童名,保護者名,電話番号,銀行NO,支店NO,種目,口座番号,口座名義カナ,徴収区分,納入パターン,長子区分,長子児童,長子SSEQ,よび2 from 生徒台帳 where 年度=9900"
                Cdb = New clsDB(Strsql)
                Cdb.pConn = con
                Cdb.read()
                Cdb.pTable.Rows.Clear()
                Cdb.pTable = DtSeito
                Cdb.update()

                If dtmod IsNot Nothing Then

                    For i As Integer = 0 To dtmod.Rows.Count - 1

                        ' Only numeric 長子SSEQ values are sent. For example, a row with SSEQ 105
                        ' and 長子SSEQ 101 gives "update 納入計画 set 長子SSEQ=101 where SSEQ=105 and 年度="
                        ' followed by the year box.
                        If IsNumeric(dtmod.Rows(i).Item("長子SSEQ").ToString) Then
                            Strsql = "update 納入計画 set 長子SSEQ=" + dtmod.Rows(i).Item("長子SSEQ").ToString + " where SSEQ=" + dtmod.Rows(i).Item("SSEQ").ToString
                            Strsql += " and 年度=" + TxtNendo.Text.Trim
                            Dim cm As New OleDb.OleDbCommand
                            cm = con.CreateCommand
                            cm.CommandText = Strsql
                            cm.ExecuteNonQuery()
                        End If

                    Next

                    ' The same propagation is repeated for 納入計画パ with the same rows and the same
                    ' year.
                    For i As Integer = 0 To dtmod.Rows.Count - 1
                        If IsNumeric(dtmod.Rows(i).Item("長子SSEQ").ToString) Then
                            Strsql = "update 納入計画パ set 長子SSEQ=" + dtmod.Rows(i).Item("長子SSEQ").ToString + " where SSEQ=" + dtmod.Rows(i).Item("SSEQ").ToString
                            Strsql += " and 年度=" + TxtNendo.Text.Trim
                            Dim cm As New OleDb.OleDbCommand
                            cm = con.CreateCommand
                            cm.CommandText = Strsql
                            cm.ExecuteNonQuery()
                        End If

                    Next

                End If

            End Using

            MessageBox.Show("データ更新が終了しました。")
            MyBase.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "更新エラー")
        End Try

        LblProc.Visible = False

    End Sub
    ''' <summary>
    ''' Switches the grid's IME by column: on for 児童名 and 保護者名 (4, 5), half-width katakana for
    ''' 口座名義カナ (11) and off for every other column.
    ''' </summary>
    Private Sub DDgvEx1_CellEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DDgvEx1.CellEnter

        If e.ColumnIndex = 4 Or e.ColumnIndex = 5 Then
            DDgvEx1.ImeMode = ImeMode.[On]
        ElseIf e.ColumnIndex = 11 Then
            DDgvEx1.ImeMode = ImeMode.KatakanaHalf
        Else
            DDgvEx1.ImeMode = ImeMode.Disable
        End If

        DDgvEx1.EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2

    End Sub
    ''' <summary>
    ''' Double-clicking columns 7 (銀行NO), 13 (納入パターン) or 15 (長子児童) opens a picker and writes the
    ''' choice into the current row. Each branch then clears and restores CurrentCell so the grid
    ''' commits and repaints the new values.
    ''' </summary>
    Private Sub DDgvEx1_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DDgvEx1.CellDoubleClick

        ' The bank picker sets 銀行NO and 支店NO together, and only when a bank was actually picked.
        If e.ColumnIndex = 7 Then
            Dim dsp As New frmSelectKinyu
            dsp.PPsql = "select GSEQ,名称,銀行NO,支店NO from 金融機関 order by GSEQ"
            dsp.ShowDialog()
            Dim dgc As DataGridViewCell = Me.DDgvEx1.CurrentCell
            If dsp.PPKakka <> "" Then
                DDgvEx1.CurrentRow.Cells("銀行NO").Value = dsp.PPKakka
                DDgvEx1.CurrentRow.Cells("支店NO").Value = dsp.PPKakka2
            End If
            DDgvEx1.CurrentCell = Nothing
            DDgvEx1.CurrentCell = dgc
        End If
        ' A cancelled pattern picker, or an empty result, leaves 納入パターン as it was.
        If e.ColumnIndex = 13 Then
            Dim dgc As DataGridViewCell = Me.DDgvEx1.CurrentCell
            Dim dsp As New frmSelectPatn
            dsp.ShowDialog()
            If dsp.PPCancel = False Then
                If Not String.IsNullOrEmpty(dsp.PPKakka) Then
                    DDgvEx1.CurrentRow.Cells("納入パターン").Value = dsp.PPKakka
                End If
            End If

            DDgvEx1.CurrentCell = Nothing
            DDgvEx1.CurrentCell = dgc
        End If
        ' The sibling picker is limited to the year in TxtNendo. It stores the chosen pupil's
        ' 学年-クラス-番号 text and SSEQ in this row.
        If e.ColumnIndex = 15 Then
            Dim dgc As DataGridViewCell = Me.DDgvEx1.CurrentCell
            Dim dsp As New frmSelectJido
            dsp.PPNendo = TxtNendo.Text
            dsp.ShowDialog()
            If Not String.IsNullOrEmpty(dsp.PPKakka) Then
                DDgvEx1.CurrentRow.Cells("長子児童").Value = dsp.PPKakka年ク番
                DDgvEx1.CurrentRow.Cells("長子SSEQ").Value = dsp.PPKakka
                ' 長子区分 becomes 1 when the chosen pupil is this row's own pupil, and 2 otherwise.
                ' For example, row 3-1-5 choosing 5-2-10 gets 2.
                Dim str長子クラス As String = DDgvEx1.CurrentRow.Cells("学年").Value.ToString + "-" + DDgvEx1.CurrentRow.Cells("クラス").Value.ToString + "-" + DDgvEx1.CurrentRow.Cells("番号").Value.ToString
                If str長子クラス <> dsp.PPKakka年ク番 Then
                    DDgvEx1.CurrentRow.Cells("長子区分").Value = 2
                Else
                    DDgvEx1.CurrentRow.Cells("長子区分").Value = 1
                End If
            End If
            DDgvEx1.CurrentCell = Nothing
            DDgvEx1.CurrentCell = dgc
        End If

    End Sub
    ''' <summary>
    ''' Copies TxtMoji into every selected cell that lies in the current cell's column. Selected
    ''' cells in other columns are ignored.
    ''' </summary>
    Private Sub Btn文字更新_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn文字更新.Click

        If DDgvEx1.CurrentCell Is Nothing Then
            MessageBox.Show("セルが選択されていません")
            Return
        End If

        Dim colnum As Integer = DDgvEx1.CurrentCell.ColumnIndex

        ' Columns 4–12 take free text. Every other column gets the text narrowed to half-width and
        ' must be numeric, so "３" entered for 学年 is stored as "3".
        If colnum < 4 OrElse colnum > 12 Then
            TxtMoji.Text = StrConv(TxtMoji.Text.Trim, VbStrConv.Narrow)
            If IsNumeric(TxtMoji.Text.Trim) Then
            Else
                MessageBox.Show("数値を入力してください")
                Return
            End If
        End If

        For Each srgc As DataGridViewCell In Me.DDgvEx1.SelectedCells
            If srgc.ColumnIndex = colnum Then
                srgc.Value = TxtMoji.Text.Trim
            End If
        Next

    End Sub
    ''' <summary>
    ''' Works out households over the whole grid. Rows are grouped by phone number or by bank
    ''' account (Cmb長子), and in each group the highest-grade pupil becomes 長子. 長子区分, 長子SSEQ, 長子児童
    ''' and よび2 are set on every row, and then everything is saved through Button5_Click.
    ''' </summary>
    Private Sub Btn長子_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn長子.Click

        DDgvEx1.EndEdit()

        Me.Validate()

        ' Households can span grades and classes, so a 学年 or クラス filter would split them and the
        ' run is refused.
        If String.IsNullOrEmpty(TxtGakunen.Text) = False OrElse String.IsNullOrEmpty(TxtKumi.Text) = False Then
            MessageBox.Show("抽出条件で、年・組が指定されてます。条件クリアし再度実行してください。")
            Return
        End If
        Dim DvSort As New DataView(DtSeito)
        Dim DvKeyCount As New DataView(DtSeito)
        If DtSeito.Rows.Count = 0 Then
            MessageBox.Show("生徒データがありません。")
            Return
        End If
        If Cmb長子.Text = "" Then
            MessageBox.Show("口座番号か電話番号を選択してください。")
            Return
        End If

        ' The "*" marker makes Button6_Click skip its confirmation and its finish message during
        ' this run.
        Lbl長子設定を実行.Text = "*"
        Button6_Click(Me, Nothing)

        ' 学年 desc puts the highest grade first within each key, so the first row of every key
        ' group is the 長子. DvKeyCount is used only for its filtered Count, which gives the size of
        ' the group.
        If Cmb長子.Text = "電話番号" Then
            DvSort.Sort = "電話番号 asc,学年 desc,クラス asc,番号 asc"
            DvKeyCount.Sort = "電話番号 asc,学年 desc,クラス asc,番号 asc"
        Else
            DvSort.Sort = "銀行NO asc,支店NO asc,種目 asc,口座番号 asc,学年 desc,クラス asc,番号 asc"
            DvKeyCount.Sort = "銀行NO asc,支店NO asc,種目 asc,口座番号 asc,学年 desc,クラス asc,番号 asc"
        End If

        Dim strCode As String = ""
        Dim strPreCode As String = ""

        Dim dclChildSeqNo As Decimal = 0
        Dim strChildClass As String = ""

        Dim int総人数 As Integer = 0
        Dim int種属人数 As Integer = 0


        ' The rows assigned in this loop are not sort keys, so the order of DvSort stays fixed
        ' while the loop runs.
        For i As Integer = 0 To DvSort.Count - 1
            int総人数 += 1
            int種属人数 += 1

            'キー項目設定
            If Cmb長子.Text = "電話番号" Then
                strCode = DvSort(i).Item("電話番号").ToString
                DvKeyCount.RowFilter = "電話番号='" + DvSort(i).Item("電話番号").ToString + "'"
            Else
                strCode = DvSort(i).Item("銀行NO").ToString + DvSort(i).Item("支店NO").ToString + DvSort(i).Item("種目").ToString + DvSort(i).Item("口座番号").ToString
                DvKeyCount.RowFilter = "銀行NO='" + DvSort(i).Item("銀行NO").ToString + "' And 支店NO='" + DvSort(i).Item("支店NO").ToString + "' And 種目='" + DvSort(i).Item("種目").ToString + "' And 口座番号='" + DvSort(i).Item("口座番号").ToString + "'"
            End If

            ' A new key starts a group. A blank key always counts as its own group, so pupils
            ' without a phone number or account are never joined together.
            If strCode <> strPreCode OrElse strCode = "" Then '長子設定
                DvSort(i).Item("長子区分") = 1
                dclChildSeqNo = DvSort(i).Item("SSEQ")
                strChildClass = DvSort(i).Item("学年").ToString + "-" + DvSort(i).Item("クラス").ToString + "-" + DvSort(i).Item("番号").ToString
                DvSort(i).Item("長子SSEQ") = dclChildSeqNo
                DvSort(i).Item("長子児童") = strChildClass

                ' よび2 holds the pupil's position within the household, and "999" marks the last
                ' member. With three pupils sharing a phone number in grades 5, 3 and 1, they get
                ' "1", "2" and "999".
                int種属人数 = 1
                ' A group with a single member, or a blank key, gets "999" at once.
                If int種属人数 = DvKeyCount.Count OrElse strCode.Trim = "" Then
                    DvSort(i).Item("よび2") = "999"
                Else
                    DvSort(i).Item("よび2") = int種属人数.ToString
                End If
            Else
                ' Later members point at the 長子 captured when the group started.
                DvSort(i).Item("長子区分") = 2
                DvSort(i).Item("長子SSEQ") = dclChildSeqNo
                DvSort(i).Item("長子児童") = strChildClass
                If int種属人数 = DvKeyCount.Count Then
                    DvSort(i).Item("よび2") = "999"
                Else
                    DvSort(i).Item("よび2") = int種属人数.ToString
                End If
            End If

            strPreCode = strCode
        Next

        MessageBox.Show("処理が終了しました。")

        ' Button5_Click still asks for confirmation, so answering No leaves the results in the
        ' grid unsaved.
        Button5_Click(Me, Nothing)

    End Sub
    ''' <summary>
    ''' Turns the IME off when TxtMoji is going to fill a numeric-looking column (1–3 or above 11)
    ''' and on otherwise.
    ''' </summary>
    Private Sub TxtMoji_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtMoji.Enter
        If DDgvEx1.CurrentCell Is Nothing Then
            Return
        End If
        If DDgvEx1.CurrentCell.ColumnIndex = 1 OrElse DDgvEx1.CurrentCell.ColumnIndex = 2 OrElse DDgvEx1.CurrentCell.ColumnIndex = 3 OrElse DDgvEx1.CurrentCell.ColumnIndex > 11 Then
            TxtMoji.ImeMode = ImeMode.Disable
        Else
            TxtMoji.ImeMode = ImeMode.[On]
        End If
    End Sub
    ''' <summary>
    ''' A non-numeric 地区CD is cleared together with its name. A numeric one is looked up in the 地区
    ''' list cached at load time, and an unknown code leaves the name blank.
    ''' </summary>
    Private Sub TxtChikuCd_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtChikuCd.Validated

        DvTiku.RowFilter = ""
        If IsNumeric(TxtChikuCd.Text.Trim) = False Then
            LblChikuMei.Text = ""
            TxtChikuCd.Text = ""
        Else
            DvTiku.RowFilter = "地区CD=" + TxtChikuCd.Text
            If DvTiku.Count > 0 Then
                LblChikuMei.Text = DvTiku(0).Item("地区名").ToString
            Else
                LblChikuMei.Text = ""
            End If
        End If

    End Sub
    ''' <summary>
    ''' Normalises every grid row. 銀行NO is zero-padded to 4 digits, 支店NO to 3 and 口座番号 to 7; for
    ''' example 12, 5 and 12345 become "0012", "005" and "0012345". Non-numeric values are left as
    ''' they are. 口座名義カナ is narrowed, upper-cased, and its small kana are replaced with full-size
    ''' ones.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click

        ' The two arrays are matched by index: each small kana in strkanaL is replaced with the
        ' character at the same index in strkanaS, so ｯ becomes ﾂ and ｬ becomes ﾔ.
        Dim strkanaL() As String = {"ｧ", "ｨ", "ｩ", "ｪ", "ｫ", "ｬ", "ｭ", "ｮ", "ｯ"}
        Dim strkanaS() As String = {"ｱ", "ｲ", "ｳ", "ｴ", "ｵ", "ﾔ", "ﾕ", "ﾖ", "ﾂ"}

        ' The confirmation is shown only on a direct button click, that is, when Btn長子_Click has
        ' not set the marker.
        If Lbl長子設定を実行.Text = "" Then
            Dim ret As Integer = MessageBox.Show("口座番号、口座名義の変換処理を実行します。", "確認", MessageBoxButtons.YesNo)
            If ret = DialogResult.No Then
                Return
            End If
        End If

        For i As Integer = 0 To DDgvEx1.Rows.Count - 1

            If IsNumeric(DDgvEx1.Rows(i).Cells("銀行NO").Value) Then
                DDgvEx1.Rows(i).Cells("銀行NO").Value = CType(DDgvEx1.Rows(i).Cells("銀行NO").Value, Decimal).ToString("0000")
            End If

            If IsNumeric(DDgvEx1.Rows(i).Cells("支店NO").Value) Then
                DDgvEx1.Rows(i).Cells("支店NO").Value = CType(DDgvEx1.Rows(i).Cells("支店NO").Value, Decimal).ToString("000")
            End If
            If IsNumeric(DDgvEx1.Rows(i).Cells("口座番号").Value) Then
                DDgvEx1.Rows(i).Cells("口座番号").Value = CType(DDgvEx1.Rows(i).Cells("口座番号").Value, Decimal).ToString("0000000")
            End If

            Dim strKana As String = StrConv(StrConv(DDgvEx1.Rows(i).Cells("口座名義カナ").Value.ToString.Trim, VbStrConv.Narrow), VbStrConv.Uppercase).ToUpper

            For j As Integer = 0 To strkanaL.Length - 1
                If strKana.IndexOf(strkanaL(j)) > -1 Then
                    strKana = strKana.Replace(strkanaL(j), strkanaS(j))
                End If
            Next
            DDgvEx1.Rows(i).Cells("口座名義カナ").Value = strKana

        Next

        If Lbl長子設定を実行.Text = "" Then
            MessageBox.Show("処理が終了しました。")
        End If

    End Sub
    ''' <summary>
    ''' Every grid data error gets the same numeric-input message, whatever its cause.
    ''' </summary>
    Private Sub DDgvEx1_DataError(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DDgvEx1.DataError
        MessageBox.Show("数値を入力してください。")
        e.Cancel = False
    End Sub
    ''' <summary>
    ''' Prints the household check sheet for the year in TxtNendo, including pupils outside the
    ''' current grid filter. It reads all pupils, attaches the 長子's class number to each one, orders
    ''' them by household and places the member count on each household's last row.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click

        Dim DtTmp As New DataTable

        Using con As New OleDb.OleDbConnection
            con.ConnectionString = mdl_conn
            con.Open()

            Strsql = "select SSEQ,長子SSEQ,学年,クラス,番号,児童名,0 as c年,0 as cク,0 as c番,よび2,0 as 人数"
            Strsql += " from 生徒台帳 where 年度=" + TxtNendo.Text

            Cdb = New clsDB(Strsql)
            Cdb.pConn = con
            Cdb.read()
            DtTmp = Cdb.pTable.Copy
        End Using

        If DtTmp.Rows.Count = 0 Then
            MessageBox.Show("印刷データはありません。")
            Return
        End If

        Dim DvTemp As New DataView(DtTmp)
        For i As Integer = 0 To DtTmp.Rows.Count - 1
            ' よび2 is zero-padded to 3 characters so it sorts as text in position order: "1"
            ' becomes "001" and "10" becomes "010", while "999" stays last.
            Dim StrTemp As String = "000" + DtTmp(i).Item("よび2").ToString.Trim
            DtTmp(i).Item("よび2") = StrTemp.Substring(StrTemp.Length - 3, 3)

            DvTemp.RowFilter = ""
            ' c年, cク and c番 take the eldest's class number through 長子SSEQ. Pupils whose 長子SSEQ
            ' is blank or finds no row keep 0.
            If Not IsNumeric(DtTmp.Rows(i).Item("長子SSEQ").ToString) Then Continue For
            DvTemp.RowFilter = "SSEQ=" + DtTmp.Rows(i).Item("長子SSEQ").ToString
            If DvTemp.Count > 0 Then
                DtTmp(i).Item("c年") = DvTemp(0).Item("学年")
                DtTmp(i).Item("cク") = DvTemp(0).Item("クラス")
                DtTmp(i).Item("c番") = DvTemp(0).Item("番号")
            End If
        Next

        Dim dvSort As New DataView(DtTmp)

        ' This sort keeps each household together, ordered by its 長子's class number, with the
        ' members in their よび2 positions.
        dvSort.Sort = "c年 desc,cク,c番,よび2"


        ' j counts the rows since the last "999". At each "999" row the count is stored in 人数 and
        ' reset. For example, rows "001", "002" and "999" put 3 on the third row.
        Dim j As Integer = 0
        For i As Integer = 0 To dvSort.Count - 1
            j = j + 1

            If dvSort(i).Item("よび2").ToString = "999" Then
                dvSort(i).Item("人数") = j
                j = 0
            End If

        Next

        ' Each output line holds two pupils, a left half and a right half (the "2" columns), so a
        ' page of 40 lines shows 80 pupils.
        Dim dt出力 As New DataTable

        dt出力.Columns.Add("No", GetType(Decimal))
        dt出力.Columns.Add("長子クラス", GetType(String))
        dt出力.Columns.Add("クラス", GetType(String))
        dt出力.Columns.Add("氏名", GetType(String))
        dt出力.Columns.Add("SSEQ", GetType(String))
        dt出力.Columns.Add("人数", GetType(String))
        dt出力.Columns.Add("No2", GetType(Decimal))
        dt出力.Columns.Add("長子クラス2", GetType(String))
        dt出力.Columns.Add("クラス2", GetType(String))
        dt出力.Columns.Add("氏名2", GetType(String))
        dt出力.Columns.Add("SSEQ2", GetType(String))
        dt出力.Columns.Add("人数2", GetType(String))

        Dim intNum As Integer = 0
        Dim intPage As Integer = 1
        Dim intNum2 As Integer = 1

        For i As Integer = 0 To dvSort.Count - 1

            Dim drw As DataRow = dt出力.NewRow

            If i = 119 Then

            End If


            If intNum < 40 * intPage Then
                drw("No") = intNum + 1
                drw("長子クラス") = dvSort(i).Item("c年").ToString + "-" + dvSort(i).Item("cク").ToString + "-" + dvSort(i).Item("c番").ToString
                drw("クラス") = dvSort(i).Item("学年").ToString + "-" + dvSort(i).Item("クラス").ToString + "-" + dvSort(i).Item("番号").ToString
                drw("氏名") = dvSort(i).Item("児童名").ToString
                drw("SSEQ") = dvSort(i).Item("SSEQ").ToString
                If dvSort(i).Item("人数").ToString <> "0" Then
                    drw("人数") = dvSort(i).Item("人数").ToString + "名"
                Else
                    drw("人数") = ""
                End If
                dt出力.Rows.Add(drw)
            Else
                dt出力.Rows(intNum - 40 * intNum2).Item("No2") = intNum + 1
                dt出力.Rows(intNum - 40 * intNum2).Item("長子クラス2") = dvSort(i).Item("c年").ToString + "-" + dvSort(i).Item("cク").ToString + "-" + dvSort(i).Item("c番").ToString
                dt出力.Rows(intNum - 40 * intNum2).Item("クラス2") = dvSort(i).Item("学年").ToString + "-" + dvSort(i).Item("クラス").ToString + "-" + dvSort(i).Item("番号").ToString
                dt出力.Rows(intNum - 40 * intNum2).Item("氏名2") = dvSort(i).Item("児童名").ToString
                dt出力.Rows(intNum - 40 * intNum2).Item("SSEQ2") = dvSort(i).Item("SSEQ").ToString
                If dvSort(i).Item("人数").ToString <> "0" Then
                    dt出力.Rows(intNum - 40 * intNum2).Item("人数2") = dvSort(i).Item("人数").ToString + "名"
                Else
                    dt出力.Rows(intNum - 40 * intNum2).Item("人数2") = ""
                End If
            End If

            intNum = intNum + 1
            ' After each block of 80, intPage moves on by two blocks of 40 and intNum2 by one, so
            ' the right-half row offset keeps matching.
            If (i + 1) Mod 80 = 0 Then
                intPage = intPage + 2
                intNum2 = intNum2 + 1
            End If
        Next

        Dim prnTest As New frmPrnSetaiChk
        prnTest.pDtPrn = dt出力
        prnTest.pTitle = "世帯確認表"
        prnTest.ShowDialog()

    End Sub

    ''' <summary>
    ''' Clicking a row header moves the current cell to column 1, because column 0 is hidden.
    ''' </summary>
    Private Sub DDgvEx1_RowHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DDgvEx1.RowHeaderMouseClick
        DDgvEx1.CurrentCell = DDgvEx1.Item(1, DDgvEx1.CurrentRow.Index)
    End Sub

    ''' <summary>
    ''' Handles Ctrl+V pasting of tab-separated text into the grid and Delete clearing of the
    ''' current cell.
    ''' </summary>
    Private Sub pasteExl(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DDgvEx1.KeyDown

        '2015 貼付コピー追加

        Dim rowChk As Integer       ''行数チェック
        Dim c1 As Integer = 0       ''開始行
        Dim c2 As Integer = 1       ''開始列
        Dim r1 As Integer = 13      ''終わり列
        Dim r2 As Integer = 14      ''終わり列
        Dim r3 As Integer = 15      ''終わり列
        Dim r4 As Integer = 16      ''終わり列
        Dim r5 As Integer = 17      ''終わり列

        If e.Control And e.KeyCode = Keys.V Then  ' 貼付
            ''貼付可能計算方法
            '' カーソル位置を基準とし
            '' 貼付行数がカーソル行を超過していればover 
            ''最終行数<=カーソル行数＋貼付行数
            '' 貼付列は最終列を超過していれば　over
            ''貼付列<=カーソル位置列＋貼付列
            '' 反転して制限に掛かったら貼付できない
            Try
                If DDgvEx1.CurrentCell Is Nothing Then
                    MessageBox.Show("セルが選択されていません")
                    Return
                End If

                Dim strText As String = Clipboard.GetText()
                Dim strRow() As String
                Dim strBuff() As String
                ' Lines are split on CRLF. A trailing CRLF is not counted as a row, so
                ' "1\t2\r\n3\t4\r\n" gives rowChk 2.
                strRow = Split(strText, vbCrLf)
                rowChk = UBound(Split(strText, vbCrLf)) + 1     ''行数カウント
                If Microsoft.VisualBasic.Right(strText, Len(vbCrLf)) = vbCrLf Then    ''行数調整
                    rowChk = rowChk - 1
                End If

                Dim a_lstr As New List(Of String)

                Dim clip_str As String() = strRow

                For Each str_outer In clip_str
                    a_lstr.Add(str_outer.ToString)

                Next

                Dim min_ColumnIndex As Integer = DDgvEx1.CurrentCell.ColumnIndex    '' 開始列位置
                Dim min_RowIndex As Integer = DDgvEx1.CurrentCell.RowIndex          ''開始行位置
                Dim max_ColumnIndex As Integer = DDgvEx1.CurrentCell.ColumnIndex    ''終わり列位置
                Dim max_RowIndex As Integer = DDgvEx1.CurrentCell.RowIndex          ''終わり列位置

                ' The paste area is the bounding box of the selection together with the current
                ' cell.
                For Each cl As DataGridViewCell In DDgvEx1.SelectedCells
                    If min_ColumnIndex > cl.ColumnIndex Then    '' min列は一番左側の列を取得
                        min_ColumnIndex = cl.ColumnIndex
                    End If

                    If min_RowIndex > cl.RowIndex Then          '' min行
                        min_RowIndex = cl.RowIndex
                    End If

                    If max_ColumnIndex < cl.ColumnIndex Then    ''max列は一番右側列を取得
                        max_ColumnIndex = cl.ColumnIndex
                    End If

                    If max_RowIndex < cl.RowIndex Then          ''max行
                        max_RowIndex = cl.RowIndex
                    End If
                Next

                Dim grdRowCnt As Integer = DDgvEx1.RowCount
                ' When only one cell is selected, the area stretches to column 13 and down to the
                ' last grid row, so a block can be pasted from a single starting cell.
                If min_ColumnIndex = max_ColumnIndex Then
                    If min_RowIndex = max_RowIndex Then
                        max_ColumnIndex = r1
                        max_RowIndex = grdRowCnt
                    End If
                End If

                ' Starting in columns 1–13, cells are written up to column 13, inside the paste
                ' area and above the grid's row count. Clipboard fields past those limits are
                ' dropped.
                If min_ColumnIndex >= c2 AndAlso Not min_ColumnIndex > r1 Then
                    Dim cnt_row_Clip As Integer = 0 ''リスト行カウント
                    Dim cnt As Integer = 0       ''paste可能行数

                    For Outer_loop = 0 To rowChk      ''行を取得

                        If min_RowIndex + Outer_loop >= grdRowCnt Then   ''最終行チェック      
                            Exit For
                        End If

                        If min_RowIndex + Outer_loop > max_RowIndex Then   ''貼り付け後の行位置が貼り付け範囲を超える場合

                            Exit For

                        End If

                        Dim cnt_column_Clip As Integer = 0   ''リスト列カウント

                        strBuff = a_lstr(Outer_loop).ToString.Split(Chr(9))
                        For Each column_str In strBuff
                            If min_ColumnIndex + cnt_column_Clip > r1 Then
                                Exit For
                            End If

                            If min_ColumnIndex + cnt_column_Clip > max_ColumnIndex Then  ''貼り付け後列位置が貼り付け範囲を超える場合
                                Exit For
                            End If

                            '' 空白、改行、計 文字のの場合、セルに0を書きこむ
                            If String.IsNullOrEmpty(column_str.ToString) = True Then
                                ' An empty field, or a lone LF left over from line splitting, is
                                ' written as 0 in this numeric range.
                                DDgvEx1(min_ColumnIndex + cnt_column_Clip, min_RowIndex + Outer_loop).Value = 0
                            ElseIf column_str.ToString = vbLf Then
                                DDgvEx1(min_ColumnIndex + cnt_column_Clip, min_RowIndex + Outer_loop).Value = 0

                            Else
                                ' Thousands separators are removed, so "1,200" is written as
                                ' "1200".
                                DDgvEx1(min_ColumnIndex + cnt_column_Clip, min_RowIndex + Outer_loop).Value = Replace(column_str.ToString, ",", "").ToString     ''それ以外は
                            End If

                            cnt += 1
                            cnt_column_Clip += 1

                        Next   '' number_Clip 終わり

                        ' This stops after rowChk clipboard lines, so the loop's extra pass over
                        ' the line after the last one is not used.
                        If cnt_row_Clip >= rowChk - 1 Then  ''行数分ループ終わりー
                            Exit For
                        End If
                        cnt_row_Clip += 1
                    Next       '' Row_Clip終わり

                ElseIf min_ColumnIndex = r2 Or min_ColumnIndex = r3 Or min_ColumnIndex = r4 Or min_ColumnIndex = r5 Then
                    ' Starting in columns 14–17, only the first field of each line is pasted, into
                    ' that one column. Blanks are written as "" and not 0.
                    Dim re = min_ColumnIndex
                    Dim cnt_row_Clip As Integer = 0
                    Dim cnt As Integer

                    For Outer_loop = 0 To rowChk      ''行を取得
                        Dim cnt_column_Clip As Integer = 0

                        strBuff = a_lstr(Outer_loop).ToString.Split(Chr(9))
                        For Each column_str In strBuff
                            If min_ColumnIndex + cnt_column_Clip > re Then
                                Exit For
                            End If

                            If String.IsNullOrEmpty(column_str.ToString) = True Then
                                DDgvEx1(min_ColumnIndex + cnt_column_Clip, min_RowIndex + Outer_loop).Value = ""
                            ElseIf column_str.ToString = vbLf Then
                                DDgvEx1(min_ColumnIndex + cnt_column_Clip, min_RowIndex + Outer_loop).Value = ""
                            Else
                                DDgvEx1(min_ColumnIndex + cnt_column_Clip, min_RowIndex + Outer_loop).Value = column_str.ToString
                            End If

                            cnt += 1
                            cnt_column_Clip += 1
                        Next

                        If cnt_row_Clip >= rowChk - 1 Then  ''行数分ループ終わりー
                            Exit For
                        End If
                        cnt_row_Clip += 1
                    Next       '' Row_Clip終わり
                Else
                    MessageBox.Show("貼付許可 範囲外です : 列番号 " & min_ColumnIndex)
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try


        ElseIf e.KeyCode = Keys.Delete Then '' 削除機能
            ' Delete clears only the current cell, not the whole selection.
            Try
                If DDgvEx1.CurrentCell Is Nothing Then
                    MessageBox.Show("セルが選択されていません")
                    Return
                End If

                Dim col As Integer = DDgvEx1.CurrentCell.ColumnIndex
                Dim ro As Integer = DDgvEx1.CurrentCell.RowIndex
                DDgvEx1(col, ro).Value = ""
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Checks each grid row whose 徴収区分 is "0" against 金融機関 and colours 銀行NO and 支店NO pink when that
    ''' bank and branch pair is not found. All other rows are set back to white.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click

        If DDgvEx1.Rows.Count = 0 Then Return
        MessageBox.Show("徴収区分(0)が振替で、銀行NO、支店NOが存在しない場合はピンク色になります。")

        Dim DtTmp As New DataTable
        Dim DvTmp As New DataView
        Dim strBNo As String
        Dim strSNo As String


        Using con As New OleDb.OleDbConnection
            con.ConnectionString = mdl_conn
            con.Open()

            Strsql = "select GSEQ,名称,銀行NO,支店NO from 金融機関 order by GSEQ"

            Cdb = New clsDB(Strsql)
            Cdb.pConn = con
            Cdb.read()
            DtTmp = Cdb.pTable.Copy
            DvTmp = New DataView(DtTmp)
        End Using

        For i As Integer = 0 To DDgvEx1.Rows.Count - 1
            If DDgvEx1.Rows(i).Cells("徴収区分").Value.ToString = "0" Then

                strBNo = DDgvEx1.Rows(i).Cells("銀行NO").Value.ToString
                strSNo = DDgvEx1.Rows(i).Cells("支店NO").Value.ToString

                DvTmp.RowFilter = ""

                ' The text comparison must match exactly, so "12" and "0012" do not match.
                DvTmp.RowFilter = "銀行NO=" + Chr(39) + strBNo + Chr(39)
                If DvTmp.Count = 0 Then
                    DDgvEx1.Item(7, i).Style.BackColor = Color.Pink
                Else
                    DDgvEx1.Item(7, i).Style.BackColor = Color.White
                End If

                DvTmp.RowFilter = ""
                ' This pair check overrides the bank-only colour set just above. Column 7
                ' therefore ends up pink only when the bank and branch pair is missing.
                DvTmp.RowFilter = "銀行NO=" + Chr(39) + strBNo + Chr(39) + " and 支店NO=" + Chr(39) + strSNo + Chr(39)
                If DvTmp.Count = 0 Then
                    DDgvEx1.Item(7, i).Style.BackColor = Color.Pink
                    DDgvEx1.Item(8, i).Style.BackColor = Color.Pink
                Else
                    DDgvEx1.Item(7, i).Style.BackColor = Color.White
                    DDgvEx1.Item(8, i).Style.BackColor = Color.White
                End If
                DvTmp.RowFilter = ""
            Else
                ' Rows that are not "0" are reset to white, which clears colours left over from an
                ' earlier check.
                DDgvEx1.Item(7, i).Style.BackColor = Color.White
                DDgvEx1.Item(8, i).Style.BackColor = Color.White
            End If
        Next
        DDgvEx1.CurrentCell = DDgvEx1.Item(1, 0)
    End Sub
End Class
