' Shows, for one year, the rows of 納入計画パ summed per 長子SSEQ next to the amounts received from 入金,
' with a total for each side. Load fills the district lookup and the collection-type combo.
' Button1, and Button2 after clearing grade, class and number, call sub納入金Ｄパス. That method builds
' an OleDb query from the filter controls, adds one payment row per plan row, sorts and numbers
' the rows, and binds them to DDgvEx1. District, grade, class, number and 長子SSEQ values go through
' SqlNum before they are joined into SQL, and Cdb and Strsql are overwritten by each query in
' turn.
Imports System.Data.OleDb

Public Class frmKeikaku4h
    ''' <summary>
    ''' Every query in the form follows the same steps: set Strsql, create a new clsDB from it,
    ''' assign the open connection to pConn, call read, then copy pTable. Each query therefore
    ''' replaces the previous object and SQL text.
    ''' </summary>
    Dim Cdb As clsDB                                           'DBクラス
    Dim Strsql As String                                       'SQL文

    Dim DtSeito As New DataTable
    ''' <summary>
    ''' After a search this holds the merged, sorted plan-and-payment table that is bound to
    ''' DDgvEx1.
    ''' </summary>
    Dim DtNou As New DataTable
    Dim DtNou0 As New DataTable
    ''' <summary>
    ''' Totals rebuilt on every search: rows whose 区分 is not "2" add their 計 to DecTtlChoushuu, and
    ''' 区分 "2" rows add theirs to DecTtlNyukin.
    ''' </summary>
    Dim DecTtlChoushuu As Decimal                              '↓追００５
    Dim DecTtlNyukin As Decimal                                '↑追００５
    Dim DtNyukin As New DataTable
    Dim DvNyukin As New DataView

    ''' <summary>
    ''' Loaded once at Load; TxtTiku_Validated filters DvTiku to look up a district name without
    ''' querying again.
    ''' </summary>
    Dim DtTiku As New DataTable
    Dim DvTiku As New DataView

    Private Sub frmSeito_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        TxtNendo.Text = mdl_西暦年度

        Try
            Using con As New OleDbConnection                               ' 順に実行
                ' OLEDBオブジェクトでDBとのコネクションを生成
                con.ConnectionString = mdl_conn

                ' データベースを開く
                con.Open()
                '地区名の取得
                Strsql = "select 地区CD,地区名 from 地区"                  '２．SQL文設定
                Strsql += " order by 地区CD"
                Cdb = New clsDB(Strsql)                                    ' ２．ＳＱＬ文設定
                Cdb.pConn = con                                            ' ３．ＤＢオープン
                Cdb.read()                                                 ' ４．データ読込み
                ' Copying keeps the district table independent of the clsDB instance that later
                ' queries replace.
                DtTiku = Cdb.pTable.Copy                                   ' ５．データテーブルセット
                DvTiku = New DataView(DtTiku)

                ' The item order is relied on by CmbKbn_SelectedIndexChanged: index 0 means no
                ' filter, 1 becomes 徴収区分 0 and 2 becomes 1.
                CmbKbn.Items.Add("")
                CmbKbn.Items.Add("口座振替")
                CmbKbn.Items.Add("現   金")
                ' An empty LblKbn means no 徴収区分 filter is applied anywhere in the search.
                LblKbn.Text = ""
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Form1_Loadでエラー")
        End Try
    End Sub
    ''' <summary>
    ''' Builds a query that sums the plan per 長子SSEQ joined to 生徒台帳, appends one 区分 2 row of
    ''' received amounts per plan row, sorts and numbers the rows, and binds them to the grid. The
    ''' para argument is not read; all filters come from the form's controls.
    ''' </summary>
    Private Sub sub納入金Ｄパス(ByVal para As String)


        Using con As New OleDbConnection        ' 順に実行
            ' OLEDBオブジェクトでDBとのコネクションを生成
            con.ConnectionString = mdl_conn

            ' データベースを開く
            con.Open()
            ' Strsql2 is reused three times: first for the 生徒台帳 subquery, then for the WHERE
            ' conditions, then for the group-by and order-by column lists.
            Dim Strsql2 As String = "" '生徒台帳読込用
            ' Collects the OR list of 長子SSEQ conditions built from TxtChosi.
            Dim StrOr As String = ""
            '抽出して納入計画を読み込む
            Strsql = "select N.年度,N.区分,S.学年,S.クラス,S.番号,S.保護者名"
            Strsql += ",sum(金額04) as 4月,sum(金額05) as  5月,sum(金額06) as  6月,sum(金額07) as  7月,sum(金額08) as 8月"
            Strsql += ",sum(金額09) as 9月,sum(金額10) as 10月,sum(金額11) as 11月,sum(金額12) as 12月,sum(金額01) as 1月"
            ' Column order matters: 4月 through 3月 and 計 land at indices 6 to 18, which later loops
            ' address by number. SEQNo is a placeholder that is renumbered after sorting.
            Strsql += ",sum(金額02) as 2月,sum(金額03) as  3月,sum(金額計) as   計,max(備考)   as 備考,N.長子SSEQ, 0 as SEQNo"
            '↓追００７
            If String.IsNullOrEmpty(TxtChikuCd.Text) = False Then
                Strsql += ",S.地区CD"
            Else
                Strsql += ",Min(S.地区CD) As 地区CD"
            End If
            '↑追００７
            If String.IsNullOrEmpty(LblKbn.Text) = False Then
                Strsql += ",S.徴収区分"
            Else
                Strsql += ",Min(S.徴収区分) As 徴収区分"
            End If
            Strsql += " from 納入計画パ N"

            ' When a 長子 list is entered, the subquery carries the year, district and type filters
            ' plus a 長子SSEQ condition.
            If String.IsNullOrEmpty(TxtChosi.Text) = False Then
                '↓生徒台帳読込み用パラメータ
                Strsql2 = " right outer join (select * from 生徒台帳"
                Strsql2 &= " where"
                ' Only 生徒台帳 rows with 長子区分 = 1 take part, joined on SSEQ to the plan's 長子SSEQ.
                Strsql2 &= "     長子区分 =1"
                Strsql2 += " and 年度     = " & TxtNendo.Text.Trim
                If String.IsNullOrEmpty(TxtChikuCd.Text) = False Then
                    If String.IsNullOrEmpty(LblKbn.Text) = False Then
                        Strsql2 += " and 地区CD   = " & SqlNum(TxtChikuCd.Text)
                        Strsql2 += " and 徴収区分 = " & LblKbn.Text.Trim
                    Else
                        Strsql2 += " and 地区CD   = " & SqlNum(TxtChikuCd.Text)
                    End If
                Else
                    If String.IsNullOrEmpty(LblKbn.Text) = False Then
                        Strsql2 += " and 徴収区分 = " & LblKbn.Text.Trim
                    Else
                    End If
                End If


                Dim Chosi As String
                ' Line breaks and tabs become commas and spaces are dropped; for example "101"
                ' CRLF "102 " becomes "101,,102".
                Chosi = Replace(TxtChosi.Text, vbLf, ",")
                Chosi = Replace(Chosi, vbCr, ",")
                Chosi = Replace(Chosi, vbTab, ",")
                Chosi = Replace(Chosi, " ", "")


                Chosi = Replace(Chosi, vbCr, "")


                ' A trailing comma is ensured, so Split always leaves an empty last element and
                ' the loops below stop at UBound - 1.
                If Microsoft.VisualBasic.Right(Chosi, 1) = "," Then
                Else
                    Chosi = Chosi & ","

                End If
                Dim str() As String = Split(Chosi, ",", , CompareMethod.Binary)

                If UBound(str) = 0 Then '桁ならば
                    Strsql2 &= " and 長子SSEQ=" & SqlNum(TxtChosi.Text)

                ElseIf UBound(str) = 1 Then
                    ' A single token, for example "101," split into {"101",""}, gives one
                    ' equality; an empty first token adds no condition.
                    If String.IsNullOrEmpty(str(0)) = False Then
                        Strsql2 &= " and 長子SSEQ=" & SqlNum(str(0).ToString)
                    End If
                Else
                    ' For example "101,,102," gives {"101","","102",""}; empty tokens are skipped,
                    ' producing "( 長子SSEQ=101 Or 長子SSEQ=102 )".
                    For i As Integer = 0 To UBound(str) - 1

                        If String.IsNullOrEmpty(str(i)) = False Then
                            If String.IsNullOrEmpty(StrOr) Or Len(StrOr) = 0 Then
                                StrOr = StrOr & " (" & "  長子SSEQ=" & SqlNum(str(i).ToString)
                            Else
                                StrOr = StrOr & " Or 長子SSEQ=" & SqlNum(str(i).ToString)
                            End If
                        End If

                    Next

                    ' If every token was empty, no 長子SSEQ condition is added.
                    If String.IsNullOrEmpty(StrOr) Or Len(StrOr) = 0 Then
                    Else
                        StrOr &= " )"
                        Strsql2 &= " and " & StrOr
                    End If
                End If

                ' Closes the subquery and right-joins it on SSEQ = 長子SSEQ.
                Strsql += Strsql2 & ") S on S.SSEQ = N.長子SSEQ"
            Else
                '↓追００７
                If String.IsNullOrEmpty(TxtChikuCd.Text) = False Then
                    If String.IsNullOrEmpty(LblKbn.Text) = False Then
                        Strsql += " right outer join (select * from 生徒台帳"
                        Strsql += " where"
                        Strsql += "     長子区分 =1"
                        Strsql += " and 年度     = " & TxtNendo.Text.Trim
                        Strsql += " and 地区CD   = " & SqlNum(TxtChikuCd.Text)
                        Strsql += " and 徴収区分 = " & LblKbn.Text.Trim
                        Strsql += ") S on S.SSEQ = N.長子SSEQ"
                    Else
                        Strsql += " right outer join (select * from 生徒台帳"
                        Strsql += " where"
                        Strsql += "     長子区分 =1"
                        Strsql += " and 年度     = " & TxtNendo.Text.Trim
                        Strsql += " and 地区CD   = " & SqlNum(TxtChikuCd.Text)
                        Strsql += ") S on S.SSEQ = N.長子SSEQ"
                    End If
                Else
                    '↑追００７
                    If String.IsNullOrEmpty(LblKbn.Text) = False Then
                        Strsql += " right outer join (select * from 生徒台帳"
                        Strsql += " where"
                        Strsql += "     長子区分 =1"
                        Strsql += " and 年度     = " & TxtNendo.Text.Trim
                        Strsql += " and 徴収区分 = " & LblKbn.Text.Trim
                        Strsql += ") S on S.SSEQ = N.長子SSEQ"
                    Else
                        Strsql += " right outer join (select * from 生徒台帳"
                        Strsql += " where"
                        Strsql += "     長子区分 =1"
                        Strsql += " and 年度     = " & TxtNendo.Text.Trim
                        Strsql += ") S on S.SSEQ = N.長子SSEQ"
                    End If
                End If '追００７

            End If
            ' The WHERE clause is built step by step: each filter either starts Strsql2 or is
            ' appended with "and". For example, grade 2 and class 3 with a numeric year give
            ' "N.年度=<year> and S.学年=2 and S.クラス=3". The year is used only when it is numeric.
            If IsNumeric(TxtNendo.Text) Then
                Strsql2 = "N.年度=" & TxtNendo.Text.Trim
            End If
            '↓追００７
            If String.IsNullOrEmpty(TxtChikuCd.Text) = False Then
                If String.IsNullOrEmpty(Strsql2) = False Then
                    Strsql2 += " and S.地区CD=" & SqlNum(TxtChikuCd.Text)
                Else
                    Strsql2 = "S.地区CD=" & SqlNum(TxtChikuCd.Text)
                End If
            Else
                '↑追００７
            End If

            If String.IsNullOrEmpty(LblKbn.Text) = False Then
                If String.IsNullOrEmpty(Strsql2) = False Then
                    Strsql2 += " and S.徴収区分=" & LblKbn.Text.Trim
                Else
                    Strsql2 = "S.徴収区分=" & LblKbn.Text.Trim
                End If
            Else
            End If
            If String.IsNullOrEmpty(TxtGakunen.Text) = False Then
                If String.IsNullOrEmpty(Strsql2) = False Then
                    Strsql2 += " and S.学年=" & SqlNum(TxtGakunen.Text)
                Else
                    Strsql2 = "S.学年=" & SqlNum(TxtGakunen.Text)
                End If
            End If
            If String.IsNullOrEmpty(TxtKumi.Text) = False Then
                If String.IsNullOrEmpty(Strsql2) = False Then
                    Strsql2 += " and S.クラス=" & SqlNum(TxtKumi.Text)

                Else
                    Strsql2 = "S.クラス=" & SqlNum(TxtKumi.Text)
                End If
            End If
            If String.IsNullOrEmpty(TxtBango.Text) = False Then
                If String.IsNullOrEmpty(Strsql2) = False Then
                    Strsql2 += " and S.番号=" & SqlNum(TxtBango.Text)
                Else
                    Strsql2 = "S.番号=" & SqlNum(TxtBango.Text)
                End If
            End If

            If String.IsNullOrEmpty(Strsql2) = False Then
                Strsql += " where " & Strsql2
            End If
            '↓追００７
            If String.IsNullOrEmpty(TxtChikuCd.Text) = False Then
                If String.IsNullOrEmpty(LblKbn.Text) = False Then
                    Strsql2 = "N.年度,S.学年,S.クラス,S.番号,N.区分,S.保護者名,N.長子SSEQ,S.地区CD,S.徴収区分"
                    Strsql += " group by " & Strsql2
                Else

                    Strsql2 = "N.年度,S.学年,S.クラス,S.番号,N.区分,S.保護者名,N.長子SSEQ,S.地区CD"
                    Strsql += " group by " & Strsql2
                End If
                Strsql2 = "N.年度,S.学年,S.クラス,S.番号,N.区分,S.保護者名"
                Strsql += " order by " & Strsql2
            Else
                '↑追００７

                If String.IsNullOrEmpty(LblKbn.Text) = False Then
                    Strsql2 = "N.年度,S.学年,S.クラス,S.番号,N.区分,S.保護者名,N.長子SSEQ,S.徴収区分"
                    Strsql += " group by " & Strsql2
                Else

                    Strsql2 = "N.年度,S.学年,S.クラス,S.番号,N.区分,S.保護者名,N.長子SSEQ"
                    Strsql += " group by " & Strsql2
                End If
                Strsql2 = "N.年度,S.学年,S.クラス,S.番号,N.区分,S.保護者名"
                Strsql += " order by " & Strsql2
            End If '追００７
            Cdb = New clsDB(Strsql)                                    ' ２．ＳＱＬ文設定
            Cdb.pConn = con                                            ' ３．ＤＢオープン
            Cdb.read()                                                 ' ４．データ読込み
            DtNou = Cdb.pTable.Copy                                   ' ５．データテーブルセット
            ' 区分 "2" rows are labelled 保護者負担額 and have their student identifiers blanked. Other
            ' rows have 備考 cleared, so the max(備考) value is never shown.
            For i As Integer = 0 To DtNou.Rows.Count - 1
                If DtNou.Rows(i)("区分").ToString.Trim = "2" Then
                    DtNou.Rows(i)("備考") = "保護者負担額"
                    DtNou.Rows(i)("学年") = 0
                    DtNou.Rows(i)("クラス") = 0
                    DtNou.Rows(i)("番号") = 0
                    DtNou.Rows(i)("保護者名") = ""
                Else
                    DtNou.Rows(i)("備考") = ""
                End If
            Next
            Dim DtNou2 As New DataTable
            Dim DtNou3 As New DataTable

            ' DtNou2 is the loop source and DtNou3 receives the new rows, so adding rows does not
            ' change the loop's bounds.
            DtNou2 = DtNou.Copy
            DtNou3 = DtNou.Copy
            '↓入金分の処理---------------------------------------------------------------------------START
            Strsql = "select 長子SSEQ,月分,SUM(金額) as 入金額 from 入金"
            Strsql += " where 徴収区分<5 and 年度=" & TxtNendo.Text.Trim
            Strsql += " group by 長子SSEQ,月分 order by 長子SSEQ"
            Cdb = New clsDB(Strsql)                                    ' ２．ＳＱＬ文設定
            Cdb.pConn = con                                            ' ３．ＤＢオープン
            Cdb.read()                                                 ' ４．データ読込み
            Dim Dt入金 As New DataTable
            Dim Dv入金 As New DataView
            Dt入金 = Cdb.pTable.Copy
            Dv入金 = New DataView(Dt入金)

            Dim StrKey As String = ""
            For i As Integer = 0 To DtNou2.Rows.Count - 1
                ' The view is filtered to the current row's 長子SSEQ and reset after each row.
                StrKey = "長子SSEQ=" & DtNou2.Rows(i)("長子SSEQ").ToString()
                Dv入金.RowFilter = StrKey
                Dim RowNew As DataRow
                RowNew = DtNou3.NewRow
                RowNew("年度") = DtNou2.Rows(i)("年度")
                ' The added row is marked 区分 2, so it is counted in DecTtlNyukin and is not
                ' highlighted.
                RowNew("区分") = 2
                RowNew("学年") = DtNou2.Rows(i)("学年")
                RowNew("クラス") = DtNou2.Rows(i)("クラス")
                RowNew("番号") = DtNou2.Rows(i)("番号")
                RowNew("保護者名") = DtNou2.Rows(i)("保護者名")
                RowNew("備考") = DtNou2.Rows(i)("備考")
                RowNew("長子SSEQ") = DtNou2.Rows(i)("長子SSEQ")
                RowNew("SEQNo") = DtNou2.Rows(i)("SEQNo")

                ' Indices 6 to 18 are the twelve months and 計; zeroing them makes months without
                ' payments show 0 and lets 計 accumulate.
                For j As Integer = 6 To 18
                    RowNew(j) = 0
                Next
                If Dv入金.Count > 0 Then
                    For k As Integer = 0 To Dv入金.Count - 1
                        ' The target column name is 月分 followed by "月", for example 月分 5 → "5月". 計
                        ' accumulates across months, for example 3000 + 2000 → 5000.
                        RowNew(Dv入金.Item(k)("月分").ToString + "月") = Dv入金.Item(k)("入金額")
                        RowNew("計") += Dv入金.Item(k)("入金額")
                    Next
                End If
                DtNou3.Rows.Add(RowNew)
                Dv入金.RowFilter = ""
            Next
            '                'ここで並び順変更
            Dim Dt入金後 As New DataTable
            ' Sorting by 学年, クラス, 番号, 区分 places each 区分 1 plan row directly before its 区分 2
            ' payment row. Identifiers of 区分 2 rows are zeroed only after the sort, so the sort
            ' still uses their copied values.
            Dt入金後 = DtNou3.Copy()
            Dim dv入金後return As New DataView(Dt入金後)
            dv入金後return.Sort = "学年,クラス,番号,区分"
            DtNou3 = dv入金後return.ToTable.Copy


            DecTtlChoushuu = 0
            DecTtlNyukin = 0
            ' SEQNo is numbered from 1 in the sorted order, and both totals are rebuilt from zero.
            For i As Integer = 0 To DtNou3.Rows.Count - 1
                DtNou3.Rows(i)("SEQNo") = i + 1
                If DtNou3.Rows(i)("区分").ToString = "2" Then '保護者負担額
                    DtNou3.Rows(i)("学年") = 0
                    DtNou3.Rows(i)("クラス") = 0
                    DtNou3.Rows(i)("番号") = 0
                    DtNou3.Rows(i)("保護者名") = ""
                    DecTtlNyukin += DtNou3.Rows(i)("計")
                Else
                    DecTtlChoushuu += DtNou3.Rows(i)("計")
                End If
            Next

            DtNou = DtNou3.Copy

            DDgvEx1.DataSource = DtNou                    ' データテーブルセット
            Lbl人数.Text = DtNou.Rows.Count.ToString & " 件"
            LblTtlCho.Text = DecTtlChoushuu.ToString("#,##0")
            LblTtlNyu.Text = DecTtlNyukin.ToString("#,##0")

            ' Turning off column sorting keeps each plan row next to its payment row.
            For i As Integer = 0 To DtNou.Columns.Count - 1
                DDgvEx1.Columns(i).DefaultCellStyle.Font = New Font("MS UI Gothic", 10)
                DDgvEx1.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
            DDgvEx1.Columns("年度").Visible = False
            DDgvEx1.Columns("区分").Visible = False
            DDgvEx1.Columns("学年").Width = 40
            DDgvEx1.Columns("学年").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            DDgvEx1.Columns("クラス").Width = 40
            DDgvEx1.Columns("クラス").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            DDgvEx1.Columns("番号").Width = 40
            DDgvEx1.Columns("番号").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            ' The "#" format shows zero as blank, so the zeroed grade, class and number of 区分 2
            ' rows display as empty cells.
            DDgvEx1.Columns("学年").DefaultCellStyle.Format = "#"
            DDgvEx1.Columns("クラス").DefaultCellStyle.Format = "#"
            DDgvEx1.Columns("番号").DefaultCellStyle.Format = "#"
            DDgvEx1.Columns("地区CD").Visible = False                                                          '追００７
            DDgvEx1.Columns("徴収区分").Visible = False                                                         '追００９
            DDgvEx1.Columns("長子SSEQ").Visible = True
            ' Indices 6 to 18 are the month and 計 columns, as set by the select order.
            For i As Integer = 6 To 18
                DDgvEx1.Columns(i).Width = 60
                DDgvEx1.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                DDgvEx1.Columns(i).DefaultCellStyle.Format = "#,##0"
            Next
            ' Only 区分 1 rows are tinted; payment and 保護者負担額 rows keep the default colour.
            For i As Integer = 0 To DDgvEx1.RowCount - 1
                If DDgvEx1.Rows(i).Cells("区分").Value = 1 Then
                    DDgvEx1.Rows(i).DefaultCellStyle.BackColor = Color.LightCyan
                End If
            Next
            DDgvEx1.ReadOnly = True

        End Using

    End Sub
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Try
            ' Any failure, including a FormatException from SqlNum, is shown in a message box
            ' instead of ending the program.
            sub納入金Ｄパス(Strsql)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        ' Clears the per-student filters, then runs the same search as Button1.
        TxtGakunen.Text = ""
        TxtKumi.Text = ""
        TxtBango.Text = ""
        Button1_Click(Me, Nothing)
    End Sub

    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        Me.Dispose()
    End Sub

    Private Sub DDgvEx1_CellEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DDgvEx1.CellEnter
        ' Entering column index 3 turns the IME on and starts editing immediately; every other
        ' column disables the IME and edits only on a keystroke or F2.
        If e.ColumnIndex = 3 Then '番号列
            DDgvEx1.ImeMode = Windows.Forms.ImeMode.On
            DDgvEx1.EditMode = Windows.Forms.DataGridViewEditMode.EditOnEnter
        Else
            DDgvEx1.ImeMode = Windows.Forms.ImeMode.Disable
            DDgvEx1.EditMode = Windows.Forms.DataGridViewEditMode.EditOnKeystrokeOrF2
        End If
    End Sub
    Private Sub DDgvEx1_CellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DDgvEx1.CellValueChanged
        ' Sums cells 4 to 15 of the changed row, counting non-numeric values as 0, and writes the
        ' sum to cell 16. For example 1000, blank and 2000 give 3000. Writing cell 16 raises this
        ' event again, but 16 is outside the range, so the handler does not loop.
        If e.ColumnIndex > 3 AndAlso e.ColumnIndex < 16 Then   '4月～計列
            '月分データの時、縦計をセット
            Dim WkDec As Decimal                                  '月データの数値化
            Dim TateSum As Decimal                                '縦計
            For i As Integer = 4 To 15                            '月データの縦計の算出
                If IsNumeric(DDgvEx1.Rows(e.RowIndex).Cells(i).Value) = True Then
                    WkDec = CDec(DDgvEx1.Rows(e.RowIndex).Cells(i).Value)
                Else
                    WkDec = 0
                End If
                TateSum += WkDec
            Next
            DDgvEx1.Rows(e.RowIndex).Cells(16).Value = TateSum    '計列の更新
        End If
    End Sub

    Private Sub TxtChikuCd_DoubleClick(sender As Object, e As System.EventArgs) Handles TxtChikuCd.DoubleClick

        ' The dialog lists districts; after it closes, its chosen code and name are copied into
        ' the form.
        Dim frmSelect As New frmSelectvb
        frmSelect.PPsql = "select 地区CD,地区名 from 地区 order by 地区CD"
        frmSelect.ShowDialog()
        TxtChikuCd.Text = frmSelect.PPKakka
        LblChikuMei.Text = frmSelect.PPKakkaName
        frmSelect.Dispose()

    End Sub

    ''' <summary>
    ''' The filter is cleared first. A non-numeric code empties both the code and the name; a
    ''' numeric code not found in DvTiku leaves the name blank.
    ''' </summary>
    Private Sub TxtTiku_Validated(sender As System.Object, e As System.EventArgs) Handles TxtChikuCd.Validated
        DvTiku.RowFilter = ""
        If IsNumeric(TxtChikuCd.Text.Trim) = False Then                       '存在チェック
            LblChikuMei.Text = ""
            TxtChikuCd.Text = ""
        Else
            DvTiku.RowFilter = "地区CD=" & TxtChikuCd.Text
            If DvTiku.Count > 0 Then
                LblChikuMei.Text = DvTiku(0)("地区名").ToString
            Else
                LblChikuMei.Text = ""
            End If
        End If
    End Sub

    Private Sub Button8_Tiku_Click(sender As System.Object, e As System.EventArgs) Handles Button8_Tiku.Click
        Dim FrmPrnDaicho_HogoTiku As New frmPrnDaicho_HogoTiku
        FrmPrnDaicho_HogoTiku.ShowDialog()
    End Sub

    Private Sub Button8_Click(sender As System.Object, e As System.EventArgs) Handles Button8.Click
        Dim FrmPrnDaicho_Hogo As New frmPrnDaicho_Hogo
        FrmPrnDaicho_Hogo.ShowDialog()
    End Sub

    Private Sub CmbKbn_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbKbn.SelectedIndexChanged
        ' Maps the combo position to the 徴収区分 value used in the SQL: 口座振替 → "0", 現金 → "1", blank →
        ' no filter.
        If CmbKbn.SelectedIndex > -1 Then
            Dim Num As String = CmbKbn.SelectedIndex.ToString.Trim
            Select Case Num
                Case 0
                    LblKbn.Text = ""
                Case 1
                    LblKbn.Text = "0"
                Case 2
                    LblKbn.Text = "1"
                Case Else
                    LblKbn.Text = ""
            End Select
        End If
    End Sub

    Private Sub TxtChosi_DoubleClick(sender As Object, e As System.EventArgs) Handles TxtChosi.DoubleClick

        Dim frmSelect As New frmSelectJido
        ' CInt throws if the year text is not a whole number; this handler does not catch it.
        frmSelect.PPNendo = CInt(TxtNendo.Text)
        frmSelect.ShowDialog()

        ' The chosen value goes into TxtChosi, where the search splits it on commas, line breaks
        ' and tabs.
        TxtChosi.Text = frmSelect.PPKakka


    End Sub

    'SQL埋め込み用の数値チェック
    Private Function SqlNum(ByVal value As String) As String
        ' The value is trimmed and parsed with invariant culture. NumberStyles.Number accepts a
        ' sign, a decimal point and thousand separators, so " 1,200 " becomes "1200". Anything
        ' unparseable throws, which stops the search before any SQL runs.
        Dim num As Decimal
        If Decimal.TryParse(value.Trim, Globalization.NumberStyles.Number, Globalization.CultureInfo.InvariantCulture, num) = False Then
            Throw New FormatException("数値を入力してください：" & value)
        End If
        Return num.ToString(Globalization.CultureInfo.InvariantCulture)
    End Function
End Class
