' Lists, month by month, the pupils whose planned charge for a month exceeds what has been paid,
' and records new payments for them. Button1_Click validates the filters, reads the 口座集計 setting
' and builds the extract query, then sub納入金Ｄパス runs it, subtracts summed 入金 rows and keeps only
' rows still owed. The grid is bound to the shared DtSeito table, which the selection, fill, print
' and update handlers all work on afterwards. Button5_Click writes one 入金 row per plan item of
' each ticked pupil, using the year, month, collection type and exemption flag frozen into the
' labels at extraction time.
Imports System.Data.OleDb
Public Class frmMinouChk

    ''' <summary>
    ''' Rebuilt for every query; each read goes through a fresh instance bound to the open
    ''' connection.
    ''' </summary>
    Dim Cdb As clsDB
    ''' <summary>
    ''' Strsql2 is built by Button1_Click and only read later in sub納入金Ｄパス, so Button1_Click must
    ''' run first.
    ''' </summary>
    Dim Strsql, Strsql2 As String
    ''' <summary>
    ''' Current extract bound to DDgvEx1; all handlers below read and change this same table.
    ''' </summary>
    Dim DtSeito As New DataTable
    Dim DtTiku As New DataTable
    Dim DvTiku As New DataView
    Dim DtKihon As New DataTable
    ''' <summary>
    ''' Set from 基本情報 on each Button1_Click; when 1, plans and payments are matched on 長子SSEQ,
    ''' otherwise on SSEQ. Button5_Click reuses the value from the last extraction.
    ''' </summary>
    Dim IntKozaShukei As Integer

    Private Sub frmSeito_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The labels copy the inputs so later handlers see the conditions of the last extraction,
        ' not what is typed since.
        TxtNendo.Text = mdl_西暦年度
        TxtMonth.Text = Today.Month
        LblNendo.Text = TxtNendo.Text
        LblMonth.Text = TxtMonth.Text
        Chk免除.Checked = False
        LblMenjo.Text = "0"

        臨時_メッセージTBLに項目追加SUB()
        Try
            ' DtSeito has no columns yet at load, so this loop runs zero times here.
            For I As Integer = 0 To DtSeito.Columns.Count - 1
                DDgvEx1.Columns(I).DefaultCellStyle.Font = New Font("MS UI Gothic", 10)
            Next

            Subコンボセット()
            ' Index 0 is 振替, added first in Subコンボセット.
            Cmb徴収.SelectedIndex = 0

            LblChokbn.Text = Cmb徴収.Text

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Form1_Loadでエラー")
        End Try

    End Sub

    ''' <summary>
    ''' Takes the extract query, fills 入金額 and 未納額 for each row from summed payments, and rebinds
    ''' the grid to the rows still owed. Expects Strsql2 and IntKozaShukei to be set by the same
    ''' Button1_Click.
    ''' </summary>
    Private Sub sub納入金Ｄパス(para As String)
        Dim strWhere As String = ""
        'mdl_connはModule1.vbに定義

        Using Connshodb As New OleDbConnection
            Connshodb.ConnectionString = mdl_conn
            Connshodb.Open()

            'DBから取得
            '対象者抽出
            Strsql = para

            Cdb = New clsDB(Strsql)
            Cdb.pConn = Connshodb
            Cdb.read()
            ' A copy is kept so the next read through Cdb does not touch the bound data.
            DtSeito = Cdb.pTable.Copy
            ' With the exemption box on, the charge becomes the 区分=1 plan sum less the 区分=2 plan
            ' sum for the same pupil; for example 5000 less 1000 leaves 4000.
            If Chk免除.Checked Then
                Cdb = New clsDB(Strsql2)
                Cdb.pConn = Connshodb
                Cdb.read()
                Dim DtMenjo As New DataTable
                DtMenjo = Cdb.pTable.Copy
                Dim DvMenjo As New DataView(DtMenjo)
                For i As Integer = 0 To DtSeito.Rows.Count - 1
                    ' DtMenjo comes from the same select as DtSeito, so both are keyed on S_SSEQ.
                    DvMenjo.RowFilter = "S_SSEQ=" & DtSeito.Rows(i).Item("S_SSEQ").ToString

                    If IsDBNull(DtSeito.Rows(i).Item("徴収額")) Then
                        DtSeito.Rows(i).Item("徴収額") = 0
                        DvMenjo.Item(0)("徴収額") = 0
                    End If

                    If DvMenjo.Count > 0 AndAlso Not IsDBNull(DvMenjo.Item(0)("徴収額")) Then
                        DtSeito.Rows(i).Item("徴収額") = DtSeito.Rows(i).Item("徴収額") - DvMenjo.Item(0)("徴収額")
                    End If

                    DvMenjo.RowFilter = ""
                Next
            End If

            ' Payments are summed per key for the same year and month; type 5 rows are exemption
            ' payments and types below 5 normal ones, matching what Button5_Click writes.
            If IntKozaShukei = 1 Then
                Strsql = "select 長子SSEQ,sum(金額) as 入金額 from 入金"
                ' CInt drops leading zeros, so a typed "04" becomes 4 for the 月分 column.
                Strsql += " where 年度=" & TxtNendo.Text.Trim & " and 月分=" & CInt(TxtMonth.Text).ToString.Trim
                If Chk免除.Checked Then
                    Strsql += " and 徴収区分=5"
                Else
                    Strsql += " and 徴収区分<5"
                End If

                Strsql += " group by 長子SSEQ"
            Else
                Strsql = "select SSEQ,sum(金額) as 入金額 from 入金"
                Strsql += " where 年度=" & TxtNendo.Text.Trim & " and 月分=" & CInt(TxtMonth.Text).ToString.Trim
                If Chk免除.Checked Then
                    Strsql += " and 徴収区分=5"
                Else
                    Strsql += " and 徴収区分<5"
                End If
                Strsql += " group by SSEQ"
            End If
            Cdb = New clsDB(Strsql)
            Cdb.pConn = Connshodb
            Cdb.read()
            Dim DtNyukin As New DataTable
            DtNyukin = Cdb.pTable.Copy
            Dim DvNyukin As New DataView(DtNyukin)

            ' A null charge becomes 0 so the subtraction works; a pupil with no payment row gets
            ' 入金額 0 and owes the whole charge.
            For i As Integer = 0 To DtSeito.Rows.Count - 1
                If IsDBNull(DtSeito.Rows(i).Item("徴収額")) Then
                    DtSeito.Rows(i).Item("徴収額") = 0
                End If
                If IntKozaShukei = 1 Then
                    strWhere = "長子SSEQ=" & DtSeito.Rows(i).Item("S_SSEQ").ToString
                Else
                    strWhere = "SSEQ=" & DtSeito.Rows(i).Item("S_SSEQ").ToString
                End If

                DvNyukin.RowFilter = strWhere
                If DvNyukin.Count > 0 Then
                    DtSeito.Rows(i).Item("入金額") = DvNyukin.Item(0)("入金額")
                    ' For example a charge of 5000 and a summed payment of 3000 give 未納額 2000.
                    DtSeito.Rows(i).Item("未納額") = DtSeito.Rows(i).Item("徴収額") - DvNyukin.Item(0)("入金額")
                Else
                    DtSeito.Rows(i).Item("入金額") = 0
                    DtSeito.Rows(i).Item("未納額") = DtSeito.Rows(i).Item("徴収額") - DtSeito.Rows(i).Item("入金額")
                End If

                DvNyukin.RowFilter = ""
            Next

            ' Unchecking then checking forces CheckedChanged to fire even when the box was already
            ' checked, so every row gets 対象=1.
            ChkOnOff.Checked = False

            ChkOnOff.Checked = True
            ' Accepting here makes the filled values the rows' current state before they are
            ' copied.
            DtSeito.AcceptChanges()
            Dim Dt未納 As New DataTable
            Dt未納 = DtSeito.Copy
            Dim Dv未納 As New DataView(Dt未納)
            ' Only positive 未納額 survives: 2000 is kept, while 0 (fully paid) or a negative value
            ' (overpaid) drops out.
            Dv未納.RowFilter = "未納額>0"
            DtSeito = Dv未納.ToTable.Copy

            DDgvEx1.DataSource = DtSeito
            ' Freezing column 1 also keeps column 0 in place while scrolling horizontally.
            DDgvEx1.Columns(1).Frozen = True
            Lbl人数.Text = DtSeito.Rows.Count.ToString & " 名"

            For I As Integer = 0 To DtSeito.Columns.Count - 1
                DDgvEx1.Columns(I).DefaultCellStyle.Font = New Font("MS UI Gothic", 10)
            Next


            DDgvEx1.Columns("S_SSEQ").Visible = False
            DDgvEx1.Columns.Item(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DDgvEx1.Columns.Item(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DDgvEx1.Columns.Item(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DDgvEx1.Columns.Item(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            DDgvEx1.Columns.Item(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DDgvEx1.Columns.Item(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DDgvEx1.Columns.Item(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            ' Only the 対象 tick column stays editable and no column can be sorted by header click.
            For index As Integer = 0 To DDgvEx1.ColumnCount - 1
                DDgvEx1.Columns(index).SortMode = DataGridViewColumnSortMode.NotSortable
                If DDgvEx1.Columns(index).DataPropertyName = "対象" Then
                    DDgvEx1.Columns(index).ReadOnly = False
                Else
                    DDgvEx1.Columns(index).ReadOnly = True
                End If

                ' Indexes 8 to 10 get thousands separators, and index 10 is tinted.
                If index > 7 And index < 11 Then
                    DDgvEx1.Columns(index).DefaultCellStyle.Format = "#,##0"
                End If
                If index = 10 Then
                    DDgvEx1.Columns(index).DefaultCellStyle.BackColor = Color.LightCyan
                End If
            Next

        End Using

    End Sub

    ''' <summary>
    ''' Fills the three sort combos with the same list, a blank first, then the collection-type
    ''' combo whose index order (振替 0, 現金 1) is the 徴収区分 code used in queries.
    ''' </summary>
    Private Sub Subコンボセット()
        Dim con As Control
        For Each con In Me.Controls
            If con.Name = "CmbSort1" OrElse con.Name = "CmbSort2" OrElse con.Name = "CmbSort3" Then
                With CType(con, ComboBox)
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
        CmbSort1.Text = "学年"
        CmbSort2.Text = "クラス"
        CmbSort3.Text = "番号"

        Cmb徴収.Items.Add("振替")
        Cmb徴収.Items.Add("現金")

    End Sub

    ''' <summary>
    ''' Validates the inputs, builds the extract query from them and hands it to sub納入金Ｄパス.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim strWhere As String = ""
        ' The month must be 1 to 12 because it becomes the two-digit suffix of the plan's amount
        ' column.
        If Not IsNumeric(TxtMonth.Text) OrElse CInt(TxtMonth.Text) < 1 OrElse CInt(TxtMonth.Text) > 12 Then
            MessageBox.Show("月を正しく入力してください。", "確認")
            Return
        End If

        Dim intChikuCd, intGakunen, intKumi As Integer
        ' Each of district, grade and class may be blank; a non-blank value must parse as an
        ' integer and is later used through the parsed variable.
        If (Not String.IsNullOrEmpty(TxtChikuCd.Text) AndAlso Not Integer.TryParse(TxtChikuCd.Text.Trim, intChikuCd)) _
            OrElse (Not String.IsNullOrEmpty(TxtGakunen.Text) AndAlso Not Integer.TryParse(TxtGakunen.Text.Trim, intGakunen)) _
            OrElse (Not String.IsNullOrEmpty(TxtKumi.Text) AndAlso Not Integer.TryParse(TxtKumi.Text.Trim, intKumi)) Then
            MessageBox.Show("地区・年・組は数値で入力してください。", "確認")
            Return
        End If

        Using Connshodb As New OleDbConnection
            Connshodb.ConnectionString = mdl_conn
            Connshodb.Open()

            Strsql = "select * from 基本情報 where KSEQ=1"
            Cdb = New clsDB(Strsql)
            Cdb.pConn = Connshodb
            Cdb.read()
            DtKihon = Cdb.pTable.Copy

            ' A missing setting row or a non-integer value falls back to 0, meaning per-pupil
            ' matching.
            If DtKihon.Rows.Count > 0 Then
                If Not Integer.TryParse(DtKihon.Rows(0).Item("口座集計").ToString, IntKozaShukei) Then
                    IntKozaShukei = 0
                End If
            Else
                IntKozaShukei = 0
            End If

        End Using

        ' CInt normalises the inputs, so a non-numeric year raises an error here, before any query
        ' is built.
        LblNendo.Text = CInt(TxtNendo.Text).ToString
        LblMonth.Text = CInt(TxtMonth.Text).ToString
        LblChokbn.Text = Cmb徴収.Text
        If Chk免除.Checked Then
            LblMenjo.Text = "1"
        Else
            LblMenjo.Text = "0"
        End If


        strWhere = ""
        If IntKozaShukei = 1 Then
            ' The literal 1 ticks every row; 入金額, 未納額 and 今回入金額 start at 0 and are filled or typed
            ' later.
            Strsql = "select S.長子SSEQ as S_SSEQ ,1 as 対象,S.学年,S.クラス,S.番号,S.児童名,S.保護者名,S.地区CD,N.徴収額,0 as 入金額,0 as 未納額,0 as 今回入金額"

            Strsql += " from 生徒台帳 S"
            If Not Chk免除.Checked Then
                ' The month picks the plan column, for example month 4 sums 金額04.
                Strsql += " left outer join (select T1.長子SSEQ,sum(T1.金額" & CInt(TxtMonth.Text).ToString("00") & ") as 徴収額"
                Strsql += " from 納入計画パ T1"
                Strsql += " where T1.年度=" & TxtNendo.Text.Trim
                Strsql += " group by T1.長子SSEQ) N on S.長子SSEQ=N.長子SSEQ"
            Else
                Strsql += " left outer join (select T1.長子SSEQ,sum(T1.金額" & CInt(TxtMonth.Text).ToString("00") & ") as 徴収額"
                Strsql += " from 納入計画 T1"
                Strsql += " where T1.年度=" & TxtNendo.Text.Trim & "and T1.区分=1"
                Strsql += " group by T1.長子SSEQ) N on S.長子SSEQ=N.長子SSEQ"
            End If

            If IsNumeric(TxtNendo.Text) Then
                ' 長子区分=1 keeps one row per 長子SSEQ group so each group's combined charge appears
                ' once.
                strWhere = "S.年度=" & TxtNendo.Text.Trim & " and S.長子区分=1"
            End If
        Else
            Strsql = "select S.SSEQ as S_SSEQ ,1 as 対象,S.学年,S.クラス,S.番号,S.児童名,S.保護者名,S.地区CD,N.徴収額,0 as 入金額,0 as 未納額,0 as 今回入金額"

            Strsql += " from 生徒台帳 S"
            If Not Chk免除.Checked Then
                Strsql += " left outer join (select T1.SSEQ,sum(T1.金額" & CInt(TxtMonth.Text).ToString("00") & ") as 徴収額"
                Strsql += " from 納入計画パ T1"
                Strsql += " where T1.年度=" & TxtNendo.Text.Trim
                Strsql += " group by T1.SSEQ) N on S.SSEQ=N.SSEQ"
            Else
                Strsql += " left outer join (select T1.SSEQ,sum(T1.金額" & CInt(TxtMonth.Text).ToString("00") & ") as 徴収額"
                Strsql += " from 納入計画 T1"
                Strsql += " where T1.年度=" & TxtNendo.Text.Trim & "and T1.区分=1"
                Strsql += " group by T1.SSEQ) N on S.SSEQ=N.SSEQ"
            End If

            If IsNumeric(TxtNendo.Text) Then
                strWhere = "S.年度=" & TxtNendo.Text.Trim
            End If
        End If

        ' Each filter joins with " and " only when something is already in the WHERE text.
        If Not String.IsNullOrEmpty(TxtChikuCd.Text) Then
            If Not String.IsNullOrEmpty(strWhere) Then
                strWhere = strWhere & " and S.地区CD=" & intChikuCd.ToString
            Else
                strWhere = "S.地区CD=" & intChikuCd.ToString
            End If
        End If
        If Not String.IsNullOrEmpty(TxtGakunen.Text) Then
            If Not String.IsNullOrEmpty(strWhere) Then
                strWhere = strWhere & " and S.学年=" & intGakunen.ToString
            Else
                strWhere = "S.学年=" & intGakunen.ToString
            End If
        End If

        If Not String.IsNullOrEmpty(TxtKumi.Text) Then
            If Not String.IsNullOrEmpty(strWhere) Then
                strWhere = strWhere & " and S.クラス=" & intKumi.ToString
            Else
                strWhere = "S.クラス=" & intKumi.ToString
            End If
        End If

        If Not String.IsNullOrEmpty(strWhere) Then
            ' The collection filter is always added, taking the combo's index as the 徴収区分 code.
            strWhere = strWhere & " and S.徴収区分=" & Cmb徴収.SelectedIndex.ToString
        Else
            strWhere = "S.徴収区分=" & Cmb徴収.SelectedIndex.ToString
        End If

        If Not String.IsNullOrEmpty(TxtName.Text) Then
            If Not String.IsNullOrEmpty(strWhere) Then
                ' Double quotes in the typed name are doubled so they stay inside the LIKE
                ' literal.
                strWhere = strWhere & " and (S.児童名 like ""%" & TxtName.Text.Trim.Replace("""", """""") & "%"")"
            Else
                strWhere = "(S.児童名 like ""%" & TxtName.Text.Trim.Replace("""", """""") & "%"")"
            End If

        End If

        If Not String.IsNullOrEmpty(strWhere) Then
            Strsql += " where " & strWhere
        End If

        '並び換え指定

        '最初にCMB1からSort句を作成する
        strWhere = ""
        If Not String.IsNullOrEmpty(CmbSort1.Text) Then
            strWhere = CmbSort1.Text & " asc"
        End If
        If Not String.IsNullOrEmpty(CmbSort2.Text) Then
            If Not String.IsNullOrEmpty(strWhere) Then
                strWhere = strWhere & "," & CmbSort2.Text & " asc"
            Else
                strWhere = CmbSort2.Text & " asc"
            End If
        End If
        If Not String.IsNullOrEmpty(CmbSort3.Text) Then
            If Not String.IsNullOrEmpty(strWhere) Then
                strWhere = strWhere & "," & CmbSort3.Text & " asc"
            Else
                strWhere = CmbSort3.Text & " asc"
            End If
        End If
        ' Rows are ordered by grade descending, then class and number.
        strWhere = "S.学年 desc,S.クラス,S.番号"
        If Not String.IsNullOrEmpty(strWhere) Then
            Strsql = Strsql & " order by " & strWhere
        End If

        ' Strsql2 is the extract query on the 区分=2 plan; it is read only when Chk免除 is checked.
        Strsql2 = Strsql
        ' The replacement matches because " group by" follows "T1.区分=1" with a space.
        Strsql2 = Strsql2.Replace("T1.区分=1 ", "T1.区分=2 ")

        Try
            sub納入金Ｄパス(Strsql)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs)
    End Sub

    ''' <summary>
    ''' Clears the district, grade, class and name filters, then reruns the extraction with the same
    ''' year, month and type.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        TxtChikuCd.Text = ""
        TxtGakunen.Text = ""
        TxtKumi.Text = ""
        TxtName.Text = ""

        Button1_Click(Me, Nothing)
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' Index 0 is the blank entry, so this sets all three combos to empty.
        CmbSort1.SelectedIndex = 0
        CmbSort2.SelectedIndex = 0
        CmbSort3.SelectedIndex = 0
    End Sub

    'ダブルクリックで地区CDから地区名を表示
    Private Sub TxtChikuCd_DoubleClick(sender As Object, e As EventArgs) Handles TxtChikuCd.DoubleClick

        ' The dialog returns the chosen district code and name through its properties before it is
        ' disposed.
        Dim frm As New frmSelectvb
        frm.PPsql = "select 地区CD,地区名 from 地区 order by 地区CD"
        frm.ShowDialog()
        TxtChikuCd.Text = frm.PPKakka
        LblChikuMei.Text = frm.PPKakkaName
        frm.Dispose()

    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Writes 入金 rows for every ticked pupil with a positive 今回入金額, dated by the date picker.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click

        Dim strNyukinDate As String = DpNyukinDate.Value.ToShortDateString
        ' Nothing has been extracted, so there is nothing to write.
        If DtSeito.Rows.Count = 0 Then
            Exit Sub
        End If

        If MessageBox.Show("表示内容で更新しますか？", "確認", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        Dim xCell As DataGridViewCell
        ' Moving the current cell away and back ends any edit in progress, so a just-typed value
        ' reaches DtSeito before it is read.
        xCell = DDgvEx1.CurrentCell
        DDgvEx1.CurrentCell = Nothing
        DDgvEx1.CurrentCell = xCell

        Dim DtKeishou As New DataTable   '納入計画表示用
        Dim drkaku As DataRow
        Dim DtStest As New DataTable  '一時テーブル
        Dim DvStest As New DataView
        Dim DtMenjo As New DataTable
        Dim DvMenjo As New DataView
        Dim StrWhere As String = ""


        Try
            Using Connshodb As New OleDbConnection
                Connshodb.ConnectionString = mdl_conn
                Connshodb.Open()

                Strsql = "select * from 地区 order by 地区CD"

                Cdb = New clsDB(Strsql)
                Cdb.pConn = Connshodb
                Cdb.read()
                DtTiku = Cdb.pTable.Copy
                DvTiku = New DataView(DtTiku)

                ' New keys continue from the current maxima; an empty table yields 0, so numbering
                ' starts at 1.
                Strsql = "select max(NKSEQ) from 入金"
                Cdb = New clsDB(Strsql)
                Cdb.pConn = Connshodb
                Cdb.read()
                Dim dcNKSEQ, dcDSEQ As Decimal
                If IsDBNull(Cdb.pTable.Rows(0).Item(0)) Then
                    dcNKSEQ = 0
                Else
                    dcNKSEQ = Cdb.pTable(0)(0)
                End If

                Strsql = "select max(DSEQ) from 入金"
                Cdb = New clsDB(Strsql)
                Cdb.pConn = Connshodb
                Cdb.read()

                If IsDBNull(Cdb.pTable.Rows(0).Item(0)) Then
                    dcDSEQ = 0
                Else
                    dcDSEQ = Cdb.pTable(0)(0)
                End If

                Strsql = "select * from 入金 where 年度=9900"

                Cdb = New clsDB(Strsql)
                Cdb.pConn = Connshodb
                Cdb.read()
                DtKeishou = Cdb.pTable
                DtKeishou.Rows.Clear()  'データはクリアし構造のみ登録

                '納入計画表
                If LblMenjo.Text = "0" Then
                    ' The labels, not the text boxes, give the year, month and exemption flag, so
                    ' this matches the last extraction.
                    Strsql = "select SSEQ,長子SSEQ,費目CD,金額" & CInt(LblMonth.Text.Trim).ToString("00") & " as 金額 from 納入計画パ where 年度=" & LblNendo.Text.Trim
                Else
                    Strsql = "select SSEQ,長子SSEQ,費目CD,金額" & CInt(LblMonth.Text.Trim).ToString("00") & " as 金額 from 納入計画 where 年度=" & LblNendo.Text.Trim & " and 区分=1"
                End If

                Strsql = Strsql & " order by SSEQ,費目CD"

                Cdb = New clsDB(Strsql)
                Cdb.pConn = Connshodb
                Cdb.read()

                DtStest = Cdb.pTable
                DvStest = New DataView(DtStest)

                If LblMenjo.Text = "1" Then
                    ' Same plan query on the 区分=2 rows, giving the exemption amounts per 費目CD.
                    Strsql2 = Strsql.Replace(" 区分=1 ", " 区分=2 ")
                    Cdb = New clsDB(Strsql2)
                    Cdb.pConn = Connshodb
                    Cdb.read()
                    DtMenjo = Cdb.pTable
                    DvMenjo = New DataView(DtMenjo)
                End If

                ' Every new row gets its own NKSEQ, while all rows of this run share one DSEQ; for
                ' example maxima 120 and 7 give 121, 122 and so on with DSEQ 8.
                Dim dcallNKSEQ As Decimal = dcNKSEQ
                Dim dcDSEQ1 As Decimal = dcDSEQ + 1
                For i As Integer = 0 To DtSeito.Rows.Count - 1
                    ' 今回入金額 only chooses the pupils; each written amount is the plan row's month
                    ' amount.
                    If DtSeito.Rows(i).Item("対象").ToString = "1" AndAlso DtSeito.Rows(i).Item("今回入金額") > 0 Then
                        ' With 口座集計 set, all plan rows of the group are written under one selected
                        ' row.
                        DvStest.RowFilter = If(IntKozaShukei = 1, "長子SSEQ=", "SSEQ=") & DtSeito.Rows(i).Item("S_SSEQ").ToString
                        DvMenjo.RowFilter = DvStest.RowFilter

                        For cnt As Integer = 0 To DvStest.Count - 1
                            dcallNKSEQ = dcallNKSEQ + 1
                            drkaku = DtKeishou.NewRow
                            drkaku.Item("NKSEQ") = dcallNKSEQ
                            drkaku.Item("年度") = LblNendo.Text
                            drkaku.Item("DSEQ") = dcDSEQ1
                            drkaku.Item("入金日") = strNyukinDate
                            drkaku.Item("SSEQ") = DvStest(cnt).Item("SSEQ")

                            drkaku.Item("長子SSEQ") = DvStest(cnt).Item("長子SSEQ")
                            drkaku.Item("費目CD") = DvStest(cnt).Item("費目CD")

                            drkaku.Item("月分") = CInt(LblMonth.Text.Trim)
                            If LblMenjo.Text = "0" Then
                                drkaku.Item("金額") = DvStest(cnt).Item("金額")
                            Else
                                ' The DvMenjo row of the same SSEQ and 費目CD is taken off, or 0
                                ' when there is none.
                                Dim menjo金額 As Object = 0
                                For mcnt As Integer = 0 To DvMenjo.Count - 1
                                    If DvMenjo(mcnt).Item("SSEQ").Equals(DvStest(cnt).Item("SSEQ")) AndAlso DvMenjo(mcnt).Item("費目CD").Equals(DvStest(cnt).Item("費目CD")) Then menjo金額 = DvMenjo(mcnt).Item("金額")
                                Next
                                ' For example a plan of 3000 with a 区分=2 amount of 500 writes
                                ' 2500.
                                drkaku.Item("金額") = DvStest(cnt).Item("金額") - menjo金額
                            End If


                            drkaku.Item("備考") = Today.ToShortDateString & " 入力分"
                            ' Type 9 is the default; exemption overrides it with 5, otherwise 振替
                            ' gives 0 and 現金 gives 1.
                            drkaku.Item("徴収区分") = 9
                            If LblMenjo.Text = "1" Then
                                drkaku.Item("徴収区分") = 5
                            Else
                                If LblChokbn.Text = "振替" Then
                                    drkaku.Item("徴収区分") = 0
                                End If
                                If LblChokbn.Text = "現金" Then
                                    drkaku.Item("徴収区分") = 1
                                End If
                            End If

                            DtKeishou.Rows.Add(drkaku)
                        Next

                    End If
                    ' The filter is cleared for each row, ticked or not, before the next pupil.
                    DvStest.RowFilter = ""
                Next

                Strsql = "select * from 入金 where 年度=9900"

                Cdb = New clsDB(Strsql)
                Cdb.pConn = Connshodb
                Cdb.read()
                Cdb.pTable.Rows.Clear()
                ' DtKeishou's rows came from NewRow and Rows.Add and were never accepted, so they
                ' are still in the Added state when passed to update.
                Cdb.pTable = DtKeishou
                Cdb.update()

            End Using

            MessageBox.Show("データ更新が終了しました。")

        Catch ex As Exception
            MessageBox.Show(ex.Message, "更新エラー")
        End Try

    End Sub

    ''' <summary>
    ''' Copies the text from TxtMoji into every selected cell of the current cell's column.
    ''' </summary>
    Private Sub Btn文字更新_Click(sender As Object, e As EventArgs) Handles Btn文字更新.Click

        If DDgvEx1.CurrentCell Is Nothing Then
            MessageBox.Show("セルが選択されていません")
            Exit Sub
        End If

        Dim intcol As Integer = DDgvEx1.CurrentCell.ColumnIndex
        ' Columns 4 to 7 accept any text; the others take the input after full-width to half-width
        ' conversion and only if it is numeric.
        If Not (intcol >= 4 AndAlso intcol <= 7) Then
            TxtMoji.Text = StrConv(TxtMoji.Text.Trim, VbStrConv.Narrow)
            If Not IsNumeric(TxtMoji.Text.Trim) Then
                MessageBox.Show("数値を入力してください")
                Exit Sub
            End If
        End If
        For Each xCell As DataGridViewCell In DDgvEx1.SelectedCells

            ' Selected cells in other columns are left alone, so a selection spanning several
            ' columns changes only one.
            If xCell.ColumnIndex = intcol Then
                xCell.Value = TxtMoji.Text.Trim
            End If

        Next

    End Sub

    Private Sub TxtMoji_Enter(sender As Object, e As EventArgs) Handles TxtMoji.Enter

        ' IME input is turned off for columns 1, 2, 3, 6 and 8 and on for the rest.
        If Not (DDgvEx1.CurrentCell.ColumnIndex <> 1 AndAlso DDgvEx1.CurrentCell.ColumnIndex <> 2 AndAlso DDgvEx1.CurrentCell.ColumnIndex <> 3 _
                           AndAlso DDgvEx1.CurrentCell.ColumnIndex <> 6) OrElse DDgvEx1.CurrentCell.ColumnIndex = 8 Then
            TxtMoji.ImeMode = ImeMode.Disable
        Else
            TxtMoji.ImeMode = ImeMode.[On]
        End If

    End Sub

    ''' <summary>
    ''' Fills 今回入金額 with the full outstanding amount for ticked rows and zero for unticked ones;
    ''' rows with 未納額 0 keep their value.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click

        For i As Integer = 0 To DtSeito.Rows.Count - 1
            ' A null tick counts as unticked.
            If IsDBNull(DtSeito.Rows(i).Item("対象")) Then
                DtSeito.Rows(i).Item("対象") = 0
            End If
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
    ''' Sets the tick on every row to match the box, then accepts so the rows carry no pending
    ''' changes.
    ''' </summary>
    Private Sub ChkOnOff_CheckedChanged(sender As Object, e As EventArgs) Handles ChkOnOff.CheckedChanged
        If ChkOnOff.Checked Then
            For i As Integer = 0 To DtSeito.Rows.Count - 1
                DtSeito.Rows(i).Item("対象") = 1
            Next
        Else
            For i As Integer = 0 To DtSeito.Rows.Count - 1
                DtSeito.Rows(i).Item("対象") = 0
            Next
        End If
        DtSeito.AcceptChanges()
    End Sub

    ''' <summary>
    ''' Sends only the ticked rows to the reminder print form; with no rows or none ticked nothing
    ''' is printed.
    ''' </summary>
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click

        If DtSeito.Rows.Count = 0 Then
            MessageBox.Show("印刷データはありません。", "エラー")
            Exit Sub
        End If
        Dim DvPrn As New DataView(DtSeito)
        DvPrn.RowFilter = "対象=1"

        If DvPrn.Count = 0 Then
            MessageBox.Show("印刷データはありません。", "エラー")
            Exit Sub
        End If

        Dim Dt印刷Data As New DataTable

        Dt印刷Data = DvPrn.ToTable.Copy

        Dim Fprn As New frmPrnTokusoku
        Fprn.pTable = Dt印刷Data
        Fprn.ShowDialog()


    End Sub

    ''' <summary>
    ''' Prints every extracted row, ticked or not, with a closing total row added to a copy so
    ''' DtSeito and the grid stay unchanged.
    ''' </summary>
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        Dim Fprn As frmPrnMinoItiran
        If DtSeito.Rows.Count = 0 Then
            MessageBox.Show("印刷データはありません。")
            Exit Sub
        End If
        Dim Dt未納 As New DataTable
        Dt未納 = DtSeito.Copy

        Dim dc徴収 As Decimal = 0
        Dim dc入金 As Decimal = 0
        Dim dc未納 As Decimal = 0
        Dim drprn As DataRow
        Dim i, 件数 As Integer

        ' Three rows with charges of 5000 each give a total charge of 15000 and a count of 3.
        For i = 0 To Dt未納.Rows.Count - 1
            dc徴収 += CDec(Dt未納.Rows(i).Item("徴収額"))
            dc入金 += CDec(Dt未納.Rows(i).Item("入金額"))
            dc未納 += CDec(Dt未納.Rows(i).Item("未納額"))
            件数 += 1
        Next
        drprn = Dt未納.NewRow
        drprn("児童名") = "件数：" & 件数.ToString
        drprn("保護者名") = "件数：" & 件数.ToString
        drprn("徴収額") = dc徴収
        drprn("入金額") = dc入金
        drprn("未納額") = dc未納

        Dt未納.Rows.Add(drprn)

        Fprn = New frmPrnMinoItiran
        Fprn.pDtPrn = Dt未納
        Fprn.pHikiDate = "(" & LblNendo.Text & "年度)  " & LblMonth.Text & "月"
        Fprn.pTitle = "未納者一覧表"
        Fprn.ShowDialog()


    End Sub
End Class
