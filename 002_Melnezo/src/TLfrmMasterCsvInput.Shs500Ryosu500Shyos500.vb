' Imports three master tables from Shift-JIS CSV files into the database behind mdl_conn: 支払先マスタ,
' 領収証宛名マスタ and 出力調書マスタ. Each function joins TxFilePath with its own file-name box and opens a
' transaction. It then deletes every row of its table and reads the file line by line. Commas
' inside quoted fields become the marker @split@ before the line is split on the remaining commas,
' the header row is skipped, and one row is inserted per line. The functions share only the form's
' controls and the connection string, and each commits only after its read loop ends, showing
' progress and outcome in its own count and message boxes.
Partial Public Class TLfrmMasterCsvInput
    Inherits System.Windows.Forms.Form

#Region "支払先マスタ_インポート"
    '=========================================================================================
    '   支払先マスタ_インポート
    '=========================================================================================
    Private Function Shs500tbl_インポート() As Boolean
        ' Set to True only after the commit and to False in each Catch. A row with too many
        ' columns returns False directly from the column loop. Exceptions of other kinds, such as
        ' a database error, leave the function after Finally has closed the reader and the
        ' connection.
        Dim fn_return As Boolean
        '----<CSVレコード要素> ------------------------------------
        Dim r_cod As Integer, r_siDr As String = ""   '支払先
        '----<CSVレコード>(要素の集合)-----------------------------
        Dim r_val As String
        '----<CSV分割文字列格納>----------------------------
        Dim strArry() As String
        '----<文字カウンター>-------------------------------------
        Dim cnt As Integer
        '----<ユーザー定義変数>-----------------------------------
        '取込用
        Dim itext As String, strHENKAN As String    '作業用
        ' The pair comma-quote marks the start of a quoted field that follows a separator. The
        ' pair quote-comma in cn marks where that field ends.
        Dim cm As String    '抽出文字１
        Dim cn As String    '抽出文字２
        ' cz goes up by one per character, then is reused as the scan index of the inner loop.
        ' After that loop it holds the position where the quoted field ended.
        Dim cz As Integer   '抽出フラグ値(0:未開始 1:開始 2:終了)
        ' csp collects one quoted field with its quotes, cspsp is that field with its commas
        ' replaced by @split@, and cr is the rebuilt line that is later split on commas.
        Dim csp As String   '抽出された文字列(一時)
        Dim cspsp As String '抽出された文字列(特定の文字を置換)
        Dim cr As String    '抽出結果(結果)
        '---------------------------------------------
        Dim sKen As Integer
        Dim strSQL As String
        '---------------------------------------------
        Dim mdbFile As New System.Data.OleDb.OleDbConnection
        ' Starts as Nothing so that Finally can tell whether the file was ever opened.
        Dim mstReader As System.IO.StreamReader = Nothing
        Try

            ' Folder and file name are joined with no separator added, so the folder text must
            ' already end with a backslash.
            Dim strPath As New String(Me.TxFilePath.Text) 'CSV出力先
            Dim strFile As New String(Me.TxFileName4.Text)
            ' The reader is opened before the connection, so a missing drive, folder or file is
            ' reported before anything in the database is touched. The file must be Shift-JIS for
            ' the Japanese header text to match later.
            mstReader = New System.IO.StreamReader(strPath.ToString & strFile.ToString, System.Text.Encoding.GetEncoding("shift_jis"))
            mdbFile.ConnectionString = mdl_conn
            mdbFile.Open()
            ' Every command below runs through cm3, which is bound to this transaction. A
            ' connection closed without Commit discards both the delete and the inserts.
            Dim trn As System.Data.OleDb.OleDbTransaction = mdbFile.BeginTransaction()

            '~~> DBの内容を消去
            strSQL = ""
            ' The table is emptied before any row is read, inside a transaction that is committed
            ' only after the last row, so an exception partway through leaves the table as it was.
            strSQL = strSQL & "DELETE * FROM 支払先マスタ"
            ' A single command object is reused for every insert; only its text and parameters
            ' change per row.
            Dim cm3 As New System.Data.OleDb.OleDbCommand(strSQL, mdbFile, trn)
            cm3.ExecuteNonQuery()

            '~~> CSVデータを順次読込後、SQL文にてDBに投入する。
            '    (但し、レコードの先頭１行目はメタ情報が記録されていることから読み飛ばす)
            r_val = mstReader.ReadLine()
            ' Counts data rows only; header rows do not add to it.
            sKen = 0
            ' ReadLine returns Nothing at end of file, and VB compares Nothing as equal to "", so
            ' the loop stops there. It also stops at the first blank line, and lines after it are
            ' never read.
            While r_val <> ""
                '=====================================================================
                '   文字カウンター
                '=====================================================================
                '----<抽出文字>---------------------
                cm = ","""
                ' A quote followed by a comma ends a quoted field; the closing quote is kept in
                ' the field.
                cn = ""","
                '----<加工後文字列>-----------------
                cz = 0      '抽出フラグ値(0:未開始 1:開始 2:終了)
                csp = ""    '抽出された文字列(一時)
                cspsp = ""  '抽出された文字列(特定の文字を置換)
                cr = ""     '抽出結果(結果)
                '---------------------------------------------------------------------
                '   文字ループ開始
                '---------------------------------------------------------------------
                For cnt = 1 To Len(r_val)
                    '----<文字数>-----------------------
                    cz = cz + 1

                    ' A quoted field is found only by the comma just before its opening quote, so
                    ' a quoted first field is split on its commas like plain text. Example for
                    ' 1,"A,B": at position 2 the pair ," matches, the comma goes to cr, cnt moves
                    ' to the quote, and the inner loop copies "A,B" with both quotes.
                    If Mid(r_val, cnt, 2).ToString = cm.ToString Then
                        ' The separating comma stays outside the field, so Split still sees it as
                        ' a column boundary.
                        cr = cr & Mid(r_val, cnt, 1).ToString
                        '---------------------------------------------------------------------
                        '   抽出開始文字及び抽出終了文字が見つかった場合の処理
                        '---------------------------------------------------------------------
                        cnt = cnt + 1
                        '---------------------------------------------------------------------
                        '   最終レコードまで[項目以降]を抽出するループ処理
                        '---------------------------------------------------------------------
                        For cz = cnt To Len(r_val)
                            ' The last field of a line has no quote-comma after it, so the scan
                            ' runs to the end and cz finishes at Len + 1. In the example that is
                            ' 8.
                            If Mid(r_val, cz, 2).ToString = cn.ToString Then
                                csp = csp & Mid(r_val, cz, 1)
                                '----<上記コードで抽出できた場合の処理>-------------------------
                                Exit For
                            Else
                                '----<抽出文字列>-------------------------------------------------
                                csp = csp & Mid(r_val, cz, 1)
                            End If
                        Next
                        '---------------------------------------------------------------------
                        '   見つけた文字列を変数へ格納
                        '---------------------------------------------------------------------
                        cspsp = Replace(csp, ",", "@split@")
                        '----<抽出文字列を変換>-------------------------------------------------
                        csp = ""
                        '----<抽出文字列を変換>-------------------------------------------------
                        cr = cr & cspsp
                        ' cnt is then set to cz, so the outer Next steps past the closing quote.
                        ' In the example cnt becomes 8 and then 9, beyond the 7-character line,
                        ' and cr ends as 1,"A@split@B".
                        cspsp = ""
                        '----<抽出結果>---------------------------------------------------------
                        cnt = cz
                    Else
                        ' Characters outside quoted fields, including the separating commas, are
                        ' copied unchanged.
                        cr = cr & Mid(r_val, cnt, 1).ToString
                    End If
                Next
                '----<振分け結果>-------------------------------------------------------
                strArry = Split(cr, ",")
                ''----<ヘッダー部分を外す>------------------------------------------------------------------
                If strArry(0).ToString = "ｺｰﾄﾞ" Then
                Else
                    ' Counted before the columns are checked, but the new value reaches the screen
                    ' only after the insert.
                    sKen = sKen + 1
                    '------------------------------------------------------------------------
                    '   区分数だけループする
                    '------------------------------------------------------------------------
                    ' A row with fewer columns is padded, so the missing ones take the empty-column
                    ' values below rather than the previous row's.
                    If UBound(strArry) < 1 Then ReDim Preserve strArry(1)
                    ' Column indexes are zero-based, so a two-column row runs Case 0 and Case 1.
                    For cnt = 0 To UBound(strArry)
                        Select Case cnt
                            Case 0      '支払先コード
                                If String.IsNullOrEmpty(strArry(cnt)) = False Then
                                    ' @split@ is removed here rather than turned back into a
                                    ' comma, so a quoted "1,234" parses as 1234.
                                    itext = Replace(Replace(strArry(cnt).ToString, "@split@", ""), """", "")
                                    ' Non-numeric text throws FormatException, and a value above
                                    ' 2147483647 throws OverflowException. The Catch blocks
                                    ' below report these, and the transaction is not committed,
                                    ' so the table is left as it was.
                                    r_cod = Integer.Parse(itext)
                                Else
                                    ' An empty code column is inserted as code 0.
                                    r_cod = 0
                                End If
                            Case 1      '支払先
                                If String.IsNullOrEmpty(strArry(cnt)) = False Then
                                    ' Commas inside the quoted name are restored, and every double
                                    ' quote is stripped, including any inside the name itself.
                                    strHENKAN = Replace(Replace(strArry(cnt).ToString, "@split@", ","), """", "")
                                    r_siDr = strHENKAN
                                Else
                                    ' Assigning the integer 0 to this String stores the text "0",
                                    ' so an empty name column is inserted as "0".
                                    r_siDr = 0
                                End If
                            Case Else
                                ' The first extra column stops the import; nothing is committed.
                                MsgBox("既定のCSVフォーマットでは無いようです。" & Chr(10) & Chr(10) & r_val & "行 " & cnt & "列" & Chr(10) & Chr(10) & "処理を中止します。", MsgBoxStyle.Information, "確認")
                                ' Returning from inside Try still runs Finally. That closes the
                                ' connection with the transaction uncommitted, so the delete is
                                ' discarded as well.
                                Return False
                        End Select
                    Next
                    '支払先マスタ
                    strSQL = ""
                    strSQL = strSQL & "INSERT INTO [支払先マスタ] "
                    strSQL = strSQL & "([支払先コード],[支払先]) "
                    strSQL = strSQL & "VALUES "
                    ' r_cod is an Integer, so it goes into the SQL as a numeric literal. The name
                    ' goes through the ? placeholder.
                    strSQL = strSQL & "( " & r_cod
                    strSQL = strSQL & ",?"
                    strSQL = strSQL & ")"

                    cm3.CommandText = strSQL
                    ' OleDb binds ? placeholders by position, not by name. Clear removes the
                    ' previous row's value, so exactly one value meets the single placeholder.
                    cm3.Parameters.Clear()
                    ' Substitutes an empty string if the name is Nothing.
                    cm3.Parameters.AddWithValue("@支払先", If(r_siDr, ""))
                    cm3.ExecuteNonQuery()
                End If
                ' The next line is read before the display update, so the While test sees it.
                r_val = mstReader.ReadLine()
                ' Formatted with thousands separators, for example 1234 becomes "1,234件". It is
                ' updated on every pass, header rows included.
                Me.TxFileCount4.Text = Format(sKen, "#,##0") & "件"
                ' Refresh repaints at once because the loop runs on the UI thread and the form
                ' would not redraw until the import ends.
                Me.TxFileCount4.Refresh()
            End While
            ' Reached only when the read loop ends normally; only now do the delete and inserts
            ' become permanent.
            trn.Commit()
            mstReader.Close()
            mdbFile.Close()
            fn_return = True
            Me.TxFileCpyMsg4.Text = "取込処理 終了"
            Me.TxFileCpyMsg4.Refresh()
        Catch exDir As System.IO.DriveNotFoundException
            ' Only the folder text is shown, because a drive or folder fault lies in that part of
            ' the path.
            MsgBox(Me.TxFilePath.Text & Chr(10) & Chr(10) & "ドライブが見つかりませんでした。", MsgBoxStyle.Information, "確認")
            fn_return = False
        Catch exDir As System.IO.DirectoryNotFoundException
            MsgBox(Me.TxFilePath.Text & Chr(10) & Chr(10) & "ディレクトリが見つかりませんでした。", MsgBoxStyle.Information, "確認")
            fn_return = False
        Catch exFile As System.IO.FileNotFoundException
            ' The file name is added here because the folder was found but the file was not.
            MsgBox(Me.TxFilePath.Text & Me.TxFileName4.Text & Chr(10) & Chr(10) & "ファイルが見つかりませんでした。", MsgBoxStyle.Information, "確認")
            Me.TxFileCpyMsg4.Text = "取込処理 失敗"
            Me.TxFileCpyMsg4.Refresh()
            fn_return = False
        Catch exNum As System.Exception When TypeOf exNum Is System.FormatException OrElse TypeOf exNum Is System.OverflowException
            ' r_val still holds the line being parsed, because the next line is read only after
            ' the insert.
            MsgBox(r_val & Chr(10) & Chr(10) & "数値に変換できない項目があります。" & Chr(10) & Chr(10) & "処理を中止します。", MsgBoxStyle.Information, "確認")
            Me.TxFileCpyMsg4.Text = "取込処理 失敗"
            Me.TxFileCpyMsg4.Refresh()
            fn_return = False
        Finally

            If mstReader IsNot Nothing Then mstReader.Close()
            ' State 0 is ConnectionState.Closed. Close and Dispose run on every path, including
            ' after the success path's own Close.
            If mdbFile.State <> 0 Then mdbFile.Close()
            mdbFile.Dispose()
        End Try
        Return fn_return
    End Function
#End Region
#Region "領収証宛名マスタ_インポート"
    '=========================================================================================
    '   領収証宛名マスタ_インポート
    '=========================================================================================
    Private Function RYOSU500tbl_インポート() As Boolean
        ' Both columns are stored as text here and nothing is parsed as a number, so this function
        ' has no numeric-error Catch.
        Dim fn_return As Boolean
        '----<CSVレコード要素> ------------------------------------
        Dim r_cod As String = "", r_siDr As String = ""   '領収証宛名
        '----<CSVレコード>(要素の集合)-----------------------------
        Dim r_val As String
        '----<CSV分割文字列格納>----------------------------
        Dim strArry() As String
        '----<文字カウンター>-------------------------------------
        Dim cnt As Integer
        '----<ユーザー定義変数>-----------------------------------
        '取込用
        Dim strHENKAN As String    '作業用
        Dim cm As String    '抽出文字１
        Dim cn As String    '抽出文字２
        Dim cz As Integer   '抽出フラグ値(0:未開始 1:開始 2:終了)
        Dim csp As String   '抽出された文字列(一時)
        Dim cspsp As String '抽出された文字列(特定の文字を置換)
        Dim cr As String    '抽出結果(結果)
        '---------------------------------------------
        Dim sKou As Integer
        Dim strSQL As String
        '---------------------------------------------
        Dim mstReader As System.IO.StreamReader = Nothing
        Dim mdbFile As New System.Data.OleDb.OleDbConnection
        Try

            Dim strPath As New String(Me.TxFilePath.Text) 'CSV出力先
            Dim strFile As New String(Me.TxFileName5.Text)
            mstReader = New System.IO.StreamReader(strPath.ToString & strFile.ToString, System.Text.Encoding.GetEncoding("shift_jis"))
            mdbFile.ConnectionString = mdl_conn
            mdbFile.Open()
            Dim trn As System.Data.OleDb.OleDbTransaction = mdbFile.BeginTransaction()

            '~~> DBの内容を消去
            strSQL = ""
            ' Same pattern as the payee import: the table is emptied inside the transaction and
            ' restored unless Commit is reached.
            strSQL = strSQL & "DELETE * FROM 領収証宛名マスタ"
            Dim cm3 As New System.Data.OleDb.OleDbCommand(strSQL, mdbFile, trn)
            cm3.ExecuteNonQuery()

            '~~> CSVデータを順次読込後、SQL文にてDBに投入する。
            '    (但し、レコードの先頭１行目はメタ情報が記録されていることから読み飛ばす)
            r_val = mstReader.ReadLine()
            sKou = 0
            ' Stops at end of file or at the first blank line.
            While r_val <> ""
                '=====================================================================
                '   文字カウンター
                '=====================================================================
                '----<抽出文字>---------------------
                cm = ","""
                cn = ""","
                '----<加工後文字列>-----------------
                cz = 0      '抽出フラグ値(0:未開始 1:開始 2:終了)
                csp = ""    '抽出された文字列(一時)
                cspsp = ""  '抽出された文字列(特定の文字を置換)
                cr = ""     '抽出結果(結果)
                '---------------------------------------------------------------------
                '   文字ループ開始
                '---------------------------------------------------------------------
                For cnt = 1 To Len(r_val)
                    '----<文字数>-----------------------
                    cz = cz + 1

                    ' Same quoted-field scan as the payee import: commas inside a quoted field
                    ' after a separator become @split@, so Split keeps the field whole.
                    If Mid(r_val, cnt, 2).ToString = cm.ToString Then
                        cr = cr & Mid(r_val, cnt, 1).ToString
                        '---------------------------------------------------------------------
                        '   抽出開始文字及び抽出終了文字が見つかった場合の処理
                        '---------------------------------------------------------------------
                        cnt = cnt + 1
                        '---------------------------------------------------------------------
                        '   最終レコードまで[項目以降]を抽出するループ処理
                        '---------------------------------------------------------------------
                        For cz = cnt To Len(r_val)
                            If Mid(r_val, cz, 2).ToString = cn.ToString Then
                                csp = csp & Mid(r_val, cz, 1)
                                '----<上記コードで抽出できた場合の処理>-------------------------
                                Exit For
                            Else
                                '----<抽出文字列>-------------------------------------------------
                                csp = csp & Mid(r_val, cz, 1)
                            End If
                        Next
                        '---------------------------------------------------------------------
                        '   見つけた文字列を変数へ格納
                        '---------------------------------------------------------------------
                        cspsp = Replace(csp, ",", "@split@")
                        '----<抽出文字列を変換>-------------------------------------------------
                        csp = ""
                        '----<抽出文字列を変換>-------------------------------------------------
                        cr = cr & cspsp
                        cspsp = ""
                        '----<抽出結果>---------------------------------------------------------
                        cnt = cz
                    Else
                        cr = cr & Mid(r_val, cnt, 1).ToString
                    End If
                Next
                '----<振分け結果>-------------------------------------------------------
                strArry = Split(cr, ",")
                ''----<ヘッダー部分を外す>------------------------------------------------------------------
                If strArry(0).ToString = "会計名（項）" Then
                Else
                    sKou = sKou + 1
                    '------------------------------------------------------------------------
                    '   区分数だけループする
                    '------------------------------------------------------------------------
                    If UBound(strArry) < 1 Then ReDim Preserve strArry(1)
                    For cnt = 0 To UBound(strArry)
                        Select Case cnt
                            Case 0      '領収宛名（項）
                                If String.IsNullOrEmpty(strArry(cnt)) = False Then
                                    ' Column 0 keeps its text, commas restored and quotes
                                    ' stripped; it is not converted to a number.
                                    strHENKAN = Replace(Replace(strArry(cnt).ToString, "@split@", ","), """", "")
                                    r_cod = strHENKAN
                                Else
                                    ' An empty column 0 becomes the text "0" in this String.
                                    r_cod = 0
                                End If
                            Case 1      '領収宛名
                                If String.IsNullOrEmpty(strArry(cnt)) = False Then
                                    strHENKAN = Replace(Replace(strArry(cnt).ToString, "@split@", ","), """", "")
                                    r_siDr = strHENKAN
                                Else
                                    ' An empty name column is likewise stored as "0".
                                    r_siDr = 0
                                End If
                            Case Else
                                ' More than two columns stops the import with the line and the
                                ' zero-based column index, and nothing is committed.
                                MsgBox("既定のCSVフォーマットでは無いようです。" & Chr(10) & Chr(10) & r_val & "行 " & cnt & "列" & Chr(10) & Chr(10) & "処理を中止します。", MsgBoxStyle.Information, "確認")
                                Return False
                        End Select
                    Next
                    '領収証宛名マスタ
                    strSQL = ""
                    strSQL = strSQL & "INSERT INTO [領収証宛名マスタ] "
                    strSQL = strSQL & "([項１],[項],[領収証宛名]) "
                    strSQL = strSQL & "VALUES "
                    ' 項１ receives the running row number as a quoted text literal, so data rows
                    ' are numbered 1, 2, 3 after any header.
                    strSQL = strSQL & "('" & sKou & "'"
                    strSQL = strSQL & ",?"
                    strSQL = strSQL & ",?"
                    strSQL = strSQL & ")"

                    cm3.CommandText = strSQL
                    cm3.Parameters.Clear()
                    ' The two values must be added in this order: 項 first, then 領収証宛名, matching
                    ' the two ? placeholders by position.
                    cm3.Parameters.AddWithValue("@項", If(r_cod, ""))
                    cm3.Parameters.AddWithValue("@領収証宛名", If(r_siDr, ""))
                    cm3.ExecuteNonQuery()
                End If
                r_val = mstReader.ReadLine()
                ' Progress count for this import's own box.
                Me.TxFileCount5.Text = Format(sKou, "#,##0") & "件"
                Me.TxFileCount5.Refresh()
            End While
            ' Commit only after every line up to the end or a blank line has been inserted.
            trn.Commit()
            mstReader.Close()
            mdbFile.Close()
            fn_return = True
            Me.TxFileCpyMsg5.Text = "取込処理 終了"
            Me.TxFileCpyMsg5.Refresh()
        Catch exDir As System.IO.DriveNotFoundException
            MsgBox(Me.TxFilePath.Text & Chr(10) & Chr(10) & "ドライブが見つかりませんでした。", MsgBoxStyle.Information, "確認")
            fn_return = False
        Catch exDir As System.IO.DirectoryNotFoundException
            MsgBox(Me.TxFilePath.Text & Chr(10) & Chr(10) & "ディレクトリが見つかりませんでした。", MsgBoxStyle.Information, "確認")
            fn_return = False
        Catch exFile As System.IO.FileNotFoundException
            ' Shows folder and file name joined, as the reader tried to open them.
            MsgBox(Me.TxFilePath.Text & Me.TxFileName5.Text & Chr(10) & Chr(10) & "ファイルが見つかりませんでした。", MsgBoxStyle.Information, "確認")
            Me.TxFileCpyMsg5.Text = "取込処理 失敗"
            Me.TxFileCpyMsg5.Refresh()
            fn_return = False
        Finally
            ' Runs on success and on every caught or uncaught error, so the file handle and
            ' connection are always released.
            If mstReader IsNot Nothing Then mstReader.Close()
            If mdbFile.State <> 0 Then mdbFile.Close()
            mdbFile.Dispose()
        End Try
        Return fn_return
    End Function
#End Region
#Region "出力調書マスタ_インポート"
    '=========================================================================================
    '   出力調書マスタ_インポート
    '=========================================================================================
    Private Function Shyos500tbl_インポート() As Boolean
        ' True only after Commit. The Catch blocks and an over-wide row give False.
        Dim fn_return As Boolean
        '----<CSVレコード要素> ------------------------------------
        Dim r_kou As String = ""                  '項
        ' Column 1 is kept as text. The four document columns are Integers, so they go into the
        ' SQL as numeric literals.
        Dim r_kou2 As String = "", r_shi As Integer   '支出調書
        Dim r_mod As Integer '戻入調書
        Dim r_sen As Integer '収入調書
        Dim r_mdo As Integer '戻出調書
        ' Holds column 6, which must parse as an integer or be empty.
        Dim r_col7 As Integer
        '----<CSVレコード>(要素の集合)-----------------------------
        Dim r_val As String
        '----<CSV分割文字列格納>----------------------------
        Dim strArry() As String
        '----<文字カウンター>-------------------------------------
        Dim cnt As Integer
        '----<ユーザー定義変数>-----------------------------------
        '取込用
        Dim itext As String, strHENKAN As String    '作業用
        Dim cm As String    '抽出文字１
        Dim cn As String    '抽出文字２
        Dim cz As Integer   '抽出フラグ値(0:未開始 1:開始 2:終了)
        Dim csp As String   '抽出された文字列(一時)
        Dim cspsp As String '抽出された文字列(特定の文字を置換)
        Dim cr As String    '抽出結果(結果)
        '---------------------------------------------
        Dim sBest As Integer
        Dim strSQL As String
        '---------------------------------------------
        Dim mstReader As System.IO.StreamReader = Nothing
        Dim mdbFile As New System.Data.OleDb.OleDbConnection
        Try

            Dim strPath As New String(Me.TxFilePath.Text) 'CSV出力先
            Dim strFile As New String(Me.TxFileName6.Text)
            mstReader = New System.IO.StreamReader(strPath.ToString & strFile.ToString, System.Text.Encoding.GetEncoding("shift_jis"))
            mdbFile.ConnectionString = mdl_conn
            mdbFile.Open()
            Dim trn As System.Data.OleDb.OleDbTransaction = mdbFile.BeginTransaction()

            '~~> DBの内容を消去
            strSQL = ""
            ' The table is emptied first, inside the transaction, as in the other two imports.
            strSQL = strSQL & "DELETE * FROM 出力調書マスタ"
            Dim cm3 As New System.Data.OleDb.OleDbCommand(strSQL, mdbFile, trn)
            cm3.ExecuteNonQuery()

            '~~> CSVデータを順次読込後、SQL文にてDBに投入する。
            '    (但し、レコードの先頭１行目はメタ情報が記録されていることから読み飛ばす)
            r_val = mstReader.ReadLine()
            sBest = 0
            ' Ends at end of file or at the first blank line.
            While r_val <> ""
                '=====================================================================
                '   文字カウンター
                '=====================================================================
                '----<抽出文字>---------------------
                cm = ","""
                cn = ""","
                '----<加工後文字列>-----------------
                cz = 0      '抽出フラグ値(0:未開始 1:開始 2:終了)
                csp = ""    '抽出された文字列(一時)
                cspsp = ""  '抽出された文字列(特定の文字を置換)
                cr = ""     '抽出結果(結果)
                '---------------------------------------------------------------------
                '   文字ループ開始
                '---------------------------------------------------------------------
                For cnt = 1 To Len(r_val)
                    '----<文字数>-----------------------
                    cz = cz + 1

                    ' Same scan: a comma-quote pair opens a quoted field, and its inner commas are
                    ' hidden as @split@ until after Split.
                    If Mid(r_val, cnt, 2).ToString = cm.ToString Then
                        cr = cr & Mid(r_val, cnt, 1).ToString
                        '---------------------------------------------------------------------
                        '   抽出開始文字及び抽出終了文字が見つかった場合の処理
                        '---------------------------------------------------------------------
                        cnt = cnt + 1
                        '---------------------------------------------------------------------
                        '   最終レコードまで[項目以降]を抽出するループ処理
                        '---------------------------------------------------------------------
                        For cz = cnt To Len(r_val)
                            If Mid(r_val, cz, 2).ToString = cn.ToString Then
                                csp = csp & Mid(r_val, cz, 1)
                                '----<上記コードで抽出できた場合の処理>-------------------------
                                Exit For
                            Else
                                '----<抽出文字列>-------------------------------------------------
                                csp = csp & Mid(r_val, cz, 1)
                            End If
                        Next
                        '---------------------------------------------------------------------
                        '   見つけた文字列を変数へ格納
                        '---------------------------------------------------------------------
                        cspsp = Replace(csp, ",", "@split@")
                        '----<抽出文字列を変換>-------------------------------------------------
                        csp = ""
                        '----<抽出文字列を変換>-------------------------------------------------
                        cr = cr & cspsp
                        cspsp = ""
                        '----<抽出結果>---------------------------------------------------------
                        cnt = cz
                    Else
                        cr = cr & Mid(r_val, cnt, 1).ToString
                    End If
                Next
                '----<振分け結果>-------------------------------------------------------
                strArry = Split(cr, ",")
                ''----<ヘッダー部分を外す>------------------------------------------------------------------
                If strArry(0).ToString = "書式" Then
                Else
                    sBest = sBest + 1
                    '------------------------------------------------------------------------
                    '   区分数だけループする
                    '------------------------------------------------------------------------
                    If UBound(strArry) < 6 Then ReDim Preserve strArry(6)
                    ' A row with eight or more columns reaches Case Else at index 7 and stops the
                    ' import.
                    For cnt = 0 To UBound(strArry)
                        Select Case cnt
                            Case 0      '項１
                                If String.IsNullOrEmpty(strArry(cnt)) = False Then
                                    strHENKAN = Replace(Replace(strArry(cnt).ToString, "@split@", ","), """", "")
                                    ' Commas are restored and quotes stripped; an empty column
                                    ' gives "".
                                    r_kou = strHENKAN
                                Else
                                    r_kou = ""
                                End If
                            Case 1      '項
                                If String.IsNullOrEmpty(strArry(cnt)) = False Then
                                    strHENKAN = Replace(Replace(strArry(cnt).ToString, "@split@", ","), """", "")
                                    ' This value is the one bound to the ? placeholder for 項.
                                    r_kou2 = strHENKAN
                                Else
                                    r_kou2 = ""
                                End If
                            Case 2      '支出調書
                                If String.IsNullOrEmpty(strArry(cnt)) = False Then
                                    itext = Replace(Replace(strArry(cnt).ToString, "@split@", ""), """", "")
                                    ' The four document columns must be integers, with commas
                                    ' inside quotes dropped. Other text throws FormatException,
                                    ' which the Catch blocks below report before any commit.
                                    r_shi = Integer.Parse(itext)
                                Else
                                    ' An empty document column is stored as 0.
                                    r_shi = 0
                                End If
                            Case 3      '戻入調書
                                If String.IsNullOrEmpty(strArry(cnt)) = False Then
                                    itext = Replace(Replace(strArry(cnt).ToString, "@split@", ""), """", "")
                                    ' Same rule as 支出調書: commas inside quotes are dropped before
                                    ' parsing, so "1,000" gives 1000.
                                    r_mod = Integer.Parse(itext)
                                Else
                                    r_mod = 0
                                End If
                            Case 4      '収入調書
                                If String.IsNullOrEmpty(strArry(cnt)) = False Then
                                    itext = Replace(Replace(strArry(cnt).ToString, "@split@", ""), """", "")
                                    ' An unparsable or out-of-range value throws, and the Catch
                                    ' below reports the whole line.
                                    r_sen = Integer.Parse(itext)
                                Else
                                    r_sen = 0
                                End If
                            Case 5      '戻出調書
                                If String.IsNullOrEmpty(strArry(cnt)) = False Then
                                    itext = Replace(Replace(strArry(cnt).ToString, "@split@", ""), """", "")
                                    ' Parsed like the other document columns; empty gives 0.
                                    r_mdo = Integer.Parse(itext)
                                Else
                                    r_mdo = 0
                                End If
                            Case 6
                                If String.IsNullOrEmpty(strArry(cnt)) = False Then
                                    itext = Replace(Replace(strArry(cnt).ToString, "@split@", ""), """", "")
                                    ' Column 6 must also be an integer or empty; text there aborts
                                    ' the import with the numeric-error message.
                                    r_col7 = Integer.Parse(itext)
                                Else
                                    r_col7 = 0
                                End If
                            Case Else
                                ' The message shows the line and the zero-based index of the first
                                ' extra column, 7 for an eight-column row.
                                MsgBox("既定のCSVフォーマットでは無いようです。" & Chr(10) & Chr(10) & r_val & "行 " & cnt & "列" & Chr(10) & Chr(10) & "処理を中止します。", MsgBoxStyle.Information, "確認")
                                Return False
                        End Select
                    Next
                    '出力調書マスタ
                    strSQL = ""
                    strSQL = strSQL & "INSERT INTO [出力調書マスタ] "
                    strSQL = strSQL & "([項１],[項],[支出調書],[戻入調書],[収入調書],[戻出調書]) "
                    strSQL = strSQL & "VALUES "
                    ' 項１ gets the row number as text, 項 goes through the placeholder, and the four
                    ' Integers follow as literals, so r_shi = 1 adds ",1".
                    strSQL = strSQL & "('" & sBest & "'"
                    strSQL = strSQL & ",?"
                    strSQL = strSQL & "," & r_shi
                    strSQL = strSQL & "," & r_mod
                    strSQL = strSQL & "," & r_sen
                    strSQL = strSQL & "," & r_mdo
                    strSQL = strSQL & ")"

                    cm3.CommandText = strSQL
                    cm3.Parameters.Clear()
                    ' The only parameter, matched by position to the single ? in the statement.
                    cm3.Parameters.AddWithValue("@項", If(r_kou2, ""))
                    cm3.ExecuteNonQuery()
                End If
                r_val = mstReader.ReadLine()
                ' Updated after each line, headers included, and repainted at once since the loop
                ' holds the UI thread.
                Me.TxFileCount6.Text = Format(sBest, "#,##0") & "件"
                Me.TxFileCount6.Refresh()
            End While
            ' Nothing changes in the table until this commit succeeds.
            trn.Commit()
            mstReader.Close()
            mdbFile.Close()
            fn_return = True
            Me.TxFileCpyMsg6.Text = "取込処理 終了"
            Me.TxFileCpyMsg6.Refresh()
        Catch exDir As System.IO.DriveNotFoundException
            MsgBox(Me.TxFilePath.Text & Chr(10) & Chr(10) & "ドライブが見つかりませんでした。", MsgBoxStyle.Information, "確認")
            fn_return = False
        Catch exDir As System.IO.DirectoryNotFoundException
            MsgBox(Me.TxFilePath.Text & Chr(10) & Chr(10) & "ディレクトリが見つかりませんでした。", MsgBoxStyle.Information, "確認")
            fn_return = False
        Catch exFile As System.IO.FileNotFoundException
            ' Folder and file name are shown as joined for the reader.
            MsgBox(Me.TxFilePath.Text & Me.TxFileName6.Text & Chr(10) & Chr(10) & "ファイルが見つかりませんでした。", MsgBoxStyle.Information, "確認")
            Me.TxFileCpyMsg6.Text = "取込処理 失敗"
            Me.TxFileCpyMsg6.Refresh()
            fn_return = False
        Catch exNum As System.Exception When TypeOf exNum Is System.FormatException OrElse TypeOf exNum Is System.OverflowException
            ' A value beyond the Integer range, such as 3000000000, raises OverflowException and
            ' is reported here too.
            MsgBox(r_val & Chr(10) & Chr(10) & "数値に変換できない項目があります。" & Chr(10) & Chr(10) & "処理を中止します。", MsgBoxStyle.Information, "確認")
            Me.TxFileCpyMsg6.Text = "取込処理 失敗"
            Me.TxFileCpyMsg6.Refresh()
            fn_return = False
        Finally
            ' Releases the file and the connection on every path; closing without Commit discards
            ' the delete and inserts.
            If mstReader IsNot Nothing Then mstReader.Close()
            If mdbFile.State <> 0 Then mdbFile.Close()
            mdbFile.Dispose()
        End Try
        Return fn_return
    End Function
#End Region
End Class
