' Lists pupils from 生徒台帳 for one fiscal year so that the twenty 免除 columns can be edited in a grid
' and written back. Load reads the district table, used for name lookup, and the 費目 names that
' become the 免除 column headers. Button1 turns the filter boxes and sort combos into a SELECT and
' hands it to sub納入金Ｄパス, which fills DtSeito and lays out the grid by fixed column positions.
' Edits reach DtSeito through typing, Btn文字更新 and the Ctrl+V handler, and Button5 passes that same
' table to clsDB.update. Button6 builds a two-column sibling list, counted per household, for
' printing.
Imports System.Data.OleDb


Public Class frmSeitoHg3

    ''' <summary>
    ''' Shared by every query: each method replaces it with a new clsDB bound to that method's own
    ''' open connection.
    ''' </summary>
    Dim Cdb As clsDB
    ''' <summary>
    ''' Holds the last SQL built; sub納入金Ｄパス reruns it when given an empty argument.
    ''' </summary>
    Dim Strsql As String
    ''' <summary>
    ''' Grid data source and, in Button5, the table handed to clsDB for writing, so grid edits are
    ''' what gets saved.
    ''' </summary>
    Dim DtSeito As New DataTable
    ''' <summary>
    ''' Fee names in 費目CD order; entry jj becomes the header of column 免除(jj+1). Filled in Load and
    ''' read by sub納入金Ｄパス.
    ''' </summary>
    Dim ArrHimoku As ArrayList
    Dim DtTiku As New DataTable
    ''' <summary>
    ''' View over DtTiku whose RowFilter is reset and reapplied by TxtChikuCd_Validated to look up a
    ''' district name.
    ''' </summary>
    Dim DvTiku As New DataView
    Private Sub frmSeito_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Must be set before the 費目 query below, which takes the year from this box.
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
                ' Copy detaches the rows from the clsDB instance, which is replaced by the next
                ' query.
                DtTiku = Cdb.pTable.Copy
                DvTiku = New DataView(DtTiku)
                '//
                '//　費目情報を取得　費目名を配列にセット
                '//
                Strsql = "select * from 費目"
                ' Takes only 費目 rows with 学年=99 for the shown year; with none, ArrHimoku stays
                ' empty and the grid keeps the field names as headers.
                Strsql += " where 学年=99" & " and 年度=" & TxtNendo.Text.Trim.ToString
                Strsql += " order by 費目CD"
                Cdb = New clsDB(Strsql)
                Cdb.pConn = cn
                Cdb.read()

                ArrHimoku = New ArrayList
                For jj As Integer = 0 To Cdb.pTable.Rows.Count - 1
                    ArrHimoku.Add(Cdb.pTable.Rows(jj)("費目名").ToString)
                Next

            End Using

            ' Fills the combos after the connection is closed; if an earlier step throws, the
            ' catch below skips this call and the combos stay empty.
            Subコンボセット()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Form1_Loadでエラー")
        End Try
    End Sub
    ''' <summary>
    ''' Runs the given SQL, or the previous Strsql when para is empty, binds the result and formats
    ''' columns by index. The indexes follow Button1's SELECT order: 0 SSEQ, 1–3 学年/クラス/番号, 4–5
    ''' names, 6–25 免除01–免除20.
    ''' </summary>
    Private Sub sub納入金Ｄパス(ByVal para As String)


        Using cn As New OleDbConnection
            cn.ConnectionString = mdl_conn
            cn.Open()

            If String.IsNullOrEmpty(para) Then
            Else
                Strsql = para
            End If

            Cdb = New clsDB(Strsql)
            Cdb.pConn = cn
            Cdb.read()
            ' A copy, so DtSeito is not tied to the clsDB instance that the next query replaces.
            DtSeito = Cdb.pTable.Copy
            DDgvEx1.DataSource = DtSeito

            DDgvEx1.Columns(1).Frozen = True

            Lbl人数.Text = DtSeito.Rows.Count.ToString() & " 名"

            For jj As Integer = 0 To DtSeito.Columns.Count - 1
                DDgvEx1.Columns(jj).DefaultCellStyle.Font = New System.Drawing.Font("MS UI Gothic", 10)
            Next
            ' SSEQ stays in the table for updating but is hidden from the user.
            DDgvEx1.Columns(0).Visible = False
            DDgvEx1.Columns(1).Width = 40
            DDgvEx1.Columns(2).Width = 55
            DDgvEx1.Columns(3).Width = 40
            DDgvEx1.Columns(4).Width = 100
            DDgvEx1.Columns(5).Width = 100
            ' Columns 6 to 25 are the twenty 免除 flags, centred and of equal width.
            For jj As Integer = 6 To 25
                DDgvEx1.Columns(jj).Width = 60
                DDgvEx1.Columns(jj).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            Next
            DDgvEx1.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DDgvEx1.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DDgvEx1.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            For jj As Integer = 0 To DDgvEx1.ColumnCount - 1
                DDgvEx1.Columns(jj).SortMode = DataGridViewColumnSortMode.NotSortable '並び換え使用不可
            Next
            ' Relabels only as many fee columns as there are names; with three names, 免除01 to 免除03
            ' get fee names and the rest keep field names.
            For jj As Integer = 0 To ArrHimoku.Count - 1
                DDgvEx1.Columns("免除" & (jj + 1).ToString("00")).HeaderText = ArrHimoku(jj)
            Next

            ' Freezing column 5 also freezes every column to its left, so the pupil columns stay
            ' in view while the fee columns scroll.
            DDgvEx1.Columns(5).Frozen = True

        End Using
    End Sub
    ''' <summary>
    ''' Fills the three sort combos with the same list, whose item text Button1 puts into ORDER BY
    ''' as a column name, and defaults the order to 学年, クラス, 番号.
    ''' </summary>
    Private Sub Subコンボセット()
        ' Me.Controls holds only the form's direct children, so a combo placed inside a container
        ' would not be filled here.
        For Each ctl As Control In Me.Controls
            If ctl.Name = "CmbSort1" OrElse _
                ctl.Name = "CmbSort2" OrElse _
                ctl.Name = "CmbSort3" Then
                Dim cmb As ComboBox = CType(ctl, ComboBox)
                ' The blank first item means "no sort key"; Button3 selects it by index 0.
                cmb.Items.Add("")
                cmb.Items.Add("学年")
                cmb.Items.Add("クラス")
                cmb.Items.Add("番号")
                cmb.Items.Add("電話番号")
                cmb.Items.Add("郵便番号")
                cmb.Items.Add("住所")

            End If
        Next
        CmbSort1.Text = "学年"
        CmbSort2.Text = "クラス"
        CmbSort3.Text = "番号"

        ' Button1 compares against these exact strings, full-width spaces included, so the texts
        ' here and there must stay identical.
        Cmb末子.Items.Add("全て")
        Cmb末子.Items.Add("長子")
        Cmb末子.Items.Add("長子　兄弟有")
        Cmb末子.Items.Add("末子")
        Cmb末子.Items.Add("末子　兄弟有")
        Cmb末子.Items.Add("長子以外　兄弟有")
        Cmb末子.Items.Add("末子以外　兄弟有")
        Cmb末子.Text = "全て"
    End Sub
    ''' <summary>
    ''' Builds the WHERE clause from the filter boxes and the ORDER BY from the sort combos, then
    ''' loads the grid.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            Strsql = "select SSEQ,学年,クラス,番号,児童名,保護者名,免除01,免除02,免除03,免除04,免除05,免除06,免除07,免除08"
            Strsql += ",免除09,免除10,免除11,免除12,免除13,免除14,免除15,免除16,免除17,免除18,免除19,免除20"
            Strsql += " from 生徒台帳"

            Dim Sql抽出 As String
            Sql抽出 = ""
            ' A non-numeric year drops the year condition instead of stopping the search.
            If IsNumeric(TxtNendo.Text) Then
                Sql抽出 = "年度=" & TxtNendo.Text.Trim
            End If
            Dim Num抽出 As Long
            ' Each numeric box is parsed to Long and written back through ToString, so only the
            ' digits reach the SQL; " 3 " becomes 地区CD=3, and non-numeric text stops the search
            ' with a message.
            If Not String.IsNullOrEmpty(TxtChikuCd.Text) Then
                If Not Long.TryParse(TxtChikuCd.Text.Trim, Num抽出) Then
                    MessageBox.Show("数値を入力してください")
                    Exit Sub
                End If
                If Not String.IsNullOrEmpty(Sql抽出) Then
                    Sql抽出 += " and 地区CD=" & Num抽出.ToString
                Else
                    Sql抽出 = "地区CD=" & Num抽出.ToString
                End If
            End If
            If Not String.IsNullOrEmpty(TxtGakunen.Text) Then
                If Not Long.TryParse(TxtGakunen.Text.Trim, Num抽出) Then
                    MessageBox.Show("数値を入力してください")
                    Exit Sub
                End If
                If Not String.IsNullOrEmpty(Sql抽出) Then
                    Sql抽出 += " and 学年=" & Num抽出.ToString
                Else
                    Sql抽出 = "学年=" & Num抽出.ToString
                End If
            End If
            If Not String.IsNullOrEmpty(TxtKumi.Text) Then
                If Not Long.TryParse(TxtKumi.Text.Trim, Num抽出) Then
                    MessageBox.Show("数値を入力してください")
                    Exit Sub
                End If
                If Not String.IsNullOrEmpty(Sql抽出) Then
                    Sql抽出 += " and クラス=" & Num抽出.ToString
                Else
                    Sql抽出 = "クラス=" & Num抽出.ToString
                End If
            End If
            ' The sibling choice is added only when some earlier condition already exists; with no
            ' other filter, the Else branch does nothing and the choice is ignored.
            If Cmb末子.Text <> "全て" Then
                If Not String.IsNullOrEmpty(Sql抽出) Then
                    ' 長子区分=1 and よび2='999' are the markers used here; Button6 also treats よび2
                    ' '999' as the last row of a household.
                    If Cmb末子.Text = "長子" Then
                        Sql抽出 += " and 長子区分=1"
                    ElseIf Cmb末子.Text = "長子　兄弟有" Then
                        Sql抽出 += " and 長子区分=1 and よび2='1'"

                    ElseIf Cmb末子.Text = "末子　兄弟有" Then
                        Sql抽出 += " and 長子区分<>1 and よび2='999'"

                    ElseIf Cmb末子.Text = "末子" Then
                        Sql抽出 += " and よび2='999'"

                    ElseIf Cmb末子.Text = "長子以外　兄弟有" Then
                        Sql抽出 += " and 長子区分<>1"

                    ElseIf Cmb末子.Text = "末子以外　兄弟有" Then
                        Sql抽出 += " and よび2<>'999'"

                    End If


                Else
                End If
            End If
            ' Partial match on the child's name; a double quote typed by the user is doubled
            ' inside the literal, so 山"田 becomes like "%山""田%".
            If Not String.IsNullOrEmpty(TxtName.Text) Then
                If Not String.IsNullOrEmpty(Sql抽出) Then
                    Sql抽出 += " and (児童名 like ""%" & TxtName.Text.Trim.Replace("""", """""") & "%"")"
                Else
                    Sql抽出 = "(児童名 like ""%" & TxtName.Text.Trim.Replace("""", """""") & "%"")"
                End If
            End If
            If Not String.IsNullOrEmpty(Sql抽出) Then
                Strsql += " where " & Sql抽出
            End If

            '//
            '//　並び換えセット
            '//
            Dim Sql並び換え As String
            Sql並び換え = ""

            ' Joins the non-blank keys in order; 学年, blank, 番号 gives "学年 asc,番号 asc", and all
            ' blank gives no ORDER BY.
            If Not String.IsNullOrEmpty(Me.CmbSort1.Text) Then
                Sql並び換え = Me.CmbSort1.Text & " asc"
            End If

            If Not String.IsNullOrEmpty(Me.CmbSort2.Text) Then
                If Not String.IsNullOrEmpty(Sql並び換え) Then
                    Sql並び換え += "," & CmbSort2.Text & " asc"
                Else
                    Sql並び換え = CmbSort2.Text & " asc"
                End If

            End If

            If Not String.IsNullOrEmpty(Me.CmbSort3.Text) Then
                If Not String.IsNullOrEmpty(Sql並び換え) Then
                    Sql並び換え += "," & CmbSort3.Text & " asc"
                Else
                    Sql並び換え = CmbSort3.Text & " asc"
                End If

            End If

            If Not String.IsNullOrEmpty(Sql並び換え) Then
                Strsql += " order by " & Sql並び換え
            End If
            sub納入金Ｄパス(Strsql)

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Clears district, grade, class and name and searches again; the year, sibling choice and sort
    ''' keys are kept.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        TxtChikuCd.Text = ""
        LblChikuMei.Text = ""
        TxtGakunen.Text = ""
        TxtKumi.Text = ""
        TxtName.Text = ""
        Button1_Click(Me, Nothing)

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        ' Index 0 is the blank item, so the next search runs without an ORDER BY.
        CmbSort1.SelectedIndex = 0
        CmbSort2.SelectedIndex = 0
        CmbSort3.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' Opens a picker over the district table and copies the chosen code and name back, reading the
    ''' properties before disposing the dialog.
    ''' </summary>
    Private Sub TxtChikuCd_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtChikuCd.DoubleClick
        Dim frm As New frmSelectvb
        frm.PPsql = "select 地区CD,地区名 from 地区 order by 地区CD"
        frm.ShowDialog()
        TxtChikuCd.Text = frm.PPKakka
        LblChikuMei.Text = frm.PPKakkaName
        frm.Dispose()

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.Dispose()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Answering No leaves DtSeito unsaved and the form open.
        If MessageBox.Show("表示内容で更新しますか？", "確認", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        ' フォーカスの問題でセルの値が反映されるみたいなので
        Dim CurCell As DataGridViewCell = DDgvEx1.CurrentCell
        DDgvEx1.CurrentCell = Nothing
        DDgvEx1.CurrentCell = CurCell
        ' Update forces the label to paint now, since the UI thread stays busy until the save
        ' ends.
        LblProc.Visible = True
        LblProc.Update()
        Try
            Using cn As New OleDbConnection
                cn.ConnectionString = mdl_conn
                cn.Open()

                'DDgvから生徒台帳を更新する
                Strsql = "select SSEQ,学年,クラス,番号,児童名,保護者名,免除01,免除02,免除03,免除04,免除05,免除06,免除07,免除08"
                Strsql += ",免除09,免除10,免除11,免除12,免除13,免除14,免除15,免除16,免除17,免除18,免除19,免除20"
                ' This read gives Cdb the column set and connection; its rows are cleared at once
                ' and the table is replaced by DtSeito below.
                Strsql += " from 生徒台帳" & " where 年度=9900"

                Cdb = New clsDB(Strsql)
                Cdb.pConn = cn
                Cdb.read()
                Cdb.pTable.Rows.Clear()
                For jj As Integer = 0 To DtSeito.Rows.Count - 1
                    ' Blank fee cells, DBNull included, are set to 0 before saving; columns 0–5
                    ' are left as they are.
                    For kk As Integer = 6 To 25 '文字列をゼロクリア
                        If String.IsNullOrEmpty(DtSeito(jj)(kk).ToString) Then
                            DtSeito(jj)(kk) = 0
                        End If
                    Next
                Next

                ' Hands over the grid's own table, so the update works on the rows the user
                ' edited.
                Cdb.pTable = DtSeito
                Cdb.update()


            End Using
            MessageBox.Show("データ更新が終了しました。")
            ' Closes only after a successful update; on error the form stays open, and LblProc is
            ' hidden in both cases.
            Me.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "更新エラー")
        End Try
        LblProc.Visible = False
    End Sub

    ''' <summary>
    ''' IME is on for columns 4 and 5, the two name columns, and disabled for the numeric columns so
    ''' digits go straight in.
    ''' </summary>
    Private Sub DDgvEx1_CellEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DDgvEx1.CellEnter
        If e.ColumnIndex = 4 OrElse e.ColumnIndex = 5 Then
            DDgvEx1.ImeMode = ImeMode.[On]
        Else
            DDgvEx1.ImeMode = ImeMode.Disable
        End If

        DDgvEx1.EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2


    End Sub

    Private Sub DDgvEx1_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DDgvEx1.CellDoubleClick

    End Sub

    ''' <summary>
    ''' Writes TxtMoji into every selected cell in the current cell's column; cells selected in
    ''' other columns are skipped.
    ''' </summary>
    Private Sub Btn文字更新_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn文字更新.Click
        If DDgvEx1.CurrentCell Is Nothing Then
            MessageBox.Show("セルが選択されていません")
            Exit Sub
        End If
        Dim SelIndex As Integer
        SelIndex = DDgvEx1.CurrentCell.ColumnIndex
        If SelIndex >= 4 AndAlso SelIndex <= 5 Then
        Else
            ' Outside the name columns the text is converted to half-width and must be numeric;
            ' "１２" becomes "12" and is also shown back in TxtMoji.
            TxtMoji.Text = StrConv(TxtMoji.Text.Trim, vbNarrow)
            If IsNumeric(TxtMoji.Text.Trim) = False Then
                MessageBox.Show("数値を入力してください")
                Exit Sub
            End If
        End If

        For Each sel As DataGridViewCell In DDgvEx1.SelectedCells
            If sel.ColumnIndex = SelIndex Then sel.Value = TxtMoji.Text.Trim
        Next
    End Sub

    ''' <summary>
    ''' Sets the box's IME to match the column it will fill, by the same split as the grid's
    ''' CellEnter handler.
    ''' </summary>
    Private Sub TxtMoji_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtMoji.Enter
        If DDgvEx1.CurrentCell Is Nothing Then Exit Sub
        If DDgvEx1.CurrentCell.ColumnIndex = 1 OrElse _
            DDgvEx1.CurrentCell.ColumnIndex = 2 OrElse _
            DDgvEx1.CurrentCell.ColumnIndex = 3 OrElse _
            DDgvEx1.CurrentCell.ColumnIndex > 5 Then
            TxtMoji.ImeMode = ImeMode.Disable
        Else
            TxtMoji.ImeMode = ImeMode.[On]
        End If

    End Sub

    Private Sub TxtChikuCd_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtChikuCd.Validated
        ' Cleared first so the lookup does not combine with an earlier filter.
        DvTiku.RowFilter = ""
        ' Non-numeric input clears both the code and the name.
        If IsNumeric(TxtChikuCd.Text.Trim) = False Then
            LblChikuMei.Text = ""
            TxtChikuCd.Text = ""
            Exit Sub
        End If
        ' An unknown code leaves the view empty, and the name label is blanked.
        DvTiku.RowFilter = "地区CD=" & TxtChikuCd.Text
        If DvTiku.Count > 0 Then
            LblChikuMei.Text = DvTiku(0)("地区名").ToString
        Else
            LblChikuMei.Text = ""

        End If

    End Sub

    Private Sub TxtChikuCd_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtChikuCd.TextChanged

    End Sub

    Private Sub DDgvEx1_DataError(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DDgvEx1.DataError
        ' Every conversion error in the grid shows this same message.
        MessageBox.Show("数値を入力してください。")
        e.Cancel = False
    End Sub

    ''' <summary>
    ''' Builds a household check list: each pupil is tied to the eldest child through 長子SSEQ, sorted
    ''' by that child's class, numbered in 40-line columns, and shown through frmPrnSetaiChk.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click

        Dim DtDB As New DataTable
        Dim Dv As DataView
        Dim Dt印刷 As New DataTable
        ' These locals hide the form fields of the same names; DvTiku here views the pupil table,
        ' not districts.
        Dim DtTiku As New DataTable
        Dim DvTiku As DataView
        Dim Cnt As Integer
        Using cn As New OleDbConnection
            cn.ConnectionString = mdl_conn
            cn.Open()
            ' The constant 0 columns c年, cク, c番 and 人数 are slots filled in memory below.
            Strsql = "select SSEQ,長子SSEQ,学年,クラス,番号,児童名,0 as c年,0 as cク,0 as c番,よび2,0 as 人数"
            Strsql += " from 生徒台帳 where 年度=" & TxtNendo.Text
            Cdb = New clsDB(Strsql)
            Cdb.pConn = cn
            Cdb.read()
            DtDB = Cdb.pTable.Copy
        End Using
        If DtDB.Rows.Count = 0 Then
            MessageBox.Show("印刷データはありません。")
            Exit Sub
        End If
        DvTiku = New DataView(DtDB)
        For jj As Integer = 0 To DtDB.Rows.Count - 1
            Dim hh As String
            ' Left-pads よび2 to three digits so that text sorting matches number order; "7" becomes
            ' "007", "999" stays, and blank becomes "000".
            hh = "000" & DtDB(jj)("よび2").ToString.Trim
            DtDB(jj)("よび2") = hh.Substring(hh.Length - 3, 3)
            DvTiku.RowFilter = ""
            ' Finds the eldest child's row through 長子SSEQ. With a blank 長子SSEQ or no match, c年, cク
            ' and c番 stay 0 and the pupil sorts with the other unmatched rows.
            If Not IsNumeric(DtDB.Rows(jj)("長子SSEQ").ToString) Then Continue For
            DvTiku.RowFilter = "SSEQ=" & DtDB.Rows(jj)("長子SSEQ").ToString
            If DvTiku.Count > 0 Then
                DtDB(jj)("c年") = DvTiku(0)("学年")
                DtDB(jj)("cク") = DvTiku(0)("クラス")
                DtDB(jj)("c番") = DvTiku(0)("番号")
            End If
        Next

        Dv = New DataView(DtDB)
        ' Siblings share c年/cク/c番, so they sort together, and ascending よび2 puts the '999' row
        ' last in each household.
        Dv.Sort = "c年 desc,cク,c番,よび2"
        Cnt = 0
        ' Cnt counts rows since the last '999' and is stored on that row; rows 001, 002, 999 give
        ' 人数 3 on the third. Rows after the last '999' get no count.
        For j As Integer = 0 To Dv.Count - 1
            Cnt += 1
            If Dv(j)("よび2").ToString = "999" Then
                Dv(j)("人数") = Cnt
                Cnt = 0
            End If
        Next
        '項目設定
        Dt印刷.Columns.Add("No", GetType(Decimal))
        Dt印刷.Columns.Add("長子クラス", GetType(String))
        Dt印刷.Columns.Add("クラス", GetType(String))
        Dt印刷.Columns.Add("氏名", GetType(String))
        Dt印刷.Columns.Add("SSEQ", GetType(String))
        Dt印刷.Columns.Add("人数", GetType(String))

        Dt印刷.Columns.Add("No2", GetType(Decimal))
        Dt印刷.Columns.Add("長子クラス2", GetType(String))
        Dt印刷.Columns.Add("クラス2", GetType(String))
        Dt印刷.Columns.Add("氏名2", GetType(String))
        Dt印刷.Columns.Add("SSEQ2", GetType(String))
        Dt印刷.Columns.Add("人数2", GetType(String))
        'データセット
        Dim hh1 As Integer = 0
        Dim PageCNT As Integer = 1
        Dim RowCNT As Integer = 1
        For j As Integer = 0 To Dv.Count - 1

            Dim dr As DataRow
            dr = Dt印刷.NewRow
            ' Each block of 80 entries fills 40 new rows on the left, then the right half of those
            ' same rows. Entries 0–39 add rows 0–39, entries 40–79 go to rows hh1−40, entries
            ' 80–119 add rows 40–79, and entries 120–159 go to rows hh1−80.
            If hh1 < 40 * PageCNT Then
                dr("No") = hh1 + 1
                dr("長子クラス") = Dv(j)("c年").ToString & "-" & Dv(j)("cク").ToString & "-" & Dv(j)("c番").ToString
                dr("クラス") = Dv(j)("学年").ToString & "-" & Dv(j)("クラス").ToString & "-" & Dv(j)("番号").ToString
                dr("氏名") = Dv(j)("児童名").ToString
                dr("SSEQ") = Dv(j)("SSEQ").ToString
                ' "0" means no count was stored on this row; 3 prints as "3名".
                If Dv(j)("人数").ToString <> "0" Then
                    dr("人数") = Dv(j)("人数").ToString & "名"
                Else
                    dr("人数") = ""
                End If
                Dt印刷.Rows.Add(dr)
            Else
                Dt印刷.Rows(hh1 - 40 * RowCNT)("No2") = hh1 + 1
                Dt印刷.Rows(hh1 - 40 * RowCNT)("長子クラス2") = Dv(j)("c年").ToString & "-" & Dv(j)("cク").ToString & "-" & Dv(j)("c番").ToString
                Dt印刷.Rows(hh1 - 40 * RowCNT)("クラス2") = Dv(j)("学年").ToString & "-" & Dv(j)("クラス").ToString & "-" & Dv(j)("番号").ToString
                Dt印刷.Rows(hh1 - 40 * RowCNT)("氏名2") = Dv(j)("児童名").ToString
                Dt印刷.Rows(hh1 - 40 * RowCNT)("SSEQ2") = Dv(j)("SSEQ").ToString

                If Dv(j)("人数").ToString <> "0" Then
                    Dt印刷.Rows(hh1 - 40 * RowCNT)("人数2") = Dv(j)("人数").ToString & "名"
                Else
                    Dt印刷.Rows(hh1 - 40 * RowCNT)("人数2") = ""
                End If
            End If
            hh1 += 1
            ' After every 80 entries, PageCNT rises by 2 and RowCNT by 1, which gives the limits
            ' and offsets traced above.
            If (j + 1) Mod 80 = 0 Then
                PageCNT += 2
                RowCNT += 1
            End If
        Next
        Dim frm As New frmPrnSetaiChk
        frm.pDtPrn = Dt印刷
        frm.pTitle = "世帯確認表"
        frm.ShowDialog()

    End Sub

    Private Sub DDgvEx1_RowHeaderMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DDgvEx1.RowHeaderMouseClick
        ' Moves focus to column 1 of the clicked row; column 0 is hidden and cannot hold the
        ' current cell.
        DDgvEx1.CurrentCell = DDgvEx1.Item(1, DDgvEx1.CurrentRow.Index)
    End Sub

    ''' <summary>
    ''' Ctrl+V pastes tab-separated clipboard text, such as cells copied from Excel, into columns
    ''' StartX to StartY (1 to 25); Delete blanks the current cell only.
    ''' </summary>
    Private Sub pasteExl(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DDgvEx1.KeyDown
        'Excel貼付けProc
        Dim cont As Integer = 0
        Dim cont2 As Integer
        Dim jj As Integer
        Dim hh As Integer
        Dim kk As Integer
        Dim clip As String
        Dim StartX As Integer = 1
        Dim StartY As Integer = 25
        Dim myRows() As String
        Dim rowNN As Integer
        If e.Control And e.KeyCode = Keys.V Then   '貼付け処理
            Try
                If DDgvEx1.CurrentCell Is Nothing Then
                    MessageBox.Show("セルが選択されていません")
                    Exit Sub
                End If
                clip = Clipboard.GetText       '貼付データを取得
                myRows = Split(clip, vbNewLine)
                ' A trailing newline would add an empty last line; "a\tb\r\nc\td\r\n" splits into
                ' 3 parts and is counted as 2 rows.
                rowNN = UBound(Split(clip, vbNewLine)) + 1  '貼付 行数を求める
                If Microsoft.VisualBasic.Right(clip, Len(vbNewLine)) = vbNewLine Then
                    rowNN = rowNN - 1   ''文字列右端が改行なら１行少なくなるようにする
                End If
                Dim myDatas As New List(Of String)
                For Each data As String In myRows
                    myDatas.Add(data.ToString)
                Next
                Dim selStartX As Integer         'クリックした時点の貼付範囲の左上の位置
                Dim selStartY As Integer
                Dim selEndX As Integer           'クリックした時点の貼付範囲の右下の位置
                Dim selEndY As Integer

                selStartX = DDgvEx1.CurrentCell.ColumnIndex
                selStartY = DDgvEx1.CurrentCell.RowIndex
                selEndX = DDgvEx1.CurrentCell.ColumnIndex
                selEndY = DDgvEx1.CurrentCell.RowIndex

                ' Finds the bounding rectangle of the selection, starting from the current cell.
                For Each selCell As DataGridViewCell In Me.DDgvEx1.SelectedCells   '貼付範囲全体
                    If selStartX > selCell.ColumnIndex Then             '左上隅
                        selStartX = selCell.ColumnIndex
                    End If
                    If selStartY > selCell.RowIndex Then
                        selStartY = selCell.RowIndex
                    End If
                    If selEndX < selCell.ColumnIndex Then                   '右下隅
                        selEndX = selCell.ColumnIndex
                    End If
                    If selEndY < selCell.RowIndex Then
                        selEndY = selCell.RowIndex
                    End If
                Next

                cont = Me.DDgvEx1.RowCount

                ' With a single cell selected, the area runs to column 25 and to the grid's last
                ' row, so the clipboard's own size limits the paste.
                If selStartX = selEndX Then       '選択が単一セルの場合は貼付可能な範囲一杯まで範囲を広げる
                    If selStartY = selEndY Then
                        selEndX = StartY
                        selEndY = cont
                    End If
                End If
                ' Only the left column is checked; the hidden column 0 can never be a starting
                ' point.
                If selStartX < StartX OrElse selStartX > StartY Then         '貼付 範囲内に入っているか判断 列
                    MessageBox.Show("貼付許可 範囲外です : 列番号 " & selStartX)
                Else
                    kk = 0
                    hh = 0

                    For jj = 0 To rowNN
                        ' Stops at the grid's last row or the bottom of the selection, whichever
                        ' comes first.
                        If selStartY + jj >= cont Then   '貼付 範囲
                            Exit For
                        End If

                        If selStartY + jj > selEndY Then    'はみ出し
                            Exit For
                        End If

                        cont2 = 0

                        ' Each tab-separated field goes one column further right, stopping past
                        ' column 25 or the selection's right edge.
                        For Each data As String In myDatas(jj).ToString.Split(vbTab)

                            If selStartX + cont2 > StartY Then      '貼付範囲チェック X方向
                                Exit For
                            End If
                            If selStartX + cont2 > selEndX Then
                                Exit For
                            End If
                            ' Empty fields and lone line feeds both become 0.
                            If String.IsNullOrEmpty(data.ToString) Then
                                Me.DDgvEx1.Item(selStartX + cont2, selStartY + jj).Value = 0 '    貼付可能範囲で貼付

                            ElseIf data.ToString = vbLf Then
                                Me.DDgvEx1.Item(selStartX + cont2, selStartY + jj).Value = 0 '    貼付可能範囲で貼付

                            Else
                                ' Fee columns store 1 when the half-width text is an integer above
                                ' zero, otherwise 0; "２" gives 1, while "-1" and "abc" give 0.
                                If selStartX + cont2 >= 6 Then

                                    Dim temp As String = StrConv(data.ToString, vbNarrow)
                                    Dim num As Integer
                                    If Integer.TryParse(temp, num) Then
                                        If 0 < num Then
                                            Me.DDgvEx1.Item(selStartX + cont2, selStartY + jj).Value = 1
                                        Else
                                            Me.DDgvEx1.Item(selStartX + cont2, selStartY + jj).Value = 0
                                        End If
                                    Else
                                        Me.DDgvEx1.Item(selStartX + cont2, selStartY + jj).Value = 0
                                    End If

                                Else
                                    ' Columns 1–5 take the text with commas removed; "1,234"
                                    ' becomes "1234".
                                    Me.DDgvEx1.Item(selStartX + cont2, selStartY + jj).Value = Replace(data.ToString, ",", "").ToString     '    貼付可能範囲で貼付
                                End If
                            End If

                            kk = kk + 1
                            cont2 = cont2 + 1
                        Next

                        ' hh counts finished rows, so exactly rowNN rows are pasted; with rowNN 2,
                        ' the loop exits after jj = 1.
                        If hh >= rowNN - 1 Then    '貼付ー行分貼り付け終わり
                            Exit For
                        End If
                        hh = hh + 1
                    Next
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        ElseIf e.KeyCode = Keys.Delete Then   '削除ボタンｮ処理
            Try
                If DDgvEx1.CurrentCell Is Nothing Then
                    MessageBox.Show("セルが選択されていません")
                    Exit Sub
                End If
                Dim selStartX As Integer
                Dim selStartY As Integer
                selStartX = DDgvEx1.CurrentCell.ColumnIndex
                selStartY = DDgvEx1.CurrentCell.RowIndex

                ' Only the current cell is blanked, even when more cells are selected.
                Me.DDgvEx1.Item(selStartX, selStartY).Value = ""
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End If
    End Sub

End Class
