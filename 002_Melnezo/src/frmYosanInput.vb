' Lets the user enter budget amounts per account code for the current fiscal year, on either the
' income or the expense side chosen through prShusiKBN. On load, the accounts for that side and
' ledger code come from 会計科目マスタ. Last year's summed budgets and any current-year budget rows
' already saved in 会計管理 are then merged into the grid by account code. Editing an amount
' recomputes the row difference and the footer totals. F12 writes each row back to 会計管理 as an
' insert or an update, and F1 and F12 both hand the income totals back through module variables
' before closing; the properties must be set before the form loads because Load reads them.
Imports System.Data.OleDb
Public Class frmYosanInput
    '会計入力　予算データの入力画面
    '処理支出科目入力へ移行するために作成　2014/11/27

    Dim sqlstr As String   'SQL用文字列
    ''' <summary>
    ''' Side of the budget, expected to be "収入" or "支出"; Load turns any other value into "収入", and
    ''' "予算" is appended to it to form the 収支 value stored in 会計管理, e.g. "支出予算".
    ''' </summary>
    Dim wShusiKbn As String
    Public Property prShusiKBN()
        Get
            Return wShusiKbn
        End Get
        Set(value)
            wShusiKbn = value
        End Set
    End Property
    Dim wKaikei名 As String
    Public Property prKaikei名()
        Get
            Return wKaikei名
        End Get
        Set(value)
            wKaikei名 = value
        End Set
    End Property
    ''' <summary>
    ''' Matched against 項１ of 会計科目マスタ when the account list is built, so only accounts under this
    ''' code are shown.
    ''' </summary>
    Dim wKaikeiCD As String   '台帳区分
    Public Property prKaikeiKbn()
        Get
            Return wKaikeiCD
        End Get
        Set(value)
            wKaikeiCD = value
        End Set
    End Property
    ''' <summary>
    ''' This and the next two fields carry the income-side totals into the form; they are shown in
    ''' the 収入計 labels, which are visible only on the expense side.
    ''' </summary>
    Dim wYIn予算 As Decimal
    Public Property prYIN予算()
        Get
            Return wYIn予算
        End Get
        Set(value)
            wYIn予算 = value
        End Set
    End Property
    Dim wYIn前予 As Decimal
    Public Property prYIN前予()
        Get
            Return wYIn前予
        End Get
        Set(value)
            wYIn前予 = value
        End Set
    End Property
    Dim wYIn比較 As Decimal
    Public Property prYIN比較()
        Get
            Return wYIn比較
        End Get
        Set(value)
            wYIn比較 = value
        End Set
    End Property

    ''' <summary>
    ''' Reused for every lookup in the save loop, replaced by a new clsDB for each query.
    ''' </summary>
    Dim wdb As clsDB


    Private Sub frmYosanInput_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Both keys call the button handlers directly with Nothing as the event args.
        Select Case e.KeyCode
            Case Keys.F1                        '終了
                Button1_Click(Me, Nothing)
            Case Keys.F12                       '登録
                Button12_Click(Me, Nothing)
        End Select
    End Sub


    Private Sub Form1_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try

            ' データベース接続文字列の作成

            mdl_connection = New OleDbConnection()
            mdl_connection.ConnectionString = mdl_conn

            ' Normalising here keeps the title, the label visibility and every later query on one
            ' of the two known sides.
            If wShusiKbn <> "収入" And wShusiKbn <> "支出" Then
                wShusiKbn = "収入"
            End If
            lbl画面タイトル.Text = "予算書" & wShusiKbn & "科目入力画面"
            lbl会計年度.Text = "現在の会計年度：" & mdl_gengo & mdl_nendo & "年度"
            lbl収入計予算.Text = wYIn予算.ToString("#,##0")
            lbl収入計前予.Text = wYIn前予.ToString("#,##0")
            lbl収入計比較.Text = wYIn比較.ToString("#,##0")
            ' The income-total comparison only makes sense while entering expenses, so the labels
            ' are hidden on the income side.
            If wShusiKbn = "収入" Then
                lbl収入計タイトル.Visible = False
                lbl収入計予算.Visible = False
                lbl収入計前予.Visible = False
                lbl収入計比較.Visible = False
                lbl収入計msg.Visible = False
            Else
                lbl収入計タイトル.Visible = True
                lbl収入計予算.Visible = True
                lbl収入計前予.Visible = True
                lbl収入計比較.Visible = True
                lbl収入計msg.Visible = True
            End If
            sub会計名表示(wShusiKbn)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Form1_Loadでエラー")
        End Try
    End Sub

    ''' <summary>
    ''' Builds the grid in three passes: the account list from the master, then last year's totals,
    ''' then this year's saved figures, each merged by account code. Later passes overwrite earlier
    ''' ones, so a saved current-year row replaces the previous-year amount taken from the second
    ''' pass.
    ''' </summary>
    Private Sub sub会計名表示(ByVal pShusi As String)

        'クエリーの作成
        sqlstr = "select 会計名コード,節, 0 as 予算, 0 as 前年, 0 as 比較,'' as 備考 from 会計科目マスタ"
        sqlstr &= " where 収支='" & pShusi & "' and 項１='" & wKaikeiCD
        ' The year is mdl_nendo plus mdl_西暦開始年; for example, a start year of 2000 and a mdl_nendo
        ' of 15 give 2015.
        sqlstr &= "' and 年度=" & (mdl_nendo + mdl_西暦開始年)
        sqlstr &= " order by 会計名コード"
        Dim mdl_rs As clsDB = New clsDB(sqlstr)   'クラスのインスタンス作成

        Dim wDT As New DataTable
        Using wConn As New OleDbConnection()
            wConn.ConnectionString = mdl_conn   'mdl_connはmodule1　に定義あり
            wConn.Open()
            '会計科目マスタ読み込み
            mdl_rs.pConn = mdl_connection        'クエリーでのコネクションをセット
            mdl_rs.read()                        'クエリーを実行し、テーブル取得　終了時にクラスは解放してOK
            '↑　メンバーpTable(テーブル）、ercode(エラーコード)、errmsg(エラーメッセージ）、seterr（エラー処理をした場合にTrue）
            wDT = mdl_rs.pTable

            'dgvexのセッテイング
            For icol As Integer = 0 To DgvEx1.Columns.Count - 1
                ' Grid columns are bound to query columns by position, so the grid must not have
                ' more columns than the query returns (six). Index 2 is therefore bound to 予算, 3
                ' to 前年 and 5 to 備考, which the index checks in the cell handlers rely on.
                DgvEx1.Columns(icol).DataPropertyName = wDT.Columns(icol).ColumnName
                DgvEx1.Columns(icol).DefaultCellStyle.Font = New Font("ＭＳ ゴシック", 11)
            Next
            DgvEx1.RowHeadersWidth = 30
            DgvEx1.DataSource = wDT

            '会計管理より前年度予算額データ取りこみ
            sqlstr = "select 会計名コード,sum(予算額) as sum予算額 from 会計管理 where 収支='" & wShusiKbn & "予算"
            ' Subtracting 1 selects last year's rows, e.g. 2014 when the current year is 2015.
            sqlstr &= "' and 西暦年度=" & (mdl_西暦開始年 + mdl_nendo - 1).ToString.Trim
            sqlstr &= " group by 会計名コード order by 会計名コード"
            '日付は、00年7月1日　～　01年6月30日
            mdl_rs = New clsDB(sqlstr)      'クラスのインスタンス作成
            mdl_rs.pConn = mdl_connection        'クエリーでのコネクションをセット
            mdl_rs.read()                        'クエリーを実行し、テーブル取得　終了時にクラスは解放してOK
            wDT = mdl_rs.pTable
            '前年度予算額を収入一覧に更新
            For i As Integer = 0 To wDT.Rows.Count - 1
                For j As Integer = 0 To DgvEx1.Rows.Count - 1
                    ' Nested search: each summed row is matched against the grid's gCD values, and
                    ' Exit For stops at the first match; codes not in the grid are ignored.
                    If wDT.Rows(i).Item("会計名コード") = DgvEx1.Rows(j).Cells("gCD").Value Then
                        DgvEx1.Rows(j).Cells("g前年度予算額").Value = wDT.Rows(i).Item("sum予算額")
                        Exit For
                    End If
                Next
            Next

            'ここから１つ年をずらして当該年度の予算額の既存データを取り込み　2014/11/27
            sqlstr = "select 会計名コード,sum(予算額) as sum予算額,sum(前年度予算額) as sum前予算額,min(支払先) as min備考 from 会計管理 where 収支='" & wShusiKbn & "予算"
            sqlstr &= "' and 西暦年度=" & (mdl_西暦開始年 + mdl_nendo).ToString.Trim        '当該年度で検索
            ' Only rows flagged 予算取込フラグ=1 count as saved budget entries; the save routine looks
            ' for and inserts rows with the same flag.
            sqlstr &= " and 予算取込フラグ=1"
            sqlstr &= " group by 会計名コード order by 会計名コード"
            '日付は、00年7月1日　～　01年6月30日
            mdl_rs = New clsDB(sqlstr)      'クラスのインスタンス作成
            mdl_rs.pConn = mdl_connection        'クエリーでのコネクションをセット
            mdl_rs.read()                        'クエリーを実行し、テーブル取得　終了時にクラスは解放してOK
            wDT = mdl_rs.pTable
            '予算額を収入一覧に更新
            For i As Integer = 0 To wDT.Rows.Count - 1
                For j As Integer = 0 To DgvEx1.Rows.Count - 1
                    If wDT.Rows(i).Item("会計名コード") = DgvEx1.Rows(j).Cells("gCD").Value Then
                        DgvEx1.Rows(j).Cells("g予算額").Value = wDT.Rows(i).Item("sum予算額")
                        DgvEx1.Rows(j).Cells("g前年度予算額").Value = wDT.Rows(i).Item("sum前予算額")
                        ' 支払先 holds the remark on save, so its minimum is read back as the remark;
                        ' a stored "0" or a Null is shown as blank.
                        If IsDBNull(wDT.Rows(i).Item("min備考")) OrElse wDT.Rows(i).Item("min備考") = "0" Then
                            DgvEx1.Rows(j).Cells("g備考").Value = ""
                        Else
                            DgvEx1.Rows(j).Cells("g備考").Value = wDT.Rows(i).Item("min備考")
                        End If
                        Exit For
                    End If
                Next
            Next
        End Using


    End Sub

    Private Sub DgvEx1_CellEnter(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvEx1.CellEnter
        '内容は、選択の際にセルの更新にしたい
        Select Case e.ColumnIndex
            ' Column 5 is the remark column, so the IME is turned on there for Japanese text and
            ' disabled in the numeric and code columns.
            Case 5
                DgvEx1.ImeMode = Windows.Forms.ImeMode.On
            Case Else
                DgvEx1.ImeMode = Windows.Forms.ImeMode.Disable
        End Select

        ' On the new-row line, column 0 is copied from the row above and column 5 is pre-filled;
        ' the Rows.Count > 1 check ensures a row above exists before e.RowIndex - 1 is read.
        If DgvEx1.CurrentRow.IsNewRow Then
            If DgvEx1.Rows.Count > 1 Then
                If IsDBNull(DgvEx1.Rows(e.RowIndex - 1).Cells(0).Value) = False Then
                    DgvEx1.Rows(e.RowIndex).Cells(0).Value = DgvEx1.Rows(e.RowIndex - 1).Cells(0).Value
                End If
            End If
            DgvEx1.Rows(e.RowIndex).Cells(5).Value = "収入"
        End If
    End Sub

    ''' <summary>
    ''' Closes without saving, but first copies the footer totals into module variables when on the
    ''' income side. The labels hold formatted text such as "1,234,567", which is parsed back to
    ''' Decimal; non-numeric text gives 0.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        If wShusiKbn = "収入" Then
            If IsNumeric(lbl予算額計.Text) Then
                mdl_yIn予算収入 = CDec(lbl予算額計.Text)
            Else
                mdl_yIn予算収入 = 0
            End If
            If IsNumeric(lbl前年予算額計.Text) Then
                mdl_yIn前年予算収入 = CDec(lbl前年予算額計.Text)
            Else
                mdl_yIn前年予算収入 = 0
            End If
            If IsNumeric(lbl比較増減.Text) Then
                mdl_yIn比較収入 = CDec(lbl比較増減.Text)
            Else
                mdl_yIn比較収入 = 0
            End If
        Else
            ' On the expense side the income totals handed back are cleared to 0.
            mdl_yIn予算収入 = 0
            mdl_yIn前年予算収入 = 0
            mdl_yIn比較収入 = 0
        End If
        Me.Close()
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click

    End Sub

    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click

    End Sub

    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click

    End Sub

    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs) Handles Button5.Click

    End Sub

    Private Sub Button6_Click(sender As System.Object, e As System.EventArgs) Handles Button6.Click

    End Sub

    Private Sub Button7_Click(sender As System.Object, e As System.EventArgs) Handles Button7.Click

    End Sub

    Private Sub Button8_Click(sender As System.Object, e As System.EventArgs) Handles Button8.Click

    End Sub

    Private Sub Button9_Click(sender As System.Object, e As System.EventArgs) Handles Button9.Click

    End Sub

    Private Sub Button10_Click(sender As System.Object, e As System.EventArgs) Handles Button10.Click

    End Sub

    Private Sub Button11_Click(sender As System.Object, e As System.EventArgs) Handles Button11.Click

    End Sub

    Private Sub Button12_Click(sender As System.Object, e As System.EventArgs) Handles Button12.Click
        Try
            ' EndEdit commits a cell still being edited, so the value typed last is included in
            ' the save.
            DgvEx1.EndEdit()

            Using wConn As New OleDbConnection, wComm As New OleDbCommand
                wConn.ConnectionString = mdl_conn
                wConn.Open()
                Dim wSeq As Decimal
                Dim wKou As String = ""
                Dim wMoku As String = ""
                ' Moving focus off the grid also ends any remaining edit before the rows are read.
                Button12.Select()
                For i As Integer = 0 To DgvEx1.Rows.Count - 1
                    ' 更新用データの取得
                    sqlstr = "select SEQ from 会計管理 where 西暦年度=" & (mdl_西暦開始年 + mdl_nendo)
                    sqlstr &= " and 会計名コード='" & DgvEx1.Rows(i).Cells("gCD").Value & "' and 予算取込フラグ=1"

                    wdb = New clsDB(sqlstr)
                    wdb.pConn = wConn
                    wdb.read()
                    ' A SEQ of 0 means no saved budget row exists for this account and year, which
                    ' selects the insert branch below.
                    If wdb.pTable.Rows.Count = 0 Then
                        wSeq = 0
                    Else
                        wSeq = wdb.pTable(0).Item("SEQ")
                    End If

                    If wSeq = 0 Then
                        'レコードがない場合
                        'まず、シーケンスの最大を求める
                        sqlstr = "select max(SEQ) as MAXNO from 会計管理"
                        wdb = New clsDB(sqlstr)
                        wdb.pConn = wConn
                        wdb.read()
                        ' MAX returns Null on an empty table, which fails IsNumeric, so numbering
                        ' starts at 1; otherwise the new SEQ is the largest plus 1, e.g. 57 gives
                        ' 58.
                        If IsNumeric(wdb.pTable.Rows(0).Item("MAXNO")) Then
                            wSeq = wdb.pTable.Rows(0).Item("MAXNO") + 1
                        Else
                            wSeq = 1
                        End If

                        'マスタより項、目を求める
                        sqlstr = "select 項,目 from 会計科目マスタ where 会計名コード='"
                        sqlstr &= DgvEx1.Rows(i).Cells("gCD").Value.ToString.Trim
                        sqlstr &= "' and 年度=" & (mdl_nendo + mdl_西暦開始年)
                        wdb = New clsDB(sqlstr)
                        wdb.pConn = wConn
                        wdb.read()
                        ' Rows(0) requires the account to be in the master for the year; if it is
                        ' not, the exception goes to the Catch. Rows already written in this loop
                        ' stay written, because each statement runs on its own.
                        wKou = wdb.pTable.Rows(0).Item("項")
                        wMoku = wdb.pTable.Rows(0).Item("目")

                        sqlstr = "insert into 会計管理 values(" & mdl_nendo
                        ' Builds an Access date literal for the first day of the start month, e.g.
                        ' a year of 2015 and month 7 give #2015/07/01#.
                        sqlstr &= ",#" & (mdl_西暦開始年 + mdl_nendo).ToString & "/" & mdl_dateStart.Month.ToString("00") & "/01#,?"
                        sqlstr &= ",0,'当初予算額',?"
                        sqlstr &= "," & fncNulRep0(DgvEx1.Rows(i).Cells("g予算額").Value).ToString.Trim
                        sqlstr &= ",0,0"
                        sqlstr &= ",0,0," & fncNulRep0(DgvEx1.Rows(i).Cells("g予算額").Value).ToString.Trim
                        sqlstr &= ",0,''," & fncNulRep0(DgvEx1.Rows(i).Cells("g前年度予算額").Value).ToString.Trim
                        sqlstr &= "," & fncNulRep0(DgvEx1.Rows(i).Cells("g比較増減").Value).ToString.Trim
                        sqlstr &= "," & wSeq & ",1,?,?,?"
                        ' OleDb binds ? placeholders by position, not by name, so the six
                        ' parameters added below must stay in the order the ? marks appear: code,
                        ' remark, 収支, 項, 目, 節.
                        sqlstr &= ",?"
                        ' The "#" format writes nothing for a mdl_nendo of 0 and "15" for 15, and
                        ' the month here has no zero padding, e.g. "7", unlike the "07" in the
                        ' date literal.
                        sqlstr &= ",'" & mdl_nendo.ToString("#") & "','" & mdl_dateStart.Month.ToString & "','1','" & mdl_gengo & "',0"
                        sqlstr &= "," & (mdl_西暦開始年 + mdl_nendo)
                        sqlstr &= ")"

                        wComm.Parameters.Clear()
                        wComm.Parameters.AddWithValue("@CD", DgvEx1.Rows(i).Cells("gCD").Value.ToString.Trim)
                        wComm.Parameters.AddWithValue("@備考", DgvEx1.Rows(i).Cells("g備考").Value.ToString.Trim)
                        wComm.Parameters.AddWithValue("@収支", wShusiKbn & "予算")
                        wComm.Parameters.AddWithValue("@項", wKou.Trim)
                        wComm.Parameters.AddWithValue("@目", wMoku.Trim)
                        wComm.Parameters.AddWithValue("@節", DgvEx1.Rows(i).Cells("g節").Value.ToString.Trim)

                    Else
                        '既にレコードが存在する場合

                        sqlstr = "update 会計管理 set 予算額="
                        sqlstr &= fncNulRep0(DgvEx1.Rows(i).Cells("g予算額").Value).ToString.Trim
                        ' Saving writes the same amount to both 予算額 and 当初予算, and the remark into
                        ' 支払先, which is where the loader reads it back from.
                        sqlstr &= ",当初予算=" & fncNulRep0(DgvEx1.Rows(i).Cells("g予算額").Value).ToString.Trim
                        sqlstr &= ",前年度予算額=" & fncNulRep0(DgvEx1.Rows(i).Cells("g前年度予算額").Value).ToString.Trim
                        sqlstr &= ",比較増減=" & fncNulRep0(DgvEx1.Rows(i).Cells("g比較増減").Value).ToString.Trim
                        sqlstr &= ",摘要='当初予算額'"
                        sqlstr &= ",支払先=?"
                        sqlstr &= " where SEQ=" & wSeq

                        wComm.Parameters.Clear()
                        wComm.Parameters.AddWithValue("@備考", DgvEx1.Rows(i).Cells("g備考").Value.ToString.Trim)
                    End If

                    ' UPDATE文を実行する
                    wComm.Connection = wConn
                    wComm.CommandText = sqlstr
                    ' One command object is reused for every row; its parameters are cleared in
                    ' each branch so that no values from the previous row remain.
                    wComm.ExecuteNonQuery()
                Next
                Dim wS As String = ""
                wS = "更新しました"
                ' A history entry is added only after every row has been written; any earlier
                ' exception skips it and the Catch shows the message.
                sub履歴登録(wS, Me.Text)
            End Using
            '画面が閉じる前に　支払額計があればこれを収入額に転送し、前場の課目画面にて登録させる
            If wShusiKbn = "収入" Then
                If IsNumeric(lbl予算額計.Text) Then
                    mdl_yIn予算収入 = CDec(lbl予算額計.Text)
                Else
                    mdl_yIn予算収入 = 0
                End If
                If IsNumeric(lbl前年予算額計.Text) Then
                    mdl_yIn前年予算収入 = CDec(lbl前年予算額計.Text)
                Else
                    mdl_yIn前年予算収入 = 0
                End If
                If IsNumeric(lbl比較増減.Text) Then
                    mdl_yIn比較収入 = CDec(lbl比較増減.Text)
                Else
                    mdl_yIn比較収入 = 0
                End If
            Else
                mdl_yIn予算収入 = 0
                mdl_yIn前年予算収入 = 0
                mdl_yIn比較収入 = 0
            End If
            Me.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "F12登録でエラー")
        End Try
    End Sub

    Private Sub DgvEx1_CellValidating(sender As Object, e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DgvEx1.CellValidating


    End Sub

    Private Sub DgvEx1_CellValueChanged(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvEx1.CellValueChanged
        '行ヘッダー
        If e.RowIndex < 0 Then Exit Sub
        Select Case e.ColumnIndex
            Case 2, 3
                ' Columns 2 and 3 are the budget and previous-year amounts; after each change the
                ' row difference is recomputed and the footer totals are rebuilt. Assigning these
                ' cells while loading raises this event as well, which is how the totals are
                ' filled after the merge.
                DgvEx1.EndEdit()
                '比較増減に予算額 - 前年度予算額を計算して表示する
                DgvEx1.Rows(e.RowIndex).Cells("g比較増減").Value = fncNulRep0(DgvEx1.Rows(e.RowIndex).Cells("g予算額").Value) - fncNulRep0(DgvEx1.Rows(e.RowIndex).Cells("g前年度予算額").Value)
                'その後、合計を計算する
                sub合計計算()
        End Select


    End Sub

    Private Sub DgvEx1_DataError(sender As Object, e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DgvEx1.DataError
        ' Raised when typed text cannot be converted to the bound column's type; the message is
        ' shown only for the two amount columns.
        If e.ColumnIndex = 2 OrElse e.ColumnIndex = 3 Then
            MessageBox.Show("数値を入力してください。", "入力エラー")
        End If
    End Sub

    ''' <summary>
    ''' Totals all rows from scratch rather than adjusting for the changed cell, passing each cell
    ''' through fncNulRep0 before adding. The "#,##0" format rounds to whole units with separators,
    ''' e.g. 1234567.4 shows as "1,234,567".
    ''' </summary>
    Private Sub sub合計計算()
        Dim w予算額 As Decimal = 0
        Dim w前年度予算額 As Decimal = 0
        Dim w増減 As Decimal = 0
        For i As Integer = 0 To DgvEx1.Rows.Count - 1
            w予算額 = w予算額 + fncNulRep0(DgvEx1.Rows(i).Cells("g予算額").Value)
            w前年度予算額 = w前年度予算額 + fncNulRep0(DgvEx1.Rows(i).Cells("g前年度予算額").Value)
            w増減 = w増減 + fncNulRep0(DgvEx1.Rows(i).Cells("g比較増減").Value)
        Next
        lbl予算額計.Text = w予算額.ToString("#,##0")
        lbl前年予算額計.Text = w前年度予算額.ToString("#,##0")
        lbl比較増減.Text = w増減.ToString("#,##0")

    End Sub

    Private Sub lbl予算額計_TextChanged(sender As System.Object, e As System.EventArgs) Handles lbl予算額計.TextChanged, lbl収入計予算.TextChanged

        If IsNumeric(lbl収入計予算.Text) AndAlso IsNumeric(lbl予算額計.Text) Then
            lbl収入計msg.Text = "(予算額　差)　　" & (CDec(lbl予算額計.Text) - CDec(lbl収入計予算.Text)).ToString("#,##0")
        End If
    End Sub

    Private Sub SubKaikeiDataDel(ByVal pConStr As String)

    End Sub

End Class
