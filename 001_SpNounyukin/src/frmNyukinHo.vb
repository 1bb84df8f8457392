' Shows, for a chosen school year and month, each family's planned charge, the amount already
' received in 入金 and the remaining balance, and writes new 入金 rows for the families that are
' ticked. Button1_Click checks the input, copies the search conditions into labels and builds a
' SELECT. sub納入金Ｄパス runs it, fills 入金額 and 未納額 in DtSeito and binds the table to DDgvEx1.
' Button5_Click then turns the plan rows of the ticked families into 入金 rows, using the label
' values. DtSeito, Cdb, Strsql and Strsql2 are form-level state that these steps share, and Option
' Strict Off lets the code subtract and compare DataRow Object values directly.
Option Strict Off
Imports System.Data.OleDb

Public Class frmNyukinHo
    ''' <summary>
    ''' Reused for every query in this form: each step makes a new clsDB, points pConn at the open
    ''' connection and takes or copies pTable after read.
    ''' </summary>
    Dim Cdb As clsDB
    ''' <summary>
    ''' Strsql holds the SQL being built or run. Strsql2 is the same search with 区分=1 changed to
    ''' 区分=2; Button1_Click sets it and sub納入金Ｄパス reads it when 免除 is ticked.
    ''' </summary>
    Dim Strsql As String, Strsql2 As String
    ''' <summary>
    ''' Result rows of the last search, bound to DDgvEx1. The grid edits, the 対象 toggles,
    ''' Button6_Click and Button5_Click all work on this table.
    ''' </summary>
    Dim DtSeito As New DataTable


    Private Sub frmSeito_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The labels mirror the text boxes because Button5_Click reads the labels, not the text
        ' boxes.
        Me.TxtNendo.Text = mdl_西暦年度
        Me.TxtMonth.Text = Today.Month
        Me.LblNendo.Text = Me.TxtNendo.Text
        Me.LblMonth.Text = Me.TxtMonth.Text
        Me.Chk免除.Checked = False
        ' LblMenjo "0" marks a load without 免除 until a search records the check box.
        Me.LblMenjo.Text = "0"

        Try
            For i As Integer = 0 To DtSeito.Columns.Count - 1
                Me.DDgvEx1.Columns(i).DefaultCellStyle.Font = New Font("MS UI Gothic", 10)
            Next
            ' Cmb徴収 gets 振替 at index 0 and 現金 at index 1, and that index is used directly as
            ' S.徴収区分 in the search.
            Subコンボセット()
            Me.Cmb徴収.SelectedIndex = 0
            Me.LblChokbn.Text = Me.Cmb徴収.Text
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Form1_Loadでエラー")
        End Try


    End Sub

    ''' <summary>
    ''' Loads DtSeito from para, or from a default student list when para is empty, then fills 入金額
    ''' and 未納額 for each row from the month's 入金 totals. Example: 徴収額 5000 with 入金 rows summing 2000
    ''' for that 長子SSEQ gives 入金額 2000 and 未納額 3000; with no 入金 rows it gives 入金額 0 and 未納額 5000.
    ''' All queries share one connection, which closes at End Using.
    ''' </summary>
    Private Sub sub納入金Ｄパス(ByVal para As String)
        Dim whereStr As String = ""
        Using conn1 As New OleDb.OleDbConnection()
            With conn1
                .ConnectionString = mdl_conn
                .Open()
                If String.IsNullOrEmpty(para) Then
                    Strsql = "select SSEQ,学年,クラス,番号,児童名,保護者名,郵便番号,住所,地区CD from 生徒台帳 order by 学年,クラス,番号"
                Else
                    Strsql = para
                End If
                Cdb = New clsDB(Strsql)
                Cdb.pConn = conn1
                Cdb.read()
                ' Copy gives DtSeito its own table, independent of the clsDB instances that later
                ' replace Cdb.
                DtSeito = Cdb.pTable.Copy()

                ' With 免除 ticked, 徴収額 is the 区分=1 plan sum at this point. The loop subtracts the
                ' 区分=2 plan sum for the same 長子SSEQ, read through Strsql2; for example 8000 − 6000
                ' leaves 2000 as 徴収額.
                If Me.Chk免除.Checked Then
                    Cdb = New clsDB(Strsql2)
                    Cdb.pConn = conn1
                    Cdb.read()
                    Dim DtNoufu As New DataTable
                    DtNoufu = Cdb.pTable.Copy()
                    Dim dvNoufu As New DataView(DtNoufu)

                    For i As Integer = 0 To DtSeito.Rows.Count - 1
                        whereStr = "長子SSEQ=" & DtSeito.Rows(i).Item("長子SSEQ").ToString()
                        dvNoufu.RowFilter = whereStr
                        If IsDBNull(DtSeito.Rows(i)("徴収額")) Then
                            DtSeito.Rows(i)("徴収額") = 0
                            dvNoufu.Item(0)("徴収額") = 0
                        End If
                        If dvNoufu.Count > 0 AndAlso Not IsDBNull(dvNoufu.Item(0)("徴収額")) Then
                            DtSeito.Rows(i)("徴収額") = DtSeito.Rows(i)("徴収額") - dvNoufu.Item(0)("徴収額")
                        End If
                        dvNoufu.RowFilter = ""
                    Next
                End If

                ' Sums 入金 per 長子SSEQ for the year and month in the text boxes. Loads with 免除 count
                ' only 徴収区分=5, and other loads count 徴収区分 below 5, so rows that Button5_Click
                ' writes with 5, or with 0 or 1, appear in the matching view.
                Strsql = "select 長子SSEQ,sum(金額) as 入金額 from 入金"
                ' CInt normalises the month, so "04" is sent as 4, the same form Button5_Click
                ' stores in 月分.
                Strsql += " where 年度=" & Me.TxtNendo.Text.Trim() & " and 月分=" & CInt(Me.TxtMonth.Text).ToString.Trim()
                If Me.Chk免除.Checked Then
                    Strsql += " and 徴収区分=5"
                Else
                    Strsql += " and 徴収区分<5"
                End If
                Strsql += " group by 長子SSEQ"

                Cdb = New clsDB(Strsql)
                Cdb.pConn = conn1
                Cdb.read()
                Dim DtNyukin As New DataTable
                DtNyukin = Cdb.pTable.Copy()
                Dim dvNyukin As New DataView(DtNyukin)

                For i As Integer = 0 To DtSeito.Rows.Count - 1

                    ' A family with no plan row comes back from the left outer join with a null
                    ' 徴収額. It is set to 0 so that the subtraction below yields a number.
                    If IsDBNull(DtSeito.Rows(i)("徴収額")) Then
                        DtSeito.Rows(i)("徴収額") = 0
                    End If

                    whereStr = "長子SSEQ=" & DtSeito.Rows(i).Item("長子SSEQ").ToString()

                    dvNyukin.RowFilter = whereStr
                    If dvNyukin.Count > 0 Then
                        DtSeito.Rows(i)("入金額") = dvNyukin.Item(0)("入金額")
                        DtSeito.Rows(i)("未納額") = DtSeito.Rows(i)("徴収額") - dvNyukin.Item(0)("入金額")
                    Else
                        DtSeito.Rows(i)("入金額") = 0
                        DtSeito.Rows(i)("未納額") = DtSeito.Rows(i)("徴収額") - DtSeito.Rows(i)("入金額")
                    End If
                    dvNyukin.RowFilter = ""
                Next

                ' Setting False and then True makes CheckedChanged fire even when the box was
                ' already ticked, so every row starts with 対象=1.
                Me.ChkOnOff.Checked = False
                Me.ChkOnOff.Checked = True

                ' AcceptChanges leaves the computed values as unchanged rows, so they carry no
                ' pending edits into the grid.
                DtSeito.AcceptChanges()
                Me.DDgvEx1.DataSource = DtSeito
                Me.DDgvEx1.Columns(1).Frozen = True

                Me.Lbl人数.Text = DtSeito.Rows.Count.ToString & " 名"
                For cnt As Integer = 0 To DtSeito.Columns.Count - 1
                    Me.DDgvEx1.Columns(cnt).DefaultCellStyle.Font = New Font("MS UI Gothic", 10)
                Next
                ' 長子SSEQ stays in the table for the lookups and the save but is hidden from the
                ' user.
                Me.DDgvEx1.Columns("長子SSEQ").Visible = False

                ' These indexes count the designer's columns (対象 first), then 長子SSEQ that binding adds.
                Me.DDgvEx1.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Me.DDgvEx1.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Me.DDgvEx1.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Me.DDgvEx1.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                Me.DDgvEx1.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Me.DDgvEx1.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Me.DDgvEx1.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Me.DDgvEx1.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight


                For cnt As Integer = 0 To Me.DDgvEx1.ColumnCount - 1
                    Me.DDgvEx1.Columns(cnt).SortMode = DataGridViewColumnSortMode.NotSortable
                    ' Only the 対象 check box is editable.
                    If Me.DDgvEx1.Columns(cnt).DataPropertyName = "対象" Then
                        Me.DDgvEx1.Columns(cnt).ReadOnly = False
                    Else
                        Me.DDgvEx1.Columns(cnt).ReadOnly = True
                    End If

                    ' Columns 7 to 10 get thousand separators, so 12000 shows as 12,000; column 10
                    ' is also tinted below.
                    If cnt > 6 And cnt < 11 Then
                        Me.DDgvEx1.Columns(cnt).DefaultCellStyle.Format = "#,##0"
                    End If

                    If cnt = 10 Then
                        Me.DDgvEx1.Columns(cnt).DefaultCellStyle.BackColor = Color.LightCyan
                    End If
                Next


            End With

        End Using
    End Sub

    ''' <summary>
    ''' Fills the three sort combos with a blank choice plus field names and picks 学年, クラス and 番号 as
    ''' defaults. It also fills the 徴収 combo with 振替 and 現金. Items are appended, so each call adds
    ''' another set; only Form Load calls it.
    ''' </summary>
    Private Sub Subコンボセット()

        ' Only controls placed directly on the form are visited, so the sort combos must sit on
        ' the form itself, not inside a container.
        For Each ctl As Control In Me.Controls
            Select Case ctl.Name
                Case "CmbSort1", "CmbSort2", "CmbSort3"
                    With DirectCast(ctl, ComboBox)
                        .Items.Add("")
                        .Items.Add("学年")
                        .Items.Add("クラス")
                        .Items.Add("番号")
                        .Items.Add("電話番号")
                        .Items.Add("郵便番号")
                        .Items.Add("住所")
                    End With
            End Select

        Next
        Me.CmbSort1.Text = "学年"
        Me.CmbSort2.Text = "クラス"
        Me.CmbSort3.Text = "番号"

        Me.Cmb徴収.Items.Add("振替")
        Me.Cmb徴収.Items.Add("現金")


    End Sub

    ''' <summary>
    ''' Checks the year and month, records the search conditions in the labels for Button5_Click,
    ''' builds the student query with the month's planned charge and runs it through sub納入金Ｄパス.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ''年度
        Me.LblNendo.Text = CInt(Me.TxtNendo.Text).ToString
        ''月
        If IsNumeric(Me.TxtMonth.Text) Then
            ' Months outside 1 to 12 stop here because the month selects a column name below, such
            ' as 金額01 through 金額12.
            If CInt(Me.TxtMonth.Text) < 1 OrElse CInt(Me.TxtMonth.Text) > 12 Then
                MessageBox.Show("正しい月を入力してください。")
                Exit Sub
            End If
            ' The labels capture this search's year and month, so a later save uses the month on
            ' screen even if the text boxes are edited afterwards.
            Me.LblMonth.Text = CInt(Me.TxtMonth.Text).ToString
        Else
            Me.LblMonth.Text = ""
            MessageBox.Show("月は、必ず入力してください。")
            Exit Sub
        End If
        Me.LblChokbn.Text = Me.Cmb徴収.Text
        If Me.Chk免除.Checked = True Then
            Me.LblMenjo.Text = "1"
        Else
            Me.LblMenjo.Text = "0"
        End If

        ' 入金額, 未納額 and 今回入金額 start as 0 placeholders so that DtSeito has those columns; sub納入金Ｄパス
        ' and Button6_Click fill them in. The month selects the plan column, so month 4 reads
        ' 金額04.
        Strsql = "select S.長子SSEQ,1 as 対象,S.学年,S.クラス,S.番号,S.保護者名,S.地区CD,N.徴収額,0 as 入金額,0 as 未納額,0 as 今回入金額"
        Strsql += " from 生徒台帳 S"
        ''' 納入計画パス
        If Me.Chk免除.Checked = False Then
            ' Without 免除, the charge is the month's sum from 納入計画パ.
            Strsql += " left outer join (select 長子SSEQ,sum(金額" & CInt(Me.TxtMonth.Text).ToString("00") & ") as 徴収額 from 納入計画パ"
            Strsql += " where 年度=" & Me.TxtNendo.Text.Trim
            Strsql += " group by 長子SSEQ) N on S.長子SSEQ=N.長子SSEQ"
        Else
            ' With 免除, the charge is the 区分=1 sum from 納入計画. The following " group by" leaves a
            ' space after 区分=1, and the Strsql2 replacement depends on that space.
            Strsql += " left outer join (select 長子SSEQ,sum(金額" & CInt(Me.TxtMonth.Text).ToString("00") & ") as 徴収額 from 納入計画"
            Strsql += " where 年度=" & Me.TxtNendo.Text.Trim & " and 区分=1"
            Strsql += " group by 長子SSEQ) N on S.長子SSEQ=N.長子SSEQ"
        End If

        Dim whereStr As String = ""

        If IsNumeric(Me.TxtNendo.Text) Then
            ' The text box filters are joined with "and". Val turns the text into a number, so a
            ' non-numeric entry such as "abc" filters on 0.
            whereStr = "S.年度=" & Me.TxtNendo.Text.Trim & " and S.長子区分=1"
        End If

        If Not String.IsNullOrEmpty(Me.TxtChikuCd.Text) Then
            If Not String.IsNullOrEmpty(whereStr) Then
                whereStr += " and S.地区CD=" & Val(Me.TxtChikuCd.Text.Trim).ToString
            Else
                whereStr = "S.地区CD=" & Val(Me.TxtChikuCd.Text.Trim).ToString
            End If
        End If

        If Not String.IsNullOrEmpty(Me.TxtGakunen.Text) Then
            If Not String.IsNullOrEmpty(whereStr) Then
                whereStr += " and S.学年=" & Val(Me.TxtGakunen.Text.Trim).ToString
            Else
                whereStr = "S.学年=" & Val(Me.TxtGakunen.Text.Trim).ToString
            End If
        End If

        If Not String.IsNullOrEmpty(Me.TxtKumi.Text) Then
            If Not String.IsNullOrEmpty(whereStr) Then
                whereStr += " and S.クラス=" & Val(Me.TxtKumi.Text.Trim).ToString
            Else
                whereStr = "S.クラス=" & Val(Me.TxtKumi.Text.Trim).ToString
            End If
        End If

        If Not String.IsNullOrEmpty(whereStr) Then
            ' The 徴収 combo index (振替 0, 現金 1) is added as a filter in every search.
            whereStr += " and S.徴収区分=" & Me.Cmb徴収.SelectedIndex.ToString
        Else
            whereStr = "S.徴収区分=" & Me.Cmb徴収.SelectedIndex.ToString
        End If

        ' The name search matches anywhere in 児童名. Double quotes in the input are doubled so they
        ' stay inside the quoted pattern.
        If Not String.IsNullOrEmpty(Me.TxtName.Text) Then
            If Not String.IsNullOrEmpty(whereStr) Then
                ''あいまい検索
                whereStr += " and (S.児童名 like """ & "%" & Me.TxtName.Text.Trim.Replace("""", """""") & "%" & """)"
            Else
                whereStr = "(S.児童名 like """ & "%" & Me.TxtName.Text.Trim.Replace("""", """""") & "%" & """)"
            End If
        End If

        If Not String.IsNullOrEmpty(whereStr) Then
            Strsql += " where " & whereStr
        End If

        ''並び順
        Dim OrderStr As String = ""
        If Not String.IsNullOrEmpty(Me.CmbSort1.Text) Then
            OrderStr = Me.CmbSort1.Text & " asc"
        End If
        If Not String.IsNullOrEmpty(Me.CmbSort2.Text) Then
            If Not String.IsNullOrEmpty(OrderStr) Then
                OrderStr += "," & Me.CmbSort2.Text & " asc"
            Else
                OrderStr = Me.CmbSort2.Text & " asc"
            End If
        End If
        If Not String.IsNullOrEmpty(Me.CmbSort3.Text) Then
            If Not String.IsNullOrEmpty(OrderStr) Then
                OrderStr += "," & Me.CmbSort3.Text & " asc"
            Else
                OrderStr = Me.CmbSort3.Text & " asc"
            End If
        End If
        OrderStr = "S.学年 desc,S.クラス,S.番号"

        If Not String.IsNullOrEmpty(OrderStr) Then
            Strsql += " order by " & OrderStr
        End If

        ' Only " 区分=1 " with a space on both sides is replaced, so S.長子区分=1 and S.徴収区分 are left
        ' alone. Without 免除 the text has no such match, and Strsql2 equals Strsql.
        Strsql2 = Strsql
        Strsql2 = Strsql2.Replace(" 区分=1 ", " 区分=2 ")
        Try
            sub納入金Ｄパス(Strsql)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Clears the filter boxes and runs the search again; the year, month, 免除 and 徴収 choices stay
    ''' as they are.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.TxtChikuCd.Text = ""
        Me.TxtGakunen.Text = ""
        Me.TxtKumi.Text = ""
        Me.TxtName.Text = ""
        Button1_Click(Me, Nothing)
    End Sub

    ''' <summary>
    ''' Index 0 is the blank item, so this clears all three sort choices.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.CmbSort1.SelectedIndex = 0
        Me.CmbSort2.SelectedIndex = 0
        Me.CmbSort3.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Opens a picker over the 地区 table and copies the chosen code and name back. The dialog is
    ''' disposed here because a form shown with ShowDialog is not disposed when it closes.
    ''' </summary>
    Private Sub TxtChikuCd_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtChikuCd.DoubleClick
        Dim seiatuFrm As New frmSelectvb()
        seiatuFrm.PPsql = "select 地区CD,地区名 from 地区 order by 地区CD"
        seiatuFrm.ShowDialog()
        Me.TxtChikuCd.Text = seiatuFrm.PPKakka
        Me.LblChikuMei.Text = seiatuFrm.PPKakkaName
        seiatuFrm.Dispose()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Creates 入金 rows for each ticked family whose 今回入金額 is above 0, one row per plan item of that
    ''' 長子SSEQ for the searched month. All rows of one save share a new DSEQ, and each row gets the
    ''' next NKSEQ. Example: a max NKSEQ of 120 and a max DSEQ of 30, with two families of three
    ''' plan items each, give NKSEQ 121–126, all with DSEQ 31.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click

        Dim nyukinDate As String = Me.DpNyukinDate.Value.ToShortDateString
        If Me.DtSeito.Rows.Count = 0 Then
            Exit Sub
        End If

        If MessageBox.Show("表示内容で更新しますか？", "確認", MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        '' フォーカスが数量列にあると更新されない。
        Dim cell1 As DataGridViewCell = DDgvEx1.CurrentCell
        ' Clearing and restoring CurrentCell ends any edit in progress, so the typed value reaches
        ' DtSeito before the rows are read.
        DDgvEx1.CurrentCell = Nothing
        DDgvEx1.CurrentCell = cell1

        Dim DtNewNyukin As New DataTable
        Dim NewNyukinRow As DataRow
        Dim DtKeikaku As New DataTable
        Dim DvKeikaku As New DataView
        Dim DtKeikaku2 As New DataTable
        Dim DvKeikaku2 As New DataView

        ''新規入金データ納入金Ｄ
        Try
            Using but As New System.Data.OleDb.OleDbConnection
                With but
                    .ConnectionString = mdl_conn
                    .Open()

                    ''入金（納入金Ｄ）テーブル最大キー値
                    Strsql = "select max(NKSEQ) from 入金"
                    Cdb = New clsDB(Strsql)
                    Cdb.pConn = but
                    Cdb.read()
                    Dim Max納入金SEQ As Decimal
                    ' An empty 入金 table returns a null max, which counts as 0, so numbering starts
                    ' at 1.
                    If IsDBNull(Cdb.pTable.Rows(0).Item(0)) Then
                        Max納入金SEQ = 0
                    Else
                        Max納入金SEQ = Cdb.pTable(0).Item(0)
                    End If

                    ''入金内訳（納入金ヘッダテーブル最大キー値
                    Strsql = "select max(DSEQ) from 入金"
                    Cdb = New clsDB(Strsql)
                    Cdb.pConn = but
                    Cdb.read()
                    Dim MaxヘッダSEQ As Decimal
                    If IsDBNull(Cdb.pTable.Rows(0).Item(0)) Then
                        MaxヘッダSEQ = 0
                    Else
                        MaxヘッダSEQ = Cdb.pTable(0).Item(0)
                    End If

                    ''入金テーブル空データ取得
                    Strsql = "select * from 入金 where 年度=9900"

                    ' This query only serves to give DtNewNyukin the 入金 columns; any rows it
                    ' returns are cleared.
                    Cdb = New clsDB(Strsql)
                    Cdb.pConn = but
                    Cdb.read()
                    DtNewNyukin = Cdb.pTable
                    DtNewNyukin.Rows.Clear()

                    ' The plan rows use the labels from the last search, not the text boxes, so
                    ' the save matches the list on screen. Loads with 免除 read 納入計画 区分=1, as the
                    ' search did.
                    If Me.LblMenjo.Text = "0" Then
                        Strsql = "select SSEQ,長子SSEQ,費目CD,金額" & CInt(Me.LblMonth.Text.Trim).ToString("00") & " as 金額 from 納入計画パ where 年度=" & Me.LblNendo.Text.Trim
                    Else
                        Strsql = "select SSEQ,長子SSEQ,費目CD,金額" & CInt(Me.LblMonth.Text.Trim).ToString("00") & " as 金額 from 納入計画 where 年度=" & Me.LblNendo.Text.Trim & " and 区分=1"
                    End If

                    ' Appending order by here also puts a space after 区分=1, which the replacement
                    ' below needs.
                    Strsql += " order by SSEQ,費目CD"

                    Cdb = New clsDB(Strsql)
                    Cdb.pConn = but
                    Cdb.read()
                    DtKeikaku = Cdb.pTable
                    DvKeikaku = New DataView(DtKeikaku)

                    If Me.LblMenjo.Text = "1" Then '免除分の入金の場合
                        ' Both plan queries are ordered by SSEQ and 費目CD. Each DvKeikaku row is
                        ' paired with the DvKeikaku2 row of the same SSEQ and 費目CD.
                        Strsql2 = Strsql.Replace(" 区分=1 ", " 区分=2 ")
                        Cdb = New clsDB(Strsql2)
                        Cdb.pConn = but
                        Cdb.read()
                        DtKeikaku2 = Cdb.pTable
                        DvKeikaku2 = New DataView(DtKeikaku2)
                    End If

                    ''データグリッドビュー 徴収未納一覧 
                    Dim max納入金SEQNow As Decimal = Max納入金SEQ
                    ' DSEQ is taken once, one above the current maximum, and shared by the whole
                    ' batch; NKSEQ is raised before each row.
                    Dim maxヘッダSEQNow As Decimal = MaxヘッダSEQ + 1

                    For i As Integer = 0 To DtSeito.Rows.Count - 1
                        ' 今回入金額 only decides whether the family is included. The 金額 written comes
                        ' from each plan row, not from 今回入金額.
                        If Me.DtSeito.Rows(i)("対象").ToString = "1" AndAlso DtSeito.Rows(i)("今回入金額") > 0 Then
                            DvKeikaku.RowFilter = "長子SSEQ=" & Me.DtSeito.Rows(i)("長子SSEQ").ToString
                            DvKeikaku2.RowFilter = "長子SSEQ=" & Me.DtSeito.Rows(i)("長子SSEQ").ToString

                            For KeikakuCnt As Integer = 0 To DvKeikaku.Count - 1
                                max納入金SEQNow += 1
                                NewNyukinRow = DtNewNyukin.NewRow
                                NewNyukinRow("NKSEQ") = max納入金SEQNow
                                NewNyukinRow("年度") = Me.LblNendo.Text
                                NewNyukinRow("DSEQ") = maxヘッダSEQNow
                                NewNyukinRow("入金日") = nyukinDate
                                NewNyukinRow("SSEQ") = DvKeikaku(KeikakuCnt)("SSEQ")
                                NewNyukinRow("長子SSEQ") = DvKeikaku(KeikakuCnt)("長子SSEQ")
                                NewNyukinRow("費目CD") = DvKeikaku(KeikakuCnt)("費目CD")
                                NewNyukinRow("月分") = CInt(Me.LblMonth.Text.Trim)
                                If Me.LblMenjo.Text = "0" Then
                                    NewNyukinRow("金額") = DvKeikaku(KeikakuCnt)("金額")
                                Else
                                    ' The waived payment per item is the 区分=1 amount minus the
                                    ' matching 区分=2 amount, or 0 when there is none.
                                    Dim menjo金額 As Object = 0
                                    ' The loop keeps the last 区分=2 row with the same SSEQ and
                                    ' 費目CD. For example, a plan amount of 3000 and a matching
                                    ' amount of 1000 write 2000.
                                    For Keikaku2Cnt As Integer = 0 To DvKeikaku2.Count - 1
                                        If DvKeikaku2(Keikaku2Cnt)("SSEQ").Equals(DvKeikaku(KeikakuCnt)("SSEQ")) AndAlso DvKeikaku2(Keikaku2Cnt)("費目CD").Equals(DvKeikaku(KeikakuCnt)("費目CD")) Then
                                            menjo金額 = DvKeikaku2(Keikaku2Cnt)("金額")
                                        End If
                                    Next
                                    NewNyukinRow("金額") = DvKeikaku(KeikakuCnt)("金額") - menjo金額
                                End If

                                NewNyukinRow("備考") = Today.ToShortDateString & " 入力分"
                                ' 徴収区分 starts at 9 and becomes 5 for 免除, or 0 for 振替 and 1 for 現金
                                ' as recorded by the last search. sub納入金Ｄパス counts 5 in loads with
                                ' 免除 and values below 5 otherwise.
                                NewNyukinRow("徴収区分") = 9
                                If Me.LblMenjo.Text = "1" Then
                                    NewNyukinRow("徴収区分") = 5
                                Else
                                    If Me.LblChokbn.Text = "振替" Then
                                        NewNyukinRow("徴収区分") = 0
                                    End If
                                    If Me.LblChokbn.Text = "現金" Then
                                        NewNyukinRow("徴収区分") = 1
                                    End If
                                End If

                                DtNewNyukin.Rows.Add(NewNyukinRow)

                            Next
                        End If
                        DvKeikaku.RowFilter = ""

                    Next
                    ' A fresh clsDB is loaded for 入金, its rows are cleared and DtNewNyukin takes
                    ' their place. The new rows were only added and never accepted, so they are
                    ' still in the Added state when update runs.
                    Strsql = "select * from 入金 where 年度=9900"
                    Cdb = New clsDB(Strsql)
                    Cdb.pConn = but
                    Cdb.read()
                    Cdb.pTable.Rows.Clear()
                    Cdb.pTable = DtNewNyukin
                    Cdb.update()
                End With
            End Using

            MessageBox.Show("データ更新が終了しました。")
            ' Running the search again reloads the totals, so the new 入金 rows show in 入金額 and 未納額.
            ' It reads the text boxes, which may differ from the labels used for the save.
            Button1_Click(Me, Nothing)

        Catch ex As Exception
            MessageBox.Show(ex.Message, "更新エラー")
        End Try
    End Sub

    ''' <summary>
    ''' Writes the TxtMoji text into every selected cell in the current cell's column; selected
    ''' cells in other columns are left alone.
    ''' </summary>
    Private Sub Btn文字更新_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn文字更新.Click

        If DDgvEx1.CurrentCell Is Nothing Then
            MessageBox.Show("セルが選択されていません")
            Exit Sub
        End If
        Dim selectColumnIdx As Integer = DDgvEx1.CurrentCell.ColumnIndex

        ' Outside columns 4 to 7 the text must be numeric. StrConv with Narrow first turns
        ' full-width digits into half-width, so "１２００" becomes "1200".
        If selectColumnIdx < 4 OrElse selectColumnIdx > 7 Then '''番号　保護者　地区CDでない場合
            TxtMoji.Text = StrConv(TxtMoji.Text.Trim, VbStrConv.Narrow)
            If Not IsNumeric(TxtMoji.Text.Trim) Then
                MessageBox.Show("数値を入力してください")
                Exit Sub
            End If
        End If

        For Each cell As DataGridViewCell In DDgvEx1.SelectedCells
            If cell.ColumnIndex = selectColumnIdx Then
                cell.Value = TxtMoji.Text.Trim
            End If
        Next

    End Sub

    Private Sub TxtMoji_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtMoji.Enter

        If DDgvEx1.CurrentCell.ColumnIndex = 1 OrElse DDgvEx1.CurrentCell.ColumnIndex = 2 OrElse DDgvEx1.CurrentCell.ColumnIndex = 3 OrElse DDgvEx1.CurrentCell.ColumnIndex = 6 OrElse DDgvEx1.CurrentCell.ColumnIndex = 8 Then
            Me.TxtMoji.ImeMode = Windows.Forms.ImeMode.Disable
        Else
            Me.TxtMoji.ImeMode = Windows.Forms.ImeMode.[On]
        End If
    End Sub

    ''' <summary>
    ''' Fills 今回入金額 from 未納額 for ticked rows and sets it to 0 for unticked ones; rows whose 未納額 is 0
    ''' keep their value. Example: 未納額 1500 with 対象 1 gives 今回入金額 1500. A negative 未納額 is copied
    ''' too, and Button5_Click then skips that row because it needs a value above 0.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        For i As Integer = 0 To DtSeito.Rows.Count - 1
            ''''対象
            If IsDBNull(DtSeito.Rows(i)("対象")) Then
                DtSeito.Rows(i)("対象") = 0
            End If
            If DtSeito.Rows(i)("未納額") <> 0 Then
                If DtSeito.Rows(i)("対象") = 1 Then
                    DtSeito.Rows(i)("今回入金額") = DtSeito.Rows(i)("未納額")
                Else
                    DtSeito.Rows(i)("今回入金額") = 0
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Ticks or clears 対象 on every loaded row. AcceptChanges keeps these bulk edits from showing as
    ''' pending changes.
    ''' </summary>
    Private Sub ChkOnOff_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkOnOff.CheckedChanged
        If Me.ChkOnOff.Checked = True Then
            For i As Integer = 0 To DtSeito.Rows.Count - 1
                DtSeito.Rows(i)("対象") = 1
            Next
        Else
            For i As Integer = 0 To DtSeito.Rows.Count - 1
                DtSeito.Rows(i)("対象") = 0
            Next
        End If
        DtSeito.AcceptChanges()
    End Sub
End Class
