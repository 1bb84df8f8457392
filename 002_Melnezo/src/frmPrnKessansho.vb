Imports System.Data.OleDb

Public Class frmPrnKessansho
    Private a As Integer                'ページ数
    Private dt As DataTable
    Private sqlstr As String            'SQLｽﾄﾘﾝｸﾞ
    Private wdb As clsDB                    'データベースユーティリティークラス
    Private wdb2 As clsDB                    'データベースユーティリティークラス2
    Private wflg収支区分 As String

    Private wKensuSi As Integer = 0
    Private wKensuSh As Integer = 0
    Private strWhere As String = ""
    Private wHidukeE As Date

    Private wTtlSh As Decimal
    Private wTtlSi As Decimal

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Try

            If IsDate(CInt(txt年.Text) + mdl_西暦開始年 & "/" & txt月.Text & "/" & txt日.Text) Then
                wHidukeE = CStr(CInt(txt年.Text) + mdl_西暦開始年) & "/" & txt月.Text & "/" & txt日.Text
            Else
                MessageBox.Show("日付を入力してください", "日付ﾁｪｯｸ")
                txt年.Select()
                Exit Sub
            End If
            a = 0
            '印刷用データテーブルの作成
            Call subDataMk初期()
            wflg収支区分 = "収入"
            Call subDataMk(wflg収支区分)
            Call sub合計処理(wflg収支区分)

            wflg収支区分 = "支出"
            Call subDataMk(wflg収支区分)
            Call sub合計処理(wflg収支区分)

            If wKensuSh + wKensuSi > 0 Then
                If rdo決算書.Checked = True Then
                    '摘要データ入力
                    Dim fr As New frmKessanBiko
                    fr.pr項１ = Me.cmb会計名.Text
                    If chk科目集計.Checked = True Then
                        fr.pr集計 = True
                    Else
                        fr.pr集計 = False
                    End If
                    fr.ShowDialog()

                    Call sub備考書込み()


                End If
                '印刷指示
                If mdl_PrnDlg = 1 Then
                    Dim obj_Pd As New PrintDialog
                    obj_Pd.Document = PrintDocument1
                    If obj_Pd.ShowDialog() = DialogResult.OK Then
                        '印刷プレビュー
                        PrintPreviewDialog1.PrintPreviewControl.StartPage = 0
                        PrintPreviewDialog1.PrintPreviewControl.Zoom = 1
                        PrintPreviewDialog1.Document = PrintDocument1
                        PrintPreviewDialog1.WindowState = FormWindowState.Maximized
                        PrintPreviewDialog1.ShowDialog()
                    End If
                Else
                    '印刷プレビュー
                    PrintPreviewDialog1.PrintPreviewControl.StartPage = 0
                    PrintPreviewDialog1.PrintPreviewControl.Zoom = 1
                    PrintPreviewDialog1.Document = PrintDocument1
                    PrintPreviewDialog1.WindowState = FormWindowState.Maximized
                    PrintPreviewDialog1.ShowDialog()
                End If
            Else
                MessageBox.Show("印刷する決算データはありません。", "印刷データなし")
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "印刷処理でエラー")
        End Try
        Exit Sub

    End Sub


    Private Sub subDataMk初期()

        Using wConnW As New OleDbConnection       'コネクション
            Using wCmdW As New OleDbCommand           'コマンド（主にinsert用）
                Using wConnW2 As New OleDbConnection       'コネクション

                    wConnW.ConnectionString = mdl_conn       'コネクションストリング設定
                    wConnW.Open()                           'データベースのオープン
                    wConnW2.ConnectionString = mdl_connLocal       'コネクションストリング設定
                    wConnW2.Open()                           'データベースのオープン
                    wCmdW.Connection = wConnW2

                    '印刷用ワークテーブルクリア
                    sqlstr = "delete from wk決算書"
                    wCmdW.Connection = wConnW2
                    wCmdW.CommandText = sqlstr
                    wCmdW.ExecuteNonQuery()

                    Dim wSeq As Long = 0        'ｼｰｹﾝｽ予定
                    Dim i As Integer
                    '収入科目から作成
                    wSeq = 0
                    sqlstr = "select * from 会計科目マスタ where 収支='収入'"
                    sqlstr += " and 項='" + Me.cmb会計名.Text.Trim
                    sqlstr += "' and 年度=" & mdl_nendo + mdl_西暦開始年
                    sqlstr += " order by 会計名コード"
                    wdb = New clsDB(sqlstr)
                    wdb.pConn = wConnW
                    wdb.read()
                    For i = 0 To wdb.pTable.Rows.Count - 1
                        wSeq = wSeq + 10
                        sqlstr = "insert into wk決算書 values(" & mdl_nendo
                        sqlstr += ",#" & Today.ToString("yyyy/MM/dd")
                        sqlstr += "#,'" & wdb.pTable.Rows(i).Item("会計名コード")
                        sqlstr += "','" & wdb.pTable.Rows(i).Item("項")
                        sqlstr += "','" & wdb.pTable.Rows(i).Item("目")
                        sqlstr += "','" & wdb.pTable.Rows(i).Item("節")
                        sqlstr += "','',0,0,0,0,0," & wSeq + 1                                          ',PAGE,GYO
                        sqlstr += ",0,0,2"                              ',ページ内行数,LINE,draw収支 1:収入 2:支出
                        sqlstr += ",'" & RightB(Space(11) & 0.ToString("#,##0").Trim, 11)               '当初予算
                        sqlstr += "','" & RightB(Space(11) & 0.ToString("#,##0").Trim, 11)              '増減予算
                        sqlstr += "','" & RightB(Space(11) & 0.ToString("#,##0").Trim, 11)              '現予算額
                        sqlstr += "','" & RightB(Space(11) & 0.ToString("#,##0").Trim, 11)              '支出額
                        sqlstr += "','" & RightB(Space(11) & 0.ToString("#,##0").Trim, 11)              '過不足
                        sqlstr += "','','','','')"
                        wCmdW.CommandText = sqlstr                      'SQL文書のセット
                        wCmdW.ExecuteNonQuery()                         'SQL文書を実行
                    Next
                    '支出
                    wSeq = 100000
                    sqlstr = "select * from 会計科目マスタ where 収支='支出'"
                    sqlstr += " and 項='" + Me.cmb会計名.Text.Trim
                    sqlstr += "' and 年度=" & mdl_nendo + mdl_西暦開始年
                    sqlstr += " order by 会計名コード"
                    wdb = New clsDB(sqlstr)
                    wdb.pConn = wConnW
                    wdb.read()
                    For i = 0 To wdb.pTable.Rows.Count - 1
                        wSeq = wSeq + 10
                        sqlstr = "insert into wk決算書 values(" & mdl_nendo
                        sqlstr += ",#" & Today.ToString("yyyy/MM/dd")
                        sqlstr += "#,'" & wdb.pTable.Rows(i).Item("会計名コード")
                        sqlstr += "','" & wdb.pTable.Rows(i).Item("項")
                        sqlstr += "','" & wdb.pTable.Rows(i).Item("目")
                        sqlstr += "','" & wdb.pTable.Rows(i).Item("節")
                        sqlstr += "','',0,0,0,0,0," & wSeq + 1                                          ',PAGE,GYO
                        sqlstr += ",0,0,2"                              ',ページ内行数,LINE,draw収支 1:収入 2:支出
                        sqlstr += ",'" & RightB(Space(11) & 0.ToString("#,##0").Trim, 11)               '当初予算
                        sqlstr += "','" & RightB(Space(11) & 0.ToString("#,##0").Trim, 11)              '増減予算
                        sqlstr += "','" & RightB(Space(11) & 0.ToString("#,##0").Trim, 11)              '現予算額
                        sqlstr += "','" & RightB(Space(11) & 0.ToString("#,##0").Trim, 11)              '支出額
                        sqlstr += "','" & RightB(Space(11) & 0.ToString("#,##0").Trim, 11)              '過不足
                        sqlstr += "','','','','')"
                        wCmdW.CommandText = sqlstr                      'SQL文書のセット
                        wCmdW.ExecuteNonQuery()                         'SQL文書を実行
                    Next

                End Using
            End Using
        End Using

    End Sub

    Private Sub subDataMk(ByVal pr収支 As String)

        Using wConnW As New OleDbConnection       'コネクション
            Using wCmdW As New OleDbCommand           'コマンド（主にinsert用）
                Using wConnW2 As New OleDbConnection       'コネクション

                    wConnW.ConnectionString = mdl_conn       'コネクションストリング設定
                    wConnW.Open()                           'データベースのオープン
                    wConnW2.ConnectionString = mdl_connLocal       'コネクションストリング設定
                    wConnW2.Open()                           'データベースのオープン

                    '予算の設定
                    wCmdW.Connection = wConnW2

                    Dim w予算額 As Decimal

                    Dim i As Integer
                    '当初予算
                    w予算額 = 0
                    sqlstr = "select 会計名コード,sum(予算額) as sum予算 from 会計管理"
                    sqlstr += " where 収支='" + pr収支 + "予算'"
                    sqlstr += " and 項='" + Me.cmb会計名.Text.Trim
                    sqlstr += "' and 西暦年度=" & mdl_nendo + mdl_西暦開始年
                    '当初月以降を取得
                    If mdl_startMonth = 12 Then
                        sqlstr += " and (MONTH(年月日)=12 or MONTH(年月日)=1)"
                    Else
                        sqlstr += " and (MONTH(年月日)=" & mdl_startMonth.ToString.Trim & " or MONTH(年月日)=" & (mdl_startMonth + 1).ToString.Trim & ")"
                    End If
                    '計算書の場合
                    If Me.rdo計算書.Checked = True Then
                        sqlstr += " and 年月日<=#" & wHidukeE & "#"
                    End If
                    sqlstr += " group by 会計名コード"
                    sqlstr += " order by 会計名コード"
                    wdb = New clsDB(sqlstr)
                    wdb.pConn = wConnW
                    wdb.read()
                    For i = 0 To wdb.pTable.Rows.Count - 1
                        w予算額 = wdb.pTable.Rows(i).Item("sum予算")
                        sqlstr = "update wk決算書 set 当初予算=" & w予算額
                        sqlstr += ",当初予算S='" & RightB(Space(11) & w予算額.ToString("#,##0").Trim, 11)              '当初予算
                        sqlstr += "' where 会計名コード='" & wdb.pTable.Rows(i).Item("会計名コード") & "'"
                        wCmdW.CommandText = sqlstr                      'SQL文書のセット
                        wCmdW.ExecuteNonQuery()                         'SQL文書を実行
                    Next
                    '増減予算計算
                    sqlstr = "select 会計名コード,sum(予算額) as sum予算 from 会計管理"
                    sqlstr += " where 収支='" + pr収支 + "予算'"
                    sqlstr += " and 項='" + Me.cmb会計名.Text.Trim
                    sqlstr += "' and 西暦年度=" & mdl_nendo + mdl_西暦開始年
                    '当初月以降を取得
                    If mdl_startMonth = 12 Then
                        sqlstr += " and (MONTH(年月日)<>12 and MONTH(年月日)<>1)"
                    Else
                        sqlstr += " and (MONTH(年月日)<>" & mdl_startMonth.ToString.Trim & " and MONTH(年月日)<>" & (mdl_startMonth + 1).ToString.Trim & ")"
                    End If
                    '計算書の場合
                    If Me.rdo計算書.Checked = True Then
                        sqlstr += " and 年月日<=#" & wHidukeE & "#"
                    End If
                    sqlstr += " group by 会計名コード"
                    sqlstr += " order by 会計名コード"
                    wdb = New clsDB(sqlstr)
                    wdb.pConn = wConnW
                    wdb.read()
                    w予算額 = 0
                    For i = 0 To wdb.pTable.Rows.Count - 1
                        w予算額 = wdb.pTable.Rows(i).Item("sum予算")
                        sqlstr = "update wk決算書 set 増減予算=" & w予算額
                        sqlstr += ",増減予算S='" & RightB(Space(11) & w予算額.ToString("#,##0").Trim, 11)
                        sqlstr += "' where 会計名コード='" & wdb.pTable.Rows(i).Item("会計名コード") & "'"
                        wCmdW.CommandText = sqlstr                      'SQL文書のセット
                        wCmdW.ExecuteNonQuery()                         'SQL文書を実行
                    Next
                    '支出額,収入額
                    sqlstr = "select 会計名コード,sum(" & pr収支 & "額) as sum収支 from 会計管理"
                    sqlstr += " where 収支='" + pr収支 + "'"
                    sqlstr += " and 項='" + Me.cmb会計名.Text.Trim
                    sqlstr += "' and 西暦年度=" & mdl_nendo + mdl_西暦開始年
                    '計算書の場合
                    If Me.rdo計算書.Checked = True Then
                        sqlstr += " and 年月日<=#" & wHidukeE & "#"
                    End If
                    sqlstr += " group by 会計名コード"
                    sqlstr += " order by 会計名コード"
                    wdb = New clsDB(sqlstr)
                    wdb.pConn = wConnW
                    wdb.read()
                    w予算額 = 0
                    For i = 0 To wdb.pTable.Rows.Count - 1
                        w予算額 = wdb.pTable.Rows(i).Item("sum収支")
                        sqlstr = "update wk決算書 set 収支額=" & w予算額
                        sqlstr += ",収支額S='" & RightB(Space(11) & w予算額.ToString("#,##0").Trim, 11)
                        sqlstr += "' where 会計名コード='" & wdb.pTable.Rows(i).Item("会計名コード") & "'"
                        wCmdW.CommandText = sqlstr                      'SQL文書のセット
                        wCmdW.ExecuteNonQuery()                         'SQL文書を実行
                    Next
                    '現予算額,過不足額を計算する
                    Dim w当初予算額 As Decimal
                    Dim w増減予算額2 As Decimal
                    Dim w収支額2 As Decimal
                    sqlstr = "select 会計名コード,当初予算,増減予算,収支額 from wk決算書"
                    If pr収支 = "支出" Then
                        sqlstr += " where SEQ>100000"
                    End If
                    wdb = New clsDB(sqlstr)
                    wdb.pConn = wConnW2
                    wdb.read()
                    For i = 0 To wdb.pTable.Rows.Count - 1
                        w当初予算額 = 0
                        w当初予算額 = wdb.pTable.Rows(i).Item("当初予算")
                        w増減予算額2 = 0
                        w増減予算額2 = wdb.pTable.Rows(i).Item("増減予算")
                        w収支額2 = 0
                        w収支額2 = wdb.pTable.Rows(i).Item("収支額")
                        sqlstr = "update wk決算書 set 現予算額=" & w当初予算額 + w増減予算額2
                        If pr収支 = "収入" Then
                            sqlstr += ",過不足=" & w収支額2 - (w当初予算額 + w増減予算額2)
                        Else
                            sqlstr += ",過不足=" & (w当初予算額 + w増減予算額2) - w収支額2
                        End If
                        sqlstr += ",現予算額S='" & RightB(Space(11) & (w当初予算額 + w増減予算額2).ToString("#,##0").Trim, 11)              '現予算額
                        If pr収支 = "収入" Then
                            sqlstr += "',過不足S='" & RightB(Space(11) & (w収支額2 - (w当初予算額 + w増減予算額2)).ToString("#,##0").Trim, 11)              '過不足
                        Else
                            sqlstr += "',過不足S='" & RightB(Space(11) & ((w当初予算額 + w増減予算額2) - w収支額2).ToString("#,##0").Trim, 11)              '過不足
                        End If
                        sqlstr += "' where 会計名コード='" & wdb.pTable.Rows(i).Item("会計名コード") & "'"
                        wCmdW.CommandText = sqlstr                      'SQL文書のセット
                        wCmdW.ExecuteNonQuery()                         'SQL文書を実行
                    Next

                End Using
            End Using
        End Using

    End Sub

    Private Sub sub合計処理(ByVal pr収支 As String)

        Using wConnW As New OleDbConnection       'コネクション
            Using wCmdW As New OleDbCommand           'コマンド（主にinsert用）
                Using wConnW2 As New OleDbConnection       'コネクション

                    wConnW.ConnectionString = mdl_conn       'コネクションストリング設定
                    wConnW.Open()                           'データベースのオープン
                    wConnW2.ConnectionString = mdl_connLocal       'コネクションストリング設定
                    wConnW2.Open()                           'データベースのオープン

                    wCmdW.Connection = wConnW2

                    sqlstr = "select * from wk決算書 where "
                    If pr収支 = "収入" Then
                        sqlstr += "SEQ<100000 order by SEQ"
                    Else
                        sqlstr += "SEQ>100000 order by SEQ"
                    End If
                    wdb = New clsDB(sqlstr)
                    wdb.pConn = wConnW2
                    wdb.read()

                    Dim w目MIN As Integer = 0
                    Dim w目MAX As Integer = 0
                    Dim w項MAX As Integer = 0

                    Dim w当初予算 As Decimal = 0
                    Dim w増減予算 As Decimal = 0
                    Dim w収支額 As Decimal = 0
                    Dim w当初予算T As Decimal = 0
                    Dim w増減予算T As Decimal = 0
                    Dim w収支額T As Decimal = 0

                    Dim w目 = ""
                    Dim w摘要 = ""

                    With wdb.pTable
                        For i As Integer = 0 To .Rows.Count - 1
                            If w目 <> .Rows(i).Item("目") Then
                                w目 = CStr(.Rows(i).Item("目"))
                                If pr収支 = "収入" Then
                                    sqlstr = "select min(SEQ) from wk決算書 where SEQ<100000 and 目='" & .Rows(i).Item("目") & "' and 項='" & .Rows(i).Item("項") & "'"
                                Else
                                    sqlstr = "select min(SEQ) from wk決算書 where SEQ>100000 and 目='" & .Rows(i).Item("目") & "' and 項='" & .Rows(i).Item("項") & "'"
                                End If
                                wdb = New clsDB(sqlstr)
                                wdb.pConn = wConnW2
                                wdb.read()
                                w目MIN = wdb.pTable.Rows(0).Item(0)
                                If pr収支 = "収入" Then
                                    sqlstr = "select max(SEQ) from wk決算書 where SEQ<100000 and 目='" & .Rows(i).Item("目") & "' and 項='" & .Rows(i).Item("項") & "'"
                                Else
                                    sqlstr = "select max(SEQ) from wk決算書 where SEQ>100000 and 目='" & .Rows(i).Item("目") & "' and 項='" & .Rows(i).Item("項") & "'"
                                End If
                                wdb = New clsDB(sqlstr)
                                wdb.pConn = wConnW2
                                wdb.read()
                                w目MAX = wdb.pTable.Rows(0).Item(0)
                            End If
                            w当初予算T = w当初予算T + .Rows(i).Item("当初予算")
                            w増減予算T = w増減予算T + .Rows(i).Item("増減予算")
                            w収支額T = w収支額T + .Rows(i).Item("収支額")

                            If pr収支 = "支出" Or pr収支 = "収入" Then
                                If pr収支 = "収入" Then
                                    If w目MIN = .Rows(i).Item("SEQ") Then
                                        If IsDBNull(.Rows(i).Item("摘要")) = False Then
                                            w摘要 = .Rows(i).Item("摘要")
                                        Else
                                            w摘要 = ""
                                        End If
                                    End If
                                End If
                                If w目MAX = .Rows(i).Item("SEQ") Then
                                    sqlstr = "insert into wk決算書 values(" & .Rows(i).Item("年度")
                                    sqlstr += ",#" & .Rows(i).Item("年月日") & "#,'"
                                    sqlstr += "z" & .Rows(i).Item("会計名コード")
                                    sqlstr += "','" & .Rows(i).Item("項")
                                    sqlstr += "','','" & .Rows(i).Item("目") & "','目見出し',0,0,0,0,0," & w目MIN - 1 & ",0,0,2"   ',PAGE,GYO  目見出しの先頭行のSEQ-1,ページ内行数,LINE,draw収支 1:収入 2:支出
                                    sqlstr += ",'" & RightB(Space(11) & w当初予算T.ToString("#,##0").Trim, 11)               '当初予算
                                    sqlstr += "','" & RightB(Space(11) & w増減予算T.ToString("#,##0").Trim, 11)              '増減予算
                                    sqlstr += "','" & RightB(Space(11) & (w当初予算T + w増減予算T).ToString("#,##0").Trim, 11)              '現予算額
                                    sqlstr += "','" & RightB(Space(11) & w収支額T.ToString("#,##0").Trim, 11)              '支出額
                                    If pr収支 = "収入" Then
                                        sqlstr += "','" & RightB(Space(11) & (w収支額T - (w当初予算T + w増減予算T)).ToString("#,##0").Trim, 11)              '過不足
                                    Else
                                        sqlstr += "','" & RightB(Space(11) & ((w当初予算T + w増減予算T) - w収支額T).ToString("#,##0").Trim, 11)              '過不足
                                    End If
                                    sqlstr += "','" & w摘要.Trim
                                    sqlstr += "','" & .Rows(i).Item("年") & "','" & .Rows(i).Item("月") & "','" & .Rows(i).Item("日") & "')"
                                    wCmdW.CommandText = sqlstr                      'SQL文書のセット
                                    wCmdW.ExecuteNonQuery()                         'SQL文書を実行
                                    w当初予算T = 0
                                    w増減予算T = 0
                                    w収支額T = 0
                                End If
                            End If
                            '合計行編集
                            sqlstr = "select max(SEQ) from wk決算書 where "
                            If pr収支 = "収入" Then
                                sqlstr += "SEQ<100000"
                            Else
                                sqlstr += "SEQ>100000"
                            End If
                            wdb = New clsDB(sqlstr)
                            wdb.pConn = wConnW2
                            wdb.read()
                            w項MAX = wdb.pTable.Rows(0).Item(0)
                            w当初予算 = w当初予算 + .Rows(i).Item("当初予算")
                            w増減予算 = w増減予算 + .Rows(i).Item("増減予算")
                            w収支額 = w収支額 + .Rows(i).Item("収支額")
                            If w項MAX = .Rows(i).Item("SEQ") Then
                                sqlstr = "insert into wk決算書 values(" & .Rows(i).Item("年度")
                                sqlstr += ",#" & .Rows(i).Item("年月日") & "#,'"
                                sqlstr += "','"
                                sqlstr += "','','　　合　計','　　　　　（合　計）',0,0,0,0,0," & CLng(.Rows(i).Item("SEQ")) + 8 & ",0,0,2"
                                sqlstr += ",'" & RightB(Space(11) & w当初予算.ToString("#,##0").Trim, 11)               '当初予算
                                sqlstr += "','" & RightB(Space(11) & w増減予算.ToString("#,##0").Trim, 11)              '増減予算
                                sqlstr += "','" & RightB(Space(11) & (w当初予算 + w増減予算).ToString("#,##0").Trim, 11)              '現予算額
                                sqlstr += "','" & RightB(Space(11) & w収支額.ToString("#,##0").Trim, 11)              '支出額
                                If pr収支 = "収入" Then
                                    sqlstr += "','" & RightB(Space(11) & (w収支額 - (w当初予算 + w増減予算)).ToString("#,##0").Trim, 11)              '過不足
                                Else
                                    sqlstr += "','" & RightB(Space(11) & ((w当初予算 + w増減予算) - w収支額).ToString("#,##0").Trim, 11)              '過不足
                                End If
                                sqlstr += "','"
                                sqlstr += "','" & .Rows(i).Item("年") & "','" & .Rows(i).Item("月") & "','" & .Rows(i).Item("日") & "')"
                                wCmdW.CommandText = sqlstr
                                wCmdW.ExecuteNonQuery()                         'SQL文書を実行
                                If pr収支 = "収入" Then
                                    wTtlSh = w収支額
                                Else
                                    wTtlSi = w収支額
                                End If
                                '↑総額用セット

                                w当初予算 = 0
                                w増減予算 = 0
                                w収支額 = 0
                            End If
                        Next
                    End With
                    sub備考枠作成(pr収支)
                    '科目集計の場合のデータ削除
                    If pr収支 = "収入" AndAlso Me.chk科目集計.Checked = True Then
                        sqlstr = "delete from wk決算書"
                        sqlstr += " where 会計名コード<>'' and 摘要<>'目見出し' and SEQ<100000"
                        wCmdW.CommandText = sqlstr
                        wCmdW.ExecuteNonQuery()                         'SQL文書を実行
                    End If
                    If pr収支 = "支出" AndAlso Me.chk科目集計.Checked = True Then
                        sqlstr = "delete from wk決算書"
                        sqlstr += " where 会計名コード<>'' and 摘要<>'目見出し' and SEQ>100000"
                        wCmdW.CommandText = sqlstr
                        wCmdW.ExecuteNonQuery()                         'SQL文書を実行
                    End If
                    '帳票編集
                    'PAGE,GYOをセット
                    Dim wGyoS As Integer = 30
                    Dim wGyo As Integer = 0
                    Dim wPage As Integer = 0
                    sqlstr = "select SEQ,PAGE,GYO,LINE,項,年月日 from wk決算書 order by SEQ"
                    wdb = New clsDB(sqlstr)
                    wdb.pConn = wConnW2
                    wdb.read()
                    With wdb.pTable
                        wKensuSi = .Rows.Count
                        wPage = 1
                        For i As Integer = 0 To .Rows.Count - 1
                            wGyo = wGyo + 1
                            If wGyo = wGyoS Then
                                wGyo = 1
                                wPage = wPage + 1
                            End If
                            sqlstr = "update wk決算書 set PAGE=" & wPage & ",GYO=" & wGyo
                            sqlstr += " where SEQ=" & .Rows(i).Item("SEQ")
                            wCmdW.CommandText = sqlstr
                            wCmdW.ExecuteNonQuery()                         'SQL文書を実行
                        Next
                    End With

                End Using
            End Using
        End Using

    End Sub

    Private Sub sub備考枠作成(ByVal pKBN As String)

        Using wConnW As New OleDbConnection       'コネクション
            Using wCmdW As New OleDbCommand           'コマンド（主にinsert用）
                Using wConnW2 As New OleDbConnection       'コネクション

                    wConnW.ConnectionString = mdl_conn       'コネクションストリング設定
                    wConnW.Open()                           'データベースのオープン
                    wConnW2.ConnectionString = mdl_connLocal       'コネクションストリング設定
                    wConnW2.Open()                           'データベースのオープン

                    wCmdW.Connection = wConnW

                    Dim w西暦年 As Long = mdl_nendo + mdl_西暦開始年
                    Dim wTable As New DataTable
                    sqlstr = "select 年度,会計名コード,目,節,SEQ,項 from wk決算書 where 会計名コード<>''"
                    If pKBN = "収入" Then
                        sqlstr += " and SEQ<100000"
                    Else
                        sqlstr += " and SEQ>100000"
                    End If
                    wdb = New clsDB(sqlstr)
                    wdb.pConn = wConnW2
                    wdb.read()
                    wTable = wdb.pTable.Copy
                    For i As Integer = 0 To wTable.Rows.Count - 1
                        '備考ﾃｰﾌﾞﾙから検索
                        sqlstr = "select * from wk決算書備考"
                        sqlstr += " where 西暦年=" & w西暦年
                        sqlstr += " and 会計名='" & wTable.Rows(i).Item("節") & "'"
                        sqlstr += " and 項='" & wTable.Rows(i).Item("項") & "'"
                        sqlstr += " and 目='" & wTable.Rows(i).Item("目") & "'"
                        wdb = New clsDB(sqlstr)
                        wdb.pConn = wConnW
                        wdb.read()
                        If wdb.pTable.Rows.Count = 0 Then
                            sqlstr = "delete from wk決算書備考"
                            sqlstr += " where 西暦年=" & w西暦年
                            sqlstr += " and 会計名コード='" & wTable.Rows(i).Item("会計名コード") & "'"
                            wCmdW.CommandText = sqlstr
                            wCmdW.ExecuteNonQuery()                         'SQL文書を実行
                            sqlstr = "insert into wk決算書備考 values("
                            sqlstr += w西暦年 & ",'" & wTable.Rows(i).Item("会計名コード")
                            If wTable.Rows(i).Item("SEQ") > 100000 Then
                                sqlstr += "','',2,'" & wTable.Rows(i).Item("節") & "','"
                            Else
                                sqlstr += "','',1,'" & wTable.Rows(i).Item("節") & "','"
                            End If
                            sqlstr += Me.cmb会計名.Text.Trim & "','"
                            sqlstr += wTable.Rows(i).Item("目") & "')"
                            wCmdW.CommandText = sqlstr
                            wCmdW.ExecuteNonQuery()                         'SQL文書を実行
                        Else
                            '西暦年以降が同じ場合には「会計名」「目」のチェック
                            sqlstr = "update wk決算書備考 set 会計名='" & wTable.Rows(i).Item("節") '会計名
                            sqlstr += "',項='" + Me.cmb会計名.Text.Trim
                            sqlstr += "',目='" & wTable.Rows(i).Item("目")
                            If wTable.Rows(i).Item("SEQ") > 100000 Then
                                sqlstr += "',収支=2"
                            Else
                                sqlstr += "',収支=1"
                            End If
                            sqlstr += " where 西暦年=" & w西暦年
                            sqlstr += " and 会計名コード='" & wTable.Rows(i).Item("会計名コード") & "'"
                            wCmdW.CommandText = sqlstr
                            wCmdW.ExecuteNonQuery()                         'SQL文書を実行
                        End If
                    Next
                    '備考テーブル整理（廃止された予算科目の削除）
                    sqlstr = "select * from wk決算書備考"
                    sqlstr += " where 西暦年=" & w西暦年
                    sqlstr += " order by 会計名コード"
                    wdb = New clsDB(sqlstr)
                    wdb.pConn = wConnW
                    wdb.read()
                    Dim wTable2 As New DataTable        '読込み固定テーブル
                    wTable2 = wdb.pTable.Copy
                    Dim w会計名コード As String
                    For i As Integer = 0 To wTable2.Rows.Count - 1
                        sqlstr = "select * from 会計科目マスタ"
                        sqlstr += " where 年度=" & w西暦年
                        If wTable2.Rows(i).Item("会計名コード").ToString.Substring(0, 1) <> "z" Then
                            w会計名コード = wTable2.Rows(i).Item("会計名コード")
                        Else
                            w会計名コード = wTable2.Rows(i).Item("会計名コード").ToString.Substring(1)
                        End If
                        sqlstr += " and 会計名コード='" & w会計名コード & "'"
                        wdb = New clsDB(sqlstr)
                        wdb.pConn = wConnW
                        wdb.read()
                        If wdb.pTable.Rows.Count = 0 Then
                            sqlstr = "delete from wk決算書備考"
                            sqlstr += " where 西暦年=" & w西暦年
                            sqlstr += " and 会計名コード='" & wTable2.Rows(i).Item("会計名コード") & "'"
                            wCmdW.CommandText = sqlstr
                            wCmdW.ExecuteNonQuery()                         'SQL文書を実行
                        End If
                    Next

                End Using
            End Using
        End Using

    End Sub

    Private Sub sub備考書込み()

        Using wConnW As New OleDbConnection       'コネクション
            Using wCmdW As New OleDbCommand           'コマンド（主にinsert用）
                Using wConnW2 As New OleDbConnection       'コネクション

                    wConnW.ConnectionString = mdl_conn       'コネクションストリング設定
                    wConnW.Open()                           'データベースのオープン
                    wConnW2.ConnectionString = mdl_connLocal       'コネクションストリング設定
                    wConnW2.Open()                           'データベースのオープン

                    Dim w西暦年 As Long = mdl_nendo + mdl_西暦開始年

                    wCmdW.Connection = wConnW2
                    sqlstr = "select 会計名コード,備考 from wk決算書備考"
                    sqlstr += " where 西暦年=" & w西暦年
                    wdb = New clsDB(sqlstr)
                    wdb.pConn = wConnW
                    wdb.read()
                    For i As Integer = 0 To wdb.pTable.Rows.Count - 1
                        sqlstr = "update wk決算書 set 摘要Ｓ=?"
                        sqlstr += " where 会計名コード=?"
                        wCmdW.CommandText = sqlstr
                        wCmdW.Parameters.Clear()
                        wCmdW.Parameters.AddWithValue("@摘要", wdb.pTable.Rows(i).Item("備考").ToString)
                        wCmdW.Parameters.AddWithValue("@会計名コード", wdb.pTable.Rows(i).Item("会計名コード").ToString)
                        wCmdW.ExecuteNonQuery()                         'SQL文書を実行
                    Next

                End Using
            End Using
        End Using

    End Sub


    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim g As Graphics = e.Graphics
        Dim p As New Pen(Color.Black, 0.2)
        Dim ps As New Pen(Color.Black, 0.4)
        Dim pS2 As New Pen(Color.White, 0.2)
        Dim ft As New Font("ＭＳ 明朝", 6)
        Dim fs As New Font("ＭＳ 明朝", 7)
        Dim f As New Font("ＭＳ 明朝", 9)
        Dim brsh As Brush = Brushes.Black

        '収入データ印刷

        a = a + 1
        Dim backFlg As Boolean = False                  '最終ページ時の現金支出額総計額印字のためのフラグ
        ''ページが最終ページの時はフラグセット
        Using cnDB1 As New OleDbConnection
            Using cnDB2 As New OleDbConnection
                cnDB1.ConnectionString = mdl_conn
                cnDB2.ConnectionString = mdl_connLocal

                sqlstr = "select * from wk決算書 where PAGE=" & a
                sqlstr += " and SEQ<10000"
                sqlstr += " order by PAGE,GYO"
                wdb = New clsDB(sqlstr)
                wdb.pConn = cnDB2
                wdb.read()
                dt = wdb.pTable
                '最終ページ（年度末）チェック
                sqlstr = "select * from wk決算書 where PAGE=" & a + 1 & " order by PAGE,GYO"
                wdb = New clsDB(sqlstr)
                wdb.pConn = cnDB2
                wdb.read()
                If wdb.pTable.Rows.Count = 0 Then
                    e.HasMorePages = False
                    backFlg = True
                Else
                    e.HasMorePages = True
                    backFlg = False
                End If
            End Using
        End Using

        ' 単位指定をミリメートルに
        g.PageUnit = GraphicsUnit.Millimeter

        'ﾀｲﾄﾙ印刷
        Dim mj_fonts = New Font("ＭＳ 明朝", 14.0, FontStyle.Bold)
        Dim w左マージン = 50

        Dim w上マージン = 10 + mdl_Yohaku
        Dim w行幅 = 6

        Dim w右マージン = 190 + mdl_Yohaku  '右罫線幅

        Dim w科目ポジション = 40

        Dim wTitlePos As Integer = 65
        If rdo計算書.Checked = True Then
            wTitlePos = 55
        End If
        wTitlePos = wTitlePos - cmb会計名.Text.Trim.Length * 2
        If rdo計算書.Checked = True Then
            g.DrawString(mdl_gengo & " " & mdl_nendo & "年度 " & cmb会計名.Text.Trim & " 収支計算書", mj_fonts, brsh, w上マージン + wTitlePos, 20)
        Else
            g.DrawString(mdl_gengo & " " & mdl_nendo & "年度 " & cmb会計名.Text.Trim & " 決算書", mj_fonts, brsh, w上マージン + wTitlePos, 20)
        End If

        '見出し
        Dim w摘要 As String = ""
        If dt.Rows.Count > 0 Then
            '項目
            g.DrawString("　科　目　", f, brsh, w上マージン + 4, w左マージン + 1)
            g.DrawString("　当初予算", f, brsh, w上マージン + 25, w左マージン + 1)
            g.DrawString("　増減予算", f, brsh, w上マージン + 44, w左マージン + 1)
            g.DrawString("　現予算額", f, brsh, w上マージン + 63, w左マージン + 1)
            g.DrawString("　　収入額", f, brsh, w上マージン + 80, w左マージン + 1)
            g.DrawString("　　過不足", f, brsh, w上マージン + 99, w左マージン + 1)
            g.DrawString("　備　　　考", f, brsh, w上マージン + 136, w左マージン + 1)
            g.DrawLine(p, w上マージン + 0, w左マージン, w右マージン, w左マージン)                      '上罫線
            g.DrawLine(p, w上マージン + 0, w左マージン + w行幅 - 1, w右マージン, w左マージン + w行幅 - 1)  '項目下罫線
            g.DrawLine(p, w上マージン + 0, w左マージン + w行幅, w右マージン, w左マージン + w行幅)  '項目下罫線
        End If

        'データ印刷
        Dim i As Integer = 0

        w摘要 = ""
        Dim f節 As New Font("ＭＳ 明朝", 12.0)
        Dim w文字位置 As Integer = 0
        For i = 0 To dt.Rows.Count - 1
            If i = 0 Then
                g.DrawString("収入の部", f節, brsh, w上マージン + 2, 45)
                If rdo計算書.Checked = True Then
                    If CDbl(txt月.Text) <= 3 Then
                        g.DrawString(mdl_gengo & " " & txt年.Text & "年" _
                     & RightB("  " & CInt(txt月.Text).ToString("#"), 2) & "月" _
                     & RightB("  " & CInt(txt日.Text).ToString("#"), 2) & "日現在", f, brsh, w上マージン + 145, 46)
                    Else
                        g.DrawString(mdl_gengo & " " & txt年.Text & "年" _
            & RightB("  " & CInt(txt月.Text).ToString("#"), 2) & "月" _
            & RightB("  " & CInt(txt日.Text).ToString("#"), 2) & "日現在", f, brsh, w上マージン + 145, 46)
                    End If
                End If
            End If
            If IsDBNull(dt.Rows(i).Item("節")) = False Then
                If CDec(dt.Rows(i).Item("SEQ")) Mod 10 = 0 Then
                    w文字位置 = 0
                Else
                    w文字位置 = 2
                End If
                If dt.Rows(i).Item("節").ToString.Length > 10 Then
                    w摘要 = dt.Rows(i).Item("節").ToString.Substring(0, 10)
                Else
                    w摘要 = dt.Rows(i).Item("節")
                End If
                If dt.Rows(i).Item("節").ToString.Length > 8 Then
                    g.DrawString(fncNullSP(w摘要), ft, brsh, w上マージン + w文字位置, w左マージン + w行幅 * (i + 1) + 2)
                Else
                    g.DrawString(fncNullSP(w摘要), fs, brsh, w上マージン + w文字位置, w左マージン + w行幅 * (i + 1) + 2)
                End If
            End If
            If IsDBNull(dt.Rows(i).Item("当初予算Ｓ")) = False Then
                g.DrawString(dt.Rows(i).Item("当初予算Ｓ"), f, brsh, w上マージン + 25, w左マージン + w行幅 * (i + 1) + 2)
            End If
            If IsDBNull(dt.Rows(i).Item("増減予算Ｓ")) = False Then
                g.DrawString(dt.Rows(i).Item("増減予算Ｓ"), f, brsh, w上マージン + 44, w左マージン + w行幅 * (i + 1) + 2)
            End If
            If IsDBNull(dt.Rows(i).Item("現予算額Ｓ")) = False Then
                g.DrawString(dt.Rows(i).Item("現予算額Ｓ"), f, brsh, w上マージン + 63, w左マージン + w行幅 * (i + 1) + 2)
            End If
            If IsDBNull(dt.Rows(i).Item("収支額Ｓ")) = False Then
                g.DrawString(dt.Rows(i).Item("収支額Ｓ"), f, brsh, w上マージン + 82, w左マージン + w行幅 * (i + 1) + 2)
            End If
            If IsDBNull(dt.Rows(i).Item("過不足Ｓ")) = False Then
                g.DrawString(dt.Rows(i).Item("過不足Ｓ"), f, brsh, w上マージン + 101, w左マージン + w行幅 * (i + 1) + 2)
            End If
            If IsDBNull(dt.Rows(i).Item("摘要Ｓ")) = False Then
                g.DrawString(fncNullSP(dt.Rows(i).Item("摘要Ｓ")), f, brsh, w上マージン + 121, w左マージン + w行幅 * (i + 1) + 2)
            End If
            If dt.Rows(i).Item("LINE") = 1 Then
                g.DrawLine(p, w上マージン + 30, w左マージン + w行幅 * (i + 2), w右マージン, w左マージン + w行幅 * (i + 2))
            ElseIf dt.Rows(i).Item("LINE") = 2 Then
                g.DrawLine(p, w上マージン + 0, w左マージン + w行幅 * (i + 2), w右マージン, w左マージン + w行幅 * (i + 2))
            End If
        Next
        If dt.Rows.Count > 0 Then
            g.DrawLine(p, w上マージン + 0, w左マージン, w上マージン + 0, w左マージン + w行幅 * (i + 1))    '縦罫線（左）
            g.DrawLine(p, w上マージン + 25, w左マージン, w上マージン + 25, w左マージン + w行幅 * (i + 1))    '縦罫線
            g.DrawLine(p, w上マージン + 44, w左マージン, w上マージン + 44, w左マージン + w行幅 * (i + 1))    '縦罫線
            g.DrawLine(p, w上マージン + 63, w左マージン, w上マージン + 63, w左マージン + w行幅 * (i + 1))    '縦罫線
            g.DrawLine(p, w上マージン + 82, w左マージン, w上マージン + 82, w左マージン + w行幅 * (i + 1))    '縦罫線
            g.DrawLine(p, w上マージン + 101, w左マージン, w上マージン + 101, w左マージン + w行幅 * (i + 1))    '縦罫線
            g.DrawLine(p, w上マージン + 120, w左マージン, w上マージン + 120, w左マージン + w行幅 * (i + 1))    '縦罫線
            g.DrawLine(p, w右マージン, w左マージン, w右マージン, w左マージン + w行幅 * (i + 1))    '縦罫線（右）
        End If

        Using cnDB1 As New OleDbConnection
            Using cnDB2 As New OleDbConnection
                cnDB1.ConnectionString = mdl_conn       'コネクションストリング設定
                cnDB2.ConnectionString = mdl_connLocal

                sqlstr = "select * from wk決算書 where PAGE=" & a
                sqlstr += " and SEQ>10000"
                sqlstr += " order by PAGE,GYO"
                wdb = New clsDB(sqlstr)
                wdb.pConn = cnDB2
                wdb.read()
                dt = wdb.pTable

            End Using
        End Using


        '収入データのあるページは、その下から支出を印刷
        If a = 1 OrElse i > 0 Then
            w左マージン = w左マージン + w行幅 * (i + 2) + w行幅 * 3
        Else
            w左マージン = 50
        End If
        w上マージン = 10 + mdl_Yohaku
        w行幅 = 6
        w右マージン = 190 + mdl_Yohaku
        w科目ポジション = 40
        '項目
        g.DrawString("科目・費目", f, brsh, w上マージン + 4, w左マージン + 1)
        g.DrawString("　当初予算", f, brsh, w上マージン + 24, w左マージン + 1)
        g.DrawString("　増減予算", f, brsh, w上マージン + 44, w左マージン + 1)
        g.DrawString("　現予算額", f, brsh, w上マージン + 64, w左マージン + 1)
        g.DrawString("　　支出額", f, brsh, w上マージン + 82, w左マージン + 1)
        g.DrawString("　予算残額", f, brsh, w上マージン + 104, w左マージン + 1)
        g.DrawString("　備　　　考", f, brsh, w上マージン + 138, w左マージン + 1)
        g.DrawLine(p, w上マージン + 0, w左マージン, w右マージン, w左マージン)                      '上罫線
        g.DrawLine(p, w上マージン + 0, w左マージン + w行幅 - 1, w右マージン, w左マージン + w行幅 - 1)  '項目下罫線
        g.DrawLine(p, w上マージン + 0, w左マージン + w行幅, w右マージン, w左マージン + w行幅)  '項目下罫線

        i = 0

        w摘要 = ""
        For i = 0 To dt.Rows.Count - 1
            If i = 0 Then
                g.DrawString("支出の部", f節, brsh, w上マージン + 2, w左マージン + -5)
            End If
            If IsDBNull(dt.Rows(i).Item("節")) = False Then
                If CDec(dt.Rows(i).Item("SEQ")) Mod 10 = 0 Then
                    w文字位置 = 0
                Else
                    w文字位置 = 2
                End If
                If dt.Rows(i).Item("節").ToString.Length > 10 Then
                    w摘要 = dt.Rows(i).Item("節").ToString.Substring(0, 10)
                Else
                    w摘要 = dt.Rows(i).Item("節")
                End If
                If dt.Rows(i).Item("節").ToString.Length > 8 Then
                    g.DrawString(fncNullSP(w摘要), ft, brsh, w上マージン + w文字位置, w左マージン + w行幅 * (i + 1) + 2)
                Else
                    g.DrawString(fncNullSP(w摘要), fs, brsh, w上マージン + w文字位置, w左マージン + w行幅 * (i + 1) + 2)
                End If
            End If
            If IsDBNull(dt.Rows(i).Item("当初予算Ｓ")) = False Then
                g.DrawString(dt.Rows(i).Item("当初予算Ｓ"), f, brsh, w上マージン + 25, w左マージン + w行幅 * (i + 1) + 2)
            End If
            If IsDBNull(dt.Rows(i).Item("増減予算Ｓ")) = False Then
                g.DrawString(dt.Rows(i).Item("増減予算Ｓ"), f, brsh, w上マージン + 45, w左マージン + w行幅 * (i + 1) + 2)
            End If
            If IsDBNull(dt.Rows(i).Item("現予算額Ｓ")) = False Then
                g.DrawString(dt.Rows(i).Item("現予算額Ｓ"), f, brsh, w上マージン + 65, w左マージン + w行幅 * (i + 1) + 2)
            End If
            If IsDBNull(dt.Rows(i).Item("収支額Ｓ")) = False Then
                g.DrawString(dt.Rows(i).Item("収支額Ｓ"), f, brsh, w上マージン + 85, w左マージン + w行幅 * (i + 1) + 2)
            End If
            If IsDBNull(dt.Rows(i).Item("過不足Ｓ")) = False Then
                g.DrawString(dt.Rows(i).Item("過不足Ｓ"), f, brsh, w上マージン + 105, w左マージン + w行幅 * (i + 1) + 2)
            End If
            If IsDBNull(dt.Rows(i).Item("摘要Ｓ")) = False Then
                g.DrawString(fncNullSP(dt.Rows(i).Item("摘要Ｓ")), f, brsh, w上マージン + 125, w左マージン + w行幅 * (i + 1) + 2)
            End If
            If dt.Rows(i).Item("LINE") = 1 Then
                g.DrawLine(p, w上マージン + 30, w左マージン + w行幅 * (i + 2), w右マージン, w左マージン + w行幅 * (i + 2))
            ElseIf dt.Rows(i).Item("LINE") = 2 Then
                g.DrawLine(p, w上マージン + 0, w左マージン + w行幅 * (i + 2), w右マージン, w左マージン + w行幅 * (i + 2))
            End If
        Next
        If backFlg = True Then
            a = 0
        End If

        g.DrawLine(p, w上マージン + 0, w左マージン, w上マージン + 0, w左マージン + w行幅 * (i + 1))    '縦罫線（左）
        g.DrawLine(p, w上マージン + 25, w左マージン, w上マージン + 25, w左マージン + w行幅 * (i + 1))    '縦罫線
        g.DrawLine(p, w上マージン + 44, w左マージン, w上マージン + 44, w左マージン + w行幅 * (i + 1))    '縦罫線
        g.DrawLine(p, w上マージン + 64, w左マージン, w上マージン + 64, w左マージン + w行幅 * (i + 1))    '縦罫線
        g.DrawLine(p, w上マージン + 84, w左マージン, w上マージン + 84, w左マージン + w行幅 * (i + 1))    '縦罫線
        g.DrawLine(p, w上マージン + 104, w左マージン, w上マージン + 104, w左マージン + w行幅 * (i + 1))   '縦罫線
        g.DrawLine(p, w上マージン + 124, w左マージン, w上マージン + 124, w左マージン + w行幅 * (i + 1))   '縦罫線
        g.DrawLine(p, w右マージン, w左マージン, w右マージン, w左マージン + w行幅 * (i + 1))   '縦罫線（右）
        '最終ページに総額を印字
        If backFlg = True Then
            '現金
            g.DrawString("収入総額", f, brsh, w上マージン + 67, w左マージン + w行幅 * (i + 1) + 12)
            g.DrawString("支出総額", f, brsh, w上マージン + 89, w左マージン + w行幅 * (i + 1) + 12)
            g.DrawString("差引残額", f, brsh, w上マージン + 111, w左マージン + w行幅 * (i + 1) + 12)
            g.DrawString(RightB(Space(11) & wTtlSh.ToString("#,##0"), 11), f, brsh, w上マージン + 68, w左マージン + w行幅 * (i + 1) + 17)
            g.DrawString("-", f, brsh, w上マージン + 88, w左マージン + w行幅 * (i + 1) + 17)
            g.DrawString(RightB(Space(11) & wTtlSi.ToString("#,##0"), 11), f, brsh, w上マージン + 90, w左マージン + w行幅 * (i + 1) + 17)
            g.DrawString("=", f, brsh, w上マージン + 110, w左マージン + w行幅 * (i + 1) + 17)
            g.DrawString(RightB(Space(11) & (wTtlSh - wTtlSi).ToString("#,##0"), 11), f, brsh, w上マージン + 112, w左マージン + w行幅 * (i + 1) + 17)
        End If

    End Sub

    Function fncNullSP(ByVal a As String) As String
        If IsDBNull(a) = True Then
            fncNullSP = ""
        Else
            fncNullSP = a
        End If
    End Function

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub frmPrnNikkei_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Using cnDB1 As New OleDbConnection
            cnDB1.ConnectionString = mdl_conn
            '会計名
            sqlstr = "select 項 from 同一通帳管理"
            sqlstr += " where 年度=" & mdl_nendo + mdl_西暦開始年
            sqlstr += " order by 項１"
            wdb = New clsDB(sqlstr)
            wdb.pConn = cnDB1
            wdb.read()
            For i As Integer = 0 To wdb.pTable.Rows.Count - 1
                Me.cmb会計名.Items.Add(wdb.pTable.Rows(i).Item(0))
            Next
            If Me.cmb会計名.Items.Count > 0 Then
                Me.cmb会計名.SelectedIndex = 0
            End If
            Me.lbl年度.Text = mdl_nendo & "年度"
            Me.rdo計算書.Checked = True
            Me.txt年.Text = (Today.Year - mdl_西暦開始年).ToString("#")
            Me.txt月.Text = Today.Month.ToString("#")
            Me.txt日.Text = Today.Day.ToString("#")

            Dim w年 As Integer = CInt(Me.txt年.Text) + mdl_西暦開始年
            wHidukeE = CStr(w年) & "/" & Me.txt月.Text & "/" & Me.txt日.Text

        End Using

    End Sub

    Private Sub txt年_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt年.Enter, txt月.Enter, txt日.Enter
        Dim txt As TextBoxEx = CType(sender, TextBoxEx)
        txt.SelectAll()
    End Sub

    Private Sub rdo計算書_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdo計算書.CheckedChanged
        If Me.rdo計算書.Checked = True Then
            Me.txt年.Enabled = True
            Me.txt月.Enabled = True
            Me.txt日.Enabled = True
        Else
            Me.txt年.Enabled = False
            Me.txt月.Enabled = False
            Me.txt日.Enabled = False
        End If
    End Sub

    Private Sub txt月_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt年.Validating, txt月.Validating, txt日.Validating

        If Me.ActiveControl.Name = "Button2" Then
            Exit Sub
        End If
        Dim txt As TextBoxEx = CType(sender, TextBoxEx)
        If IsNumeric(txt.Text) = False Then
            e.Cancel = True
            MessageBox.Show("数値を入力してください。", "入力エラー")
            Exit Sub
        End If
        If txt.Name = "txt月" Then
            If CDbl(Me.txt月.Text) > 0 And CDbl(Me.txt月.Text) < 13 Then
            Else
                e.Cancel = True
                MessageBox.Show("１～１２を入力してください。", "入力エラー")
            End If
        End If
    End Sub

    Private Sub chk科目集計_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk科目集計.CheckedChanged

    End Sub
End Class
