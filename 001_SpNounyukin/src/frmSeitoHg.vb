' Lets a user filter, sort and bulk-edit one year of the student ledger (生徒台帳) in a grid, then
' write the edits back to the database. On load the district table is read once into two copies:
' one is bound to a side grid for picking, and the other sits behind a DataView for looking up
' names by code. Button1_Click builds a select from the filter boxes and sort combos and hands it
' to sub納入金Ｄパス, which loads DtSeito and lays out DDgvEx1 by column position. Because of that, the
' select list and the index-based code in every handler must keep the same column order. Edits
' come from typing, the bulk text box, two district pickers and Ctrl+V pastes. Button5_Click saves
' them through clsDB, then deletes the 納入計画, 納入計画パ and 入金 rows of each removed student.
Imports System.Data.OleDb
Imports System.Windows.Forms

Public Class frmSeitoHg
    ''' <summary>
    ''' Shared by every load and save; each query makes a new instance, and pConn must be an open
    ''' connection before read or update is called.
    ''' </summary>
    Private Cdb As clsDB
    ''' <summary>
    ''' Last SQL text built; sub納入金Ｄパス falls back to it when given an empty string.
    ''' </summary>
    Private Strsql As String
    ''' <summary>
    ''' Student rows bound to DDgvEx1; their Added, Modified and Deleted states are what
    ''' Button5_Click saves.
    ''' </summary>
    Dim DtSeito As New DataTable
    Dim DtTiku As New DataTable
    ''' <summary>
    ''' Filtered by TxtChikuCd_Validated to find a district name.
    ''' </summary>
    Dim DvTiku As New DataView
    Dim DtTikuDsp As New DataTable

    Private Sub frmSeito_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TxtNendo.Text = mdl_西暦年度
        Try
            Using oledbcon As New OleDbConnection
                oledbcon.ConnectionString = mdl_conn
                oledbcon.Open()
                Strsql = "select 地区CD,地区名 from 地区"
                Strsql += " order by 地区CD"
                Cdb = New clsDB(Strsql)
                Cdb.pConn = oledbcon
                Cdb.read()
                ' Separate copies: DtTiku feeds only the lookup view and DtTikuDsp only the picker
                ' grid, so filtering the view never hides rows in the grid.
                DtTiku = Cdb.pTable.Copy
                DvTiku = New DataView(DtTiku)
                DtTikuDsp = Cdb.pTable.Copy
                DGVchiku.DataSource = DtTikuDsp
                DGVchiku.Columns(0).Width = 30
                DGVchiku.Columns(1).Width = 100
            End Using
            Subコンボセット()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Form1_Loadでエラー")
        End Try
    End Sub
    ''' <summary>
    ''' Runs the query, binds a copy of the result and styles the grid by index, assuming the column
    ''' order SSEQ, 学年, クラス, 番号, 児童名, 保護者名, 郵便番号, 住所, 地区CD, よび1.
    ''' </summary>
    Private Sub sub納入金Ｄパス(ByVal para As String)
        Using oledbcon As New OleDbConnection
            oledbcon.ConnectionString = mdl_conn
            oledbcon.Open()
            If String.IsNullOrEmpty(para) Then
            Else
                Strsql = para
            End If
            Cdb = New clsDB(Strsql)
            Cdb.pConn = oledbcon
            Cdb.read()
            DtSeito = Cdb.pTable.Copy
            DDgvEx1.DataSource = DtSeito
            DDgvEx1.Columns(1).Frozen = True
            Lbl人数.Text = DtSeito.Rows.Count.ToString & " 名"
            For i = 0 To DtSeito.Columns.Count - 1
                DDgvEx1.Columns(i).DefaultCellStyle.Font = New Font("MS UI Gothic", 10)
            Next
            ' SSEQ stays in the table as the key for saving and for the dependent deletes, but the
            ' user never sees it.
            DDgvEx1.Columns(0).Visible = False
            DDgvEx1.Columns(1).Width = 40
            DDgvEx1.Columns(2).Width = 55
            DDgvEx1.Columns(3).Width = 40
            DDgvEx1.Columns(4).Width = 100
            DDgvEx1.Columns(5).Width = 100
            DDgvEx1.Columns(6).Width = 80
            DDgvEx1.Columns(7).Width = 300
            DDgvEx1.Columns(8).Width = 40
            DDgvEx1.Columns(9).Width = 50
            DDgvEx1.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DDgvEx1.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DDgvEx1.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DDgvEx1.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DDgvEx1.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DDgvEx1.Columns(9).HeaderText = "費目ﾊﾟﾀｰﾝ"
            ' With sorting off, rows keep the order by of the query, and paste and bulk edit work
            ' on that displayed order.
            For i = 0 To DDgvEx1.ColumnCount - 1
                DDgvEx1.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
            ' Freezing column 5 also freezes every column to its left, so the data up to 保護者名
            ' stays in view while scrolling to the address.
            DDgvEx1.Columns(5).Frozen = True
        End Using
    End Sub
    ''' <summary>
    ''' An empty entry goes first, so index 0 means no sort key; each other item is written into the
    ''' order by clause as-is, so it must be a real column name.
    ''' </summary>
    Private Sub Subコンボセット()
        For Each c As Control In Me.Controls
            ' Only direct children of the form are searched, so these combos must not sit inside
            ' another container.
            If c.Name = "CmbSort1" OrElse c.Name = "CmbSort2" OrElse c.Name = "CmbSort3" Then
                Dim combo As ComboBox = DirectCast(c, ComboBox)
                combo.Items.Add("")
                combo.Items.Add("学年")
                combo.Items.Add("クラス")
                combo.Items.Add("番号")
                combo.Items.Add("電話番号")
                combo.Items.Add("郵便番号")
                combo.Items.Add("住所")
            End If
        Next
        CmbSort1.Text = "学年"
        CmbSort2.Text = "クラス"
        CmbSort3.Text = "番号"
    End Sub

    ''' <summary>
    ''' Each filter is added with "and" only when its box is filled, and each sort key is added only
    ''' when its combo has text.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            Strsql = "select SSEQ,学年,クラス,番号,児童名,保護者名,郵便番号,住所,地区CD,よび1 from 生徒台帳"
            Dim W抽出条件 As String = ""
            ' Year is used only when numeric; otherwise every year is listed.
            If IsNumeric(TxtNendo.Text) Then
                W抽出条件 = "年度=" & TxtNendo.Text.Trim
            End If
            If Not String.IsNullOrEmpty(TxtChikuCd.Text) Then
                If Not String.IsNullOrEmpty(W抽出条件) Then
                    ' CDec makes the text a number before it is inlined, so a non-numeric
                    ' district, grade or class throws and the catch shows the message instead of
                    ' running the query.
                    W抽出条件 += " and 地区CD=" & CDec(TxtChikuCd.Text.Trim)
                Else
                    W抽出条件 = "地区CD=" & CDec(TxtChikuCd.Text.Trim)
                End If
            End If
            If Not String.IsNullOrEmpty(TxtGakunen.Text) Then

                If Not String.IsNullOrEmpty(W抽出条件) Then
                    W抽出条件 += " and 学年=" & CDec(TxtGakunen.Text.Trim)
                Else
                    W抽出条件 = "学年=" & CDec(TxtGakunen.Text.Trim)
                End If
            End If
            If Not String.IsNullOrEmpty(TxtKumi.Text) Then
                If Not String.IsNullOrEmpty(W抽出条件) Then
                    W抽出条件 += " and クラス=" & CDec(TxtKumi.Text.Trim)
                Else
                    W抽出条件 = "クラス=" & CDec(TxtKumi.Text.Trim)
                End If
            End If
            If Not String.IsNullOrEmpty(TxtName.Text) Then
                If Not String.IsNullOrEmpty(W抽出条件) Then
                    ' Double quotes in the name are doubled before it goes inside the quoted
                    ' pattern, e.g. 山 gives (児童名 like "%山%").
                    W抽出条件 += " and (児童名 like ""%" & Replace(TxtName.Text.Trim, """", """""") & "%"")"
                Else
                    W抽出条件 = "(児童名 like ""%" & Replace(TxtName.Text.Trim, """", """""") & "%"")"
                End If
            End If
            If Not String.IsNullOrEmpty(W抽出条件) Then
                Strsql += " where " & W抽出条件
            End If
            W抽出条件 = ""
            If Not String.IsNullOrEmpty(CmbSort1.Text) Then
                W抽出条件 = CmbSort1.Text & " asc"
            End If
            If Not String.IsNullOrEmpty(CmbSort2.Text) Then
                If Not String.IsNullOrEmpty(W抽出条件) Then
                    W抽出条件 += "," & CmbSort2.Text & " asc"
                Else
                    W抽出条件 = CmbSort2.Text & " asc"
                End If
            End If
            If Not String.IsNullOrEmpty(CmbSort3.Text) Then
                If Not String.IsNullOrEmpty(W抽出条件) Then
                    W抽出条件 += "," & CmbSort3.Text & " asc"
                Else
                    W抽出条件 = CmbSort3.Text & " asc"
                End If
            End If
            If Not String.IsNullOrEmpty(W抽出条件) Then
                ' With year 2024, grade 3 and the default sorts, the query ends with: where
                ' 年度=2024 and 学年=3 order by 学年 asc,クラス asc,番号 asc.
                Strsql += " order by " & W抽出条件
            End If
            sub納入金Ｄパス(Strsql)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Clears every filter except year, keeps the sort, and reruns the search.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        TxtChikuCd.Text = ""
        LblChikuMei.Text = ""
        TxtGakunen.Text = ""
        TxtKumi.Text = ""
        TxtName.Text = ""
        Call Button1_Click(Me, Nothing)
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Index 0 is the empty entry, so this removes all sort keys and the next search has no
        ' order by.
        CmbSort1.SelectedIndex = 0
        CmbSort2.SelectedIndex = 0
        CmbSort3.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Whatever the picker returns, even an empty result, overwrites both the code box and the name
    ''' label.
    ''' </summary>
    Private Sub TxtChikuCd_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtChikuCd.DoubleClick
        Dim w地区 As New frmSelectvb
        w地区.PPsql = ("select 地区CD,地区名 from 地区 order by 地区CD")
        w地区.ShowDialog()
        TxtChikuCd.Text = w地区.PPKakka
        LblChikuMei.Text = w地区.PPKakkaName
        w地区.Dispose()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Closes without saving; edits not yet saved with Button5 are dropped.
        Me.Dispose()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        If MessageBox.Show("表示内容で更新しますか？", "確認", MessageBoxButtons.YesNo) = DialogResult.No Then
            Exit Sub
        End If
        ' Moving the current cell away and back ends any edit in progress, so the typed value
        ' reaches DtSeito before the save.
        Dim w現在Row As DataGridViewCell = DDgvEx1.CurrentCell
        DDgvEx1.CurrentCell = Nothing
        DDgvEx1.CurrentCell = w現在Row
        LblProc.Visible = True
        ' Repaints the label now, since the save below runs on the UI thread.
        LblProc.Update()
        Try
            Using oledbcon As New OleDbConnection
                oledbcon.ConnectionString = mdl_conn
                oledbcon.Open()
                ' Cdb is read with the same column list as the grid query before its pTable is
                ' swapped for DtSeito.
                Strsql = "select SSEQ,学年,クラス,番号,児童名,保護者名,郵便番号,住所,地区CD,よび1 from 生徒台帳 where 年度=" & "9900"
                Cdb = New clsDB(Strsql)
                Cdb.pConn = oledbcon
                Cdb.read()
                Dim w削除行 As New DataTable
                ' Copying and then clearing gives an empty table with DtSeito's schema.
                w削除行 = DtSeito.Copy
                With w削除行
                    .Rows.Clear()
                End With
                For i = 0 To DtSeito.Rows.Count - 1
                    ' A deleted row can be read only through its Original version, so its keys are
                    ' copied out here, before the update.
                    If DtSeito.Rows(i).RowState = DataRowState.Deleted Then
                        With DtSeito.Rows(i)
                            Dim w追加行 As DataRow = w削除行.NewRow
                            w追加行.Item("SSEQ") = CDec(.Item("SSEQ", DataRowVersion.Original).ToString)
                            w追加行.Item("学年") = CDec(.Item("学年", DataRowVersion.Original).ToString)
                            w追加行.Item("クラス") = CDec(.Item("クラス", DataRowVersion.Original).ToString)
                            w追加行.Item("番号") = CDec(.Item("番号", DataRowVersion.Original).ToString)
                            w削除行.Rows.Add(w追加行)
                        End With
                    End If
                Next
                Cdb.pTable.Rows.Clear()
                ' pTable becomes DtSeito itself, so its row states decide what update writes.
                Cdb.pTable = DtSeito
                Cdb.update()
                Dim Ssql As String
                Ssql = ""
                Using W削除実行 As New OleDbCommand
                    W削除実行.Connection = oledbcon
                    ' For each removed student, the 納入計画, 納入計画パ and 入金 rows of the year in
                    ' TxtNendo are deleted by SSEQ, after the ledger update.
                    For i = 0 To w削除行.Rows.Count - 1
                        Ssql = "delete from 納入計画 where 年度=" & TxtNendo.Text
                        Ssql = Ssql & " and SSEQ=" & w削除行.Rows(i).Item("SSEQ").ToString
                        W削除実行.CommandText = Ssql
                        W削除実行.ExecuteNonQuery()
                        Ssql = "delete from 納入計画パ where 年度=" & TxtNendo.Text
                        Ssql = Ssql & " and SSEQ=" & w削除行.Rows(i).Item("SSEQ").ToString
                        W削除実行.CommandText = Ssql
                        W削除実行.ExecuteNonQuery()
                        Ssql = "delete from 入金 where 年度=" & TxtNendo.Text
                        Ssql = Ssql & " and SSEQ=" & w削除行.Rows(i).Item("SSEQ").ToString
                        W削除実行.CommandText = Ssql
                        W削除実行.ExecuteNonQuery()
                    Next
                End Using
            End Using
            MessageBox.Show("データ更新が終了しました。")
            ' Closes only on success; after an error the form stays open with the edits.
            Me.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "更新エラー")
        End Try
        LblProc.Visible = False
    End Sub

    Private Sub DDgvEx1_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DDgvEx1.CellEnter
        ' IME is on for 児童名, 保護者名 and 住所 (4, 5, 7) and off elsewhere, so the numeric and code
        ' columns take direct half-width input.
        If (e.ColumnIndex = 4 OrElse e.ColumnIndex = 5) Or e.ColumnIndex = 7 Then
            DDgvEx1.ImeMode = Windows.Forms.ImeMode.On
        Else
            DDgvEx1.ImeMode = Windows.Forms.ImeMode.Disable
        End If
        ' Editing starts on typing or F2, not on a single click.
        DDgvEx1.EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
    End Sub

    Private Sub DDgvEx1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DDgvEx1.CellDoubleClick
        ' Column 8 is 地区CD; the picked code goes into every selected cell of that column, and an
        ' empty pick changes nothing.
        If e.ColumnIndex = 8 Then
            Dim w地区 As New frmSelectvb
            w地区.PPsql = ("select 地区CD,地区名 from 地区 order by 地区CD")
            w地区.ShowDialog()
            For Each w As DataGridViewCell In DDgvEx1.SelectedCells
                If w.ColumnIndex = 8 AndAlso w地区.PPKakka <> "" Then
                    w.Value = w地区.PPKakka
                End If
            Next
            w地区.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Writes TxtMoji into every selected cell in the current cell's column.
    ''' </summary>
    Private Sub Btn文字更新_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn文字更新.Click
        If DDgvEx1.CurrentCell Is Nothing Then
            MessageBox.Show("セルが選択されていません")
        Else
            Dim W更新列 As Integer = DDgvEx1.CurrentCell.ColumnIndex
            ' Outside columns 4 to 7, the text is made half-width and must be numeric, e.g. "１２"
            ' becomes "12"; columns 4 to 7 take any text.
            If W更新列 < 4 OrElse W更新列 > 7 Then
                TxtMoji.Text = StrConv(TxtMoji.Text.Trim, VbStrConv.Narrow)
                If Not IsNumeric(TxtMoji.Text.Trim) Then
                    MessageBox.Show("数値を入力してください")
                    Exit Sub
                End If
            End If
            For Each cell As DataGridViewCell In DDgvEx1.SelectedCells
                If cell.ColumnIndex = W更新列 Then
                    cell.Value = TxtMoji.Text.Trim
                End If
            Next
        End If
    End Sub

    Private Sub TxtMoji_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtMoji.Enter
        If DDgvEx1.CurrentCell Is Nothing Then Exit Sub
        ' IME is off for 学年, クラス, 番号, 郵便番号 and 地区CD, matching the grid's own rule for code-like
        ' columns.
        If DDgvEx1.CurrentCell.ColumnIndex = 1 OrElse DDgvEx1.CurrentCell.ColumnIndex = 2 OrElse DDgvEx1.CurrentCell.ColumnIndex = 3 OrElse DDgvEx1.CurrentCell.ColumnIndex = 6 _
            OrElse DDgvEx1.CurrentCell.ColumnIndex = 8 Then
            TxtMoji.ImeMode = Windows.Forms.ImeMode.Disable
        Else
            TxtMoji.ImeMode = Windows.Forms.ImeMode.On
        End If
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim f As New frmSeitoAdd
        ' CInt throws if the year box is not numeric, and there is no catch here; the grid is not
        ' reloaded after the dialog, so new students show only after the next search.
        f.PpNendo = CInt(TxtNendo.Text.Trim)
        f.ShowDialog()
    End Sub

    Private Sub TxtChikuCd_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtChikuCd.Validated
        DvTiku.RowFilter = ""
        ' A non-numeric code clears both the box and the name; a numeric code with no match keeps
        ' the code but blanks the name.
        If Not IsNumeric(TxtChikuCd.Text.Trim) Then
            LblChikuMei.Text = ""
            TxtChikuCd.Text = ""
        Else
            DvTiku.RowFilter = "地区CD=" & TxtChikuCd.Text
            If DvTiku.Count > 0 Then
                LblChikuMei.Text = DvTiku.Item(0)("地区名").ToString
            Else
                LblChikuMei.Text = ""
            End If
        End If
    End Sub

    Private Sub DGVchiku_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVchiku.CellDoubleClick
        If DGVchiku.CurrentRow Is Nothing Then Exit Sub
        If DGVchiku.CurrentRow.Index < 0 Then Exit Sub

        ' Copies the picked district code into each selected cell of column 8; EndEdit pushes it
        ' to DtSeito at once.
        For Each w As DataGridViewCell In DDgvEx1.SelectedCells
            If w.ColumnIndex = 8 AndAlso IsNumeric(DGVchiku.CurrentRow.Cells("地区CD").Value) Then
                w.Value = DGVchiku.CurrentRow.Cells("地区CD").Value
                DDgvEx1.EndEdit()
            End If
        Next
    End Sub

    Private Sub DDgvEx1_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DDgvEx1.DataError
        ' Any value a bound column cannot hold, such as text in a numeric column, ends here with
        ' the same message.
        MessageBox.Show("数値を入力してください。")
        e.Cancel = False
    End Sub

    Private Sub DDgvEx1_RowHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DDgvEx1.RowHeaderMouseClick
        ' Column 0 is hidden, so the current cell moves to the first visible column of the clicked
        ' row.
        DDgvEx1.CurrentCell = DDgvEx1.Item(1, DDgvEx1.CurrentRow.Index)

    End Sub

    ''' <summary>
    ''' Ctrl+V pastes tab-separated clipboard text, one line per row, from the top-left of the
    ''' selection; Delete clears a cell.
    ''' </summary>
    Private Sub pasteExl(ByVal sender As Object, ByVal e As KeyEventArgs) Handles DDgvEx1.KeyDown

        Dim lngRow As Integer
        Dim lngCol As Integer
        Dim i As Integer = 0
        Dim lngCnt As Integer
        Dim m As Integer
        Dim n As Integer
        Dim stPaste As String
        ' Despite their names, these bound the starting column: a paste may begin only in columns
        ' 1 to 9, so hidden SSEQ is never written.
        Dim startrow As Integer = 1
        Dim rowcnt As Integer = 9
        Dim w() As String
        If e.Control And e.KeyCode = Keys.V Then
            Try
                If DDgvEx1.CurrentCell Is Nothing Then
                    MessageBox.Show("セルが選択されていません")
                    Exit Sub
                End If

                stPaste = Clipboard.GetText()
                w = Split(stPaste, vbNewLine)
                ' "1\t2\r\n3\t4\r\n" splits into three pieces, and the trailing break drops lngRow
                ' to 2; an empty clipboard still gives lngRow 1.
                lngRow = UBound(Split(stPaste, vbNewLine)) + 1
                If Strings.Right(stPaste, Len(vbNewLine)) = vbNewLine Then lngRow = lngRow - 1
                Dim listcolumn As New List(Of String)
                ' Rows split on the whole line break, so no row keeps a vbLf at its start.
                For Each rowText As String In w

                    listcolumn.Add(rowText.ToString)
                Next
                m = DDgvEx1.CurrentCell.ColumnIndex
                n = DDgvEx1.CurrentCell.RowIndex
                Dim col As Integer = DDgvEx1.CurrentCell.ColumnIndex
                Dim row As Integer = DDgvEx1.CurrentCell.RowIndex
                ' m and n become the top-left of the selection, and col and row its bottom-right.
                For Each cell As DataGridViewCell In DDgvEx1.SelectedCells
                    If m > cell.ColumnIndex Then
                        m = cell.ColumnIndex
                    End If
                    If n > cell.RowIndex Then
                        n = cell.RowIndex
                    End If
                    If col < cell.ColumnIndex Then
                        col = cell.ColumnIndex
                    End If
                    If row < cell.RowIndex Then
                        row = cell.RowIndex
                    End If
                Next
                Dim w行数 As Integer = DDgvEx1.RowCount

                ' A single selected cell widens the target to column 9 and the last grid row, so
                ' the whole clipboard block is written from that cell; a larger selection clips
                ' the paste to itself.
                If m = col Then
                    If n = row Then
                        col = rowcnt
                        row = w行数

                    End If
                End If

                If m >= startrow AndAlso m <= rowcnt Then
                    lngCnt = 0
                    lngCol = 0
                    For j As Integer = 0 To lngRow
                        If n + j >= w行数 Then Exit For
                        If n + j > row Then Exit For
                        i = 0
                        For Each s As String In listcolumn(j).ToString.Split(CChar(vbTab))
                            If m + i > rowcnt Then
                                Exit For
                            End If
                            If m + i > col Then Exit For
                            ' An empty field is written as 0 even in text columns, so a blank name
                            ' becomes 0 and an empty clipboard puts 0 in the start cell.
                            If String.IsNullOrEmpty(s.ToString) Then
                                DDgvEx1.Item(m + i, n + j).Value = 0
                            ElseIf s.ToString = vbLf Then
                                DDgvEx1.Item(m + i, n + j).Value = 0
                            Else
                                ' Thousands separators are removed, e.g. "1,200" becomes "1200".
                                DDgvEx1.Item(m + i, n + j).Value = Replace(s.ToString, ",", "").ToString
                            End If
                            lngCol = lngCol + 1
                            i = i + 1
                        Next
                        ' Stops after lngRow rows: with lngRow 2, j=0 raises lngCnt to 1 and j=1
                        ' exits, so the empty piece after a trailing break is never written.
                        If lngCnt >= lngRow - 1 Then Exit For
                        lngCnt = lngCnt + 1
                    Next
                Else
                    MessageBox.Show("貼付許可 範囲外です : 列番号 " + CStr(m))
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        ElseIf e.KeyCode = Keys.Delete Then
            Try
                If DDgvEx1.CurrentCell Is Nothing Then
                    MessageBox.Show("セルが選択されていません")
                    Exit Sub
                End If
                Dim col As Integer = DDgvEx1.CurrentCell.ColumnIndex
                Dim row As Integer = DDgvEx1.CurrentCell.RowIndex
                ' Only the current cell is cleared, not the rest of the selection.
                DDgvEx1.Item(col, row).Value = ""
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End If

    End Sub
End Class
