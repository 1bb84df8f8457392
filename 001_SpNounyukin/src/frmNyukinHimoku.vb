' Lists each pupil's planned charge for one fee item and month, shows what was already paid and
' what is still owed, and records new payments in the 入金 table. Button1_Click turns the filter
' boxes into a SQL query and passes it to sub納入金Ｄパス. That method loads the rows into the shared
' DtSeito table, subtracts exemptions when Chk免除 is ticked, adds the paid and unpaid amounts and
' binds the table to the grid. The user then sets 対象 and 今回入金額 in the grid, through Btn文字更新 or
' with Button6. Button5_Click inserts one 入金 row per ticked positive amount and searches again.
' LblNendo, LblMonth, LblChokbn and LblMenjo hold the conditions of the last search, and saving
' reads them rather than the input boxes.
Imports System.Data
Imports System.Data.OleDb
Public Class frmNyukinHimoku
    ''' <summary>
    ''' Reused by every query in the form: each step builds a new clsDB, attaches the open
    ''' connection through pConn and calls read, and the result is then in pTable.
    ''' </summary>
    Dim Cdb As clsDB
    ''' <summary>
    ''' Strsql is rebuilt before each use; Strsql2 is built only by Button1_Click and read by
    ''' sub納入金Ｄパス for exemption amounts, so a search must run before that load.
    ''' </summary>
    Dim Strsql, Strsql2 As String
    ''' <summary>
    ''' Rows shown in the grid, replaced on each search; Button5_Click, Button6_Click and
    ''' ChkOnOff_CheckedChanged all work on this table rather than on the grid cells.
    ''' </summary>
    Dim DtSeito As New DataTable

    Private Sub frmSeito_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The year defaults to mdl_西暦年度 and the month to the current month; the labels copy these
        ' values, and after this only Button1_Click updates them.
        TxtNendo.Text = mdl_西暦年度
        TxtMonth.Text = Today.Month
        LblNendo.Text = TxtNendo.Text
        LblMonth.Text = TxtMonth.Text
        Chk免除.Checked = False
        ' "0" means exemption mode is off; Button5_Click writes 徴収区分 5 only when this label reads
        ' "1".
        LblMenjo.Text = "0"

        Try
            '---データ準備
            Using Cnn As New OleDbConnection
                Cnn.ConnectionString = mdl_conn
                Cnn.Open()

                '費目名コンボ用データ読込
                Strsql = "select * from 費目"
                ' 学年=99 selects the item-name rows for the year; the year text goes into the SQL
                ' unquoted, so it must be numeric.
                Strsql = Strsql & " where 学年=99 and 年度=" & TxtNendo.Text.Trim.ToString
                Strsql = Strsql & " order by 費目CD"

                Cdb = New clsDB(Strsql)
                Cdb.pConn = Cnn
                Cdb.read()
                '---費目名コンボセット 
                CmbHimoku.Items.Add("")
                For i As Integer = 0 To Cdb.pTable.Rows.Count - 1
                    CmbHimoku.Items.Add(Cdb.pTable.Rows(i).Item("費目名").ToString)
                Next i
            End Using

            For Col As Integer = 0 To DtSeito.Columns.Count - 1
                DDgvEx1.Columns(Col).DefaultCellStyle.Font = New Font("MS UI Gothic", 10)
            Next

            Subコンボセット()
            ' Index 0 is 振替 and 1 is 現金; Button1_Click uses this index directly as the 徴収区分 filter
            ' value.
            Cmb徴収.SelectedIndex = 0
            LblChokbn.Text = Cmb徴収.Text

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Form1_Loadでエラー")
        End Try
    End Sub

    ''' <summary>
    ''' Runs para, or a plain pupil list when para is empty, and fills DtSeito with charge, paid and
    ''' unpaid amounts before binding it to the grid. The loops below need the columns SSEQ, 費目CD,
    ''' 徴収額, 入金額, 未納額 and 今回入金額, which the Button1_Click query supplies.
    ''' </summary>
    Private Sub sub納入金Ｄパス(ByVal para As String)
        Dim Strfil As String = ""
        Dim Dt入金 As DataTable
        Using Cnn As New OleDbConnection
            Cnn.ConnectionString = mdl_conn
            Cnn.Open()

            '---データ準備
            If String.IsNullOrEmpty(para) Then
                Strsql = "select SSEQ,学年,クラス,番号,児童名,保護者名,郵便番号,住所,地区CD from 生徒台帳 order by 学年,クラス,番号"
            Else
                Strsql = para
            End If

            '生徒台帳データを取得
            Cdb = New clsDB(Strsql)
            Cdb.pConn = Cnn
            Cdb.read()
            ' A copy, so DtSeito stays valid after Cdb is replaced by the next query.
            DtSeito = Cdb.pTable.Copy

            Dim Dt免除 As DataTable
            Dim Dv免除 As DataView
            ' In exemption mode Strsql2 is the same search run against 区分=2 plan rows, and its 徴収額
            ' for the same pupil and item is subtracted from the charge; for example, 5000 planned
            ' with a 2000 exemption leaves 3000.
            If Chk免除.Checked Then
                Cdb = New clsDB(Strsql2)
                Cdb.pConn = Cnn
                Cdb.read()
                Dt免除 = New DataTable
                Dt免除 = Cdb.pTable.Copy
                Dv免除 = New DataView(Dt免除)

                For i As Integer = 0 To DtSeito.Rows.Count - 1

                    Strfil = "SSEQ=" & DtSeito.Rows(i).Item("SSEQ").ToString & " and 費目CD=" & DtSeito.Rows(i).Item("費目CD").ToString
                    Dv免除.RowFilter = Strfil

                    ' A null charge becomes 0 and the matching exemption amount is zeroed as well,
                    ' so nothing is subtracted from it.
                    If IsDBNull(DtSeito.Rows(i).Item("徴収額")) Then
                        DtSeito.Rows(i).Item("徴収額") = 0
                        If Dv免除.Count > 0 Then Dv免除(0)("徴収額") = 0
                    End If
                    If Dv免除.Count > 0 Then
                        DtSeito.Rows(i).Item("徴収額") = DtSeito.Rows(i).Item("徴収額") - Dv免除(0)("徴収額")
                    End If
                    ' Cleared so that the next row starts from an unfiltered view.
                    Dv免除.RowFilter = ""

                Next
            End If

            '入金データを取得
            Strsql = "select SSEQ,費目CD,sum(金額) as 入金額 from 入金"
            ' 月分 is compared as an integer, so month text "04" becomes 4.
            Strsql = Strsql & " where 年度=" & TxtNendo.Text.Trim & " and 月分=" & CInt(TxtMonth.Text).ToString.Trim
            ' In exemption mode only 徴収区分 5 payments are summed, which is the code Button5_Click
            ' writes in that mode; otherwise only codes below 5 are summed.
            If Chk免除.Checked Then
                Strsql = Strsql & " and 徴収区分=5"
            Else
                Strsql = Strsql & " and 徴収区分<5"
            End If
            ' Grouping yields one summed row per pupil and item, so the lookup below only needs
            ' its first match.
            Strsql = Strsql & " group by SSEQ,費目CD"

            Cdb = New clsDB(Strsql)
            Cdb.pConn = Cnn
            Cdb.read()

            Dt入金 = New DataTable
            Dt入金 = Cdb.pTable.Copy

            Dim Dv入金 As New DataView(Dt入金)

            For i As Integer = 0 To DtSeito.Rows.Count - 1
                If IsDBNull(DtSeito.Rows(i).Item("徴収額")) Then
                    DtSeito.Rows(i).Item("徴収額") = 0
                End If

                Strfil = "SSEQ=" & DtSeito.Rows(i).Item("SSEQ").ToString & " and 費目CD=" & DtSeito.Rows(i).Item("費目CD").ToString
                Dv入金.RowFilter = Strfil

                ' 未納額 is the charge minus what was already paid: 徴収額 3000 with 入金額 1000 gives
                ' 2000, and with no payment row 入金額 is 0 and 未納額 equals 徴収額.
                If Dv入金.Count > 0 Then
                    DtSeito.Rows(i).Item("入金額") = Dv入金(0).Item("入金額")
                    DtSeito.Rows(i).Item("未納額") = DtSeito.Rows(i).Item("徴収額") - Dv入金(0).Item("入金額")
                Else
                    DtSeito.Rows(i).Item("入金額") = 0
                    DtSeito.Rows(i).Item("未納額") = DtSeito.Rows(i).Item("徴収額") - DtSeito.Rows(i).Item("入金額")
                End If
                Dv入金.RowFilter = ""
            Next

            ' Setting False and then True makes CheckedChanged fire even if the box was already
            ' ticked, so 対象 is set to 1 on every row.
            ChkOnOff.Checked = False
            ChkOnOff.Checked = True

            DDgvEx1.DataSource = DtSeito

            ' These indices count the designer's columns (対象 first), then those that binding adds.
            ' 今回入金額 is the only editable column besides 対象.
            DDgvEx1.Columns(1).Frozen = True
            Lbl人数.Text = DtSeito.Rows.Count.ToString & " 名"
            '---フォントサイズ指定
            For col As Integer = 0 To DtSeito.Columns.Count - 1
                DDgvEx1.Columns(col).DefaultCellStyle.Font = New Font("MS UI Gothic", 10)
            Next
            DDgvEx1.Columns("SSEQ").Visible = False
            DDgvEx1.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DDgvEx1.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DDgvEx1.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DDgvEx1.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            DDgvEx1.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DDgvEx1.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DDgvEx1.Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DDgvEx1.Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ' Sorting is switched off for every column, and only the 対象 and 今回入金額 columns accept
            ' input.
            For col As Integer = 0 To DDgvEx1.ColumnCount - 1
                DDgvEx1.Columns(col).SortMode = DataGridViewColumnSortMode.NotSortable
                If DDgvEx1.Columns(col).DataPropertyName = "対象" Or DDgvEx1.Columns(col).DataPropertyName = "今回入金額" Then
                    DDgvEx1.Columns(col).ReadOnly = False
                Else
                    DDgvEx1.Columns(col).ReadOnly = True
                End If
                ' Columns 9 to 12 get thousands separators, so 12500 shows as 12,500.
                If col > 8 And col < 13 Then
                    DDgvEx1.Columns(col).DefaultCellStyle.Format = "#,##0"
                End If
                If col = 12 Then
                    DDgvEx1.Columns(col).DefaultCellStyle.BackColor = Color.LightCyan
                End If

            Next
        End Using
    End Sub
    ''' <summary>
    ''' Fills the three sort combos, found by name among the form's top-level controls, with a blank
    ''' entry and six sort keys, then adds the two collection methods to Cmb徴収. It appends without
    ''' clearing, so each call adds the entries again.
    ''' </summary>
    Private Sub Subコンボセット()
        For Each ctl As Control In Me.Controls
            Select Case ctl.Name
                Case "CmbSort1", "CmbSort2", "CmbSort3"
                    With CType(ctl, ComboBox)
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
        Cmb徴収.Items.Add("振替")
        Cmb徴収.Items.Add("現金")

    End Sub

    ''' <summary>
    ''' Checks the month, stores the search conditions in the labels, builds the search SQL from the
    ''' filter boxes and loads it through sub納入金Ｄパス.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        LblNendo.Text = CInt(TxtNendo.Text).ToString
        If IsNumeric(TxtMonth.Text) Then
            ' The month must be 1 to 12 because it becomes the two-digit column suffix below.
            If CInt(TxtMonth.Text) < 1 OrElse CInt(TxtMonth.Text) > 12 Then
                MessageBox.Show("正しい月を入力してください。")
                Exit Sub
            Else
                LblMonth.Text = CInt(TxtMonth.Text).ToString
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

        ' The constant columns (1 as 対象, and 0 for 入金額, 未納額 and 今回入金額) give DtSeito the columns
        ' that sub納入金Ｄパス fills in.
        Strsql = "select S.SSEQ,1 as 対象,S.学年,S.クラス,S.番号,S.児童名,S.地区CD,N.費目CD,N.費目名,N.徴収額,0 as 入金額,0 as 未納額,0 as 今回入金額,N.長子SSEQ"

        Strsql = Strsql & " from 生徒台帳 S"
        If Not Chk免除.Checked Then


            ' The month selects one of the monthly amount columns, so month 4 reads 金額04 as 徴収額.
            ' The right outer join keeps plan rows that have no matching pupil.
            Strsql = Strsql & " right outer join (select SSEQ,費目CD,費目名,長子SSEQ,金額" & CInt(TxtMonth.Text).ToString("00") & " as 徴収額 from 納入計画パ"
            Strsql = Strsql & " where 年度=" & TxtNendo.Text.Trim
            If Not String.IsNullOrEmpty(CmbHimoku.Text) Then
                ' Single quotes are doubled so that an item name containing one stays inside the
                ' SQL literal.
                Strsql = Strsql & " and 費目名='" & CmbHimoku.Text.Replace("'", "''") & "'"
            End If
            Strsql = Strsql & " ) N on S.SSEQ=N.SSEQ"

        Else


            ' The text " 区分=1 " is always followed by a space from the next clause; the Strsql2
            ' replace below relies on that.
            Strsql = Strsql & " right outer join (select SSEQ,費目CD,費目名,長子SSEQ,金額" & CInt(TxtMonth.Text).ToString("00") & " as 徴収額 from 納入計画"
            Strsql = Strsql & " where 年度=" & TxtNendo.Text.Trim
            Strsql = Strsql & " and 区分=1"
            If Not String.IsNullOrEmpty(CmbHimoku.Text) Then
                Strsql = Strsql & " and 費目名='" & CmbHimoku.Text.Replace("'", "''") & "'"
            End If
            Strsql = Strsql & " ) N on S.SSEQ=N.SSEQ"

        End If
        Dim strkei, strka As String
        strkei = ""
        strka = ""
        ' Conditions are collected in strkei and joined with "and"; the numeric filters use Val,
        ' so text such as "abc" becomes 0 and "12a" becomes 12.
        If IsNumeric(TxtNendo.Text) Then
            strkei = "S.年度=" & TxtNendo.Text.Trim
        End If

        If Not String.IsNullOrEmpty(TxtChikuCd.Text) Then
            If Not String.IsNullOrEmpty(strkei) Then
                strkei = strkei & " and S.地区CD=" & Val(TxtChikuCd.Text.Trim)
            Else
                strkei = "S.地区CD=" & Val(TxtChikuCd.Text.Trim)
            End If
        End If
        If Not String.IsNullOrEmpty(TxtGakunen.Text) Then
            If Not String.IsNullOrEmpty(strkei) Then
                strkei = strkei & " and S.学年=" & Val(TxtGakunen.Text.Trim)
            Else
                strkei = "S.学年=" & Val(TxtGakunen.Text.Trim)
            End If
        End If
        If Not String.IsNullOrEmpty(TxtKumi.Text) Then
            If Not String.IsNullOrEmpty(strkei) Then
                strkei = strkei & " and S.クラス=" & Val(TxtKumi.Text.Trim)
            Else
                strkei = "S.クラス=" & Val(TxtKumi.Text.Trim)
            End If
        End If
        ' 徴収区分 is always added, so strkei is never empty after this point.
        If Not String.IsNullOrEmpty(strkei) Then
            strkei = strkei & " and S.徴収区分=" & Cmb徴収.SelectedIndex.ToString
        Else
            strkei = "S.徴収区分=" & Cmb徴収.SelectedIndex.ToString
        End If
        If Not String.IsNullOrEmpty(TxtChosi.Text) Then
            Dim strChosi, str() As String
            Dim i As Integer

            If Not String.IsNullOrEmpty(strkei) Or Len(strkei) > 0 Then

                ' Line breaks and tabs become commas, spaces are removed, and a trailing comma is
                ' ensured, so Split leaves an empty last element. For example, "12" gives one
                ' equality, and "12" CR LF "15" becomes "12,,15," and produces ( N.長子SSEQ=12 Or
                ' N.長子SSEQ=15 ), with empty parts skipped.
                strChosi = Replace(TxtChosi.Text, vbLf, ",")
                strChosi = Replace(strChosi, vbCr, ",")
                strChosi = Replace(strChosi, vbTab, ",")
                strChosi = Replace(strChosi, " ", "")
                strChosi = Replace(strChosi, Chr(13), "")

                If Microsoft.VisualBasic.Right(strChosi, 1) = "," Then
                Else
                    strChosi = strChosi & ","
                End If
                str = Split(strChosi, ",")

                If UBound(str) = 0 Then
                    strkei = strkei & " and N.長子SSEQ=" & Val(TxtChosi.Text.Trim)
                ElseIf UBound(str) = 1 Then
                    If Not String.IsNullOrEmpty(str(0)) Then
                        strkei = strkei & " and N.長子SSEQ=" & Val(str(0).ToString)
                    End If
                Else
                    For i = 0 To UBound(str) - 1
                        If Not String.IsNullOrEmpty(str(i)) Then
                            If String.IsNullOrEmpty(strka) Or Len(strka) = 0 Then
                                strka = strka & " (  N.長子SSEQ=" & Val(str(i).ToString)
                            Else
                                strka = strka & " Or N.長子SSEQ=" & Val(str(i).ToString)
                            End If
                        End If
                    Next
                    If String.IsNullOrEmpty(strka) Or Len(strka) = 0 Then
                    Else
                        strka = strka & " )"
                        strkei = strkei & " and " & strka
                    End If
                End If
            Else
                strkei = "N.長子SSEQ=" & Val(TxtChosi.Text.Trim)
            End If
        End If
        If Not String.IsNullOrEmpty(TxtName.Text) Then
            If Not String.IsNullOrEmpty(strkei) Then
                ' Partial match on the name; double quotes are doubled so the text stays inside
                ' the quoted pattern.
                strkei = strkei & " and (S.児童名 like ""%" & TxtName.Text.Trim.Replace("""", """""") & "%"")"
            Else
                strkei = "(S.児童名 like ""%" & TxtName.Text.Trim.Replace("""", """""") & "%"")"
            End If
        End If
        If Not String.IsNullOrEmpty(strkei) Then
            Strsql = Strsql & " where " & strkei
        End If


        strkei = ""

        ' Sorted by grade descending, then by class, number and item code.
        strkei = "S.学年 desc,S.クラス,S.番号,N.費目CD"
        If Not String.IsNullOrEmpty(strkei) Then
            Strsql = Strsql & " order by " & strkei
        End If
        ' Strsql2 is the same search with 区分=1 replaced by 区分=2. The non-exemption query contains
        ' no " 区分=1 " text (S.徴収区分 has no space before 区分), so Strsql2 there equals Strsql, and it
        ' is read only when Chk免除 is ticked.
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
    ''' Clears the area, grade, class and name filters and searches again; the year, month, item,
    ''' collection method and 長子 filter are kept.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        TxtChikuCd.Text = ""
        TxtGakunen.Text = ""
        TxtKumi.Text = ""
        TxtName.Text = ""
        Call Button1_Click(Me, Nothing)

    End Sub

    ''' <summary>
    ''' Opens frmSelectvb with the area list query and copies the chosen code and name back from
    ''' PPKakka and PPKakkaName.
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
        ' Disposing the form closes it.
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Saves each row that has 対象 ticked and a positive 今回入金額 as a new 入金 row, then searches again
    ''' so that the paid and unpaid columns include the new payments.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click

        ' The payment date is stored as short-date text, both in 入金日 and in the 備考 note.
        Dim NyukinD As String = DpNyukinDate.Value.ToShortDateString

        If DtSeito.Rows.Count = 0 Then Exit Sub
        Dim Reply As Integer = MessageBox.Show("表示内容で更新しますか？", "確認", MessageBoxButtons.YesNo)
        If Reply = DialogResult.No Then Exit Sub

        'データグリッドは変更された数値の行が次の行に移動しないとｄｔにコピーされないので現在行を移動
        Dim Cell As DataGridViewCell = DDgvEx1.CurrentCell
        DDgvEx1.CurrentCell = Nothing
        DDgvEx1.CurrentCell = Cell

        Dim DtNyukin As New DataTable, DR As DataRow, Dt納入 As New DataTable
        Dim Dv納入 As New DataView, Dt入金 As New DataTable, Dv入金 As New DataView, str入金 As String = ""
        Dim NkMaxSeq, DMaxSeq As Decimal

        Try
            Using Cnn As New OleDbConnection
                Cnn.ConnectionString = mdl_conn
                Cnn.Open()

                '取引データ用SEQ値取得
                Strsql = "select max(NKSEQ) from 入金"
                Cdb = New clsDB(Strsql)
                Cdb.pConn = Cnn
                Cdb.read()
                If IsDBNull(Cdb.pTable.Rows(0)(0)) Then NkMaxSeq = 0 Else NkMaxSeq = Cdb.pTable(0)(0)

                Strsql = "select max(DSEQ) from 入金"
                Cdb = New clsDB(Strsql)
                Cdb.pConn = Cnn
                Cdb.read()
                If IsDBNull(Cdb.pTable.Rows(0)(0)) Then DMaxSeq = 0 Else DMaxSeq = Cdb.pTable(0)(0)

                '入金計画 
                Strsql = "select * from 入金 where 年度=9900"
                Cdb = New clsDB(Strsql)
                Cdb.pConn = Cnn
                Cdb.read()
                DtNyukin = Cdb.pTable

                DtNyukin.Rows.Clear()

                ' Each inserted row takes the next NKSEQ, while all rows of one save share a
                ' single DSEQ; with maxima 120 and 30, three rows get NKSEQ 121, 122 and 123, all
                ' with DSEQ 31.
                Dim Nseq As Decimal = NkMaxSeq
                Dim Dseq As Decimal = DMaxSeq + 1

                For i As Integer = 0 To DtSeito.Rows.Count - 1
                    If DtSeito.Rows(i).Item("対象").ToString <> "1" Then Continue For

                    ' Rows with a zero or negative amount are skipped.
                    If DtSeito.Rows(i).Item("今回入金額") > 0 Then

                        Nseq = Nseq + 1
                        DR = DtNyukin.NewRow
                        DR.Item("NKSEQ") = Nseq
                        ' The year, month, method and exemption mode come from the labels set by
                        ' the last search, not from the input boxes, so the saved rows match the
                        ' data on screen.
                        DR.Item("年度") = LblNendo.Text
                        DR.Item("DSEQ") = Dseq
                        DR.Item("入金日") = NyukinD
                        DR.Item("SSEQ") = DtSeito(i).Item("SSEQ")
                        DR.Item("長子SSEQ") = DtSeito(i).Item("長子SSEQ")
                        DR.Item("費目CD") = DtSeito(i).Item("費目CD")

                        DR.Item("月分") = CInt(LblMonth.Text.Trim)
                        DR.Item("金額") = DtSeito.Rows(i).Item("今回入金額")
                        DR.Item("備考") = NyukinD & " 入力分"
                        ' Exemption mode gives 5, 振替 gives 0 and 現金 gives 1, matching the codes
                        ' the payment query sums; 9 remains only when none of these applies.
                        DR.Item("徴収区分") = 9
                        If LblMenjo.Text = "1" Then
                            DR.Item("徴収区分") = 5
                        Else
                            If LblChokbn.Text = "振替" Then DR.Item("徴収区分") = 0
                            If LblChokbn.Text = "現金" Then DR.Item("徴収区分") = 1
                        End If

                        DtNyukin.Rows.Add(DR)
                    End If
                Next

                ' A fresh clsDB is loaded with the same query, and its pTable is replaced by
                ' DtNyukin, so update runs with the new rows as its table.
                Strsql = "select * from 入金 where 年度=9900"
                Cdb = New clsDB(Strsql)
                Cdb.pConn = Cnn
                Cdb.read()
                Cdb.pTable.Rows.Clear()
                Cdb.pTable = DtNyukin
                Cdb.update()
            End Using
            MessageBox.Show("データ更新が終了しました。")
            Call Button1_Click(Me, Nothing)

        Catch ex As Exception
            MessageBox.Show(ex.Message, "更新エラー")
        End Try

    End Sub

    ''' <summary>
    ''' Writes TxtMoji into every selected cell in the current cell's column, so one value can fill
    ''' many rows at once. Outside columns 4 to 7 the text is first converted to half-width
    ''' characters and must be numeric, so full-width digits become ordinary digits.
    ''' </summary>
    Private Sub Btn文字更新_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn文字更新.Click

        'セルの内容を変更する
        If DDgvEx1.CurrentCell Is Nothing Then
            MessageBox.Show("セルが選択されていません")
            Exit Sub
        End If
        Dim iCol As Integer = DDgvEx1.CurrentCell.ColumnIndex
        If iCol < 4 OrElse iCol > 7 Then
            TxtMoji.Text = StrConv(TxtMoji.Text.Trim, vbNarrow)
            If Not IsNumeric(TxtMoji.Text.Trim) Then
                MessageBox.Show("数値を入力してください")
                Exit Sub
            End If
        End If
        '選択されているセルの内容を書き換える
        For Each c As DataGridViewCell In DDgvEx1.SelectedCells
            ' Selected cells in other columns are left unchanged.
            If iCol = c.ColumnIndex Then
                c.Value = TxtMoji.Text.Trim
            End If
        Next c
    End Sub

    ''' <summary>
    ''' Turns the IME off when the current column is 1, 2, 3, 6 or 8, and on for any other column.
    ''' </summary>
    Private Sub TxtMoji_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtMoji.Enter
        If Not (DDgvEx1.CurrentCell.ColumnIndex <> 1 AndAlso DDgvEx1.CurrentCell.ColumnIndex <> 2 _
            AndAlso DDgvEx1.CurrentCell.ColumnIndex <> 3 AndAlso DDgvEx1.CurrentCell.ColumnIndex <> 6) _
            OrElse DDgvEx1.CurrentCell.ColumnIndex = 8 Then
            TxtMoji.ImeMode = ImeMode.Disable
        Else
            TxtMoji.ImeMode = ImeMode.[On]
        End If
    End Sub

    ''' <summary>
    ''' Copies 未納額 into 今回入金額 on ticked rows and sets it to 0 on unticked rows. Rows whose 未納額 is 0
    ''' keep their current amount; a ticked row with 未納額 2000 gets 2000.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        For i As Integer = 0 To DtSeito.Rows.Count - 1
            ' A null 対象 is treated as unticked.
            If IsDBNull(DtSeito.Rows(i).Item("対象")) Then DtSeito.Rows(i).Item("対象") = 0
            If DtSeito.Rows(i).Item("未納額") <> 0 Then
                If DtSeito.Rows(i).Item("対象") = 1 Then
                    DtSeito.Rows(i).Item("今回入金額") = DtSeito.Rows(i).Item("未納額")
                Else

                    DtSeito.Rows(i).Item("今回入金額") = 0
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Ticks or unticks 対象 on every row; sub納入金Ｄパス uses this handler to tick all rows after each
    ''' search.
    ''' </summary>
    Private Sub ChkOnOff_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkOnOff.CheckedChanged

        If ChkOnOff.Checked Then
            For i As Integer = 0 To DtSeito.Rows.Count - 1
                DtSeito.Rows(i).Item("対象") = 1
            Next
        Else
            For i As Integer = 0 To DtSeito.Rows.Count - 1
                DtSeito.Rows(i).Item("対象") = 0
            Next
        End If
        ' Marks every row as unchanged after the bulk edit.
        DtSeito.AcceptChanges()

    End Sub

    ''' <summary>
    ''' Handling this event replaces the grid's own error dialog with a short message, for example
    ''' when letters are typed into a numeric column.
    ''' </summary>
    Private Sub DDgvEx1_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DDgvEx1.DataError
        MessageBox.Show("数値を入力してください。")
        e.Cancel = False
    End Sub

    Private Sub Label10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label10.Click

    End Sub

    Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label3.Click

    End Sub

    Private Sub Label7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label7.Click

    End Sub

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click

    End Sub

    Private Sub TxtChosi_TextChanged(sender As Object, e As EventArgs) Handles TxtChosi.TextChanged

    End Sub
End Class
