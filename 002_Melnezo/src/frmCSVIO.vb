' Exports accounting entries (会計管理) and account master rows (会計科目マスタ) to two Shift-JIS CSV files
' in a chosen folder, or imports them back. Button1_Click checks the year/month range and the
' folder, builds the full file paths, and queries both tables through TblDataGet (clsDB over
' OleDb). It then either writes both tables with fncCsvout, or imports the master with
' fncCsvinMstr and imports the entries with fncCsvin only when the master import found no
' conflicts. Commas inside values become the token "@@cmm@@" on export and are restored on import.
' Fields such as StrFileName, StrFileNameMstr, sqlstr, wdb and the error counters carry state
' between these methods, so the paths must be fully built before either import function runs.
Imports System

Imports System.Data
Imports System.Data.OleDb

Imports System.IO

Public Class frmCSVIO

    ''' <summary>
    ''' Holds only a leading-backslash file name until Button1_Click puts the selected folder in
    ''' front of it; the import functions open whatever full path is stored here.
    ''' </summary>
    Dim StrFileName As String = ""
    Dim StrFileNameMstr As String = ""
    Dim wdb As clsDB
    Dim sqlstr As String
    Dim wTbl As New DataTable
    ''' <summary>
    ''' Set in Button1_Click to the first day of the start month and the last day of the end month;
    ''' both bound the export query.
    ''' </summary>
    Dim wkYmdS, wkYmdE As DateTime

    Dim DecKensu As Decimal
    ''' <summary>
    ''' Conflict count and text built up by fncCsvinMstr; Button1_Click clears both before each
    ''' import.
    ''' </summary>
    Private IntErrCnt As Integer = 0
    Private StrErrCodeName As String = ""

    Private Sub frmCSVIO_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Rdo01out.Checked = True
        Rdo03Shunyu.Checked = True

        lblGengo.Text = mdl_gengo

        '年月の初期値設定
        If Today.Month < mdl_startMonth Then
            ' For example, with mdl_startMonth 4 and a January run, the year box shows mdl_nendo +
            ' 1; from April on it shows mdl_nendo.
            txt年sta.Text = mdl_nendo + 1
        Else
            txt年sta.Text = mdl_nendo
        End If
        ' Both month boxes start at the current month, so the default range is a single month.
        txt月sta.Text = Today.Month
        txt月end.Text = txt月sta.Text

        lblFileName.Text = ""
        ' File names only; Button1_Click adds the folder later.
        StrFileName = "\会計管理IO.csv"
        StrFileNameMstr = "\会計管理MstrIO.csv"

    End Sub
    '
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Dispose()
    End Sub
    '
    Private Sub btnSel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSel.Click

        'フォルダダイアログ・インスタンスを生成
        Dim Dlg As New FolderBrowserDialog
        Dlg.Description = "フォルダを指定してください。"
        '初期選択ディレクトリを、デスクトップに設定
        Dlg.RootFolder = System.Environment.SpecialFolder.Desktop
        '初期選択ディレトクリをCドライブの[Windows]にセット
        Dlg.SelectedPath = "C:\Windows"
        '[新しいフォルダ]ボタンの使用可否[True：表示]
        Dlg.ShowNewFolderButton = True
        If Dlg.ShowDialog(Me) = DialogResult.OK Then
            lblFileName.Text = Dlg.SelectedPath
        End If
    End Sub
    '
    Private Sub Rdo03Shunyu_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Rdo03Shunyu.CheckedChanged
        ' Chk収支 sets the same file name in both branches, so the income/expense choice changes
        ' only the SQL filters, not the file.
        Chk収支()
    End Sub
    '
    Private Sub Rdo04Sishutu_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Rdo04Sishutu.CheckedChanged
        Chk収支()
    End Sub
    '
    Private Sub Chk収支()
        '収支区分
        If Rdo04Sishutu.Checked Then
            StrFileName = "\会計管理IO.csv"
        Else
            StrFileName = "\会計管理IO.csv"
        End If
    End Sub
    '
    Private Sub Chk出し入れ()
        ' Import reads whole files and ignores the date range and income/expense choice, so those
        ' inputs are disabled.
        If Rdo02in.Checked Then
            Label5.Text = "読込フォルダ"
            Rdo03Shunyu.Enabled = False
            Rdo04Sishutu.Enabled = False
            txt年sta.Enabled = False
            txt月sta.Enabled = False
            txt月end.Enabled = False
        Else
            Label5.Text = "出力フォルダ"
            Rdo03Shunyu.Enabled = True
            Rdo04Sishutu.Enabled = True
            txt年sta.Enabled = True
            txt月sta.Enabled = True
            txt月end.Enabled = True
        End If
    End Sub
    '
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        'フォルダ名変換
        Dim wNen As Integer = mdl_nendo
        ' The start month is not tested here; the IsDate check below rejects a bad start month.
        If Not IsNumeric(txt年sta.Text) OrElse Not IsNumeric(txt月end.Text) Then
            MessageBox.Show("日付が正しくありません", "年月日エラー")
            Exit Sub
        End If
        ' The year box is offset by mdl_西暦開始年 to give a calendar year.
        Dim wYmd As Integer = CInt(txt年sta.Text) + mdl_西暦開始年
        If Not IsDate(wYmd & "/" & txt月sta.Text & "/01") Then
            MessageBox.Show("日付が正しくありません", "年月日エラー")
            Exit Sub
        Else
            wkYmdS = CDate(wYmd & "/" & txt月sta.Text & "/01")
        End If
        ' End months 1–3 move to the next calendar year while the start month never does. For
        ' example, start 10 and end 2 in year Y give Y/10/01 to (Y+1)/02/28 or 29.
        If CDbl(txt月end.Text) > 3 Then
            wYmd = CInt(txt年sta.Text) + mdl_西暦開始年
        Else
            wYmd = CInt(txt年sta.Text) + mdl_西暦開始年 + 1
        End If
        If Not IsDate(wYmd & "/" & txt月end.Text & "/01") Then
            MessageBox.Show("日付が正しくありません", "年月日エラー")
            Exit Sub
        Else
            wkYmdE = CDate(wYmd & "/" & txt月end.Text & "/01")
            ' Adding one month and subtracting one day gives the month's last day: end month 2 of
            ' 2024 becomes 2024/03/01 − 1 = 2024/02/29.
            wkYmdE = DateAdd("d", -1, (DateAdd("m", 1, wkYmdE)))
        End If
        ' For example, start 5 and end 4 give Y/05/01 > Y/04/30 and are rejected; start 2 and end
        ' 3 give Y/02/01 to (Y+1)/03/31.
        If wkYmdS > wkYmdE Then
            MessageBox.Show("日付範囲のエラーです(" & wkYmdS.ToShortDateString & " - " & wkYmdE.ToShortDateString & ")", "範囲エラー")
            Exit Sub
        End If

        If lblFileName.Text = "" Then
            MessageBox.Show("フォルダを選択してください")
            Exit Sub
        End If

        'フォルダ指定をトリムする
        lblFileName.Text = lblFileName.Text.Trim()

        ' The file names begin with a backslash, so a folder ending in one (such as a drive root)
        ' would produce a doubled separator.
        If lblFileName.Text.Substring(lblFileName.Text.Length - 1, 1) = "\" Then
            MessageBox.Show("フォルダを選択してください", "エラー")
            Exit Sub
        End If
        'ファイル名追加
        Chk収支()
        StrFileNameMstr = "\会計管理MstrIO.csv"
        StrFileName = lblFileName.Text & StrFileName
        StrFileNameMstr = lblFileName.Text & StrFileNameMstr

        With wdb
            ' Export needs only an existing folder; import needs both CSV files to exist.
            If Rdo01out.Checked Then
                '出力は、指定フォルダを確認する
                If Not System.IO.Directory.Exists(lblFileName.Text) Then
                    MessageBox.Show("指定のフォルダが正しくありません")
                    Exit Sub
                End If

            Else
                '取込は、指定ファイルを確認する
                If Not System.IO.File.Exists(StrFileName) Then
                    MessageBox.Show("指定のフォルダが正しくありません")
                    Exit Sub
                End If
                If Not System.IO.File.Exists(StrFileNameMstr) Then
                    MessageBox.Show("指定のフォルダが正しくありません")
                    Exit Sub
                End If

            End If
            'データ取得するＳＱＬ
            sqlstr = "select * from 会計管理 where 西暦年度=" & (mdl_nendo + mdl_西暦開始年)
            sqlstr &= " and (年月日 between #" & wkYmdS.ToShortDateString & "# and #" & wkYmdE.ToShortDateString & "#)"
            '収入・支出区分指定
            If Rdo03Shunyu.Checked Then
                ' Entries match 収支 by substring, while the master query below uses exact equality.
                sqlstr &= " and (収支 like '%収入%')"
            Else
                sqlstr &= " and (収支 like '%支出%')"
            End If

            'データ抽出
            sqlstr &= " order by SEQ"
            Dim Tbl1 As New DataTable
            Tbl1 = TblDataGet(sqlstr)

            sqlstr = "select * from 会計科目マスタ where 年度=" & (mdl_nendo + mdl_西暦開始年)
            If Rdo03Shunyu.Checked Then
                sqlstr &= " and 収支 = '収入'"
            Else
                sqlstr &= " and 収支 = '支出'"
            End If
            sqlstr &= " order by 会計名コード"

            Dim Tbl2 As New DataTable
            Tbl2 = TblDataGet(sqlstr)

            If Rdo01out.Checked Then
                ' The master is written first. DecKensu is then overwritten, so the message
                ' reports only the entry count.
                DecKensu = fncCsvout(Tbl2, StrFileNameMstr)
                DecKensu = fncCsvout(Tbl1, StrFileName)
                MessageBox.Show(DecKensu.ToString & "件、出力しました")
            Else
                'マスタがＯＫならトラン取り込み
                IntErrCnt = 0
                StrErrCodeName = ""
                ' The master function's return value is discarded. The message reports only the
                ' entry count, or 0 when conflicts blocked the import.
                DecKensu = fncCsvinMstr()
                DecKensu = 0
                ' IntErrCnt and StrErrCodeName are reset before each master import, so only a
                ' conflict found in this import skips the entries.
                If IntErrCnt = 0 Then
                    DecKensu = fncCsvin()
                End If
                MessageBox.Show(DecKensu.ToString & "件、取込しました")
            End If
        End With

    End Sub
    '
    Private Function TblDataGet(ByVal Psql As String) As DataTable
        ' Each call replaces wdb and wTbl. The connection is disposed when the Using block exits,
        ' after read has filled pTable.
        wdb = New clsDB(Psql)
        Using wCn As New OleDb.OleDbConnection
            wCn.ConnectionString = mdl_conn
            wdb.pConn = wCn
            wdb.read()
            wTbl = wdb.pTable
            Return wTbl
        End Using
    End Function
    '
    Private Sub Rdo01out_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Rdo01out.CheckedChanged
        Chk出し入れ()
    End Sub
    '
    Private Sub Rdo02in_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Rdo02in.CheckedChanged
        Chk出し入れ()
    End Sub
    '
    Private Function fncCsvout(ByVal pDt As DataTable, ByVal pFileName As String) As Decimal
        ' False overwrites any existing file. Each row is written as one line with columns in
        ' table order, no header and no quoting, and the function returns the number of lines
        ' written.
        Using sw As New StreamWriter(pFileName, _
                                     False, System.Text.Encoding.GetEncoding("shift_jis"))
            Dim wkStr As String
            fncCsvout = 0
            Dim ii As Integer
            For i As Integer = 0 To pDt.Rows.Count - 1
                wkStr = ""
                For ii = 0 To pDt.Columns.Count - 1
                    If ii = 0 Then
                        wkStr = pDt.Rows(i).Item(ii).ToString.Replace(",", "@@cmm@@")
                    Else
                        wkStr &= "," & pDt.Rows(i).Item(ii).ToString.Replace(",", "@@cmm@@")
                    End If
                Next
                sw.WriteLine(wkStr)
                fncCsvout += 1
            Next
        End Using

    End Function
    '
    Private Function fncCsvin() As Decimal
        Dim pDt As New DataTable
        fncCsvin = 0
        Dim Seqn As Decimal
        Dim rowCounter As Integer
        Using sr As New StreamReader(StrFileName, _
                                    System.Text.Encoding.GetEncoding("shift_jis"))
            Dim tmpStr As String = ""

            ' Sorting by SEQ descending puts the largest SEQ in row 0. The rows are then cleared
            ' and accepted so that pDt keeps only the schema and only the imported rows count as
            ' additions.
            sqlstr = "select * from 会計管理 order by SEQ DESC"
            pDt = TblDataGet(sqlstr)
            If pDt.Rows.Count > 0 Then
                Seqn = pDt.Rows(0).Item("SEQ")
            Else
                Seqn = 0
            End If
            pDt.Rows.Clear()
            pDt.AcceptChanges()
            While sr.Peek > -1
                tmpStr = sr.ReadLine
                rowCounter += 1
                ' Fields are taken by position, so the CSV column order must match the table.
                ' Index 16 is replaced by Seqn + rowCounter; with a maximum of 120 and three
                ' lines, the values are 121, 122 and 123.
                Dim splitStr() As String = tmpStr.Split(",")
                Dim newRow As DataRow = pDt.NewRow
                For i As Integer = 0 To splitStr.Length - 1
                    If i <> 16 Then
                        newRow(i) = splitStr(i).Replace("@@cmm@@", ",")
                    Else
                        newRow(i) = Seqn + rowCounter
                    End If
                Next
                pDt.Rows.Add(newRow)

            End While
        End Using
        '更新
        wdb = New clsDB("select * from 会計管理")
        Using cn As New OleDb.OleDbConnection
            cn.ConnectionString = mdl_conn
            wdb.pConn = cn
            wdb.pTable = pDt.Copy
            wdb.update()
            fncCsvin = wdb.pTable.Rows.Count
        End Using
    End Function
    '
    Private Function fncCsvinMstr() As Decimal
        Dim pDt As New DataTable
        Dim DecKensu As Decimal = 0
        Dim UpdateFlg As Boolean = False
        Dim Seqn As Decimal
        Dim rowCounter As Integer
        Using sr As New StreamReader(StrFileNameMstr, _
                    System.Text.Encoding.GetEncoding("shift_jis"))
            Dim Dt As New DataTable
            Dim tmpStr As String = ""

            ' Dt keeps the existing master rows of the year for lookup through dv. pDt is emptied
            ' and serves as a blank schema for new rows.
            sqlstr = "select * from 会計科目マスタ where 年度=" & (mdl_nendo + mdl_西暦開始年)
            sqlstr &= " order by 会計名コード ASC"
            pDt = TblDataGet(sqlstr)
            Dt = pDt.Copy
            Dim dv As New DataView(Dt)
            pDt.Rows.Clear()
            pDt.AcceptChanges()
            While sr.Peek > -1
                Dim InsFlg As Boolean = False
                Dim ErrFg As Boolean = False
                tmpStr = sr.ReadLine
                Dim splitStr() As String = tmpStr.Split(",")
                ' The code at index 1 is looked up with quotes escaped. An existing code is never
                ' inserted again; if its 項/目/節 differ from indices 3–5, a DB/CSV pair is added to
                ' the conflict text.
                dv.RowFilter = "会計名コード='" & splitStr(1).Replace("'", "''") & "'"
                If dv.Count > 0 Then
                    InsFlg = True
                    If dv(0).Item("項").ToString <> splitStr(3) OrElse _
                       dv(0).Item("目").ToString <> splitStr(4) OrElse _
                       dv(0).Item("節").ToString <> splitStr(5) Then
                        IntErrCnt += 1
                        StrErrCodeName &= "元(DB)：[" & dv(0).Item("会計名コード").ToString & _
                            "][" & dv(0).Item("項").ToString & "," & dv(0).Item("目").ToString & _
                            "," & dv(0).Item("節").ToString & vbCrLf
                        StrErrCodeName &= "  新(csv)：" & splitStr(1) & splitStr(3) & _
                            "," & splitStr(4) & "," & splitStr(5) & vbCrLf
                        ErrFg = True
                    End If
                End If
                dv.RowFilter = ""
                ' A single conflict anywhere in the file blocks writing all new master rows.
                If ErrFg Then UpdateFlg = True

                If Not InsFlg Then
                    Dim newRow As DataRow = pDt.NewRow
                    For i As Integer = 0 To splitStr.Length - 1
                        If i <> 16 Then
                            ' Empty fields are skipped for non-string columns, so they stay DBNull
                            ' instead of failing type conversion.
                            If splitStr(i) <> "" OrElse pDt.Columns(i).DataType Is GetType(String) Then newRow(i) = splitStr(i).Replace("@@cmm@@", ",")
                        Else
                            ' Seqn is never assigned here, so index 16 gets rowCounter, which
                            ' starts at 0 and increases after each inserted row.
                            newRow(i) = Seqn + rowCounter
                        End If
                    Next
                    pDt.Rows.Add(newRow)
                    rowCounter += 1
                End If
            End While

        End Using
        If Not UpdateFlg Then
            '更新
            wdb = New clsDB("select * from 会計科目マスタ")
            Using cn As New OleDb.OleDbConnection
                cn.ConnectionString = mdl_conn
                wdb.pConn = cn
                wdb.pTable = pDt.Copy
                wdb.update()
            End Using
            ' DecKensu stays 0, so this function always returns 0.
            fncCsvinMstr = DecKensu
        Else
            ' IntErrCnt is now above 0, so Button1_Click skips the entry import.
            MessageBox.Show(StrErrCodeName)
        End If

    End Function

End Class
