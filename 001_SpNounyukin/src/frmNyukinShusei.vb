' Lets the user filter payment (入金) rows and then either add new payment rows or delete the listed
' ones. The filters are year, month, district, grade, class, number, fee item, payment date,
' collection type, DSEQ and name. Load fills the fee-item combo and DtHimoku. Sub入金データ抽出 builds
' the SQL and hands it to sub納入金Ｄパス, which fills DtSeito for the grid and DtNyukin for the year.
' Button5 and Button6 both act on DtSeito, so an extraction must run first. Button5 also reads the
' Lbl labels that the extraction copies from the inputs.
Imports System.Data.OleDb

Public Class frmNyukinShusei
    ''' <summary>
    ''' Each query creates a new clsDB, assigns pConn, calls read, and then takes its pTable. A
    ''' later query replaces the previous instance.
    ''' </summary>
    Dim Cdb As clsDB
    Dim Strsql As String
    ''' <summary>
    ''' Keeps a copy of the last extraction query.
    ''' </summary>
    Dim Strsql2 As String
    ''' <summary>
    ''' Rows of the last extraction and the grid's data source. Button5 and Button6 both walk these
    ''' rows.
    ''' </summary>
    Dim DtSeito As New DataTable
    ''' <summary>
    ''' Every 入金 row of the extracted year. Button6 marks rows deleted here by NKSEQ.
    ''' </summary>
    Dim DtNyukin As New DataTable
    Dim DvNyukin As New DataView
    ''' <summary>
    ''' Fee items with 学年=99 for the year. They are copied so they stay usable after the connection
    ''' closes.
    ''' </summary>
    Dim DtHimoku As New DataTable
    Dim DvHimoku As New DataView

    ''' <summary>
    ''' Sets the defaults: fiscal year, current month, today's date, not exempt. The labels mirror
    ''' these as the conditions of the last extraction.
    ''' </summary>
    Private Sub frmSeito_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TxtNendo.Text = mdl_西暦年度
        TxtMonth.Text = Today.Month()
        TxtNyukin.Text = Today.ToShortDateString()
        LblNendo.Text = TxtNendo.Text
        LblMonth.Text = TxtMonth.Text
        Chk免除.Checked = False
        LblMenjo.Text = "0"
        Try
            Using Conn As New OleDbConnection
                Conn.ConnectionString = mdl_conn
                Conn.Open()
                Strsql = "select * from 費目"
                Strsql += " where 学年=99 and 年度=" + TxtNendo.Text.Trim.ToString
                Strsql += " order by 費目CD"
                Cdb = New clsDB(Strsql)
                Cdb.pConn = Conn
                Cdb.read()
                ' The blank first item leaves the fee filter unset, because an empty
                ' CmbHimoku.Text skips the 費目CD condition.
                CmbHimoku.Items.Add("")
                For i As Integer = 0 To Cdb.pTable.Rows.Count - 1
                    CmbHimoku.Items.Add(Cdb.pTable.Rows(i).Item("費目名").ToString)
                Next
                DtHimoku = Cdb.pTable.Copy
                DvHimoku = New DataView(DtHimoku)
            End Using
            For i As Integer = 0 To DtSeito.Columns.Count - 1
                DDgvEx1.Columns(i).DefaultCellStyle.Font = New Font("MS UI Gothic", 10)
            Next
            Subコンボセット()
            ' Index 0 is 振替 because Subコンボセット adds 振替 before 現金.
            Cmb徴収.SelectedIndex = 0
            LblChokbn.Text = Cmb徴収.Text
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Form1_Loadでエラー")
        End Try
    End Sub
    ''' <summary>
    ''' Runs the given SELECT into DtSeito and fills in fee names. It then binds the grid and loads
    ''' all 入金 rows of the year into DtNyukin for deletion.
    ''' </summary>
    Private Sub sub納入金Ｄパス(ByVal para As String)
        Dim Protxt As String = ""
        Using Conn As New OleDbConnection
            Conn.ConnectionString = mdl_conn
            Conn.Open()
            Strsql = para
            Cdb = New clsDB(Strsql)
            Cdb.pConn = Conn
            Cdb.read()
            DtSeito = Cdb.pTable.Copy
            ' Sets the box off and then on, so CheckedChanged fires even if it was already
            ' checked.
            ChkOnOff.Checked = False
            ChkOnOff.Checked = True
            For i As Integer = 0 To DtSeito.Rows.Count - 1
                DvHimoku.RowFilter = ""
                ' The query returns '' as 費目名, so the name is looked up here. For example, a row
                ' with 費目CD 3 filters to 費目CD=3 and copies that item's name. Without a match the
                ' name stays empty.
                DvHimoku.RowFilter = "費目CD=" & DtSeito.Rows(i).Item("費目CD").ToString
                If DvHimoku.Count > 0 Then
                    DtSeito.Rows(i).Item("費目名") = DvHimoku(0).Item("費目名").ToString
                End If
            Next
            DDgvEx1.DataSource = DtSeito
            Strsql = "select * from 入金 where 年度=" & TxtNendo.Text.Trim.ToString
            Cdb = New clsDB(Strsql)
            Cdb.pConn = Conn
            Cdb.read()
            DtNyukin = Cdb.pTable.Copy
            ' Marks every loaded row unchanged, so only the rows Button6 deletes carry a changed
            ' state.
            DtNyukin.AcceptChanges()
            DvNyukin = New DataView(DtNyukin)

            ' Freezing column 1 keeps 対象 and DSEQ in view while scrolling, since they are the
            ' first two columns of the SELECT.
            DDgvEx1.Columns(1).Frozen = True
            Lbl人数.Text = DtSeito.Rows.Count.ToString & " 名"

            For i As Integer = 0 To DDgvEx1.Columns.Count - 1
                DDgvEx1.Columns(i).DefaultCellStyle.Font = New Font("MS UI Gothic", 10)
            Next

            DDgvEx1.Columns("金額").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DDgvEx1.Columns("金額").DefaultCellStyle.Format = "#,##0"

            ' 対象 is the constant 1 from the SELECT. It stays hidden and Button5 processes only
            ' rows where it reads "1".
            DDgvEx1.Columns("対象").Visible = False
        End Using
    End Sub
    ''' <summary>
    ''' Runs once from Load. Calling it again would add every item a second time.
    ''' </summary>
    Private Sub Subコンボセット()
        For Each ctr As Control In Me.Controls
            If ctr.Name = "CmbSort1" Or ctr.Name = "CmbSort2" Or ctr.Name = "CmbSort3" Then
                With CType(ctr, ComboBox)
                    .Items.Add("")
                    .Items.Add("学年")
                    .Items.Add("クラス")
                    .Items.Add("番号")
                    .Items.Add("電話番号")
                    .Items.Add("郵便番号")
                    .Items.Add("住所")
                End With
            End If
        Next
        ' The order fixes SelectedIndex as 振替=0 and 現金=1. The extraction sends this index as the
        ' filter value.
        Cmb徴収.Items.Add("振替")
        Cmb徴収.Items.Add("現金")
    End Sub

    ''' <summary>
    ''' DtSeito is checked after the call. When validation stops the extraction early, it still
    ''' holds the previous result.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 抽出Button1.Click
        Try
            Sub入金データ抽出()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        If DtSeito.Rows.Count = 0 Then
            MessageBox.Show("条件のデータはありませんでした。")
        End If
    End Sub
    ''' <summary>
    ''' Builds the WHERE clause from the inputs and copies year, month, collection type and
    ''' exemption into labels. Button5 later writes these label values into the new rows.
    ''' </summary>
    Private Sub Sub入金データ抽出()
        ' CInt throws on a non-numeric year. The caller's Try shows the message.
        LblNendo.Text = CInt(TxtNendo.Text).ToString '年度
        If IsNumeric(TxtMonth.Text) = True Then
            ' The month must be 1 to 12, so "13" stops here with a message.
            If CInt(TxtMonth.Text) < 1 OrElse 12 < CInt(TxtMonth.Text) Then
                MessageBox.Show("正しい月を入力してください。")
                Exit Sub
            Else
                LblMonth.Text = CInt(TxtMonth.Text).ToString '月分
            End If
        Else
            LblMonth.Text = ""
            MessageBox.Show("月は、必ず入力してください。")
            Exit Sub
        End If
        LblChokbn.Text = Cmb徴収.Text
        If Chk免除.Checked Then
            LblMenjo.Text = "1"
        Else
            LblMenjo.Text = "0"
        End If

        ' 対象 (always 1) and 今回入金額 (starting at 0) are not stored columns. They give the grid a row
        ' flag and an amount the user fills in.
        Strsql = "select 1 as 対象,N.DSEQ,N.入金日,S.学年,S.クラス,S.番号,S.児童名,S.地区CD,N.費目CD,'' as 費目名,N.金額,N.NKSEQ,N.徴収区分,N.SSEQ,N.長子SSEQ,0 as 今回入金額"
        Strsql += " from 入金 N"
        ' The left join keeps payment rows that have no matching student. Their S columns come
        ' back null.
        Strsql += " left outer join 生徒台帳 S on S.SSEQ=N.SSEQ"
        Dim Wstr As String = "" '検索条件
        ' Wstr collects the conditions. Each later block prefixes " and" only when Wstr already
        ' holds text.
        If IsNumeric(TxtNendo.Text) Then
            Wstr += "N.年度=" & TxtNendo.Text.Trim
        End If

        ' The exemption box chooses between 徴収区分 below 5 and exactly 5.
        If Chk免除.Checked = False Then
            Wstr += " and N.徴収区分<5"
        Else
            Wstr += " and N.徴収区分=5"
        End If


        If String.IsNullOrEmpty(TxtChikuCd.Text) = False Then
            If String.IsNullOrEmpty(Wstr) = False Then
                ' NumText normalises the number, so " 007 " becomes 7. Text that is not an integer
                ' throws.
                Wstr += " and S.地区CD=" & NumText(TxtChikuCd.Text)
            Else
                Wstr += "S.地区CD=" & NumText(TxtChikuCd.Text)
            End If
        End If

        If String.IsNullOrEmpty(TxtGakunen.Text) = False Then
            If String.IsNullOrEmpty(Wstr) = False Then
                Wstr += " and S.学年=" & NumText(TxtGakunen.Text)
            Else
                Wstr += "S.学年=" & NumText(TxtGakunen.Text)
            End If
        End If

        If String.IsNullOrEmpty(TxtKumi.Text) = False Then
            If String.IsNullOrEmpty(Wstr) = False Then
                Wstr += " and S.クラス=" & NumText(TxtKumi.Text)
            Else
                Wstr += "S.クラス=" & NumText(TxtKumi.Text)
            End If
        End If

        If String.IsNullOrEmpty(TxtBango.Text) = False Then
            If String.IsNullOrEmpty(Wstr) = False Then
                Wstr += " and S.番号=" & NumText(TxtBango.Text)
            Else
                Wstr += "S.番号=" & NumText(TxtBango.Text)
            End If
        End If

        If String.IsNullOrEmpty(TxtMonth.Text) = False Then
            If String.IsNullOrEmpty(Wstr) = False Then
                Wstr += " and N.月分=" & TxtMonth.Text.Trim
            Else
                Wstr += "N.月分=" & TxtMonth.Text.Trim
            End If
        End If

        ' The condition depends on the combo's text, but the value sent is LblHiCD, which
        ' CmbHimoku_SelectedIndexChanged sets.
        If String.IsNullOrEmpty(CmbHimoku.Text) = False Then
            If String.IsNullOrEmpty(Wstr) = False Then
                Wstr += " and N.費目CD=" & LblHiCD.Text.Trim
            Else
                Wstr += "N.費目CD=" & LblHiCD.Text.Trim
            End If
        End If

        If String.IsNullOrEmpty(TxtNyukin.Text) = False Then
            If String.IsNullOrEmpty(Wstr) = False Then
                ' The date is formatted with the invariant culture and wrapped in # marks, so the
                ' literal does not depend on the current culture.
                Wstr += " and N.入金日=#" & CDate(TxtNyukin.Text.Trim).ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture) & "#"
            Else
                Wstr += "N.入金日=#" & CDate(TxtNyukin.Text.Trim).ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture) & "#"
            End If
        End If

        If String.IsNullOrEmpty(Wstr) = False Then
            ' This condition is always added. It filters on the student's 徴収区分 in 生徒台帳 using the
            ' combo index, not on the payment's 徴収区分.
            Wstr += " and S.徴収区分=" & Cmb徴収.SelectedIndex.ToString
        Else
            Wstr += "S.徴収区分=" & Cmb徴収.SelectedIndex.ToString
        End If

        If String.IsNullOrEmpty(TxtDSEQ.Text) = False Then
            ' A non-numeric DSEQ is cleared and ignored without a message.
            If IsNumeric(TxtDSEQ.Text.Trim) Then
                If String.IsNullOrEmpty(Wstr) = False Then
                    Wstr += " and N.DSEQ=" & TxtDSEQ.Text.Trim
                Else
                    Wstr = "N.DSEQ=" & TxtDSEQ.Text.Trim
                End If
            Else
                TxtDSEQ.Text = ""
            End If
        End If

        If String.IsNullOrEmpty(TxtName.Text) = False Then
            If String.IsNullOrEmpty(Wstr) = False Then
                ' Doubling each double quote keeps the name inside the quoted literal, so a"b
                ' becomes a""b. The % marks match the text anywhere in 児童名.
                Wstr += " and (S.児童名 like ""%" & TxtName.Text.Trim.Replace("""", """""") & "%"")"
            Else
                Wstr = "(S.児童名 like ""%" & TxtName.Text.Trim.Replace("""", """""") & "%"")"
            End If
        End If

        If String.IsNullOrEmpty(Wstr) = False Then
            Strsql += " where " & Wstr
        End If

        Dim Sortstr As String = ""
        ' The sort is fixed: grade descending, then class, then number.
        Sortstr = "S.学年 desc,S.クラス,S.番号"
        If String.IsNullOrEmpty(Sortstr) = False Then
            Strsql += " order by " & Sortstr
        End If
        Strsql2 = Strsql
        Try
            sub納入金Ｄパス(Strsql)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Parses as a Long with the invariant culture, allowing surrounding spaces and a sign, and
    ''' returns its plain digits. Empty text, decimals or values beyond Long's range throw.
    ''' </summary>
    Private Function NumText(ByVal s As String) As String
        Return Long.Parse(s.Trim, System.Globalization.NumberStyles.Integer, System.Globalization.CultureInfo.InvariantCulture).ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Clears only district, grade, class and name, then re-runs the extraction. Year, month, date
    ''' and fee item are kept.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        TxtChikuCd.Text = ""
        TxtGakunen.Text = ""
        TxtKumi.Text = ""
        TxtName.Text = ""
        Button1_Click(Me, Nothing)
    End Sub

    ''' <summary>
    ''' Opens the picker on the district list and copies back the chosen code and name once it
    ''' closes.
    ''' </summary>
    Private Sub TxtChikuCd_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtChikuCd.DoubleClick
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

    ''' <summary>
    ''' Inserts one 入金 row for each listed row with 対象 "1" and 今回入金額 above 0. Each row gets the next
    ''' NKSEQ, and all rows share one new DSEQ. For example, with max NKSEQ 120 and max DSEQ 15,
    ''' three such rows get NKSEQ 121 to 123, all with DSEQ 16.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim Tbi As String
        Tbi = TxtNyukin.Text
        If DtSeito.Rows.Count = 0 Then
            Exit Sub
        End If
        If MessageBox.Show("表示内容で更新しますか？", "確認", MessageBoxButtons.YesNo) = DialogResult.No Then
            Exit Sub
        End If
        ' Moving the current cell away and back commits a value still being typed, so it reaches
        ' DtSeito before the loop reads it.
        Dim drrow As DataGridViewCell = DDgvEx1.CurrentCell
        DDgvEx1.CurrentCell = Nothing
        DDgvEx1.CurrentCell = drrow
        Dim Dtnyu As New DataTable
        Dim Drnyu As DataRow
        Dim DtS As New DataTable
        Dim Dvs As New DataView
        Dim DtH As New DataTable
        Dim Dvh As New DataView
        Dim DSEQ As String = ""
        Try
            Using Conn As New OleDbConnection
                Conn.ConnectionString = mdl_conn
                Conn.Open()
                'NKSEQ_MAX と DSEQ
                Strsql = "select max(NKSEQ) from 入金"
                Cdb = New clsDB(Strsql)
                Dim NKMAX As Decimal
                Cdb.pConn = Conn
                Cdb.read()
                ' Max over an empty table is DBNull, so it counts as 0 and the first NKSEQ and
                ' DSEQ become 1.
                If IsDBNull(Cdb.pTable.Rows(0).Item(0)) Then
                    NKMAX = 0
                Else
                    NKMAX = Cdb.pTable.Rows(0).Item(0)
                End If
                Strsql = "select max(DSEQ) from 入金"
                Cdb = New clsDB(Strsql)
                Dim DSMAX As Decimal
                Cdb.pConn = Conn
                Cdb.read()
                If IsDBNull(Cdb.pTable.Rows(0).Item(0)) Then
                    DSMAX = 0
                Else
                    DSMAX = Cdb.pTable.Rows(0).Item(0)
                End If
                Strsql = "select * from 入金 where 年度=9900"
                Cdb = New clsDB(Strsql)
                Cdb.pConn = Conn
                Cdb.read()
                ' Only the column layout of 入金 is used. The fetched rows are cleared so the table
                ' holds just the new rows.
                Dtnyu = Cdb.pTable
                Dtnyu.Rows.Clear()
                Dim NKSEQ As Decimal = NKMAX
                Dim DSEQ_NEW As Decimal = DSMAX + 1
                For i As Integer = 0 To DtSeito.Rows.Count - 1
                    If DtSeito.Rows(i).Item("対象").ToString = "1" Then
                        If DtSeito.Rows(i).Item("今回入金額") > 0 Then
                            NKSEQ += 1
                            Drnyu = Dtnyu.NewRow
                            Drnyu.Item("NKSEQ") = NKSEQ
                            ' Year, month and collection type come from the labels set at the last
                            ' extraction, not from the current text boxes. The date comes from
                            ' TxtNyukin at click time.
                            Drnyu.Item("年度") = LblNendo.Text
                            Drnyu.Item("DSEQ") = DSEQ_NEW
                            Drnyu.Item("入金日") = Tbi
                            Drnyu.Item("SSEQ") = DtSeito.Rows(i).Item("SSEQ")
                            Drnyu.Item("長子SSEQ") = DtSeito.Rows(i).Item("長子SSEQ")
                            Drnyu.Item("費目CD") = DtSeito.Rows(i).Item("費目CD")
                            Drnyu.Item("月分") = CInt(LblMonth.Text.Trim)
                            Drnyu.Item("金額") = DtSeito.Rows(i).Item("今回入金額")
                            Drnyu.Item("備考") = Tbi & " 入力分"
                            ' 9 stays only if the exemption is off and LblChokbn is neither 振替 nor
                            ' 現金.
                            Drnyu.Item("徴収区分") = 9
                            If LblMenjo.Text = "1" Then
                                Drnyu.Item("徴収区分") = 5
                            Else
                                If LblChokbn.Text = "振替" Then Drnyu.Item("徴収区分") = 0
                                If LblChokbn.Text = "現金" Then Drnyu.Item("徴収区分") = 1
                            End If
                            Dtnyu.Rows.Add(Drnyu)
                        End If
                    End If
                Next

                Strsql = "select * from 入金 where 年度=9900"
                Cdb = New clsDB(Strsql)
                Cdb.pConn = Conn
                Cdb.read()
                Cdb.pTable.Rows.Clear()
                ' Dtnyu replaces pTable, so clsDB.update receives only the rows added in the loop.
                Cdb.pTable = Dtnyu
                Cdb.update()


            End Using
            MessageBox.Show("データ更新が終了しました。")
        Catch ex As Exception
            MessageBox.Show(ex.Message, "更新エラー")
        End Try
    End Sub

    ''' <summary>
    ''' Copies TxtMoji into every selected cell of the current cell's column. Outside columns 4 to
    ''' 7, the text is first converted to narrow characters and must be numeric, so full-width "１２"
    ''' becomes 12.
    ''' </summary>
    Private Sub Btn文字更新_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn文字更新.Click
        If DDgvEx1.CurrentCell Is Nothing Then
            MessageBox.Show("セルが選択されていません")
            Exit Sub
        End If
        Dim Retu As Integer = DDgvEx1.CurrentCell.ColumnIndex
        If Retu < 4 OrElse 7 < Retu Then
            TxtMoji.Text = StrConv(TxtMoji.Text.Trim, VbStrConv.Narrow)
            If IsNumeric(TxtMoji.Text.Trim) = False Then
                MessageBox.Show("数値を入力してください")
                Exit Sub
            End If
        End If
        ' Only cells in that column change, even if the selection spans several columns.
        For Each cel As DataGridViewCell In DDgvEx1.SelectedCells
            If cel.ColumnIndex = Retu Then
                cel.Value = TxtMoji.Text.Trim
            End If
        Next
    End Sub

    Private Sub TxtMoji_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtMoji.Enter
        ' Turns the IME off for columns 1, 2, 3, 6 and 8 and on for all others.
        If DDgvEx1.CurrentCell.ColumnIndex = 1 OrElse DDgvEx1.CurrentCell.ColumnIndex = 2 OrElse DDgvEx1.CurrentCell.ColumnIndex = 3 OrElse DDgvEx1.CurrentCell.ColumnIndex = 6 OrElse DDgvEx1.CurrentCell.ColumnIndex = 8 Then
            TxtMoji.ImeMode = Windows.Forms.ImeMode.Disable
        Else
            TxtMoji.ImeMode = Windows.Forms.ImeMode.On
        End If
    End Sub

    ''' <summary>
    ''' Asks for confirmation twice, then marks each listed NKSEQ deleted in DtNyukin. It pushes the
    ''' changes through clsDB.update and re-runs the extraction.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ' Nothing assigned to a Decimal gives 0, so both counters start at zero.
        Dim KSuu As Decimal = Nothing
        Dim NKSuu As Decimal = Nothing
        If DtSeito.Rows.Count = 0 Then
            MsgBox("削除するにはまず抽出を行ってください。" & vbLf & "表示された入金データ を削除します。" & vbLf, MsgBoxStyle.Exclamation, "確認")
            Exit Sub
        End If
        If MessageBox.Show("表示した入金データを削除しますか？" & vbLf & " 削除件数：" & DtSeito.Rows.Count & "件" & vbLf & "", "確認", MessageBoxButtons.YesNo) = DialogResult.No Then Exit Sub
        If MessageBox.Show("完全に削除されます。本当に削除しますか？", "確認", MessageBoxButtons.YesNo) = DialogResult.No Then Exit Sub
        LblProc.Visible = True
        LblProc.Update()
        For i As Integer = 0 To DtSeito.Rows.Count - 1
            DvNyukin.RowFilter = ""
            ' A listed row missing from DtNyukin is only counted in NKSuu. This happens if
            ' TxtNendo changed between loading and the extraction.
            DvNyukin.RowFilter = "NKSEQ=" & DtSeito.Rows(i).Item("NKSEQ").ToString
            If DvNyukin.Count > 0 Then
                DvNyukin(0).Delete()
                KSuu += 1
            Else
                NKSuu += 1
            End If
        Next
        LblProc.Update()
        Try
            Using Conn As New OleDbConnection
                Conn.ConnectionString = mdl_conn
                Conn.Open()
                Strsql = "select * from 入金 where 年度=9900"
                Cdb = New clsDB(Strsql)
                Cdb.pConn = Conn
                Cdb.read()
                ' The copy keeps the row states, including the rows marked deleted above.
                Cdb.pTable = DtNyukin.Copy
                Cdb.update()
                MessageBox.Show("入金データ削除処理 終了" & vbLf & KSuu & "件 削除しました。" & vbLf, "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' Re-extracting refreshes the grid and reloads DtNyukin without the removed rows.
                Sub入金データ抽出()
            End Using
        Catch ex As Exception
            MessageBox.Show("入金データ 削除処理失敗しました。" & vbLf & ex.Message & vbLf & "入金データ要確認" & vbLf, "確認", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
        LblProc.Update()
        LblProc.Visible = False
    End Sub

    Private Sub ChkOnOff_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkOnOff.CheckedChanged
    End Sub

    ''' <summary>
    ''' Finds the fee code by the selected name. The blank item has no match, so LblHiCD becomes
    ''' empty.
    ''' </summary>
    Private Sub CmbHimoku_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbHimoku.SelectedIndexChanged
        DvHimoku.RowFilter = ""
        DvHimoku.RowFilter = "費目名='" & CmbHimoku.Text & "'"
        If DvHimoku.Count > 0 Then
            LblHiCD.Text = DvHimoku(0).Item("費目CD").ToString
        Else
            LblHiCD.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Non-empty text that is not a date cancels validation and keeps focus in the box. Empty text
    ''' is allowed and skips the date condition.
    ''' </summary>
    Private Sub TxtNyukin_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtNyukin.Validating
        If String.IsNullOrEmpty(TxtNyukin.Text) = False Then
            If IsDate(TxtNyukin.Text) = False Then
                e.Cancel = True
            End If
        End If
    End Sub
    Private Sub LblProc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LblProc.Click

    End Sub

    ''' <summary>
    ''' Lists each DSEQ with its largest 備考. Button5 fills 備考 with the entry date plus " 入力分", so
    ''' each batch shows when it was entered.
    ''' </summary>
    Private Sub TxtDSEQ_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles TxtDSEQ.DoubleClick
        Dim frm As New frmSelectvb
        frm.PPsql = "select DSEQ,max(備考) from 入金 group by DSEQ order by DSEQ"
        frm.ShowDialog()
        TxtDSEQ.Text = frm.PPKakka
        frm.Dispose()
    End Sub
End Class
