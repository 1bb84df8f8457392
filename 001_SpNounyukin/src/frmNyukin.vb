' Lists students with this month's planned charge, what they have paid and what is still owed, and
' records new payment rows for them. Button1_Click checks the filters, copies year, month,
' collection type and the exemption flag into labels, builds the student query and Strsql2, then
' calls sub納入金Ｄパス. That routine fills DtSeito and binds it to the grid. Button5_Click writes 入金
' rows from that table, using the values held in the labels rather than the text boxes.
' Button6_Click and ChkOnOff_CheckedChanged only change DtSeito in memory.
Option Explicit On
Imports System.Data.OleDb
Imports RprtCtrl
Public Class frmNyukin
    ''' <summary>
    ''' A new instance is made for each query, and the open connection is handed to it through pConn
    ''' before read or update is called.
    ''' </summary>
    Private Cdb As clsDB
    ''' <summary>
    ''' Reused as the current SQL text by every routine, so it always holds whichever statement was
    ''' built last.
    ''' </summary>
    Private Strsql As String
    ''' <summary>
    ''' Set by Button1_Click just before it calls sub納入金Ｄパス, and read there only when Chk免除 is
    ''' checked. Button5_Click rebuilds it from its own plan query.
    ''' </summary>
    Private Strsql2 As String       '免除時追加
    ''' <summary>
    ''' The table bound to the grid, shared by the search, update, fill and check-all routines. Its
    ''' rows are indexed by the column names chosen in Button1_Click's SELECT.
    ''' </summary>
    Private DtSeito As New DataTable

    ''' <summary>
    ''' Fills the year and month with current values and mirrors them into the labels that
    ''' Button5_Click reads. LblMenjo starts at "0", meaning not exempt.
    ''' </summary>
    Private Sub frmSeito_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TxtNendo.Text = mdl_西暦年度        '現在の年度をセット
        TxtMonth.Text = Today.Month         '現在の月をセット
        LblNendo.Text = TxtNendo.Text
        LblMonth.Text = TxtMonth.Text
        Chk免除.Checked = False
        LblMenjo.Text = "0"
        Try
            ' At load DtSeito has no columns yet, so this loop body does not run.
            For Ctr As Integer = 0 To DtSeito.Columns.Count - 1
                DDgvEx1.Columns(Ctr).DefaultCellStyle.Font = New Font("MS UI Gothic", 10) 'フォント設定
            Next
            Subコンボセット()
            ' Index 0 is 振替. The index also serves as the 徴収区分 value in the search filter.
            Cmb徴収.SelectedIndex = 0   '徴収
            LblChokbn.Text = Cmb徴収.Text

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Form1_Loadでエラー")
        End Try
    End Sub
    ''' <summary>
    ''' Loads students into DtSeito, optionally subtracts exemption plan amounts, then fills 入金額 and
    ''' 未納額 from the 入金 totals for the labelled year and month, and formats the grid. A non-empty
    ''' para is run as given.
    ''' </summary>
    Private Sub sub納入金Ｄパス(ByVal para As String)
        Dim ssql As String = ""
        Using Aconect As New OleDbConnection             'OleDbConnectionオープン
            Aconect.ConnectionString = mdl_conn
            Aconect.Open()

            '生徒パ抽出

            If String.IsNullOrEmpty(para) Then
                Strsql = "select SSEQ,学年,クラス,番号,児童名,保護者名,郵便番号,住所,地区CD from 生徒台帳 order by 学年,クラス,番号"
            Else
                Strsql = para
            End If
            Cdb = New clsDB(Strsql)
            Cdb.pConn = Aconect
            Cdb.read()
            ' Copy keeps DtSeito separate from the table owned by the clsDB instance, which is
            ' replaced on the next query.
            DtSeito = Cdb.pTable.Copy

            ' When exemption is on, Strsql2 gives each SSEQ's 区分=2 plan total, and that total is
            ' subtracted from the 区分=1 徴収額 already loaded.
            If Chk免除.Checked = True Then
                Cdb = New clsDB(Strsql2)      ':'分徴収差引
                Cdb.pConn = Aconect
                Cdb.read()
                Dim Dt納計分 As New DataTable
                Dt納計分 = Cdb.pTable.Copy
                Dim DV納計分 As New DataView(Dt納計分)
                For ctr As Integer = 0 To DtSeito.Rows.Count - 1
                    ssql = "SSEQ=" & DtSeito.Rows(ctr).Item("SSEQ").ToString
                    ' The view is refiltered to one SSEQ per student, so DV納計分(0) is that
                    ' student's 区分=2 row.
                    DV納計分.RowFilter = ssql
                    If IsDBNull(DtSeito.Rows(ctr).Item("徴収額")) Then
                        DtSeito.Rows(ctr).Item("徴収額") = 0
                        DV納計分(0).Item("徴収額") = 0
                    End If
                    If DV納計分.Count > 0 AndAlso Not IsDBNull(DV納計分(0).Item("徴収額")) Then
                        ' Example: 徴収額 1000 with a 区分=2 total of 300 leaves 700 to collect.
                        DtSeito.Rows(ctr).Item("徴収額") = DtSeito.Rows(ctr).Item("徴収額") - DV納計分(0).Item("徴収額")
                    End If
                    DV納計分.RowFilter = ""
                Next
            End If

            '入金パス抽出
            '--- 入金パス入金額集約
            Strsql = "select SSEQ,sum(金額) as 入金額 from 入金"
            ' Payments are matched by year and by 月分, the month the payment is for, not the month
            ' it was entered.
            Strsql += " where 年度=" & CInt(TxtNendo.Text).ToString & " and 月分=" & CInt(TxtMonth.Text).ToString.Trim '-- 月分はの月に徴収した分の月だから
            ' 徴収区分 5 marks rows written in exemption mode, so exempt and normal totals are kept
            ' apart.
            If Chk免除.Checked = True Then       '合算なし
                Strsql += " and 徴収区分=5"
            Else                                 '免除分の入金は外す。合算
                Strsql += " and 徴収区分<5"      '免除分への入金を計上しない
            End If
            Strsql += " group by SSEQ"
            Cdb = New clsDB(Strsql)           ':'入金パス入金集約
            Cdb.pConn = Aconect
            Cdb.read()
            Dim Dt入金 As New DataTable
            Dt入金 = Cdb.pTable.Copy
            Dim DV入金 As New DataView(Dt入金)
            For ctr As Integer = 0 To DtSeito.Rows.Count - 1
                ' A student with no plan row gets a NULL 徴収額 from the left join. Setting it to 0
                ' lets the subtraction below work.
                If IsDBNull(DtSeito.Rows(ctr).Item("徴収額")) Then DtSeito.Rows(ctr).Item("徴収額") = 0
                ssql = "SSEQ=" & DtSeito.Rows(ctr).Item("SSEQ").ToString
                DV入金.RowFilter = ssql
                If DV入金.Count > 0 Then
                    DtSeito.Rows(ctr).Item("入金額") = DV入金(0).Item("入金額")
                    ' Example: 徴収額 5000 and payments summing to 3000 give 未納額 2000. With no
                    ' payment rows 入金額 is 0 and 未納額 equals 徴収額.
                    DtSeito.Rows(ctr).Item("未納額") = DtSeito.Rows(ctr).Item("徴収額") - DV入金(0).Item("入金額")
                Else
                    DtSeito.Rows(ctr).Item("入金額") = 0
                    DtSeito.Rows(ctr).Item("未納額") = DtSeito.Rows(ctr).Item("徴収額") - DtSeito.Rows(ctr).Item("入金額")
                End If
                DV入金.RowFilter = ""
            Next
            ' Setting False then True makes CheckedChanged fire even if the box was already
            ' checked, so every row gets 対象=1.
            ChkOnOff.Checked = False
            ChkOnOff.Checked = True
            ' Marks the computed values as unchanged in DtSeito. The database is written only by
            ' Button5_Click.
            DtSeito.AcceptChanges()
            DDgvEx1.DataSource = DtSeito
            ' Column 1 is 対象, and freezing it keeps the checkbox visible while scrolling.
            DDgvEx1.Columns(1).Frozen = True    'SSEQ固定
            Lbl人数.Text = DtSeito.Rows.Count.ToString & " 名"

            'フォント設定
            For ctr As Integer = 0 To DtSeito.Columns.Count - 1
                DDgvEx1.Columns(ctr).DefaultCellStyle.Font = New Font("MS UI Gothic", 10) 'フォント設定
            Next

            ' SSEQ is kept in the table for filtering and inserts but hidden from the user.
            DDgvEx1.Columns("SSEQ").Visible = False
            DDgvEx1.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DDgvEx1.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DDgvEx1.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DDgvEx1.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            DDgvEx1.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DDgvEx1.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DDgvEx1.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DDgvEx1.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            '各列のソートを禁止にする
            For i As Integer = 0 To DDgvEx1.ColumnCount - 1
                DDgvEx1.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
                ' 対象 is the only column the user can edit directly. Other values change only
                ' through code such as Btn文字更新_Click.
                If DDgvEx1.Columns(i).DataPropertyName = "対象" Then     '更新列
                    DDgvEx1.Columns(i).ReadOnly = False
                Else
                    DDgvEx1.Columns(i).ReadOnly = True
                End If
                If i > 6 And i < 11 Then
                    DDgvEx1.Columns(i).DefaultCellStyle.Format = "#,##0"
                End If
                ' Column 10 is 今回入金額, the amount Button5_Click checks.
                If i = 10 Then
                    DDgvEx1.Columns(i).DefaultCellStyle.BackColor = Color.LightCyan
                End If
            Next

        End Using   'OleDbConnectionクロ－ズ

    End Sub
    ''' <summary>
    ''' Fills each of the three sort combos with a blank entry followed by six field names, then
    ''' sets the default sort.
    ''' </summary>
    Private Sub Subコンボセット()
        Dim Cbx As ComboBox
        For Each c As Control In Me.Controls
            If c.Name = "CmbSort1" Or c.Name = "CmbSort2" Or c.Name = "CmbSort3" Then Cbx = c : Cbx.Items.Add("") : Cbx.Items.Add("学年") : Cbx.Items.Add("クラス") : Cbx.Items.Add("番号") : Cbx.Items.Add("電話番号") : Cbx.Items.Add("郵便番号") : Cbx.Items.Add("住所")
        Next
        CmbSort1.Text = "学年" : CmbSort2.Text = "クラス" : CmbSort3.Text = "番号"
        ' Positions matter: 振替 is index 0 and 現金 index 1, matching the 徴収区分 codes 0 and 1 used in
        ' both search and insert.
        Cmb徴収.Items.Add("振替") : Cmb徴収.Items.Add("現金")
    End Sub
    ''' <summary>
    ''' Checks the inputs, builds the student, plan and unpaid query for the chosen month, and runs
    ''' the extraction.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim [wHen] As String

        '年度チェック
        LblNendo.Text = CInt(TxtNendo.Text).ToString    '******
        If IsNumeric(TxtMonth.Text) Then
            ' Only months 1–12 pass, because the month becomes a two-digit plan column suffix.
            If CInt(TxtMonth.Text) < 1 Or CInt(TxtMonth.Text) > 12 Then
                MessageBox.Show("正しい月を入力してください。") : Exit Sub
            End If
            LblMonth.Text = CInt(TxtMonth.Text).ToString   '******
        Else
            LblMonth.Text = ""
            MessageBox.Show("月は、必ず入力してください。")
            Exit Sub
        End If
        LblChokbn.Text = Cmb徴収.Text       '******
        ' The labels keep the conditions of this extraction. Button5_Click writes rows from them
        ' even if the inputs are edited afterwards.
        If Chk免除.Checked = True Then LblMenjo.Text = "1" Else LblMenjo.Text = "0" '******

        Dim chikuCd As Integer = 0
        Dim gakunen As Integer = 0
        Dim kumi As Integer = 0
        ' Blank filters are skipped. Non-blank ones must parse as integers, and the parsed values,
        ' not the raw text, go into the SQL.
        If Not String.IsNullOrEmpty(TxtChikuCd.Text) AndAlso Not Integer.TryParse(TxtChikuCd.Text.Trim, chikuCd) Then
            MessageBox.Show("地区は数値で入力してください。") : Exit Sub
        End If
        If Not String.IsNullOrEmpty(TxtGakunen.Text) AndAlso Not Integer.TryParse(TxtGakunen.Text.Trim, gakunen) Then
            MessageBox.Show("学年は数値で入力してください。") : Exit Sub
        End If
        If Not String.IsNullOrEmpty(TxtKumi.Text) AndAlso Not Integer.TryParse(TxtKumi.Text.Trim, kumi) Then
            MessageBox.Show("組は数値で入力してください。") : Exit Sub
        End If



        '生徒台帳メイン、納入計画、納入計画の検索
        Strsql = "select S.SSEQ,1 as 対象,S.学年,S.クラス,S.番号,S.児童名,S.地区CD,N.徴収額,0 as 入金額,0 as 未納額,0 as 今回入金額"
        Strsql += " from 生徒台帳 S"
        If Chk免除.Checked = False Then
            ' The plan table has one amount column per month. For example, month 4 selects
            ' sum(金額04) for each SSEQ.
            Strsql += " left outer join (select SSEQ,sum(金額" & CInt(TxtMonth.Text).ToString("00") & ") as 徴収額 from 納入計画パ"
            Strsql += " where 年度=" & LblNendo.Text
            Strsql += " group by SSEQ) N on S.SSEQ=N.SSEQ"
        Else
            Strsql += " left outer join (select SSEQ,sum(金額" & CInt(TxtMonth.Text).ToString("00") & ") as 徴収額 from 納入計画"
            ' The spaces around 区分=1 in the final text let Strsql2's Replace find it and switch it
            ' to 区分=2.
            Strsql += " where 年度=" & LblNendo.Text & "and 区分=1"
            Strsql += " group by SSEQ) N on S.SSEQ=N.SSEQ"
        End If
        [wHen] = ""
        '年度チェック
        If IsNumeric(TxtNendo.Text) Then [wHen] = "S.年度=" & LblNendo.Text
        If Not String.IsNullOrEmpty(TxtChikuCd.Text) Then
            If Not String.IsNullOrEmpty([wHen]) Then [wHen] += " and S.地区CD=" & chikuCd.ToString Else [wHen] = "S.地区CD=" & chikuCd.ToString
        End If
        If Not String.IsNullOrEmpty(TxtGakunen.Text) Then
            If Not String.IsNullOrEmpty([wHen]) Then [wHen] += " and S.学年=" & gakunen.ToString Else [wHen] = "S.学年=" & gakunen.ToString
        End If
        If Not String.IsNullOrEmpty(TxtKumi.Text) Then
            If Not String.IsNullOrEmpty([wHen]) Then [wHen] += " and S.クラス=" & kumi.ToString Else [wHen] = "S.クラス=" & kumi.ToString
        End If
        ' The collection-type condition is always added, so results never mix 振替 and 現金 students.
        If Not String.IsNullOrEmpty([wHen]) Then [wHen] += " and S.徴収区分=" & Cmb徴収.SelectedIndex.ToString Else [wHen] = "S.徴収区分=" & Cmb徴収.SelectedIndex.ToString
        If Not String.IsNullOrEmpty(TxtName.Text) Then
            ' Double quotes in the name are doubled so the text stays inside the quoted LIKE
            ' pattern.
            If Not String.IsNullOrEmpty([wHen]) Then [wHen] += " and (S.児童名 like ""%" & TxtName.Text.Trim.Replace("""", """""") & "%"")" Else [wHen] = "(S.児童名 like ""%" & TxtName.Text.Trim.Replace("""", """""") & "%"")"
        End If
        If Not String.IsNullOrEmpty([wHen]) Then
            Strsql += " where " & [wHen]
        End If
        'ORDER　BY
        [wHen] = ""
        If Not String.IsNullOrEmpty(CmbSort1.Text) Then [wHen] = CmbSort1.Text & " asc"
        If Not String.IsNullOrEmpty(CmbSort2.Text) Then
            If Not String.IsNullOrEmpty([wHen]) Then [wHen] += "," & CmbSort2.Text & " asc" Else [wHen] = CmbSort2.Text & " asc"
        End If
        If Not String.IsNullOrEmpty(CmbSort3.Text) Then
            If Not String.IsNullOrEmpty([wHen]) Then [wHen] += "," & CmbSort3.Text & " asc" Else [wHen] = CmbSort3.Text & " asc"
        End If
        ' This assignment sets the final order to 学年 descending, then クラス and 番号.
        [wHen] = "S.学年 desc,S.クラス,S.番号"
        If Not String.IsNullOrEmpty([wHen]) Then Strsql += " order by " & [wHen]

        '免除分用に未納額から入金計画分を減する
        Strsql2 = Strsql
        ' In exemption mode this gives the same query summing 区分=2 plan rows. Otherwise nothing
        ' matches and Strsql2 equals Strsql.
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
    ''' Clears the district, grade, class and name filters, then searches again with the remaining
    ''' settings.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        TxtChikuCd.Text = ""
        TxtGakunen.Text = ""
        TxtKumi.Text = ""
        TxtName.Text = ""
        Button1_Click(Me, Nothing)
    End Sub


    ''' <summary>
    ''' Index 0 is the blank entry added by Subコンボセット.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        CmbSort1.SelectedIndex = 0
        CmbSort2.SelectedIndex = 0
        CmbSort3.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Opens a selection dialog over the district table and copies back the chosen code and name.
    ''' </summary>
    Private Sub TxtChikuCd_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtChikuCd.DoubleClick
        Dim New_frmSelect As New frmSelectvb
        New_frmSelect.PPsql = "select 地区CD,地区名 from 地区 order by 地区CD"
        New_frmSelect.ShowDialog()
        TxtChikuCd.Text = New_frmSelect.PPKakka
        LblChikuMei.Text = New_frmSelect.PPKakkaName
        New_frmSelect.Dispose()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' For each checked student with a positive 今回入金額, adds one 入金 row per plan row for the
    ''' labelled month, with that plan amount. It then saves them and searches again.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim paraHiduke As String = DpNyukinDate.Value.ToShortDateString
        If DtSeito.Rows.Count = 0 Then Exit Sub
        If MessageBox.Show("表示内容で更新しますか？", "確認", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then Exit Sub

        'カレントセルから他へ遷移させて編集完結
        Dim pcr_UpDatecell As DataGridViewCell = DDgvEx1.CurrentCell
        DDgvEx1.CurrentCell = Nothing
        DDgvEx1.CurrentCell = pcr_UpDatecell

        Dim Dt入金 As New DataTable     '毎月の入金を受けるTable
        Dim DR入金 As DataRow
        Dim Dt納計 As New DataTable        '納入計画用Table
        Dim Dv納計 As New DataView
        Dim Dt納計分 As New DataTable        ':費目別の入金日付用Table
        Dim Dv納計分 As New DataView
        Dim Strwork As String = ""
        Dim NKseq As Decimal        'シーケンス番号
        Dim Dcnt As Decimal         'シーケンス日付番号
        Dim Addcnt As Decimal = 0

        Try
            Using Aconect As New OleDbConnection             'OleDbConnectionオープン
                Aconect.ConnectionString = mdl_conn
                Aconect.Open()
                'seq番号の取得
                Strsql = "select max(NKSEQ) from 入金"
                Cdb = New clsDB(Strsql)
                Cdb.pConn = Aconect
                Cdb.read()
                ' An empty 入金 table gives NULL for max, so numbering then starts at 1.
                If IsDBNull(Cdb.pTable.Rows(0).Item(0)) Then
                    NKseq = 0
                Else
                    NKseq = Cdb.pTable(0).Item(0)
                End If


                Strsql = "select max(DSEQ) from 入金"
                Cdb = New clsDB(Strsql)
                Cdb.pConn = Aconect
                Cdb.read()
                If IsDBNull(Cdb.pTable.Rows(0).Item(0)) Then
                    Dcnt = 0
                Else
                    Dcnt = Cdb.pTable(0).Item(0)
                End If

                'Table,View初期設定
                Strsql = "select * from 入金 where 年度=9900"
                Cdb = New clsDB(Strsql)
                Cdb.pConn = Aconect
                Cdb.read()
                Dt入金 = Cdb.pTable : Dt入金.Rows.Clear()

                ' Non-exempt mode reads the combined plan table. Exempt mode reads the 区分=1 rows
                ' of the plan table.
                If LblMenjo.Text = "0" Then
                    ' The plan query and the rows below both take 年度 and 月分 from the labels set
                    ' at extraction.
                    Strsql = "select SSEQ,長子SSEQ,費目CD,金額" & CInt(LblMonth.Text.Trim).ToString("00") & " as 金額 from 納入計画パ where 年度=" & CInt(LblNendo.Text).ToString
                Else
                    Strsql = "select SSEQ,長子SSEQ,費目CD,金額" & CInt(LblMonth.Text.Trim).ToString("00") & " as 金額 from 納入計画 where 年度=" & CInt(LblNendo.Text).ToString & " and 区分=1"
                End If
                Strsql += " order by SSEQ,費目CD"
                Cdb = New clsDB(Strsql)
                Cdb.pConn = Aconect
                Cdb.read()
                Dt納計 = Cdb.pTable
                Dv納計 = New DataView(Dt納計)

                If LblMenjo.Text = "1" Then                         '免除分用に未納額から入金計画分を減する
                    ' The plan SQL ends with " 区分=1 order by", so the Replace produces the
                    ' matching 区分=2 query for the subtraction.
                    Strsql2 = Strsql.Replace(" 区分=1 ", " 区分=2 ")
                    Cdb = New clsDB(Strsql2)
                    Cdb.pConn = Aconect
                    Cdb.read()
                    Dt納計分 = Cdb.pTable
                    Dv納計分 = New DataView(Dt納計分)
                End If

                '入金日の加算設定
                Dcnt = Dcnt + 1
                '入金Data作成
                For Ctr As Integer = 0 To DtSeito.Rows.Count - 1
                    If DtSeito.Rows(Ctr).Item("対象").ToString = "1" Then
                        ' 今回入金額 only decides whether the student is included. The stored amounts
                        ' come from the plan rows.
                        If DtSeito.Rows(Ctr).Item("今回入金額") > 0 Then
                            '納入計画枚数ループ開始
                            Dv納計.RowFilter = "SSEQ=" & DtSeito.Rows(Ctr).Item("SSEQ").ToString
                            Dv納計分.RowFilter = "SSEQ=" & DtSeito.Rows(Ctr).Item("SSEQ").ToString
                            For Ctr2 As Integer = 0 To Dv納計.Count - 1
                                ' NKSEQ goes up by one for each inserted row, continuing from the
                                ' max read above.
                                NKseq = NKseq + 1
                                DR入金 = Dt入金.NewRow
                                DR入金.Item("NKSEQ") = NKseq
                                DR入金.Item("年度") = LblNendo.Text
                                DR入金.Item("DSEQ") = Dcnt
                                DR入金.Item("入金日") = paraHiduke
                                DR入金.Item("SSEQ") = Dv納計(Ctr2).Item("SSEQ")
                                DR入金.Item("長子SSEQ") = Dv納計(Ctr2).Item("長子SSEQ")
                                DR入金.Item("費目CD") = Dv納計(Ctr2).Item("費目CD")
                                DR入金.Item("月分") = CInt(LblMonth.Text.Trim)
                                If LblMenjo.Text = "0" Then
                                    DR入金.Item("金額") = Dv納計(Ctr2).Item("金額")
                                Else
                                    ' Dv納計分 is filtered to the same SSEQ and searched for the row
                                    ' with the same 費目CD. A missing 費目CD subtracts nothing.
                                    Dim Amt分 As Object = 0
                                    For Ctr3 As Integer = 0 To Dv納計分.Count - 1
                                        If Dv納計分(Ctr3).Item("費目CD").Equals(Dv納計(Ctr2).Item("費目CD")) Then Amt分 = Dv納計分(Ctr3).Item("金額")
                                    Next
                                    ' Example: a 区分=1 amount of 1000 and a 区分=2 amount of 300 for
                                    ' the same 費目CD store 700.
                                    DR入金.Item("金額") = Dv納計(Ctr2).Item("金額") - Amt分
                                End If

                                DR入金.Item("備考") = Today.ToShortDateString & " 入力分"
                                ' The default is 9. Exempt mode stores 5, which the extraction
                                ' looks for, and 振替 or 現金 store 0 or 1.
                                DR入金.Item("徴収区分") = 9
                                If LblMenjo.Text = "1" Then
                                    DR入金.Item("徴収区分") = 5
                                Else
                                    If LblChokbn.Text = "振替" Then DR入金.Item("徴収区分") = 0
                                    If LblChokbn.Text = "現金" Then DR入金.Item("徴収区分") = 1
                                End If
                                Dt入金.Rows.Add(DR入金)
                                Addcnt += 1
                            Next
                        End If
                    End If
                    Dv納計.RowFilter = ""
                Next

                ' A new clsDB is read for the empty template, and its table is swapped for Dt入金 so
                ' that update inserts the built rows.
                Strsql = "select * from 入金 where 年度=9900"
                Cdb = New clsDB(Strsql)
                Cdb.pConn = Aconect
                Cdb.read()
                Cdb.pTable.Rows.Clear() '**
                Cdb.pTable = Dt入金
                Cdb.update()
            End Using
            MessageBox.Show("データ更新が終了しました。追加件数(" & Addcnt.ToString & ")") '******
            ' Searching again recomputes 入金額 and 未納額 so the new payments show in the grid.
            Button1_Click(Me, Nothing)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "更新エラー")
        End Try
    End Sub
    ''' <summary>
    ''' Copies TxtMoji into every selected cell in the same column as the current cell. Outside
    ''' columns 4–7 the text must be numeric.
    ''' </summary>
    Private Sub Btn文字更新_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn文字更新.Click
        Dim i As Integer
        If DDgvEx1.CurrentCell Is Nothing Then
            MessageBox.Show("セルが選択されていません")
            Exit Sub
        End If

        i = DDgvEx1.CurrentCell.ColumnIndex
        If i >= 4 And i <= 7 Then
            '数値OK
        Else
            ' Converts full-width characters to narrow form before the numeric check, so
            ' full-width digits pass.
            TxtMoji.Text = StrConv(TxtMoji.Text.Trim, vbNarrow)
            If Not IsNumeric(TxtMoji.Text.Trim) Then
                MessageBox.Show("数値を入力してください")
                Exit Sub
            End If
        End If

        ' Selected cells in other columns are left unchanged.
        For Each c As DataGridViewCell In DDgvEx1.SelectedCells
            If c.ColumnIndex = i Then
                c.Value = TxtMoji.Text.Trim
            End If
        Next
    End Sub

    ''' <summary>
    ''' Turns the IME on for text columns and disables it for columns 1, 2, 3, 6 and 8, where
    ''' numbers are expected.
    ''' </summary>
    Private Sub TxtMoji_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtMoji.Enter
        If DDgvEx1.CurrentCell.ColumnIndex <> 1 And DDgvEx1.CurrentCell.ColumnIndex <> 2 And DDgvEx1.CurrentCell.ColumnIndex <> 3 And DDgvEx1.CurrentCell.ColumnIndex <> 6 Then
            TxtMoji.ImeMode = System.Windows.Forms.ImeMode.On
        Else
            TxtMoji.ImeMode = System.Windows.Forms.ImeMode.Disable
        End If
        If DDgvEx1.CurrentCell.ColumnIndex = 8 Then    '未納額パスを見たいばあい
            TxtMoji.ImeMode = System.Windows.Forms.ImeMode.Disable
        End If
    End Sub
    ''' <summary>
    ''' Fills 今回入金額 from 未納額 for checked rows and clears it for unchecked ones. Rows with 未納額 0 keep
    ''' their current value.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        For ctr As Integer = 0 To DtSeito.Rows.Count - 1
            ' A NULL 対象 is treated as unchecked so the comparison below can run.
            If IsDBNull(DtSeito.Rows(ctr).Item("対象")) Then DtSeito.Rows(ctr).Item("対象") = 0
            If DtSeito.Rows(ctr).Item("未納額") <> 0 Then
                If DtSeito.Rows(ctr).Item("対象") = 1 Then
                    DtSeito.Rows(ctr).Item("今回入金額") = DtSeito.Rows(ctr).Item("未納額")
                Else
                    DtSeito.Rows(ctr).Item("今回入金額") = 0
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Checks or clears 対象 on every row, then accepts the changes so the table holds no pending
    ''' edits.
    ''' </summary>
    Private Sub ChkOnOff_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkOnOff.CheckedChanged
        If ChkOnOff.Checked = True Then
            For ctr As Integer = 0 To DtSeito.Rows.Count - 1
                DtSeito.Rows(ctr).Item("対象") = 1
            Next
        Else
            For ctr As Integer = 0 To DtSeito.Rows.Count - 1
                DtSeito.Rows(ctr).Item("対象") = 0
            Next
        End If
        DtSeito.AcceptChanges()
    End Sub
End Class
