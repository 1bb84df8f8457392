' Imports CSV exports into two database tables through OleDb: a bank and branch master (金融機関) and
' the student register (生徒台帳) for the year typed on the form. Each browse button fills a path
' label, and that label's TextChanged handler ticks the matching checkbox. The run button then
' imports the bank file first and the student file second, so student rows can take bank and
' branch codes from the master just loaded. Both imports read Shift_JIS text, copy a table loaded
' through clsDB, add rows to the copy and hand it back to clsDB for update, logging progress in
' lbl履歴.
Imports System.Windows.Forms
Imports System.Data.OleDb
Imports System.IO

Public Class frmCsvInput

    '変数定義
    Private Cdb As clsDB
    Private StrSql As String
    Private _wk As String
    Private IntKbn As Integer = 0
    Private StrKekka As String
    Private StrKekkaName As String

    'コマンド定義
    Private Ocmd As New OleDbCommand

    Public Property PPwk() As String
        Get
            Return _wk
        End Get
        Set(ByVal value As String)
            _wk = value
        End Set
    End Property

    Private Sub frmSelectvb_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Defaults the import year to mdl_西暦年度; the student import filters and stamps rows with
        ' whatever is in this box when it runs.
        TxtNendo.Text = mdl_西暦年度.ToString
        lbl履歴.Text = ""

    End Sub

    '----------------------------------------------
    '
    ' CSVファイルを選択
    '
    '----------------------------------------------
    Private Sub BtnKensaku1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnKensaku1.Click, BtnKensaku2.Click

        ' One handler serves both browse buttons; the sender's control name decides which path
        ' label receives the chosen file.
        Dim wk之Btn As String = CType(sender, Button).Name

        Dim dialog = New OpenFileDialog

        dialog.FileName = ""
        dialog.InitialDirectory = "C:\"
        dialog.Filter = "CSVファイル(*.csv)|*.csv|すべてのファイル(*.*)|*.*"
        dialog.FilterIndex = 1
        dialog.Title = "開くファイルを選択してください"
        dialog.RestoreDirectory = True
        dialog.CheckFileExists = True
        dialog.CheckPathExists = True

        If dialog.ShowDialog = Windows.Forms.DialogResult.OK Then

            If wk之Btn = "BtnKensaku1" Then
                ' Setting the label text raises lblCsvFileK_TextChanged, which ticks chk金融.
                lblCsvFileK.Text = dialog.FileName
            End If

            If wk之Btn = "BtnKensaku2" Then
                lblCsvFileS.Text = dialog.FileName
            End If

        End If

    End Sub

    '----------------------------------------------
    '
    ' 終了
    '
    '----------------------------------------------
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button2.Click

        ' Disposing the form closes it.
        MyBase.Dispose()

    End Sub

    '----------------------------------------------
    '
    ' データ取込実行
    '
    '----------------------------------------------
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click
        Dim ans As DialogResult
        ans = MessageBox.Show("取込処理を実行しますか？", "確認", MessageBoxButtons.YesNo)
        If ans = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' Holds the import functions' return codes (-1 for a rejected header, 0 otherwise), but
        ' nothing below reads it.
        Dim geneLine As Int64 = 0

        '金融機関チェックボックス存在チェック
        If chk金融.Checked = True Then

            '金融機関データの処理を開始します。
            If System.IO.File.Exists(lblCsvFileK.Text) = True Then

                geneLine = 0
                geneLine = FncCsv金融()

            Else

                MessageBox.Show("ファイルがありません。")

            End If

        End If

        '生徒チェックボックス存在チェック
        If chk生徒.Checked = True Then

            '生徒データの処理を開始します。
            If System.IO.File.Exists(lblCsvFileS.Text) = True Then

                geneLine = 0
                geneLine = FncCsv生徒()

            Else

                MessageBox.Show("ファイルがありません。")

            End If

        End If

        '処理終了
        MessageBox.Show("終了しました。")

    End Sub

    '----------------------------------------------
    '
    ' 処理区分：金融機関データの取込処理
    '
    '----------------------------------------------
    Private Function FncCsv金融() As Int64
        Dim stData As String

        subLogWrite("金融機関データの取込を開始しました。")

        Try
            Using sr As New System.IO.StreamReader(lblCsvFileK.Text, System.Text.Encoding.GetEncoding("shift_jis"))

                'データを取得（1行目）
                stData = sr.ReadLine()
                ' The first line is a header and is only used to check the layout: it must split
                ' into exactly 8 comma-separated fields, otherwise nothing is read or changed.
                Dim stArray() As String = stData.Split(","c)

                If stArray.Length <> 8 Then
                    MessageBox.Show("データが間違っています。")
                    Return -1
                End If

                Using cn As New OleDbConnection
                    cn.ConnectionString = mdl_conn

                    'connectionを開く
                    cn.Open()
                    Ocmd = cn.CreateCommand()

                    ''金融機関テーブル取得
                    StrSql = "select * from 金融機関"

                    Cdb = New clsDB(StrSql)
                    Cdb.pConn = cn
                    Cdb.read()

                    '登録
                    Dim dt金融 As New DataTable
                    Dim dr金融 As DataRow
                    Dim dSeq As Decimal

                    dt金融 = Cdb.pTable.Copy
                    ' Copy keeps the column schema of 金融機関, and Clear drops its rows, so dt金融
                    ' starts as an empty table shaped like the target.
                    dt金融.Clear()

                    ' After this, every row added below is in the Added state when the table is
                    ' handed back to Cdb.
                    dt金融.AcceptChanges()

                    Do

                        stData = sr.ReadLine()

                        ' VB string comparison treats Nothing as "", so an empty line ends the
                        ' import just as the end of the file does.
                        If stData = Nothing Then
                            Exit Do
                        End If

                        stArray = stData.Split(","c)

                        '名称がある行だけ登録
                        If stArray(0) <> "" Then

                            ' GSEQ restarts at 1 on every import because the table is
                            ' emptied before the new rows are stored.
                            dSeq += 1
                            dr金融 = dt金融.NewRow()

                            '取得した値をDataTableに設定 
                            dr金融("GSEQ") = dSeq
                            dr金融("銀行NO") = stArray(1)
                            dr金融("銀行名") = stArray(2)
                            dr金融("銀行名カナ") = stArray(3)
                            dr金融("支店NO") = stArray(4)
                            dr金融("支店名") = stArray(5)
                            dr金融("支店名カナ") = stArray(6)
                            dr金融("名称") = stArray(0)

                            '項目を取得したデータテーブルに追加登録 
                            dt金融.Rows.Add(dr金融)

                        Else
                            Exit Do
                        End If

                    Loop  'データなしでおしまい

                    '金融機関テーブル削除実行
                    StrSql = "delete from 金融機関"

                    ' The old rows are deleted only after the whole file has been read into dt金融,
                    ' so an exception while reading leaves 金融機関 as it was.
                    Ocmd.CommandText = StrSql

                    Ocmd.ExecuteNonQuery()

                    Cdb.pTable = dt金融
                    Cdb.update()

                    ' dSeq equals the number of rows added, e.g. 3 data rows before an empty name
                    ' gives "3件".
                    subLogWrite("金融機関データを" & dSeq.ToString & "件取込みました。")

                End Using

                sr.Close()

            End Using


        Catch ex As System.Exception
            ' Any failure is logged and shown, and the function still returns 0.
            subLogWrite(ex.Message)

            MessageBox.Show(ex.Message, "取込エラー")

        End Try

        Return 0

    End Function

    '----------------------------------------------
    '
    ' 処理区分：生徒データの取込処理
    '
    '----------------------------------------------
    Private Function FncCsv生徒() As Int64
        Dim stData As String
        Dim stArray() As String = New String() {}

        subLogWrite("生徒データの取込を開始しました。")

        Try
            Using sr As New System.IO.StreamReader(lblCsvFileS.Text, System.Text.Encoding.GetEncoding("shift_jis"))

                '20行まで繰り返す
                stData = ""
                Dim i As Int32

                ' Skips leading lines until one whose first field is 連番. i counts lines read, so
                ' after 21 lines without it the loop stops and the 21st line is treated as the
                ' header, subject to the column check below.
                Do

                    'データ取得
                    stData = sr.ReadLine()
                    stArray = New String() {}

                    If Not String.IsNullOrEmpty(stData) Then

                        stArray = stData.Split(","c)

                    End If

                    i = i + 1

                    If i > 20 Then

                        Exit Do

                    ElseIf stArray.Length > 0 AndAlso stArray(0) = "連番" Then

                        Exit Do

                    End If

                Loop

                '項目行を取得
                stArray = stData.Split(","c)

                '項目行の列数を判定
                If stArray.Length = 16 Then

                    '''''''''''項目チェック終了'''''''

                ElseIf stArray.Length > 16 Then

                    MessageBox.Show("データ項目(列数)が16個より多いです。" & vbLf & "データ項目数:" & stArray.Length & "個 " & vbLf & vbLf & "処理中止します。")
                    Return -1

                ElseIf stArray.Length > 1 Or stArray.Length < 16 Then


                    MessageBox.Show("データ項目(列数)が16個より少ないです。" & vbLf & "データ項目数:" & stArray.Length & "個 " & vbLf & vbLf & "処理中止します。")
                    Return -1

                Else

                    MessageBox.Show("データ項目(列数)が間違っています。" & vbLf & "データ項目数:" & stArray.Length & "個 " & vbLf & vbLf & "処理中止します。")

                    Return -1

                End If

                Using cn As New OleDbConnection
                    cn.ConnectionString = mdl_conn

                    'connectionを開く
                    cn.Open()

                    '生徒テーブルから最大SSEQを取得する
                    StrSql = "select max(SSEQ) from 生徒台帳"

                    Cdb = New clsDB(StrSql)
                    Cdb.pConn = cn
                    Cdb.read()

                    Dim dMaxSSEQ As Decimal

                    ' MAX over an empty table yields DBNull, so the base is 0 and the first
                    ' imported row gets SSEQ 1.
                    If Not IsDBNull(Cdb.pTable.Rows(0)(0)) Then
                        dMaxSSEQ = CDec(Cdb.pTable.Rows(0)(0))
                    Else
                        dMaxSSEQ = 0
                    End If

                    '金融機関テーブル取得
                    Dim dt金融 As New DataTable
                    StrSql = "select * from 金融機関"

                    Cdb = New clsDB(StrSql)
                    Cdb.pConn = cn
                    Cdb.read()

                    ' The bank master is read once into a DataView and re-filtered for each
                    ' student row instead of querying the database per row.
                    dt金融 = Cdb.pTable.Copy

                    Dim dv金融 As New DataView(dt金融)

                    '生徒データを取得
                    StrSql = "select * from 生徒台帳 where 年度=" & CInt(TxtNendo.Text).ToString

                    Cdb = New clsDB(StrSql)
                    Cdb.pConn = cn
                    Cdb.read()

                    '登録
                    Dim dr生徒 As DataRow
                    Dim dt生徒 As New DataTable

                    Dim dSeq As Decimal
                    dSeq = 0

                    Dim dv生徒 As DataView
                    Dim dvSort As String = ""

                    dt生徒 = Cdb.pTable.Copy
                    ' Only rows of the chosen year are loaded; new rows are appended to this copy
                    ' and the whole table goes back to Cdb.update.
                    dt生徒.AcceptChanges()

                    Do

                        stData = sr.ReadLine()

                        If stData = Nothing Then
                            Exit Do
                        End If

                        stArray = stData.Split(","c)

                        ' The first line whose field 1 is empty ends the import, as does a line
                        ' with an empty field 0.
                        If stArray(1) = "" Then
                            Exit Do
                        End If

                        '連番がある行だけ登録
                        If stArray(0) <> "" Then

                            dv生徒 = New DataView(dt生徒)
                            dvSort = "SSEQ=" & stArray(0).ToString
                            dv生徒.RowFilter = dvSort

                            ' Field 9 is matched against 名称 in the bank master; single quotes are
                            ' doubled so the name can sit inside the quoted RowFilter literal.
                            dv金融.RowFilter = "名称='" & stArray(9).Replace("'", "''") & "'"

                            Dim strGinkoNo As String = ""
                            Dim strShitenNo As String = ""

                            If dv金融.Count > 0 Then

                                strGinkoNo = dv金融(0)("銀行NO").ToString
                                strShitenNo = dv金融(0)("支店NO").ToString

                            End If

                            dSeq += 1
                            dr生徒 = dt生徒.NewRow()

                            '取得した値をDataTableに設定 
                            dr生徒("SSEQ") = dSeq + dMaxSSEQ
                            dr生徒("年度") = TxtNendo.Text
                            dr生徒("学年") = stArray(1)
                            dr生徒("クラス") = stArray(2)
                            dr生徒("番号") = stArray(3)
                            dr生徒("児童名") = stArray(4)
                            dr生徒("保護者名") = stArray(5)
                            dr生徒("郵便番号") = stArray(6)
                            dr生徒("住所") = stArray(7)
                            dr生徒("電話番号") = stArray(8)

                            ' Codes come from the matched bank master entry first, then from
                            ' fields 10 and 11 only when both are non-empty, otherwise both are
                            ' stored as empty strings.
                            If dv金融.Count > 0 Then
                                dr生徒("銀行NO") = strGinkoNo
                                dr生徒("支店NO") = strShitenNo
                            Else

                                If Not String.IsNullOrEmpty(stArray(10)) _
                                    AndAlso Not String.IsNullOrEmpty(stArray(11)) Then

                                    dr生徒("銀行NO") = stArray(10)
                                    dr生徒("支店NO") = stArray(11)

                                Else

                                    dr生徒("銀行NO") = ""
                                    dr生徒("支店NO") = ""

                                End If

                            End If

                            dr生徒("種目") = stArray(12)
                            dr生徒("口座番号") = stArray(13)
                            dr生徒("口座名義カナ") = stArray(14)
                            dr生徒("納入パターン") = 0
                            dr生徒("長子区分") = 0
                            dr生徒("クラス番号") = 0
                            dr生徒("地区CD") = 0
                            dr生徒("徴収区分") = stArray(15)

                            ' Sets the columns at ordinal positions 20 through 39 to 0 by index,
                            ' so this depends on the column order of 生徒台帳.
                            For i2 As Integer = 20 To 39
                                dr生徒(i2) = 0
                            Next

                            '項目を取得したデータテーブルに追加登録 
                            dt生徒.Rows.Add(dr生徒)

                            ' Clears the name filter so the next row starts from the full bank
                            ' master.
                            dv金融.RowFilter = ""

                        Else
                            Exit Do
                        End If

                    Loop  'データなしでおしまい

                    Cdb.pTable = dt生徒
                    Cdb.update()

                    subLogWrite("生徒データを" & dSeq.ToString & "件取込みました。")

                End Using

                sr.Close()

            End Using


        Catch ex As System.Exception

            ' stArray holds the last line split, so its first field (the 連番 of the failing row)
            ' labels the log entry when present.
            If stArray.Length = 0 OrElse String.IsNullOrEmpty(stArray(0)) Then
                subLogWrite(ex.Message)
            Else
                subLogWrite(stArray(0) & "行目:" & ex.Message)
            End If

            MessageBox.Show(ex.Message, "取込エラー")

        End Try

        Return 0

    End Function

    Private Sub subLogWrite(ByVal strLog As String)
        ' Update forces a repaint so each message appears while the synchronous import is still
        ' running.
        lbl履歴.Text &= strLog & vbCrLf
        lbl履歴.Update()
    End Sub

    '----------------------------------------
    '
    ' 取消し
    '
    '----------------------------------------
    Private Sub BtnCancel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel1.Click, BtnCancel2.Click

        ' Shared by both clear buttons; the sender's name picks which path label to empty, which
        ' in turn unticks its checkbox.
        Dim wk之Btn As String = CType(sender, Button).Name

        If wk之Btn = "BtnCancel1" Then
            lblCsvFileK.Text = ""
        ElseIf wk之Btn = "BtnCancel2" Then
            lblCsvFileS.Text = ""
        End If

    End Sub

    Private Sub lblCsvFileK_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblCsvFileK.TextChanged

        ' Keeps each checkbox in step with its path label: any non-empty path ticks it, an empty
        ' one unticks it.
        If String.IsNullOrEmpty(lblCsvFileK.Text) Then

            chk金融.Checked = False

        Else

            chk金融.Checked = True

        End If

    End Sub

    Private Sub lblCsvFileS_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblCsvFileS.TextChanged

        If String.IsNullOrEmpty(lblCsvFileS.Text) Then

            chk生徒.Checked = False

        Else

            chk生徒.Checked = True

        End If

    End Sub

    '----------------------------------------------
    '
    ' 生徒台帳テーブルデータ削除実行
    '
    '----------------------------------------------
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        Dim ans As DialogResult
        ans = MessageBox.Show("生徒台帳を削除しますか？", "確認", MessageBoxButtons.YesNo)
        If ans = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Using cn As New OleDbConnection

            cn.ConnectionString = mdl_conn

            'connectionを開く
            cn.Open()

            ''削除
            Ocmd = cn.CreateCommand()

            ' Removes every row of 生徒台帳 for all years, not only the year shown in TxtNendo.
            StrSql = "delete * from 生徒台帳"

            Ocmd.CommandText = StrSql

            Ocmd.ExecuteNonQuery()

            MessageBox.Show("削除しました。")

        End Using

    End Sub

End Class
