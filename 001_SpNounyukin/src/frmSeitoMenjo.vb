Imports System.Data.OleDb

Public Class frmSeitoMenjo

    ''' <summary>
    ''' Each query builds a new clsDB here, so after any call it holds only the latest query's
    ''' table; Button5 replaces it once more to write the exemption rows back.
    ''' </summary>
    Private Cdb As clsDB
    Private Strsql As String
    ''' <summary>
    ''' Grid data source. Columns 0 to 8 are the fixed student fields and column 9+y is the flag for
    ''' fee item y of arKaihi. A cell holds 1 when the student has an exemption row with ID 6 for
    ''' that item.
    ''' </summary>
    Private DtSeito As New DataTable() '一覧表示用データテーブル
    ''' <summary>
    ''' Parallel to arKaihiName: index y gives the fee code for grid column 9+y and for the SQL
    ''' alias 免yy.
    ''' </summary>
    Private arKaihi As New ArrayList() '会費マスタの費目CDを格納（複数行）
    Private arKaihiName As New ArrayList() '会費マスタの費目名を格納（複数行）
    ''' <summary>
    ''' Heading for the progress label; StrMsgPross2 holds the changing "n 件 / total 件" count that
    ''' is shown beneath it.
    ''' </summary>
    Private StrMsgPross As String = vbCrLf & "　　データを更新中です。" & vbCrLf & vbCrLf '進捗状況
    Private StrMsgPross2 As String = "" '進捗状況
    ''' <summary>
    ''' Captured when the form is constructed, before the Load handler repoints mdl_conn, so the
    ''' closing handler can give back the connection string that other code was using.
    ''' </summary>
    Private StrConnMoto As String = mdl_conn '閉じるときに戻す接続

    Private Sub frmSeito_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Points the shared mdl_conn at a fixed MDB for as long as this form is open; every method
        ' here opens its connections with it.
        NouMdb = "C:\納入金管理\DATA\納入金管理DATA.mdb"
        mdl_conn = "Provider=""Microsoft.Jet.OLEDB.4.0"";"
        mdl_conn = mdl_conn & "Data Source=""" & NouMdb & """;"

        ' The default filter is the current calendar year and grade 1, so the first list appears
        ' with no input.
        TxtNendo.Text = Today.Year
        TxtGakunen.Text = "1"

        ' The fee items must be loaded first, because sub納入金Ｄパス sizes its flag columns from
        ' arKaihi.Count.
        Try
            '会費マスタから費目を取得
            sub免除費目チェック()
            'データテーブル
            sub納入金Ｄパス("")
            'ソートコンボ
            Subコンボセット()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Form1_Loadでエラー")
        End Try

    End Sub

    ''' <summary>
    ''' Reads the fee items defined for grade 1, in fee-code order, and appends them to both lists
    ''' without clearing them. It is called only from Load, so the set of fee columns is fixed for
    ''' the life of the form and is used for every grade.
    ''' </summary>
    Private Sub sub免除費目チェック()
        Using cn As New OleDbConnection
            cn.ConnectionString = mdl_conn
            cn.Open()

            Dim x As Integer
            Strsql = "select 費目CD,費目名 from T_会費マスタ where 学年=1 order by 費目CD"
            Cdb = New clsDB(Strsql)
            Cdb.pConn = cn
            Cdb.read()
            For x = 0 To Cdb.pTable.Rows.Count - 1
                arKaihi.Add(Cdb.pTable.Rows(x)("費目CD").ToString)
                arKaihiName.Add(Cdb.pTable.Rows(x)("費目名").ToString)
            Next
        End Using
    End Sub

    ''' <summary>
    ''' With an empty para it builds the default student query from the year and grade boxes;
    ''' otherwise it runs para unchanged, as built by Button1_Click. It then marks the exemption
    ''' flags, binds the grid and restyles the columns. Any para must return the same nine leading
    ''' columns followed by one flag column per fee item, because later code addresses the columns
    ''' by position.
    ''' </summary>
    Private Sub sub納入金Ｄパス(ByVal para As String)
        'SQL直打ちに対応
        Using cn As New OleDbConnection
            cn.ConnectionString = mdl_conn
            cn.Open()

            Dim x As Integer
            If String.IsNullOrEmpty(para) Then
                ' For three fee items the loop appends ",0 as 免00,0 as 免01,0 as 免02", so every
                ' flag starts at 0 and sits at column index 9 or above.
                Strsql = "select 年度,生徒番号,姓,名,学,組,出席番号,保護者１,児童コード"
                For x = 0 To arKaihi.Count - 1
                    'SQLは自分で発信するからカラム名を決定してよろしい
                    Strsql += ",0 as 免" & x.ToString("00")
                Next
                Strsql += " from T_生徒テーブル where year(年度)=" & TxtNendo.Text & " and 学=" & TxtGakunen.Text & " order by 学,組,出席番号"
            Else
                Strsql = para
            End If

            Cdb = New clsDB(Strsql)
            Cdb.pConn = cn
            Cdb.read()
            ' The copy keeps the student rows after the next clsDB replaces its own table.
            DtSeito = Cdb.pTable.Copy
            '------------------------------------------------------------------
            Dim DtMenjo As New DataTable '免除テーブル
            Dim Dv As New DataView

            ' Exemption rows are keyed to 1 April of the entered year: 2024 gives #2024/04/01#.
            ' Button5_Click inserts new rows with the same date.
            Strsql = "Select 年度,生徒番号,免除ID,費目CD from T_徴収生徒免除テーブル"
            Strsql += " where 年度=#" & TxtNendo.Text & "/04/01#"
            Cdb = New clsDB(Strsql)
            Cdb.pConn = cn
            Cdb.read()
            DtMenjo = Cdb.pTable.Copy


            Dim DvSeito As New DataView

            ' For each student, the exemption rows are narrowed to this student and ID 6, then
            ' probed once per fee code. Every student costs one filter plus arKaihi.Count filters.
            For x = 0 To DtSeito.Rows.Count - 1
                '生徒番号、免除ID=6でフィルター
                Dv = New DataView(DtMenjo)


                Dim W1 As String = ""
                W1 += "生徒番号=" & DtSeito.Rows(x)("生徒番号").ToString
                W1 += " and 免除ID=6"
                Dv.RowFilter = W1
                DvSeito = New DataView
                ' ToTable copies just this student's rows into a new table, so the 費目CD filter
                ' below searches only those rows.
                DvSeito = New DataView(Dv.ToTable)
                If DvSeito.Count > 0 Then
                    For y As Integer = 0 To arKaihi.Count - 1
                        W1 = "費目CD=" & arKaihi(y)
                        DvSeito.RowFilter = W1
                        If DvSeito.Count > 0 Then
                            ' Setting these values marks the rows Modified. The AcceptChanges that
                            ' follows the loop clears that state, so GetChanges later returns only
                            ' what the user edited.
                            DtSeito.Rows(x)(y + 9) = 1
                        End If
                        DvSeito.RowFilter = ""
                    Next
                End If
                Dv.RowFilter = ""
                DvSeito.RowFilter = ""
                ' The label is shown, repainted with Update and hidden again on each row, so the
                ' count flashes while the loop runs on the UI thread.
                LblProc.Visible = True
                StrMsgPross2 = "　　　" & (x + 1).ToString & " 件 / " & DtSeito.Rows.Count.ToString & " 件　　　　"
                LblProc.Text = StrMsgPross & StrMsgPross2
                LblProc.Update()
                LblProc.Visible = False
            Next
            '--------------------------------------------------------

            DtSeito.AcceptChanges()

            ' Binding replaces the grid's columns, so the styling below must be applied again
            ' after every load.
            DDgvEx1.DataSource = DtSeito

            '最初の列を凍結する
            DDgvEx1.Columns(1).Frozen = True

            Lbl人数.Text = DtSeito.Rows.Count.ToString() & " 名"

            Dim I As Integer

            '------------------------------------------------------------------------
            'デザインビューで設定した項目が適応されないので追加項目についてカラー改める。
            '------------------------------------------------------------------------

            '追加項目についてフォント(PK)
            For i = 0 To DtSeito.Columns.Count - 1
                DDgvEx1.Columns(i).DefaultCellStyle.Font = New Font("MS UI Gothic", 10)
            Next

            '先頭の列（年度）
            DDgvEx1.Columns(0).Visible = False
            '生徒番号
            DDgvEx1.Columns(1).Width = 100
            '名前
            DDgvEx1.Columns(2).Width = 70
            DDgvEx1.Columns(3).Width = 70

            DDgvEx1.Columns(4).Width = 40
            DDgvEx1.Columns(5).Width = 40
            DDgvEx1.Columns(6).Width = 60
            '保護者
            DDgvEx1.Columns(7).Width = 100
            '児童コード
            DDgvEx1.Columns(8).Width = 100
            ' The header text replaces the 免yy aliases with the fee names, in the same order as
            ' arKaihi.
            For i = 0 To arKaihiName.Count - 1
                DDgvEx1.Columns(9 + i).HeaderText = arKaihiName(i)
            Next

            For i = 0 To arKaihi.Count - 1
                '費目
                DDgvEx1.Columns(9 + i).Width = 40
                '中央寄せ
                DDgvEx1.Columns(9 + i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            Next


            DDgvEx1.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DDgvEx1.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DDgvEx1.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            ' Every column is made unsortable, so the row order is the one from the SQL ORDER BY.
            ' Columns 1 to 8 become read-only and cyan, which leaves only the fee columns (9 and
            ' up) editable, since column 0 is hidden.
            For i = 0 To DDgvEx1.ColumnCount - 1

                'この下一行を入れるとソート禁止になってしまいます
                DDgvEx1.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
                If i > 0 And i < 9 Then
                    DDgvEx1.Columns(i).ReadOnly = True
                    DDgvEx1.Columns(i).DefaultCellStyle.BackColor = Color.LightCyan
                End If
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Finds the three sort combos by name and fills each with the same column names. These strings
    ''' go straight into the ORDER BY clause in Button1_Click, so each must be a column of T_生徒テーブル.
    ''' </summary>
    Private Sub Subコンボセット()
        'ソート用のコンボをセット
        For Each ctrl As Control In Controls
            If ctrl.Name = "CmbSort1" OrElse ctrl.Name = "CmbSort2" OrElse ctrl.Name = "CmbSort3" Then
                Dim cmb As ComboBox = DirectCast(ctrl, ComboBox)
                cmb.Items.Add("")
                cmb.Items.Add("生徒番号")
                cmb.Items.Add("保護者番号")
                cmb.Items.Add("姓")
                cmb.Items.Add("生年月日")
                cmb.Items.Add("学")
                cmb.Items.Add("組")
                cmb.Items.Add("出席番号")
                cmb.Items.Add("電話番号")
            End If
        Next
        CmbSort1.Text = "学"
        CmbSort2.Text = "組"
        CmbSort3.Text = "出席番号"
    End Sub

    ''' <summary>
    ''' Builds a full student query from the filter boxes and sort combos and hands it to sub納入金Ｄパス.
    ''' The select list matches the default query, so the flag columns still start at index 9.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        '抽出

        If Not IsNumeric(TxtNendo.Text) OrElse Not IsNumeric(TxtGakunen.Text) Then
            MessageBox.Show("年度と学年は必ず指定してください。")
            Exit Sub
        End If

        Dim ChikuCd As Integer
        Dim Kumi As Integer
        ' A blank district or class is allowed and adds no condition. A non-blank value must
        ' parse, and the parsed integer, not the raw text, goes into the SQL.
        If (Not String.IsNullOrEmpty(TxtChikuCd.Text) AndAlso Not Integer.TryParse(TxtChikuCd.Text.Trim, ChikuCd)) _
            OrElse (Not String.IsNullOrEmpty(TxtKumi.Text) AndAlso Not Integer.TryParse(TxtKumi.Text.Trim, Kumi)) Then
            MessageBox.Show("地区と組は数値で指定してください。")
            Exit Sub
        End If

        '年度、
        Strsql = "select 年度,生徒番号,姓,名,学,組,出席番号,保護者１,児童コード"
        Dim x As Integer
        For x = 0 To arKaihi.Count - 1
            'SQLは自分で発信するからカラム名を決定してよろしい
            Strsql += ",0 as 免" & x.ToString("00")
        Next
        Strsql += " from T_生徒テーブル"

        Dim W1 As String = ""

        ' Always true here, because non-numeric years were rejected above; the year condition is
        ' therefore always the first one in W1.
        If IsNumeric(TxtNendo.Text) Then
            W1 = "YEAR(年度)=" & TxtNendo.Text.Trim
        End If
        '地区CD＝同量
        If Not String.IsNullOrEmpty(TxtChikuCd.Text) Then
            If Not String.IsNullOrEmpty(W1) Then
                W1 += " and 地区CD=" & ChikuCd.ToString
            Else
                W1 = "地区CD=" & ChikuCd.ToString
            End If
        End If
        '学年＝同量
        If Not String.IsNullOrEmpty(TxtGakunen.Text) Then
            If Not String.IsNullOrEmpty(W1) Then
                W1 += " and 学=" & TxtGakunen.Text.Trim
            Else
                W1 = "学=" & TxtGakunen.Text.Trim
            End If
        End If
        '組＝同量
        If Not String.IsNullOrEmpty(TxtKumi.Text) Then
            If Not String.IsNullOrEmpty(W1) Then
                W1 += " and 組=" & Kumi.ToString
            Else
                W1 = "組=" & Kumi.ToString
            End If
        End If
        '姓＝類似
        If Not String.IsNullOrEmpty(TxtName.Text) Then
            ' Doubles any double quote so the name stays inside the quoted LIKE pattern: ab"c
            ' becomes ab""c, and the pattern is "%ab""c%".
            Dim NameKey As String = TxtName.Text.Trim.Replace("""", """""")
            If Not String.IsNullOrEmpty(W1) Then
                W1 += " and (姓 like ""%" & NameKey & "%"")"
            Else
                W1 = "(姓 like ""%" & NameKey & "%"")"
            End If
        End If

        If Not String.IsNullOrEmpty(W1) Then
            Strsql += " where " & W1
        End If

        'ソート
        W1 = ""
        ' Blank combos are skipped. 学, blank and 組 give "学 asc,組 asc"; all three blank leave out
        ' ORDER BY entirely.
        If Not String.IsNullOrEmpty(CmbSort1.Text) Then
            W1 = CmbSort1.Text & " asc"
        End If
        If Not String.IsNullOrEmpty(CmbSort2.Text) Then
            If Not String.IsNullOrEmpty(W1) Then
                W1 += "," & CmbSort2.Text & " asc"
            Else
                W1 = CmbSort2.Text & " asc"
            End If
        End If
        If Not String.IsNullOrEmpty(CmbSort3.Text) Then
            If Not String.IsNullOrEmpty(W1) Then
                W1 += "," & CmbSort3.Text & " asc"
            Else
                W1 = CmbSort3.Text & " asc"
            End If
        End If
        If Not String.IsNullOrEmpty(W1) Then
            Strsql += " order by " & W1
        End If

        sub納入金Ｄパス(Strsql)

    End Sub

    ''' <summary>
    ''' Has no Handles clause, so no event runs it.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Clears the district, class and name filters and reloads at once, keeping the year, grade and
    ''' sort choices.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        '条件クリア
        TxtChikuCd.Text = ""
        TxtKumi.Text = ""
        TxtName.Text = ""
        Button1_Click(Me, Nothing)
    End Sub

    ''' <summary>
    ''' Sets all three combos to the blank first item without reloading; the next extraction then
    ''' sorts by nothing.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        '条件クリア(ソート)
        CmbSort1.SelectedIndex = 0
        CmbSort2.SelectedIndex = 0
        CmbSort3.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Opens the selection dialog with the district list, copies back the chosen code and name, and
    ''' then disposes the dialog.
    ''' </summary>
    Private Sub TxtChikuCd_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtChikuCd.DoubleClick
        Dim F3 As New frmSelectvb
        '地区
        F3.PPsql = "select 地区CD,地区名 from T_地区マスタ order by 地区CD"
        F3.ShowDialog()
        TxtChikuCd.Text = F3.PPKakka
        LblChikuMei.Text = F3.PPKakkaName
        F3.Dispose()

    End Sub

    ''' <summary>
    ''' Handles both FormClosed and Disposed, so it may run twice. Each run only restores the saved
    ''' string, so repeating it changes nothing.
    ''' </summary>
    Private Sub frmSeitoMenjo_FormClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.FormClosed, Me.Disposed
        mdl_conn = StrConnMoto
    End Sub

    ''' <summary>
    ''' Disposing the form raises Disposed, which restores mdl_conn through the handler above.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        '終了
        Dispose()
    End Sub


    ''' <summary>
    ''' Saves the grid's edited flags. For each changed student and fee column: a 1 with no existing
    ''' ID 6 row adds a new row; a 0 with an existing row removes it from memory and deletes it in
    ''' the database. The student's 援助免除フラグ is then set from whether any flag is 1. The added rows
    ''' are finally written through Cdb.update.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        '更新

        If MessageBox.Show("表示内容で更新しますか？", "確認", MessageBoxButtons.YesNo) = DialogResult.No Then
            Exit Sub
        End If

        Dim COMD As New OleDbCommand

        LblProc.Visible = True

        Dim cell As DataGridViewCell

        '編集中かもしれないセルの編集を終了するために追加する2行
        cell = DDgvEx1.CurrentCell
        DDgvEx1.CurrentCell = Nothing
        DDgvEx1.CurrentCell = cell

        Dim DelCnt As Integer

        Using cn As New OleDbConnection
            cn.ConnectionString = mdl_conn
            cn.Open()

            Try
                COMD = cn.CreateCommand

                Dim FugoArray(3) As Integer
                Dim Fugocode As String
                Dim W1 As String

                Dim Dv As DataView
                Dim FugoNewTable As DataTable

                '免除ＩＤ		免除名
                '1	    	ひとり親免除
                '2	    	母子免除
                '3	    	特別支援免除
                '4	    	事務全免除
                '5	    	保護者負担

                Dim Drow As DataRow
                Dim DtFugo As New DataTable
                Dim DvFugo As DataView
                '免除テーブル
                'T_徴収生徒免除テーブル

                Strsql = "select * from T_徴収生徒免除テーブル where year(年度)=" & TxtNendo.Text
                Cdb = New clsDB(Strsql)
                Cdb.pConn = cn
                Cdb.read()

                Dim DtMenjo As New DataTable
                Dim DvMenjo As DataView

                DtMenjo = Cdb.pTable.Copy

                FugoNewTable = New DataTable
                ' Lookups use this separate copy, so a row removed from DtMenjo during the loop
                ' does not change later existence checks.
                FugoNewTable = DtMenjo.Copy
                DvMenjo = New DataView(FugoNewTable)

                'DDGV1で変更したものを取得
                If DtSeito.GetChanges IsNot Nothing Then DtFugo = DtSeito.GetChanges.Copy
                ' Counts the fee cells equal to 1 for the current student, including ones the user
                ' did not change.
                Dim Ffuzake As Integer
                ' Only rows edited since the last AcceptChanges are visited. If nothing changed,
                ' DtFugo stays an empty new table and the loop does not run.
                For X As Integer = 0 To DtFugo.Rows.Count - 1
                    Fugocode = ""
                    Ffuzake = 0
                    '9=費目1，10=費目２（以下順次）
                    For Z As Integer = 9 To DtFugo.Columns.Count - 1

                        '--------------------------------------------------------
                        '生徒の免除テーブルの状況を吸い上げる。
                        '--------------------------------------------------------
                        W1 = "免除ID=6 and 生徒番号=" & DtFugo.Rows(X)("生徒番号").ToString & " and 費目CD=" & arKaihi(Z - 9).ToString

                        ' Student 1234 with fee code 3 gives the filter "免除ID=6 and 生徒番号=1234 and
                        ' 費目CD=3".
                        DvMenjo.RowFilter = W1
                        If DvMenjo.Count = 0 Then 'マスタに免除なし
                            If DtFugo.Rows(X)(Z).ToString = "0" Then
                                '会員の免除テーブルにデータはない。
                            Else
                                ' Only a 1 with no existing row reaches here. The row is added to
                                ' DtMenjo in the Added state, with 年度 as "yyyy/04/01" to match the
                                ' date that sub納入金Ｄパス reads back.
                                Drow = DtMenjo.NewRow
                                Drow("年度") = TxtNendo.Text & "/04/01"
                                Drow("免除ID") = 6
                                Drow("生徒番号") = CLng(DtFugo.Rows(X)("生徒番号").ToString)
                                Drow("費目CD") = CInt(arKaihi(Z - 9))
                                Drow("保護者番号") = 0
                                Drow("設定額") = 999999
                                Drow("上限額") = 999999
                                Drow("04_徴収額") = 0
                                Drow("05_徴収額") = 0
                                Drow("06_徴収額") = 0
                                Drow("07_徴収額") = 0
                                Drow("08_徴収額") = 0
                                Drow("09_徴収額") = 0
                                Drow("10_徴収額") = 0
                                Drow("11_徴収額") = 0
                                Drow("12_徴収額") = 0
                                Drow("01_徴収額") = 0
                                Drow("02_徴収額") = 0
                                Drow("03_徴収額") = 0
                                Drow("合計_徴収額") = 0
                                Drow("04_援助額") = 999999
                                Drow("05_援助額") = 999999
                                Drow("06_援助額") = 999999
                                Drow("07_援助額") = 999999
                                Drow("08_援助額") = 999999
                                Drow("09_援助額") = 999999
                                Drow("10_援助額") = 999999
                                Drow("11_援助額") = 999999
                                Drow("12_援助額") = 999999
                                Drow("01_援助額") = 999999
                                Drow("02_援助額") = 999999
                                Drow("03_援助額") = 999999
                                Drow("合計_援助額") = 999999
                                Drow("備考") = ""
                                DtMenjo.Rows.Add(Drow)
                            End If

                        Else

                            '会員の免除テーブルにデータはある。
                            '##################################
                            If DtFugo.Rows(X)(Z).ToString = "0" Then
                                'デイフォールト選択
                                If String.IsNullOrEmpty(Fugocode) Then
                                    ' Collects the fee codes cleared to 0: codes 2 and 5 give "
                                    ' and (費目CD=2 or 費目CD=5". The closing parenthesis is added
                                    ' when the DELETE is built.
                                    Fugocode = " and (費目CD=" & arKaihi(Z - 9).ToString
                                Else
                                    Fugocode += " or 費目CD=" & arKaihi(Z - 9).ToString
                                End If

                                ' Rows.Remove detaches the row instead of marking it Deleted, so
                                ' the later update cannot delete it. That is why the explicit
                                ' DELETE below is needed.
                                Dim Dr() As DataRow = DtMenjo.Select(W1)
                                DtMenjo.Rows.Remove(Dr(0))
                            End If
                        End If

                        If DtFugo.Rows(X)(Z).ToString = "1" Then
                            Ffuzake += 1
                        End If
                    Next

                    If Not String.IsNullOrEmpty(Fugocode) Then
                        ' Deletes, in one statement, this student's ID 6 rows for the year for
                        ' every fee code collected in Fugocode.
                        Strsql = "delete from T_徴収生徒免除テーブル where year(年度)=" & TxtNendo.Text.Trim & " and 免除ID=6 and 生徒番号=" & DtFugo.Rows(X)("生徒番号").ToString
                        Strsql += Fugocode & ")"
                        COMD.CommandText = Strsql
                        COMD.ExecuteNonQuery()
                    End If

                    ' The flag is 1 when any fee cell of the student is 1, and 0 otherwise.
                    If Ffuzake > 0 Then
                        Strsql = "update T_生徒テーブル set 援助免除フラグ=1"
                    Else
                        Strsql = "update T_生徒テーブル set 援助免除フラグ=0"
                    End If
                    Strsql += " where year(年度)=" & TxtNendo.Text.Trim & " and 生徒番号=" & DtFugo.Rows(X)("生徒番号").ToString

                    COMD.CommandText = Strsql
                    Dim icnt As Integer
                    icnt = COMD.ExecuteNonQuery()

                    ' Shows progress against the number of changed rows, not the number of rows in
                    ' the grid.
                    StrMsgPross2 = "　　　" & (X + 1).ToString & " 件 / " & DtFugo.Rows.Count.ToString & " 件　　　　"
                    LblProc.Text = StrMsgPross & StrMsgPross2
                    LblProc.Update()
                Next


                ' Re-reads the whole exemption table into a new clsDB; its table is then replaced
                ' by a copy of DtMenjo before update is called.
                Strsql = "select * from T_徴収生徒免除テーブル"
                Cdb = New clsDB(Strsql)
                Cdb.pConn = cn
                Cdb.read()
                Dim w As Integer
                For w = 0 To DtMenjo.Rows.Count - 1
                    If DtMenjo.Rows(w).RowState = DataRowState.Deleted Then
                        DelCnt = DelCnt + 1
                    End If
                Next

                ' Copy keeps the row states. Because removed rows were detached, the rows added in
                ' the loop are the only ones not left Unchanged.
                Cdb.pTable = DtMenjo.Copy
                Cdb.update()


                ' Runs only when every step succeeded, so the next save sees only new edits. After
                ' an error the edits stay pending.
                DtSeito.AcceptChanges()

                MessageBox.Show("データ更新が終了しました。")

            Catch ex As Exception
                MessageBox.Show(ex.Message, "更新エラー")
            End Try
        End Using

        LblProc.Visible = False

    End Sub

    ''' <summary>
    ''' Writes 1 into every selected cell in the fee columns; cells in columns 0 to 8 are skipped.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        '選択セルに1
        For Each selectCell As DataGridViewCell In DDgvEx1.SelectedCells
            If selectCell.ColumnIndex > 8 Then
                selectCell.Value = 1
            End If
        Next
    End Sub

    ''' <summary>
    ''' Writes 0 into the selected fee cells, then EndEdit commits the current cell to the bound
    ''' table.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        '選択セルに0
        For Each selectCell As DataGridViewCell In DDgvEx1.SelectedCells
            If selectCell.ColumnIndex > 8 Then
                selectCell.Value = 0
            End If
        Next
        DDgvEx1.EndEdit()
    End Sub

    ''' <summary>
    ''' Fee columns use ImeMode.Disable, so the user cannot turn the IME on there and digits are
    ''' typed directly; the other columns only switch it off.
    ''' </summary>
    Private Sub DDgvEx1_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DDgvEx1.CellEnter
        '9列目以降はIME無効
        If e.ColumnIndex < 9 Then
            DDgvEx1.ImeMode = ImeMode.Off
        Else
            DDgvEx1.ImeMode = ImeMode.Disable
        End If

    End Sub

End Class
