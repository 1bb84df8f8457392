''' <summary>
''' Replaces the contents of two tables in an Access database with rows read from Shift-JIS CSV
''' files, running one import for each checked box. On load the form proposes a base folder and two
''' file names. Button3 lets the user pick another folder, and Button12 checks that a year has been
''' typed, then runs the import for CheckBox1 and then the one for CheckBox2. Each import reads from
''' the csv subfolder of the base folder and writes to data\Kaikei.mdb under it, deleting the target
''' table and inserting every data row in a single transaction that commits only after the last
''' line. Both imports use the same character scan to hide commas inside quoted fields before a line
''' is split, and each reports a running row count and a final status in its own text boxes.
''' </summary>
Public Class TLfrmMasterCsvInput20


    ''' <summary>
    ''' Module-level command text. Both import functions declare a local sqlstr that hides this
    ''' field, so neither of them reads or writes it.
    ''' </summary>
    Dim sqlstr As String
    Dim wTable As DataTable
    Dim wdb As clsDB


    Dim wCodeInt As Integer
    ''' <summary>
    ''' Declared Integer although prCodeS exposes it as a String, so the property converts in both
    ''' directions: setting "12" stores 12, and a value that is not a number fails in the implicit
    ''' conversion.
    ''' </summary>
    Dim wCodeStr As Integer
    Dim wName As String
    Dim wType As Integer = 0
    Dim wFlg As Boolean = False

    Public Property prCodeI() As Integer
        Get
            prCodeI = wCodeInt
        End Get
        Set(ByVal value As Integer)
            wCodeInt = value
        End Set
    End Property
    Public Property prCodeS() As String
        Get
            prCodeS = wCodeStr
        End Get
        Set(ByVal value As String)
            wCodeStr = value
        End Set
    End Property

    Public ReadOnly Property prName As String
        Get
            prName = wName
        End Get
    End Property

    Public Property prType() As Integer
        Get
            prType = wType
        End Get
        Set(ByVal value As Integer)
            wType = value
        End Set
    End Property

    ''' <summary>
    ''' Fills the defaults before the form is shown: the base folder, the two CSV names that
    ''' CheckBox1 and CheckBox2 import, and empty count and status boxes for all seven rows.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Kept with its trailing backslash because each import builds the CSV path by appending
        ' "csv\" and the file name straight onto this text.
        TxFilePath.Text = "c:\MelneZo\"

        TxFileName1.Text = "Hybk500.csv"
        TxFileName2.Text = "Kaik500.csv"
        ' Rows 3 to 7 start blank, and Button12 runs no import for their check boxes.
        TxFileName3.Text = ""
        TxFileName4.Text = ""
        TxFileName5.Text = ""
        TxFileName6.Text = ""
        TxFileName7.Text = ""

        ' Counts and status messages start empty, so each row shows only what the imports of this
        ' session write.
        TxFileCount1.Text = ""
        TxFileCount2.Text = ""
        TxFileCount3.Text = ""
        TxFileCount4.Text = ""
        TxFileCount5.Text = ""
        TxFileCount6.Text = ""
        TxFileCount7.Text = ""

        TxFileCpyMsg1.Text = ""
        TxFileCpyMsg2.Text = ""
        TxFileCpyMsg3.Text = ""
        TxFileCpyMsg4.Text = ""
        TxFileCpyMsg5.Text = ""
        TxFileCpyMsg6.Text = ""
        TxFileCpyMsg7.Text = ""



    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub FolderBrowserDialog1_HelpRequest(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FolderBrowserDialog1.HelpRequest

    End Sub

    ''' <summary>
    ''' Replaces the base folder only when the dialog is confirmed; cancelling keeps the current
    ''' text.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If FolderBrowserDialog1.ShowDialog = DialogResult.OK Then
            ' SelectedPath of an ordinary folder has no trailing backslash, and the imports
            ' concatenate "csv\" directly after this value, so one is added here.
            TxFilePath.Text = FolderBrowserDialog1.SelectedPath.ToString & "\"
        End If
    End Sub


    '                　                ***************************************************
    '                                 ***************************************************
    '                                 *********                           ***************
    '                                 ********* H25年度 会計科目マスタ作成 ***************
    '                                 *********                           ***************
    '                                 ***************************************************
    '                                 ***************************************************
    Private Function Hybk500tbl_インポート() As Boolean
        ' Rebuilds 会計科目マスタ from the file named in TxFileName1. Each accepted CSV line becomes one
        ' row, with the start year and month worked out from column 0 and the text columns
        ' restored after the quote scan. Returns True after the commit, and False when a file
        ' location error is caught or a row has more than 14 columns; Button12_Click ignores the
        ' result.
        Dim wCsvRec As String    'CSVレコード
        Dim wBreak As String
        Dim wColmun() As String  'データ配列

        Dim itmX As Integer     '個数カウント

        ' These row values live outside the loop. Every accepted row overwrites columns 0 to 13,
        ' because short rows are padded first.
        Dim Ctl項 As String = ""
        Dim Ctl項１ As String = ""
        Dim Ctl項２ As String = ""
        Dim Ctl開始月 As String

        Dim Ctl同一通帳管理区分 As String = ""

        Dim stt As String

        Dim wR As Integer        '行 カウント
        ' wR is the character position in the line. wC serves as the inner scan position while a
        ' line is rewritten, then as the column index in the Case loop.
        Dim wC As Integer        '列 カウント
        Dim wD As String         'データー格納用
        Dim F前区切り As String  '　項目の前の区切り：,"
        Dim F後区切り As String  '　項目の後の区切り：",

        Dim wi As String
        Dim sqlstr As String

        Dim 年度 As String
        Dim 会計発生月 As Integer, 会計発生年 As Integer
        Dim XX目 As String = ""                 '目名
        Dim XX節 As String = ""                 '節名

        Dim 収支 As Integer
        Dim 交付税算入フラグ As Integer
        Dim 新規追加フラグ As Integer
        Dim 繰戻フラグ As Integer
        Dim 国コロフラグ As Integer
        Dim 依頼可フラグ As Integer
        Dim Ls連絡事項フラグ As Integer

        ' Only drive, directory and file-not-found errors are caught here. A parse or database
        ' error goes up to Button12_Click, and the DELETE is rolled back with the transaction.
        Try


            Dim PathStr As String     'csv File パス
            Dim FileName As String    'csv FIleName

            'File.TxFileName_ReadOnlyチェック用
            Dim wCsvPath As String
            Dim wCsvFileNm As String

            wCsvPath = TxFilePath.Text
            wCsvFileNm = TxFileName1.Text

            'Pathあり
            Dim chrArrayPathStr() As Char = wCsvPath
            Dim chrArrayFileName() As Char = wCsvFileNm

            ' PathStr and FileName hold the same text as the two boxes. The reader opens PathStr &
            ' "csv\" & FileName, for example c:\MelneZo\csv\Hybk500.csv with the defaults.
            PathStr = New String(chrArrayPathStr)
            FileName = New String(chrArrayFileName)
            ' -------------------------------------------------------------------------------------------------------------------------

            Using Conn1 As New OleDb.OleDbConnection  ' 出力先.mdbファイル パスあり　接続子　Object
            Dim connIn As New OleDb.OleDbConnection  ' csvファイル パスあり　接続子　Object


            'CsvデータをRead用に開く-------------------------------------------------------------------------------------------------------------
            Using MySt As New System.IO.StreamReader(PathStr.ToString & "csv\" & FileName.ToString, System.Text.Encoding.GetEncoding("shift_jis"))

            ' Closing a connection that was never opened does nothing; the connection string has
            ' to be set before the Open below.
            Conn1.Close()

            sqlstr = ""
            ' The Jet 4.0 OLE DB provider opens the .mdb file. Both values are wrapped in double
            ' quotes inside the connection string.
            sqlstr = sqlstr & "Provider=""Microsoft.Jet.OLEDB.4.0"";"

            ' The database path is read from the box again and joined with \data\Kaikei.mdb, so
            ' the CSV and the database share one base folder.
            sqlstr = sqlstr & "Data Source=""" & TxFilePath.Text & "\data\Kaikei.mdb" & """;"

            Conn1.ConnectionString = sqlstr

            ' The connection is opened after the StreamReader is created, so a missing CSV is
            ' reported by the catches below before the database is touched.
            Conn1.Open()


            ' The whole table is emptied before the first row is parsed. The DELETE and the inserts
            ' share one transaction, so a failure part way through leaves the table as it was.
            Dim tx As OleDb.OleDbTransaction = Conn1.BeginTransaction()
            sqlstr = ""
            sqlstr = sqlstr & "DELETE * FROM 会計科目マスタ"



            ' This one command object is bound to the connection and the transaction. It runs the
            ' DELETE now and is then given each INSERT text in turn inside the loop.
            Dim cmd1Ins As New OleDb.OleDbCommand(sqlstr, Conn1, tx)
            cmd1Ins.ExecuteNonQuery()


            'データの読み込み

            wCsvRec = MySt.ReadLine
            ' itmX counts only the rows that are inserted. Header lines and lines with an empty
            ' first column are not counted.
            itmX = 0

            ' VB string comparison treats Nothing as equal to "", so the loop ends at the end of
            ' the file and also at the first empty line, even if more lines follow it.
            Do While wCsvRec <> ""

                ' Per-line state is reset here. wD collects the rewritten line and wi one quoted
                ' field, while the two delimiters mark where a quoted field opens (a comma then a
                ' quote) and closes (a quote then a comma).
                F前区切り = ",""" : F後区切り = """," : wC = 0 : wD = "" : wi = "" : wBreak = ""

                ' Copies the line into wD one character at a time, except that each quoted field
                ' has its inner commas replaced, so the Split on commas below keeps the field
                ' whole.
                For wR = 1 To Len(wCsvRec)
                    wC = wC + 1
                    ' Only a quote that follows a comma opens a quoted field; a quote at the very
                    ' start of the line is copied as an ordinary character.
                    If Mid(wCsvRec, wR, 2).ToString = F前区切り.ToString Then '項目の前の区切り；,""に当たれば
                        ' The comma before the quote is kept as the column separator, and wR then
                        ' moves onto the opening quote.
                        wD = wD & Mid(wCsvRec, wR, 1).ToString
                        wR = wR + 1                                 '　項目の前の区切り　飛ばし

                        ' Scans from the opening quote to a quote followed by a comma, collecting
                        ' both quotes into wi. If no such pair is found, the field runs to the end
                        ' of the line, as happens for a quoted last column.
                        For wC = wR To Len(wCsvRec)                 '項目の後の区切りに当たるまで
                            If Mid(wCsvRec, wC, 2).ToString = F後区切り.ToString Then
                                wi = wi + Mid(wCsvRec, wC, 1)
                                Exit For
                            Else
                                wi = wi + Mid(wCsvRec, wC, 1)
                            End If
                        Next
                        wBreak = Replace(wi, ",", "@split@")        '項目の区切りの判別をはずすため、項目区切りをここで入れ替え
                        wi = ""
                        wD = wD & wBreak
                        wBreak = ""
                        ' wR is set to the closing quote, so the outer Next moves to the comma
                        ' after it. That comma is then copied, or it opens the next quoted field.
                        wR = wC
                    Else
                        wD = wD & Mid(wCsvRec, wR, 1).ToString      '項目の区切りのない文字の転記
                    End If
                Next

                wColmun = Split(wD, ",")

                '先頭項目が空または見出しの場合を読み飛ばす
                If String.IsNullOrEmpty(wColmun(0)) Or wColmun(0).ToString = "会計年度開始月" Then

                Else
                    itmX = itmX + 1
                    ' A short row is padded, so its missing columns take the empty-column values
                    ' below rather than the previous row's.
                    If UBound(wColmun) < 13 Then ReDim Preserve wColmun(13)
                    ' Each column index selects its own Case. A padded row always reaches index
                    ' 13, and any index above 13 ends the import.
                    For wC = 0 To UBound(wColmun) ' 配列の要素数はUBound
                        Select Case wC
                            '　年月、名称
                            Case 0
                                ' Column 0 gives the month stored in [開始月] and the year stored in
                                ' [年度]. Quote marks are removed before the length is tested.
                                If Not String.IsNullOrEmpty(wColmun(wC)) Then

                                    stt = Replace(Replace(wColmun(wC).ToString, "@split@", ","), """", "")
                                    Ctl開始月 = stt

                                    ' The length test uses the value with its quote marks
                                    ' removed. A 4-character value is two-digit
                                    ' year plus month: "2504" gives year 25 + 1988 = 2013, month
                                    ' 4.
                                    If Ctl開始月.Length = 4 Then '年月でSPACEでつながっている。
                                        年度 = Integer.Parse(CDbl(Mid(Ctl開始月, 1, 2)) + 1988)
                                        会計発生年 = 年度
                                        年度 = Integer.Parse(Mid(Ctl開始月, 3, 2))
                                        会計発生月 = 年度
                                    Else
                                        ' Six characters are a four-digit year followed by the
                                        ' month: "201304" gives year 2013 and month 4.
                                        If Ctl開始月.Length = 6 Then '年月でSPACEとれている。
                                            年度 = Integer.Parse(Mid(Ctl開始月, 1, 4))
                                            会計発生年 = 年度
                                            年度 = Integer.Parse(Mid(Ctl開始月, 5, 2))
                                            会計発生月 = 年度
                                        Else
                                            ' Ctl開始月  <> 4 and >6
                                            Ctl開始月 = ""
                                            会計発生年 = txt年度.Text + mdl_西暦開始年
                                            会計発生月 = 4
                                        End If

                                    End If
                                Else
                                    ' An empty column, like a value that is neither 4 nor 6
                                    ' characters long, falls back to month 4 and a year computed
                                    ' from txt年度 and mdl_西暦開始年.
                                    Ctl開始月 = ""
                                    会計発生年 = txt年度.Text + mdl_西暦開始年
                                    会計発生月 = 4

                                End If

                            Case 1
                                ' Text columns 1 to 5 and 7 put back the commas hidden by the scan
                                ' and drop the quote marks, so a quoted "A@split@B" becomes A,B.
                                If Not String.IsNullOrEmpty(wColmun(wC)) Then
                                    stt = Replace(Replace(wColmun(wC).ToString, "@split@", ","), """", "")
                                    Ctl項１ = stt
                                Else
                                    ' An empty text column stores the string "0", because
                                    ' assigning 0 to a String variable converts it.
                                    Ctl項１ = 0
                                End If
                            Case 2
                                If Not String.IsNullOrEmpty(wColmun(wC)) Then
                                    stt = Replace(Replace(wColmun(wC).ToString, "@split@", ","), """", "")
                                    Ctl項２ = stt
                                Else
                                    Ctl項２ = 0
                                End If
                            Case 3
                                If Not String.IsNullOrEmpty(wColmun(wC)) Then
                                    stt = Replace(Replace(wColmun(wC).ToString, "@split@", ","), """", "")
                                    Ctl項 = stt
                                Else
                                    Ctl項 = 0
                                End If
                            Case 4
                                If Not String.IsNullOrEmpty(wColmun(wC)) Then
                                    stt = Replace(Replace(wColmun(wC).ToString, "@split@", ","), """", "")
                                    XX目 = stt
                                Else
                                    XX目 = 0
                                End If
                            Case 5
                                If Not String.IsNullOrEmpty(wColmun(wC)) Then
                                    stt = Replace(Replace(wColmun(wC).ToString, "@split@", ","), """", "")
                                    XX節 = stt
                                Else
                                    XX節 = 0
                                End If
                            Case 6
                                ' Numeric columns 6 and 8 to 13 are parsed as written, without
                                ' removing quotes or @split@ markers. A quoted or non-numeric
                                ' value makes Integer.Parse throw a FormatException, which none of
                                ' the catches here handle.
                                If Not String.IsNullOrEmpty(wColmun(wC)) Then
                                    収支 = Integer.Parse(wColmun(wC))
                                Else
                                    収支 = 0
                                End If

                            Case 7
                                If Not String.IsNullOrEmpty(wColmun(wC)) Then
                                    stt = Replace(Replace(wColmun(wC).ToString, "@split@", ","), """", "")
                                    Ctl同一通帳管理区分 = stt
                                Else
                                    Ctl同一通帳管理区分 = 0
                                End If

                            Case 8
                                If Not String.IsNullOrEmpty(wColmun(wC)) Then
                                    交付税算入フラグ = Integer.Parse(wColmun(wC))
                                Else
                                    交付税算入フラグ = 0
                                End If
                            Case 9
                                If Not String.IsNullOrEmpty(wColmun(wC)) Then
                                    新規追加フラグ = Integer.Parse(wColmun(wC))
                                Else
                                    新規追加フラグ = 0
                                End If
                            Case 10
                                If Not String.IsNullOrEmpty(wColmun(wC)) Then
                                    繰戻フラグ = Integer.Parse(wColmun(wC))
                                Else
                                    繰戻フラグ = 0
                                End If
                            Case 11
                                If Not String.IsNullOrEmpty(wColmun(wC)) Then
                                    国コロフラグ = Integer.Parse(wColmun(wC))
                                Else
                                    国コロフラグ = 0
                                End If
                            Case 12
                                If Not String.IsNullOrEmpty(wColmun(wC)) Then
                                    依頼可フラグ = Integer.Parse(wColmun(wC))
                                Else
                                    依頼可フラグ = 0
                                End If
                            Case 13
                                If Not String.IsNullOrEmpty(wColmun(wC)) Then
                                    Ls連絡事項フラグ = Integer.Parse(wColmun(wC))
                                Else
                                    Ls連絡事項フラグ = 0
                                End If
                            ' The first column beyond index 13 stops the import; nothing is committed.
                            Case Else
                                ' The message shows the whole raw line and the index of the first
                                ' extra column, counting from 0, so a 15-column row reports column
                                ' 14.
                                MsgBox("既定のCSVフォーマットでは無いようです。" & vbLf & vbLf & _
                                       wCsvRec & "行 " & wC & "列" & vbLf & vbLf & _
                                       "処理を中止します。", MsgBoxStyle.Information, "確認")
                                Return False
                        End Select
                    Next

                    'insert into　Table　(FieldName) VALUES('FieldValue')
                    sqlstr = ""

                    sqlstr = sqlstr & "INSERT INTO [会計科目マスタ] "
                    ' Eleven columns are listed but only ten placeholders follow, because [備考] is
                    ' filled by the literal empty string.
                    sqlstr = sqlstr & "([開始月],[会計名コード],[会計名],[項],[目],[節],[収支],[同一通帳管理],[備考],[項１],[年度]) "

                    sqlstr = sqlstr & "VALUES "

                    sqlstr = sqlstr & "(?"
                    sqlstr = sqlstr & ",?"
                    sqlstr = sqlstr & ",?"
                    sqlstr = sqlstr & ",?"
                    sqlstr = sqlstr & ",?"
                    sqlstr = sqlstr & ",?"
                    sqlstr = sqlstr & ",?"
                    sqlstr = sqlstr & ",?"
                    sqlstr = sqlstr & ",''"
                    sqlstr = sqlstr & ",?"
                    sqlstr = sqlstr & ",?"
                    sqlstr = sqlstr & ")"

                    ' The same command object is reused for every row, so its parameter list is
                    ' cleared before this row's values are added.
                    cmd1Ins.CommandText = sqlstr
                    cmd1Ins.Parameters.Clear()
                    ' OleDb binds by position, not by the "?" name, so the values fill the
                    ' placeholders in the order they are added. [開始月] gets 会計発生月, [会計名コード] Ctl項１,
                    ' both [会計名] and [項] Ctl項２, [目] Ctl項, [節] XX目, [収支] XX節, [同一通帳管理] Ctl同一通帳管理区分,
                    ' [項１] the first character of Ctl項１, and [年度] 会計発生年.
                    cmd1Ins.Parameters.AddWithValue("?", 会計発生月)
                    cmd1Ins.Parameters.AddWithValue("?", Ctl項１)
                    cmd1Ins.Parameters.AddWithValue("?", Ctl項２)
                    cmd1Ins.Parameters.AddWithValue("?", Ctl項２)  '補正ロジック
                    cmd1Ins.Parameters.AddWithValue("?", Ctl項)
                    cmd1Ins.Parameters.AddWithValue("?", XX目)
                    cmd1Ins.Parameters.AddWithValue("?", XX節)
                    cmd1Ins.Parameters.AddWithValue("?", Ctl同一通帳管理区分)
                    ' Only the first character of the code goes to [項１]. An empty column 1 has
                    ' already become "0", so in that case it sends "0".
                    cmd1Ins.Parameters.AddWithValue("?", Ctl項１.Substring(0, 1))
                    cmd1Ins.Parameters.AddWithValue("?", 会計発生年)
                    cmd1Ins.ExecuteNonQuery()

                End If
                ' The next line is read before the count is shown, so the count on screen matches
                ' the rows inserted so far.
                wCsvRec = MySt.ReadLine
                ' The format "#,##0" adds thousands separators, so 1234 rows show as "1,234件".
                TxFileCount1.Text = Format(itmX, "#,##0") & "件"
                ' Refresh repaints the box at once. The loop runs on the UI thread, so the form
                ' would otherwise not redraw until the import ends.
                TxFileCount1.Refresh()
            Loop
            ' The reader is closed here on this path, and by End Using on any other.
            MySt.Close()
            ' The DELETE and all inserts become visible together here. A return from inside the
            ' loop never reaches this call.
            tx.Commit()
            End Using
            End Using
            '*************************************************************************************************************************************
            TxFileCpyMsg1.Text = "取込処理 終了"
            TxFileCount1.Refresh()
            Return True
        Catch ex As System.IO.DriveNotFoundException
            ' These catches cover the StreamReader failing to open the CSV. Only the
            ' file-not-found case also marks the row's status box as failed.
            MsgBox(TxFilePath.Text & vbLf & vbLf & "ドライブが見つかりませんでした。", MsgBoxStyle.Information, "確認")
            Return False
        Catch ex As System.IO.DirectoryNotFoundException
            MsgBox(TxFilePath.Text & vbLf & vbLf & "ディレクトリが見つかりませんでした。", MsgBoxStyle.Information, "確認")
            Return False
        Catch ex As System.IO.FileNotFoundException
            ' The message shows the full CSV path that was tried, built the same way as the path
            ' given to the reader.
            MsgBox(TxFilePath.Text & "csv\" & TxFileName1.Text & vbLf & vbLf & "ファイルが見つかりませんでした。", MsgBoxStyle.Information, "確認")
            TxFileCpyMsg1.Text = "取込処理 失敗"
            TxFileCount1.Refresh()
            Return False
        End Try
    End Function

    '                　                ***************************************************
    '                                 ***************************************************
    '                                 *********                           ***************
    '                                 ********* R4年度 会計管理マスタ作成 ***************
    '                                 *********                           ***************
    '                                 ***************************************************
    '                                 ***************************************************
    Private Function Kaik500tbl_インポート() As Boolean

        ' Rebuilds 会計管理 from the file named in TxFileName2, one row per accepted CSV line of up to
        ' 35 columns, and adds to each row an era name looked up in 元号マスタ for that row's year.
        ' Returns True after the commit, and False on a caught file location error or a row wider
        ' than 35 columns; Button12_Click ignores the result.
        Dim wCsvRec As String    'CSVレコード
        Dim wBreak As String
        Dim wColmun() As String  'データ配列

        Dim wR As Integer        '行 カウント
        Dim wC As Integer        '列 カウント
        Dim wD As String         'データー格納用

        ' Counts the inserted rows and also supplies each row's SEQ value, so SEQ runs 1, 2, 3 in
        ' file order over the accepted lines only.
        Dim itmX As Long     '個数カウント

        Dim F前区切り As String  '　項目の前の区切り：,"
        Dim F後区切り As String  '　項目の後の区切り：",

        Dim wi As String
        Dim wStr As String
        Dim stt As String = ""
        Dim sqlstr As String

        ' These row values are declared outside the loop and are not reset for each line. This
        ' import does no padding, so a row shorter than 35 columns leaves the later variables
        ' holding the previous row's values, or their defaults on the first row.
        Dim key年度 As Integer
        Dim 会計発生年 As Integer  '集計学習用に期間集計をするため年を加える。　20140116
        Dim 会計発生月 As Integer
        Dim 会計発生日 As Integer
        Dim 会計日付 As Date
        Dim Ctl調書 As String
        Dim 会計支出更正調書_事業数 As Integer
        Dim 会計法 As String = ""
        Dim 会計科目名称 As String = ""
        Dim 支払先名称 As String = ""
        Dim 項１ As String = ""
        Dim 項 As String = ""
        Dim Ctl項再掲 As Integer
        Dim 月項 As Integer
        Dim 当初予算 As Integer
        Dim 取込可否 As Integer
        Dim 摘要 As String = ""
        Dim 支払先 As String = ""

        Dim 予算額 As Double
        Dim 収入額 As Double
        Dim 支出額 As Double
        Dim 予算残額 As Double
        Dim 通帳残額 As Double
        Dim key訂正フラグ As Integer
        Dim key会計法フラグ As Integer
        Dim key年月日 As Integer
        Dim 当初予算額 As Double
        Dim 増減予算額 As Double
        Dim 前年度比較 As String
        Dim 同一通帳管理 As String = ""
        Dim 前年度予算額 As Double
        Dim 比較増減 As Double
        Dim 新規追加フラグ As String
        Dim key取込可否 As Integer
        Dim key西暦年 As Integer
        Dim 予算取込フラグ As Long


        ' Holds the era name found for key西暦年; it is set for every accepted row before that row's
        ' insert.
        Dim ThisGengou As String
        Dim dr1 As OleDb.OleDbDataReader
        ' Only drive, directory and file-not-found errors are caught. A parse, date or database
        ' error leaves the method before the commit, and the open transaction goes with the
        ' disposed connection.
        Try
            Dim PathStr As String     'csv File パス
            Dim FileName As String    'csv FIleName

            'File.TxFileName_ReadOnlyチェック用
            Dim wCsvPath As String
            Dim wCsvFileNm As String

            wCsvPath = TxFilePath.Text
            wCsvFileNm = TxFileName2.Text

            'Pathあり
            Dim chrArrayPathStr() As Char = wCsvPath
            Dim chrArrayFileName() As Char = wCsvFileNm

            PathStr = New String(chrArrayPathStr)
            FileName = New String(chrArrayFileName)
            ' -------------------------------------------------------------------------------------------------------------------------

            Using Conn1 As New OleDb.OleDbConnection
            Dim connIn As New OleDb.OleDbConnection
            'CsvデータをRead用に開く-------------------------------------------------------------------------------------------------------------
            Using MySt As New System.IO.StreamReader(PathStr.ToString() & "csv\" & FileName.ToString, System.Text.Encoding.GetEncoding("shift_jis"))

            Conn1.Close()
            sqlstr = ""
            sqlstr = sqlstr & "Provider=""Microsoft.Jet.OLEDB.4.0"";"
            ' This is the same database as the other import: data\Kaikei.mdb under the base
            ' folder, opened through the Jet 4.0 OLE DB provider after the CSV reader has been
            ' created.
            sqlstr = sqlstr & "Data Source=""" & TxFilePath.Text & "\data\Kaikei.mdb" & """;"

            Conn1.ConnectionString = sqlstr
            Conn1.Open()


            ' 会計管理 is emptied in full before any CSV row is read, in the transaction that is
            ' committed after the last row.
            Dim tx As OleDb.OleDbTransaction = Conn1.BeginTransaction()
            sqlstr = ""
            sqlstr = sqlstr & "DELETE * FROM 会計管理"


            ' The command created for the DELETE is reused for each row's era lookup and insert,
            ' all under the same transaction.
            Dim cmd1Ins As New OleDb.OleDbCommand(sqlstr, Conn1, tx)
            cmd1Ins.ExecuteNonQuery()


            'データの読み込み

            wCsvRec = MySt.ReadLine
            itmX = 0

            ' Ends at the end of the file or at the first empty line, because VB compares a
            ' Nothing string as equal to "".
            Do While wCsvRec <> ""

                ' The line is rewritten by the same scan as in Hybk500tbl_インポート: commas inside
                ' quoted fields become @split@, so the Split below keeps each field whole.
                F前区切り = ",""" : F後区切り = """," : wC = 0 : wD = "" : wi = "" : wBreak = ""

                For wR = 1 To Len(wCsvRec)
                    wC = wC + 1
                    If Mid(wCsvRec, wR, 2).ToString = F前区切り.ToString Then '項目の前の区切り；,""に当たれば
                        wD = wD & Mid(wCsvRec, wR, 1).ToString
                        wR = wR + 1                                 '　項目の前の区切り　飛ばし

                        For wC = wR To Len(wCsvRec)                 '項目の後の区切りに当たるまで
                            If Mid(wCsvRec, wC, 2).ToString = F後区切り.ToString Then
                                wi = wi + Mid(wCsvRec, wC, 1)
                                Exit For
                            Else
                                wi = wi + Mid(wCsvRec, wC, 1)
                            End If
                        Next
                        wBreak = Replace(wi, ",", "@split@")        '項目の区切りの判別をはずすため、項目区切りをここで入れ替え
                        wi = ""
                        wD = wD & wBreak
                        wBreak = ""
                        wR = wC
                    Else
                        wD = wD & Mid(wCsvRec, wR, 1).ToString      '項目の区切りのない文字の転記
                    End If
                Next

                wColmun = Split(wD, ",")

                '先頭項目が空または見出しの場合を読み飛ばす
                If String.IsNullOrEmpty(wColmun(0)) Or wColmun(0).ToString = "年度" Then

                Else
                    itmX = itmX + 1
                    ' Columns are read up to the row's own last index. Indexes 0 to 34 are fields,
                    ' and a 36th column ends the import.
                    For wC = 0 To UBound(wColmun) ' 配列の要素数はUBound
                        Select Case wC
                            '　年月、名称
                            Case 0
                                If Not String.IsNullOrEmpty(wColmun(wC)) Then
                                    ' Integer columns are parsed from the raw text, so a quoted
                                    ' value makes Integer.Parse throw, and so does any text that
                                    ' is not a number.
                                    key年度 = Integer.Parse(wColmun(wC))
                                Else
                                    key年度 = 0
                                End If
                            Case 1
                                If Not String.IsNullOrEmpty(wColmun(wC)) Then
                                    会計発生年 = Integer.Parse(wColmun(wC))
                                Else
                                    会計発生年 = 0
                                End If
                            Case 2
                                If Not String.IsNullOrEmpty(wColmun(wC)) Then
                                    会計発生月 = Integer.Parse(wColmun(wC))
                                Else
                                    会計発生月 = 0
                                End If
                            Case 3
                                If Not String.IsNullOrEmpty(wColmun(wC)) Then
                                    会計発生日 = Integer.Parse(wColmun(wC))
                                Else
                                    会計発生日 = 0
                                End If
                            Case 4
                                If Not String.IsNullOrEmpty(wColmun(wC)) Then
                                    ' Six digits are a two-digit year plus month and day, and the
                                    ' year has 1988 added. Date.Parse then reads the result using
                                    ' the current culture's rules.
                                    If wColmun(wC).Length = 6 Then
                                        '年月でSPACEとれている。
                                        wStr = CDbl(Mid(wColmun(wC), 1, 2)) + 1988
                                        ' For "250401", 25 + 1988 = 2013, which gives
                                        ' "2013/04/01".
                                        stt = wStr & "/" & Mid(wColmun(wC), 3, 2) & "/" & Mid(wColmun(wC), 5, 2)
                                    Else
                                        ' Eight digits are already year, month and day: "20130401"
                                        ' gives "2013/04/01". Any other length is parsed as
                                        ' written, without its quote marks.
                                        If wColmun(wC).Length = 8 Then
                                            '年月でSPACEとれている。
                                            stt = Mid(wColmun(wC), 1, 4) & "/" & Mid(wColmun(wC), 5, 2) & "/" & Mid(wColmun(wC), 7, 2)
                                        Else
                                            stt = Replace(wColmun(wC), """", "")
                                        End If
                                    End If
                                    会計日付 = Date.Parse(stt)
                                Else
                                    会計日付 = Nothing
                                End If
                            Case 5
                                If Not String.IsNullOrEmpty(wColmun(wC)) Then
                                    ' Columns 5, 7 to 11, 28 and 29 are copied as raw text, so any
                                    ' quotes and @split@ markers left by the scan stay in the
                                    ' value.
                                    Ctl調書 = wColmun(wC).ToString
                                Else
                                    Ctl調書 = ""
                                End If
                            Case 6
                                If Not String.IsNullOrEmpty(wColmun(wC)) Then
                                    会計支出更正調書_事業数 = Integer.Parse(wColmun(wC))
                                Else
                                    会計支出更正調書_事業数 = 0
                                End If

                            Case 7
                                ' An empty column here, and in columns 8 to 10, 16, 17 and 32,
                                ' stores the string "0" rather than an empty string.
                                If Not String.IsNullOrEmpty(wColmun(wC)) Then
                                    会計法 = wColmun(wC)
                                Else
                                    会計法 = 0
                                End If

                            Case 8
                                If Not String.IsNullOrEmpty(wColmun(wC)) Then
                                    会計科目名称 = wColmun(wC).ToString
                                Else
                                    会計科目名称 = 0
                                End If
                            Case 9
                                If Not String.IsNullOrEmpty(wColmun(wC)) Then
                                    支払先名称 = wColmun(wC).ToString
                                Else
                                    支払先名称 = 0
                                End If
                            Case 10
                                If Not String.IsNullOrEmpty(wColmun(wC)) Then
                                    項１ = wColmun(wC).ToString
                                Else
                                    項１ = 0
                                End If

                            Case 11
                                If Not String.IsNullOrEmpty(wColmun(wC)) Then
                                    項 = wColmun(wC).ToString
                                Else
                                    項 = ""
                                End If
                            Case 12
                                If Not String.IsNullOrEmpty(wColmun(wC)) Then
                                    Ctl項再掲 = Integer.Parse(wColmun(wC))
                                Else
                                    Ctl項再掲 = 0
                                End If
                            Case 13
                                If Not String.IsNullOrEmpty(wColmun(wC)) Then
                                    月項 = Integer.Parse(wColmun(wC))
                                Else
                                    月項 = 0
                                End If
                            Case 14
                                If Not String.IsNullOrEmpty(wColmun(wC)) Then
                                    当初予算 = Integer.Parse(wColmun(wC))
                                Else
                                    当初予算 = 0
                                End If
                            Case 15
                                ' 取込可否 is an Integer, so the text is converted on assignment, and
                                ' a non-numeric value throws an InvalidCastException.
                                If Not String.IsNullOrEmpty(wColmun(wC)) Then
                                    取込可否 = wColmun(wC).ToString
                                Else
                                    取込可否 = 0
                                End If
                            Case 16
                                If Not String.IsNullOrEmpty(wColmun(wC)) Then
                                    ' Descriptions and payee names restore the commas hidden by
                                    ' the scan and drop the quote marks.
                                    stt = Replace(Replace(wColmun(wC).ToString, "@split@", ","), """", "")
                                    摘要 = stt
                                Else
                                    摘要 = 0
                                End If
                            Case 17
                                If Not String.IsNullOrEmpty(wColmun(wC)) Then
                                    stt = Replace(Replace(wColmun(wC).ToString, "@split@", ","), """", "")
                                    支払先 = stt
                                Else
                                    支払先 = 0
                                End If

                            Case 18
                                If Not String.IsNullOrEmpty(wColmun(wC)) Then
                                    ' Amount columns remove the @split@ markers instead of
                                    ' restoring the commas, which strips thousands separators: a
                                    ' quoted "1,234,000" becomes 1234000 for Double.Parse.
                                    wStr = Replace(Replace(wColmun(wC).ToString, "@split@", ""), """", "")
                                    予算額 = Double.Parse(wStr)
                                Else
                                    予算額 = 0
                                End If
                            Case 19
                                If Not String.IsNullOrEmpty(wColmun(wC)) Then
                                    wStr = Replace(Replace(wColmun(wC).ToString, "@split@", ""), """", "")
                                    収入額 = Double.Parse(wStr)
                                Else
                                    収入額 = 0
                                End If
                            Case 20
                                If Not String.IsNullOrEmpty(wColmun(wC)) Then
                                    wStr = Replace(Replace(wColmun(wC).ToString, "@split@", ""), """", "")
                                    支出額 = Double.Parse(wStr)
                                Else
                                    支出額 = 0
                                End If
                            Case 21
                                If Not String.IsNullOrEmpty(wColmun(wC)) Then
                                    wStr = Replace(Replace(wColmun(wC).ToString, "@split@", ""), """", "")
                                    予算残額 = Double.Parse(wStr)
                                Else
                                    予算残額 = 0
                                End If
                            Case 22
                                If Not String.IsNullOrEmpty(wColmun(wC)) Then
                                    wStr = Replace(Replace(wColmun(wC).ToString, "@split@", ""), """", "")
                                    通帳残額 = Double.Parse(wStr)
                                Else
                                    通帳残額 = 0
                                End If


                            Case 23
                                If Not String.IsNullOrEmpty(wColmun(wC)) Then
                                    ' Flag and key columns 23 to 25, 33 and 34 are parsed directly
                                    ' as integers, and an empty one gives 0.
                                    key訂正フラグ = Integer.Parse(wColmun(wC))
                                Else
                                    key訂正フラグ = 0
                                End If
                            Case 24
                                If Not String.IsNullOrEmpty(wColmun(wC)) Then
                                    key会計法フラグ = Integer.Parse(wColmun(wC))
                                Else
                                    key会計法フラグ = 0
                                End If
                            Case 25
                                If Not String.IsNullOrEmpty(wColmun(wC)) Then
                                    key年月日 = Integer.Parse(wColmun(wC))
                                Else
                                    key年月日 = 0
                                End If

                            Case 26
                                If Not String.IsNullOrEmpty(wColmun(wC)) Then
                                    wStr = Replace(Replace(wColmun(wC).ToString, "@split@", ""), """", "")
                                    当初予算額 = Double.Parse(wStr)
                                Else
                                    当初予算額 = 0
                                End If
                            Case 27
                                If Not String.IsNullOrEmpty(wColmun(wC)) Then
                                    wStr = Replace(Replace(wColmun(wC).ToString, "@split@", ""), """", "")
                                    増減予算額 = Double.Parse(wStr)
                                Else
                                    増減予算額 = 0
                                End If
                            Case 28
                                If Not String.IsNullOrEmpty(wColmun(wC)) Then
                                    前年度比較 = wColmun(wC).ToString
                                Else
                                    前年度比較 = ""
                                End If
                            Case 29
                                If Not String.IsNullOrEmpty(wColmun(wC)) Then
                                    同一通帳管理 = wColmun(wC).ToString
                                Else
                                    同一通帳管理 = ""
                                End If
                            Case 30
                                If Not String.IsNullOrEmpty(wColmun(wC)) Then
                                    wStr = Replace(Replace(wColmun(wC).ToString, "@split@", ""), """", "")
                                    前年度予算額 = Double.Parse(wStr)
                                Else
                                    前年度予算額 = 0
                                End If
                            Case 31
                                If Not String.IsNullOrEmpty(wColmun(wC)) Then
                                    wStr = Replace(Replace(wColmun(wC).ToString, "@split@", ""), """", "")
                                    比較増減 = Double.Parse(wStr)
                                Else
                                    比較増減 = 0
                                End If
                            Case 32
                                If Not String.IsNullOrEmpty(wColmun(wC)) Then
                                    stt = Replace(Replace(wColmun(wC).ToString, "@split@", ","), """", "")
                                    新規追加フラグ = stt
                                Else
                                    新規追加フラグ = 0
                                End If
                            Case 33
                                If Not String.IsNullOrEmpty(wColmun(wC)) Then
                                    key取込可否 = Integer.Parse(wColmun(wC))
                                Else
                                    key取込可否 = 0
                                End If
                            Case 34
                                If Not String.IsNullOrEmpty(wColmun(wC)) Then
                                    ' key西暦年 drives the era lookup below; an empty column gives 0.
                                    key西暦年 = Integer.Parse(wColmun(wC))
                                Else
                                    key西暦年 = 0
                                End If

                            Case Else
                                ' A row with more than 35 columns stops the import before its own
                                ' insert, and nothing is committed.
                                MsgBox("既定のCSVフォーマットでは無いようです。" & vbLf & vbLf & _
                                       wCsvRec & "行 " & wC & "列" & vbLf & vbLf & _
                                       "処理を中止します。", MsgBoxStyle.Information, "確認")
                                Return False
                        End Select
                    Next
                    'ThisGengou  登録される西暦年度の元号を取得する。
                    sqlstr = "Select * "
                    ' Selects the era whose start year is the latest one not after key西暦年. With
                    ' start years 1989 and 2019 in the table, a year of 2013 matches only 1989,
                    ' and a year of 2020 reads 2019 first.
                    sqlstr = sqlstr & "From 元号マスタ "
                    ' key西暦年 is an Integer, so only digits are concatenated into the query text.
                    sqlstr = sqlstr & "where 開始西暦年 <= " & key西暦年 & " "
                    sqlstr = sqlstr & "Order By 開始西暦年 Desc"
                    ' Clearing here also leaves the parameter list empty for the insert, which
                    ' adds its values after this lookup.
                    cmd1Ins.Parameters.Clear()
                    cmd1Ins.CommandText = sqlstr
                    ' The reader runs on the same connection and transaction as the inserts, and
                    ' it has to be closed before the command is executed again.
                    dr1 = cmd1Ins.ExecuteReader
                    If dr1.HasRows Then
                        dr1.Read()
                        ' Only the first row is used, which has the highest qualifying start year.
                        ' A Null or empty 元号 gives an empty era, and so does finding no match.
                        If Not String.IsNullOrEmpty(dr1("元号").ToString) Then
                            ThisGengou = dr1("元号").ToString
                        Else
                            ThisGengou = ""
                        End If
                    Else
                        ThisGengou = ""
                    End If
                    dr1.Close()




                    'insert into　Table　(FieldName) VALUES('FieldValue')
                    sqlstr = ""
                    ' Twenty-seven columns are listed. Twenty-six of them take parameters, and
                    ' [伝番] is the literal 0 at the end.
                    sqlstr = sqlstr & "INSERT INTO [会計管理] "
                    sqlstr = sqlstr & "([年度],[年月日],[会計名コード],[支出調書],[摘要],[支払先]"
                    sqlstr = sqlstr & ",[予算額],[収入額],[支出額],[予算残額],[通帳残額],[当初予算],[増減予算]"
                    sqlstr = sqlstr & ",[同一通帳管理],[前年度予算額],[比較増減]"
                    sqlstr = sqlstr & ",[SEQ]"
                    sqlstr = sqlstr & ",[予算取込フラグ]"
                    sqlstr = sqlstr & ",[収支]"
                    sqlstr = sqlstr & ",[項],[目],[節]"
                    sqlstr = sqlstr & ",[年],[月],[日],[元号],[伝番]) "

                    sqlstr = sqlstr & "VALUES "

                    sqlstr = sqlstr & "(?"
                    sqlstr = sqlstr & ",?"
                    sqlstr = sqlstr & ",?"
                    sqlstr = sqlstr & ",?"
                    sqlstr = sqlstr & ",?"
                    sqlstr = sqlstr & ",?"
                    sqlstr = sqlstr & ",?"
                    sqlstr = sqlstr & ",?"
                    sqlstr = sqlstr & ",?"
                    sqlstr = sqlstr & ",?"
                    sqlstr = sqlstr & ",?"
                    sqlstr = sqlstr & ",?"
                    sqlstr = sqlstr & ",?"
                    sqlstr = sqlstr & ",?"
                    sqlstr = sqlstr & ",?"
                    sqlstr = sqlstr & ",?"
                    sqlstr = sqlstr & ",?"
                    sqlstr = sqlstr & ",?"
                    '目次　セット用
                    sqlstr = sqlstr & ",?"
                    sqlstr = sqlstr & ",?"
                    sqlstr = sqlstr & ",?"
                    sqlstr = sqlstr & ",?"
                    '年月日（日付にUPDには必要）
                    sqlstr = sqlstr & ",?"
                    sqlstr = sqlstr & ",?"
                    sqlstr = sqlstr & ",?"
                    '元号の伝番
                    sqlstr = sqlstr & ",?"
                    sqlstr = sqlstr & ",0)"

                    cmd1Ins.CommandText = sqlstr
                    ' Values bind by position in the order they are added. [会計名コード] gets 会計法,
                    ' [支出調書] CStr(当初予算), [当初予算] 当初予算額 and [増減予算] 増減予算額. The four after [予算取込フラグ]
                    ' go as 項 to [収支], 会計科目名称 to [項], 支払先名称 to [目] and 項１ to [節].
                    cmd1Ins.Parameters.AddWithValue("?", key年度)
                    ' An empty date column leaves 年月日 Null.
                    cmd1Ins.Parameters.AddWithValue("?", If(会計日付 = Nothing, DBNull.Value, CObj(会計日付)))
                    cmd1Ins.Parameters.AddWithValue("?", 会計法)
                    cmd1Ins.Parameters.AddWithValue("?", CStr(当初予算))
                    cmd1Ins.Parameters.AddWithValue("?", 摘要)
                    cmd1Ins.Parameters.AddWithValue("?", 支払先)
                    cmd1Ins.Parameters.AddWithValue("?", 予算額)
                    cmd1Ins.Parameters.AddWithValue("?", 収入額)
                    cmd1Ins.Parameters.AddWithValue("?", 支出額)
                    cmd1Ins.Parameters.AddWithValue("?", 予算残額)
                    cmd1Ins.Parameters.AddWithValue("?", 通帳残額)
                    cmd1Ins.Parameters.AddWithValue("?", 当初予算額)
                    cmd1Ins.Parameters.AddWithValue("?", 増減予算額)
                    cmd1Ins.Parameters.AddWithValue("?", 同一通帳管理)
                    cmd1Ins.Parameters.AddWithValue("?", 前年度予算額)
                    cmd1Ins.Parameters.AddWithValue("?", 比較増減)
                    ' itmX is the running count including this row, so the first accepted line
                    ' gets SEQ 1.
                    cmd1Ins.Parameters.AddWithValue("?", CInt(itmX))
                    ' 予算取込フラグ is not read from the file in this method, so it keeps its initial 0
                    ' and is sent as "0".
                    cmd1Ins.Parameters.AddWithValue("?", CStr(予算取込フラグ))
                    cmd1Ins.Parameters.AddWithValue("?", 項)
                    cmd1Ins.Parameters.AddWithValue("?", 会計科目名称)
                    cmd1Ins.Parameters.AddWithValue("?", 支払先名称)
                    cmd1Ins.Parameters.AddWithValue("?", 項１)
                    ' Year, month and day are sent as text; an empty column was stored as 0 and is
                    ' sent as "0".
                    cmd1Ins.Parameters.AddWithValue("?", CStr(会計発生年))
                    cmd1Ins.Parameters.AddWithValue("?", CStr(会計発生月))
                    cmd1Ins.Parameters.AddWithValue("?", CStr(会計発生日))
                    ' The era found for key西暦年, or an empty string when none matched.
                    cmd1Ins.Parameters.AddWithValue("?", ThisGengou)
                    cmd1Ins.ExecuteNonQuery()

                End If
                wCsvRec = MySt.ReadLine
                ' Shows the same running count as the other import, this time in TxFileCount2,
                ' formatted with thousands separators.
                TxFileCount2.Text = Format(itmX, "#,##0") & "件"
                TxFileCount2.Refresh()
            Loop
            MySt.Close()
            ' The DELETE and every insert become visible together here. The early return for a
            ' wide row and any uncaught exception both leave this call unreached.
            tx.Commit()
            End Using
            End Using
            '*************************************************************************************************************************************
            TxFileCpyMsg2.Text = "取込処理 終了"
            TxFileCount2.Refresh()
            Return True
        Catch ex As System.IO.DriveNotFoundException
            MsgBox(TxFilePath.Text & vbLf & vbLf & "ドライブが見つかりませんでした。", MsgBoxStyle.Information, "確認")
            Return False
        Catch ex As System.IO.DirectoryNotFoundException
            MsgBox(TxFilePath.Text & vbLf & vbLf & "ディレクトリが見つかりませんでした。", MsgBoxStyle.Information, "確認")
            Return False
        Catch ex As System.IO.FileNotFoundException
            ' Only the file-not-found case marks TxFileCpyMsg2 as failed; the drive and directory
            ' cases only show a message.
            MsgBox(TxFilePath.Text & "csv\" & TxFileName2.Text & vbLf & vbLf & "ファイルが見つかりませんでした。", MsgBoxStyle.Information, "確認")
            TxFileCpyMsg2.Text = "取込処理 失敗"
            TxFileCount2.Refresh()
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Closes the form without starting any import. Imports that have already committed stay in the
    ''' database.
    ''' </summary>
    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click
        Me.Close()

    End Sub


    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click

    End Sub

    ''' <summary>
    ''' Starts the imports for the checked boxes, box 1 first and then box 2, once the year box is
    ''' not empty. The year text is used only by Hybk500tbl_インポート, for rows whose start month is
    ''' empty or has an unexpected length.
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click

        '年度チェック

        If String.IsNullOrEmpty(txt年度.Text) Then
            MessageBox.Show("年度を入力して、ください")
        Else
            '入力されたcsv取り込みスタートチェックを行う

            If CheckBox1.Checked Then
                ' The Boolean result is not checked, so a failed first import does not stop the
                ' second. Each import runs and commits its own transaction.
                Hybk500tbl_インポート()
            End If
            If CheckBox2.Checked Then
                Kaik500tbl_インポート()
            End If
            ' Boxes 3 to 7 have no import attached, so checking them has no effect.
            If CheckBox3.Checked Then

            End If
            If CheckBox4.Checked Then

            End If
            If CheckBox5.Checked Then

            End If
            If CheckBox6.Checked Then

            End If
            If CheckBox7.Checked Then

            End If
        End If
    End Sub
End Class
