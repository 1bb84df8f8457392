' Totals one day's payments from the school-fee Access database per account item and posts them as
' income rows into the accounting table 会計管理. The path is Button5 to extraction to the grid to
' Button12 to registration. Button5 checks the entered date and stores it in wHidukeS and the
' w年S/w月S/w日S fields. sub費目集計 then fills wTableShukei, and the grid is bound to it. 収支データ登録 later
' reads that same table and that stored date, so extraction has to run before registration. F1, F5
' and F12 do the same as buttons 1, 5 and 12.
Imports System.Data.OleDb
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions

Public Class frmKamokuShukei

    Dim sqlstr As String
    ''' <summary>
    ''' Each query builds a new clsDB, and the later queries reuse the same field.
    ''' </summary>
    Dim wdb As clsDB

    ''' <summary>
    ''' Holds the account master rows during extraction. Registration reuses it for the 会計管理 rows,
    ''' so it is overwritten there.
    ''' </summary>
    Dim wTable As New DataTable
    ''' <summary>
    ''' Holds the summed payment rows shown in the grid. Registration turns these into 会計管理 rows.
    ''' </summary>
    Dim wTableShukei As New DataTable
 
    ''' <summary>
    ''' Set only after a date passes both checks. Registration uses this stored date, not whatever
    ''' the text boxes hold at that moment.
    ''' </summary>
    Dim wHidukeS As Date
    Dim w年S As String
    Dim w月S As String
    Dim w日S As String
    '*********************************************************************************
    '学校納入金連動 ファイルパス取得
    '--------------------------------------------------------------------------------

    Dim NouFolderPath As String = Application.StartupPath & "\NouFolder.txt"

    ''' <summary>
    ''' Holds the first line of NouFolder.txt, read as the folder that contains 納入金管理DATA2.mdb. It
    ''' is empty when that file does not exist.
    ''' </summary>
    Dim NouMDBPath As String


    '***************************************************************
    'フォームロード
    '***************************************************************
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        mdl_connection = New OleDbConnection
        mdl_connection.ConnectionString = mdl_conn

        'FOLDER PATH GET
        subFolderGet()

        ' An empty path is only warned about. If extraction runs anyway, it fails when the payment
        ' database is opened, and the Catch block shows the error.
        If String.IsNullOrEmpty(NouMDBPath) Then
            MessageBox.Show("学校納入金・科目設定が設定されていません。")
        End If

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Closes the form with no saving.
        Me.Dispose()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

    End Sub

    ''' <summary>
    ''' Runs the extraction. It is also reached by F5 and by a double-click in grid column 5.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click     
        ' The check runs on the year after the offset is added. The month and day are
        ' later reused exactly as typed.
        If Not IsNumeric(txt年.Text) OrElse Not IsDate(CStr(CInt(txt年.Text) + mdl_西暦開始年) & "/" & txt月.Text & "/" & txt日.Text) = True Then
            MessageBox.Show("日付が正しくありません", _
                            "年月日エラー")
            Exit Sub

        End If

        Dim wnen As Integer
        wnen = CInt(txt年.Text) + mdl_西暦開始年
        ' The year box holds a two-digit year counted from mdl_西暦開始年. If that start year were 2018
        ' and the box held 6, wnen would be 2024. The string is then converted into a Date, which
        ' replaces wHidukeS only once the extraction runs.
        Dim wHiduke As Date = CStr(wnen) & "/" & txt月.Text & "/" & txt日.Text

        '*****************************************************************************************
        '年度内かチェック
        '-----------------------------------------------------------------------------------------
        If Not fnc年度内日付chk(wHiduke) Then

            MessageBox.Show("年度が間違っています。", "入力エラー")
            txt月.Select()
            Exit Sub

        End If
        '*****************************************************************************************
        '科目を表示
        '-----------------------------------------------------------------------------------------
        
        wHidukeS = wHiduke
        ' The trimmed text is kept as typed, so registration writes the same 年/月/日 strings that
        ' were used here.
        w年S = txt年.Text.Trim
        w月S = txt月.Text.Trim
        w日S = txt日.Text.Trim
        sub費目集計()


        ' Column indexes 9 and 10 are 会計名コード and 伝番 in the extraction select list. They are hidden
        ' because they are only carried along for registration.
        If DgvEx1.Columns.Count > 10 Then
            DgvEx1.Columns(9).Visible = False
            DgvEx1.Columns(10).Visible = False
        End If
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click

    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click

    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click

    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click

    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click

    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click

    End Sub

    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        ' The grid is bound to wTableShukei, so rows only exist after a successful extraction.
        If DgvEx1.Rows.Count > 0 Then
            収支データ登録()
        Else
            MessageBox.Show("入金日を指定し、データ抽出をしてください。")
        End If
    End Sub
    ''' <summary>
    ''' Loads the account items for the current fiscal year, then runs one grouped payment query per
    ''' item. Each result row is stamped with that item's 項/目/節/会計名コード and a running voucher
    ''' ordinal.
    ''' </summary>
    Private Sub sub費目集計()

        Dim constr As String
        Dim wint As Integer

        Try

            sqlstr = "select 年度,会計名コード,項,目,節,納費目CD,納学年,0 as 収入額 from 会計科目マスタ"
            ' The Western fiscal year is mdl_西暦開始年 plus mdl_nendo, the same offset scheme as the
            ' year box. Only items with a fee code above 0 are linked.
            sqlstr += " where 年度=" & CStr(mdl_西暦開始年 + mdl_nendo)
            sqlstr += " and 納費目CD > 0"
            sqlstr += " order by 年度,会計名コード"
            wdb = New clsDB(sqlstr)

            Using dcon = New OleDbConnection
                dcon.ConnectionString = mdl_conn
                wdb.pConn = dcon
                wdb.read()

                wTable = wdb.pTable

            End Using

            '***************************************************************************
            '学校納入金DBコネクション文字列作成
            '---------------------------------------------------------------------------
            constr = "Provider=""Microsoft.Jet.OLEDB.4.0"";"
            ' The Jet provider string points at the fixed file name inside the folder read from
            ' NouFolder.txt.
            constr += "Data Source=""" & NouMDBPath & "\納入金管理DATA2.mdb"";"

            Using dcon = New OleDbConnection
                '*****************************************************************************************
                'ワークテーブルに項目追加
                '-----------------------------------------------------------------------------------------
                sqlstr = "select 月分,入金日,費目CD,'' as 項,'' as 目,'' as 節,0 as 学年,0 as 金額,0 as 人数,'' as 会計名コード,0 as 伝番"
                sqlstr += " from 入金"
                sqlstr += " where 入金日=#" & wHidukeS & "#"

                wdb = New clsDB(sqlstr)
                dcon.ConnectionString = constr

                wdb.pConn = dcon
                wdb.read()

                wTableShukei = wdb.pTable
                ' Clear plus AcceptChanges keeps the columns but drops the rows of the schema
                ' query.
                wTableShukei.Clear()
                wTableShukei.AcceptChanges()

                For i As Integer = 0 To wTable.Rows.Count - 1
                    sqlstr = "select 月分,入金日,費目CD,'' as 項,'' as 目,'' as 節"

                    ' A grade above 0 means the fee is collected per grade, so the student
                    ' ledger's grade is selected and filtered. A DBNull or 0 grade folds all
                    ' grades into one row for each 月分.
                    If Not IsDBNull(wTable.Rows(i).Item("納学年")) Then
                        If wTable.Rows(i).Item("納学年") > 0 Then
                            sqlstr += ",S.学年"
                        Else
                            sqlstr += ",0 as 学年"
                        End If
                    Else
                        sqlstr += ",0 as 学年"
                    End If

                    sqlstr += ",sum(金額) as 金額,count(N.SSEQ) as 人数,'' as 会計名コード,0 as 伝番"
                    sqlstr += " from 入金 N"
                    sqlstr += " left outer join 生徒台帳 S on S.SSEQ=N.SSEQ"
                    ' For example, an item with fee code 3 and grade 2 sums only grade-2 students'
                    ' payments of fee 3 on the chosen date. It gives one row per 月分, with 人数 being
                    ' the count of payments.
                    sqlstr += " where 入金日=#" & wHidukeS & "# and 費目CD=" & wTable.Rows(i).Item("納費目CD").ToString

                    If Not IsDBNull(wTable.Rows(i).Item("納学年")) Then
                        If wTable.Rows(i).Item("納学年") > 0 Then
                            sqlstr += " and 学年=" & wTable.Rows(i).Item("納学年").ToString
                            sqlstr += " group by 月分,入金日,費目CD,学年"
                            sqlstr += " order by 月分,入金日,費目CD,学年"
                        Else
                            sqlstr += " group by 月分,入金日,費目CD"
                            sqlstr += " order by 月分,入金日,費目CD"
                        End If

                    Else
                        sqlstr += " group by 月分,入金日,費目CD"
                        sqlstr += " order by 月分,入金日,費目CD"

                    End If

                    wdb = New clsDB(sqlstr)
                    dcon.ConnectionString = constr

                    wdb.pConn = dcon
                    wdb.read()

                    Dim dr As DataRow
                    Dim nr As DataRow

                    ' Reset for each master item, so 伝番 ordinals restart at 1 per item. An item
                    ' whose query returns two 月分 groups gets 1 and 2.
                    wint = 0

                    For Each dr In wdb.pTable.Rows
                        nr = wTableShukei.NewRow()
                        wint += 1

                        For cnt As Integer = 0 To wdb.pTable.Columns.Count - 1
                            ' Indexes follow the select list. Columns 3 to 5 and 9 come from the
                            ' master row, column 10 is the ordinal, and columns 0 to 2 and 6 to 8
                            ' (月分, 入金日, 費目CD, 学年, 金額, 人数) are copied from the query.
                            Select Case cnt
                                Case 3
                                    nr.Item(cnt) = wTable.Rows(i).Item("項").ToString
                                Case 4
                                    nr.Item(cnt) = wTable.Rows(i).Item("目").ToString
                                Case 5
                                    nr.Item(cnt) = wTable.Rows(i).Item("節").ToString

                                Case 9
                                    nr.Item(cnt) = wTable.Rows(i).Item("会計名コード").ToString

                                Case 10
                                    nr.Item(cnt) = wint
                                Case Else
                                    nr.Item(cnt) = dr.Item(cnt)
                            End Select

                        Next

                        wTableShukei.Rows.Add(nr)

                    Next
                Next
            End Using

            DgvEx1.DataSource = wTableShukei

            For cnt As Integer = 0 To DgvEx1.ColumnCount - 1
                ' Sorting is turned off so the grid keeps the item order from the master query.
                DgvEx1.Columns(cnt).SortMode = DataGridViewColumnSortMode.NotSortable
            Next

            DgvEx1.ReadOnly = True

            If wTableShukei.Rows.Count = 0 Then
                MessageBox.Show("データがありません。")
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Replaces the linked income rows for the stored date with fresh rows built from wTableShukei,
    ''' then saves them through clsDB.update.
    ''' </summary>
    Private Sub 収支データ登録()

        Try

            Dim Max_SEQ As Decimal

            Dim wTable2 As New DataTable

            Using dcon = New OleDbConnection
                dcon.ConnectionString = mdl_conn
                dcon.Open()
             
                '*****************************************************************************************
                '該当支払日の連動会計を削除
                '-----------------------------------------------------------------------------------------
                sqlstr = "delete from 会計管理"
                ' Only rows marked 連動 for this date and year are deleted, so manually entered rows
                ' stay. Running registration again for the same date replaces the earlier linked
                ' rows instead of doubling them.
                sqlstr += " where 同一通帳管理='連動' and 年月日=#" & wHidukeS & "#"
                sqlstr += " and  西暦年度=" & CStr(mdl_西暦開始年 + mdl_nendo)

                Dim Dcmd As New OleDb.OleDbCommand

                Dcmd.Connection = dcon
                Dcmd.CommandText = sqlstr
                Dcmd.ExecuteNonQuery()

                dcon.Close()

                '*****************************************************************************************
                '会計データから、SEQで降順順番にデータ取得
                '-----------------------------------------------------------------------------------------
                sqlstr = "select * from 会計管理"
                ' Descending order puts the largest SEQ in row 0.
                sqlstr += " order by SEQ desc"

                wdb = New clsDB(sqlstr)
                wdb.pConn = dcon
                wdb.read()

                wTable = wdb.pTable

                If wTable.Rows.Count > 0 Then
                    Max_SEQ = wTable.Rows(0).Item("SEQ")
                Else
                    ' With an empty table the new rows start at SEQ 1.
                    Max_SEQ = 0
                End If
                '****************************************************
                'ワークテーブルから、データセットテーブルにデータコピー
                '----------------------------------------------------
                wTable.Clear()
                ' wTable keeps the 会計管理 columns after clearing, so the new rows take that layout.
                wTable.AcceptChanges()

                For i As Integer = 0 To wTableShukei.Rows.Count - 1

                    Dim nr As DataRow
                    nr = wTable.NewRow()

                    '**********************************************************
                    '取り込みデータ
                    '----------------------------------------------------------
                    nr.Item("年度") = mdl_nendo

                    Dim wyymmdd As Date
                    ' The stored Date is turned to text and parsed back. If parsing fails, wyymmdd
                    ' keeps the default Date value.
                    Date.TryParse(wHidukeS, wyymmdd)
                    nr.Item("年月日") = wyymmdd
                    nr.Item("会計名コード") = wTableShukei.Rows(i).Item("会計名コード").ToString
                    nr.Item("支出調書") = 0
                    ' For example, 月分 4 with 人数 23 gives the description "4月分 23名".
                    nr.Item("摘要") = wTableShukei.Rows(i).Item("月分").ToString & "月分 " & wTableShukei.Rows(i).Item("人数").ToString & "名"
                    nr.Item("支払先") = ""
                    nr.Item("予算額") = 0
                    nr.Item("収入額") = wTableShukei.Rows(i).Item("金額")
                    nr.Item("支出額") = 0
                    nr.Item("予算残額") = 0
                    nr.Item("通帳残額") = 0
                    nr.Item("当初予算") = 0
                    nr.Item("増減予算") = 0
                    nr.Item("同一通帳管理") = "連動"
                    nr.Item("前年度予算額") = 0
                    nr.Item("比較増減") = 0
                    ' SEQ keeps counting from the current maximum. With a maximum of 120 and three
                    ' summary rows, the new rows get 121, 122 and 123.
                    nr.Item("SEQ") = Max_SEQ + i + 1
                    nr.Item("予算取込フラグ") = 0
                    nr.Item("収支") = "収入"

                    nr.Item("項") = wTableShukei.Rows(i).Item("項")
                    nr.Item("目") = wTableShukei.Rows(i).Item("目")
                    nr.Item("節") = wTableShukei.Rows(i).Item("節")
                    nr.Item("年") = w年S
                    nr.Item("月") = w月S
                    nr.Item("日") = w日S
                    nr.Item("元号") = mdl_gengo

                    '***************************************************************************************************************
                    '手入力の会計管理の最大伝票番号取得はじめ
                    '--------------------------------------------------------------------------------------------------------------
                    sqlstr = "select max(伝番) as Max伝番 from 会計管理"
                    sqlstr += " where 西暦年度=" & mdl_西暦開始年 + mdl_nendo
                    ' Single quotes in the code are doubled so the value stays a valid SQL string
                    ' literal.
                    sqlstr += " and 会計名コード='" & wTableShukei.Rows(i).Item("会計名コード").ToString.Replace("'", "''") & "'"

                    wdb = New clsDB(sqlstr)
                    dcon.ConnectionString = mdl_conn

                    wdb.pConn = dcon
                    wdb.read()

                    Dim max_dnum As Decimal

                    ' An aggregate with no GROUP BY returns one row even when nothing matches, and
                    ' Max伝番 is then DBNull, which is treated as 0.
                    If Not IsDBNull(wdb.pTable.Rows(0).Item("Max伝番")) Then
                        max_dnum = wdb.pTable.Rows(0).Item("Max伝番")
                    Else
                        max_dnum = 0
                    End If
                    ' The voucher number goes on from the highest number stored for that account
                    ' code and year. With a stored maximum of 15 and an ordinal of 2 it becomes
                    ' 17. Rows added earlier in this loop are only in memory, so they are not part
                    ' of that maximum.
                    nr.Item("伝番") = max_dnum + wTableShukei.Rows(i).Item("伝番")
                    '***************************************************************************************************************
                    '手入力の会計管理の最大伝票番号取得おわり
                    '--------------------------------------------------------------------------------------------------------------
                    '西暦年度更新
                    '--------------------------------------------------------------------------------------------------------------
                    nr.Item("西暦年度") = mdl_nendo + mdl_西暦開始年
                    '****************************************************
                    'データセットテーブルにデータ追加
                    '----------------------------------------------------
                    wTable.Rows.Add(nr)

                Next


                sqlstr = "select * from 会計管理"

                wdb = New clsDB(sqlstr)

                dcon.ConnectionString = mdl_conn
                wdb.pConn = dcon
                wdb.read()

                wdb.pTable.Clear()
                wdb.pTable.AcceptChanges()

                ' The freshly read table is swapped for a copy of wTable, whose new rows still
                ' have the Added row state from Rows.Add.
                wdb.pTable = wTable.Copy()
                wdb.update()


                MessageBox.Show("登録処理が終了しました。")

                ' The form closes only after a successful save. On an exception the message is
                ' shown and the form stays open.
                Me.Dispose()
            End Using



        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try


    End Sub
    '*********************************************************************************
    '学校納入金連動 ファイル保存先取得
    '--------------------------------------------------------------------------------
    Private Sub subFolderGet()
        If File.Exists(NouFolderPath) Then

            ' The file is read as Shift_JIS, and only its first line is used.
            Dim sr As New System.IO.StreamReader(NouFolderPath, _
                                  System.Text.Encoding.GetEncoding("shift_jis"))

            '一行読み込む
            NouMDBPath = sr.ReadLine

            'ＴＸＴファイルを読んだあとは必ず閉じる！
            sr.Close()
        Else
            NouMDBPath = ""
        End If

    End Sub

    Private Sub DgvEx1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvEx1.CellDoubleClick
        ' A double-click in column index 5 reruns the extraction for the date in the text boxes.
        If e.ColumnIndex = 5 Then
            Button5_Click(Me, Nothing)
            Exit Sub
        End If
    End Sub

    Private Sub frmKamokuIN_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F1
                Button1.Select()
                Button1_Click(Me, Nothing)

            Case Keys.F5
                Button5.Select()
                Button5_Click(Me, Nothing)

            Case Keys.F12
                ' Any pending grid edit is committed before registration reads the table.
                DgvEx1.EndEdit()
                Button12.Select()
                Button12_Click(Me, Nothing)

        End Select
    End Sub

    
End Class
