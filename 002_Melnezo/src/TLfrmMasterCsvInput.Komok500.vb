' Replaces the whole contents of the 書式決裁者マスタ table with rows built from a Shift_JIS CSV file
' named on the form. Komok500tbl_インポート opens the file and the database, deletes every existing
' row, then turns each data line into six INSERTs that all run on one command and one transaction,
' committed only after the last line has been read. Each line is split by a hand-written scan that
' hides commas inside quoted fields behind a token, so a plain Split on commas keeps those fields
' whole; the token is turned back into a comma per column. SetTextParameters binds each INSERT's
' values by position on that shared command. The form's text boxes supply the folder and file name
' and receive the running row count and the final status.
Imports System.IO
Imports System.Data.OleDb

Partial Public Class TLfrmMasterCsvInput
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when every line was read and the transaction was committed. It returns
    ''' False when the file cannot be opened or a line has more than 69 columns. Any other
    ''' exception, such as a failed INSERT, is not caught here and reaches the caller once the
    ''' Finally block has closed the reader and connection.
    ''' </summary>
    Private Function Komok500tbl_インポート() As Boolean
        ' Set to True only after the commit. The Catch blocks assign False but leave through Exit
        ' Function, so the Return at the end is reached only on success.
        Dim Ret As Boolean

        ' Both start as Nothing so the Finally block can tell whether the file or the connection
        ' was ever created before closing it.
        Dim objReadFile As System.IO.StreamReader = Nothing
        Dim cn As OleDbConnection = Nothing

        Dim strLine As String

        ' lngCnt counts data lines only, since header lines jump past the increment. intIdx is the
        ' column index 0 to 68 while a line's fields are copied out.
        Dim lngCnt, intIdx As Integer
        Dim strCsvBuf, strBuf As String
        ' One variable per CSV column, index 0 in strCsv区分 and indexes 1 to 68 in the numbered
        ' ones. They are declared outside the loop, but every accepted line is padded to 69
        ' fields, so each variable is overwritten for every data line and no value carries over
        ' from the line before.
        Dim strCsv区分 As String = "", strCsv決裁者１ As String = "", strCsv決裁者２ As String = "", strCsv決裁者３ As String = "", strCsv決裁者４ As String = "", strCsv決裁者５ As String = "", strCsv決裁者６ As String = "", strCsv決裁者７ As String = ""
        Dim strCsv決裁者８ As String = "", strCsv決裁者９ As String = "", strCsv決裁者10 As String = "", strCsv決裁者11 As String = "", strCsv決裁者12 As String = "", strCsv決裁者13 As String = "", strCsv決裁者14 As String = ""
        Dim strCsv決裁者15 As String = "", strCsv決裁者16 As String = "", strCsv決裁者17 As String = "", strCsv決裁者18 As String = "", strCsv決裁者19 As String = "", strCsv決裁者20 As String = "", strCsv決裁者21 As String = ""
        Dim strCsv決裁者22 As String = "", strCsv決裁者23 As String = "", strCsv決裁者24 As String = "", strCsv決裁者25 As String = "", strCsv決裁者26 As String = "", strCsv決裁者27 As String = "", strCsv決裁者28 As String = ""
        Dim strCsv決裁者29 As String = "", strCsv決裁者30 As String = "", strCsv決裁者31 As String = "", strCsv決裁者32 As String = "", strCsv決裁者33 As String = "", strCsv決裁者34 As String = "", strCsv決裁者35 As String = ""
        Dim strCsv決裁者36 As String = "", strCsv決裁者37 As String = "", strCsv決裁者38 As String = "", strCsv決裁者39 As String = "", strCsv決裁者40 As String = "", strCsv決裁者41 As String = "", strCsv決裁者42 As String = ""
        Dim strCsv決裁者43 As String = "", strCsv決裁者44 As String = "", strCsv決裁者45 As String = "", strCsv決裁者46 As String = "", strCsv決裁者47 As String = "", strCsv決裁者48 As String = "", strCsv決裁者49 As String = ""
        Dim strCsv決裁者50 As String = "", strCsv決裁者51 As String = "", strCsv決裁者52 As String = "", strCsv決裁者53 As String = "", strCsv決裁者54 As String = "", strCsv決裁者55 As String = "", strCsv決裁者56 As String = ""
        Dim strCsv決裁者57 As String = "", strCsv決裁者58 As String = "", strCsv決裁者59 As String = "", strCsv決裁者60 As String = "", strCsv決裁者61 As String = "", strCsv決裁者62 As String = "", strCsv決裁者63 As String = ""
        Dim strCsv決裁者64 As String = "", strCsv決裁者65 As String = "", strCsv決裁者66 As String = "", strCsv決裁者67 As String = "", strCsv決裁者68 As String = ""

        Try

            'インポート元取得
            Dim wrkCsvImportPath As New String(CType(TxFilePath.Text, Char()))
            Dim wrkCsvImportFile As New String(CType(TxFileName7.Text, Char()))
            ' The file is decoded as Shift_JIS. A missing drive, folder or file throws here,
            ' before any connection or transaction exists, and is handled by the Catch blocks
            ' below.
            objReadFile = New System.IO.StreamReader(wrkCsvImportPath.ToString & wrkCsvImportFile.ToString(), System.Text.Encoding.GetEncoding("shift_jis"))
            cn = New OleDbConnection
            '接続文字列をセット
            cn.ConnectionString = Module1.mdl_conn
            ' The connection is opened before anything is deleted, so a connection failure leaves
            ' the table untouched.
            cn.Open()

            strBuf = ""
            ' Every existing row is removed before any line of the file is read or checked. The
            ' DELETE and the inserts share one transaction, committed after the last line, so a
            ' failure part way leaves the table as it was.
            strBuf &= "DELETE * FROM 書式決裁者マスタ"
            ' The transaction is started on the open connection and given to the command. An
            ' OleDbCommand on a connection with a pending transaction must carry that transaction,
            ' which is why this one command is reused for the DELETE and for every INSERT.
            Dim tx As OleDbTransaction = cn.BeginTransaction()
            Dim cmd As OleDbCommand = New OleDbCommand(strBuf, cn, tx)
            '実行
            cmd.ExecuteNonQuery()

            ' The first line is read before the loop so the Until test sees it. An empty file
            ' makes the loop body never run, and the commit then leaves the table empty.
            strLine = objReadFile.ReadLine()
            lngCnt = 0
            '１行ずつ読み込む
            Do Until strLine = ""
                '２行目よりCSVファイルデータをワークDBへセット
                Const strSplit As String = "@split@"
                Dim strSplitWord As String = ""
                Dim strSplit1 As String = ""
                Dim strSplit2 As String
                Dim strStartQ As String
                Dim strCloseQ As String
                Dim lngId As Integer = 0
                ' A quoted field is recognised only by the two-character sequences comma-quote
                ' (start) and quote-comma (end). A quote at the very start of the line has no
                ' comma before it and does not open a quoted field.
                strStartQ = "," & """"
                strCloseQ = """" & ","

                Dim strArray() As String

                ' Rebuilt for every line: a copy of the line in which only the commas inside
                ' quoted fields have been replaced by the placeholder.
                strCsvBuf = ""

                ' The loop variable is moved forward inside the body so that a quoted field is
                ' copied once by the inner loop and then skipped by this one.
                For i = 1 To Len(strLine)

                    lngId += 1
                    ' Mid returns a shorter string near the end of the line, so the two-character
                    ' test simply fails on the last character.
                    If Mid(strLine, i, 2).ToString = strStartQ.ToString Then
                        ' The comma before the quote is copied as a real separator. The index then
                        ' moves onto the opening quote, so the inner scan starts there and copies
                        ' the quote too.
                        strCsvBuf &= Mid(strLine, i, 1).ToString
                        i += 1
                        ' lngId is reused as the inner index. The scan copies characters up to and
                        ' including the quote that is followed by a comma. If no such pair exists,
                        ' it copies to the end of the line and lngId ends one past the last
                        ' character.
                        For lngId = i To Len(strLine)
                            If Mid(strLine, lngId, 2).ToString = strCloseQ.ToString Then
                                strSplitWord &= Mid(strLine, lngId, 1)
                                Exit For
                            Else
                                strSplitWord &= Mid(strLine, lngId, 1)
                            End If
                        Next
                        ' Worked example: for the line A,"x,y",B the scan collects "x,y" with its
                        ' quotes, and this turns it into "x@split@y". The buffer becomes
                        ' A,"x@split@y",B, and Split then yields three fields.
                        strSplit1 = Replace(strSplitWord, ",", strSplit)
                        strSplitWord = ""
                        strCsvBuf &= strSplit1
                        strSplit1 = ""
                        ' Setting the index to the closing quote lets the outer Next step onto the
                        ' comma that follows, which is copied as an ordinary separator. When the
                        ' quoted field ended the line, the index is already past the end and the
                        ' outer loop finishes.
                        i = lngId
                    Else
                        strCsvBuf &= Mid(strLine, i, 1).ToString
                    End If
                Next
                strArray = Split(strCsvBuf, ",")
                ' A line whose first field is exactly the header text is skipped without being
                ' counted or inserted. The test runs on every line, not only the first.
                If strArray(0).ToString = "収入ＡＡ項目" Then
                    '見出し行
                    GoTo Return1
                End If
                ' Counted before its columns are checked, but the count is shown only at the label
                ' below, which a rejected line never reaches.
                lngCnt += 1

                ' Short lines are padded to indexes 0 to 68. The added elements are Nothing, which
                ' IsNullOrEmpty treats as empty, so missing trailing columns become "". For
                ' example, a 10-field line (UBound 9) gets columns 10 to 68 set to "".
                If UBound(strArray) < 68 Then ReDim Preserve strArray(68)
                ' UBound is above 68 only when the line had more than 69 fields. In that case
                ' indexes 0 to 68 are copied first, and index 69 then reaches Case Else.
                For intIdx = 0 To UBound(strArray)
                    Select Case intIdx
                        Case 0
                            ' The placeholder is turned back into a comma, then every double quote
                            ' is removed. For example "x@split@y" becomes x,y, and a doubled quote
                            ' inside a field disappears entirely.
                            If String.IsNullOrEmpty(strArray(intIdx)) = False Then
                                strSplit2 = Replace(Replace(strArray(intIdx).ToString, strSplit, ","), """", "")
                                strCsv区分 = strSplit2
                            Else
                                strCsv区分 = ""
                            End If
                        ' Every case from 1 to 68 repeats the handling of column 0, each writing
                        ' its own variable, so a change to the cleaning rule has to be made in
                        ' every case.
                        Case 1
                            If String.IsNullOrEmpty(strArray(intIdx)) = False Then
                                strSplit2 = Replace(Replace(strArray(intIdx).ToString, strSplit, ","), """", "")
                                strCsv決裁者１ = strSplit2
                            Else
                                strCsv決裁者１ = ""
                            End If
                        Case 2
                            If String.IsNullOrEmpty(strArray(intIdx)) = False Then
                                strSplit2 = Replace(Replace(strArray(intIdx).ToString, strSplit, ","), """", "")
                                strCsv決裁者２ = strSplit2
                            Else
                                strCsv決裁者２ = ""
                            End If
                        Case 3
                            If String.IsNullOrEmpty(strArray(intIdx)) = False Then
                                strSplit2 = Replace(Replace(strArray(intIdx).ToString, strSplit, ","), """", "")
                                strCsv決裁者３ = strSplit2
                            Else
                                strCsv決裁者３ = ""
                            End If
                        Case 4
                            If String.IsNullOrEmpty(strArray(intIdx)) = False Then
                                strSplit2 = Replace(Replace(strArray(intIdx).ToString, strSplit, ","), """", "")
                                strCsv決裁者４ = strSplit2
                            Else
                                strCsv決裁者４ = ""
                            End If
                        Case 5
                            If String.IsNullOrEmpty(strArray(intIdx)) = False Then
                                strSplit2 = Replace(Replace(strArray(intIdx).ToString, strSplit, ","), """", "")
                                strCsv決裁者５ = strSplit2
                            Else
                                strCsv決裁者５ = ""
                            End If
                        Case 6
                            If String.IsNullOrEmpty(strArray(intIdx)) = False Then
                                strSplit2 = Replace(Replace(strArray(intIdx).ToString, strSplit, ","), """", "")
                                strCsv決裁者６ = strSplit2
                            Else
                                strCsv決裁者６ = ""
                            End If
                        Case 7
                            If String.IsNullOrEmpty(strArray(intIdx)) = False Then
                                strSplit2 = Replace(Replace(strArray(intIdx).ToString, strSplit, ","), """", "")
                                strCsv決裁者７ = strSplit2
                            Else
                                strCsv決裁者７ = ""
                            End If
                        Case 8
                            If String.IsNullOrEmpty(strArray(intIdx)) = False Then
                                strSplit2 = Replace(Replace(strArray(intIdx).ToString, strSplit, ","), """", "")
                                strCsv決裁者８ = strSplit2
                            Else
                                strCsv決裁者８ = ""
                            End If
                        Case 9
                            If String.IsNullOrEmpty(strArray(intIdx)) = False Then
                                strSplit2 = Replace(Replace(strArray(intIdx).ToString, strSplit, ","), """", "")
                                strCsv決裁者９ = strSplit2
                            Else
                                strCsv決裁者９ = ""
                            End If
                        Case 10
                            If String.IsNullOrEmpty(strArray(intIdx)) = False Then
                                strSplit2 = Replace(Replace(strArray(intIdx).ToString, strSplit, ","), """", "")
                                strCsv決裁者10 = strSplit2
                            Else
                                strCsv決裁者10 = ""
                            End If
                        Case 11
                            If String.IsNullOrEmpty(strArray(intIdx)) = False Then
                                strSplit2 = Replace(Replace(strArray(intIdx).ToString, strSplit, ","), """", "")
                                strCsv決裁者11 = strSplit2
                            Else
                                strCsv決裁者11 = ""
                            End If
                        Case 12
                            If String.IsNullOrEmpty(strArray(intIdx)) = False Then
                                strSplit2 = Replace(Replace(strArray(intIdx).ToString, strSplit, ","), """", "")
                                strCsv決裁者12 = strSplit2
                            Else
                                strCsv決裁者12 = ""
                            End If
                        Case 13
                            If String.IsNullOrEmpty(strArray(intIdx)) = False Then
                                strSplit2 = Replace(Replace(strArray(intIdx).ToString, strSplit, ","), """", "")
                                strCsv決裁者13 = strSplit2
                            Else
                                strCsv決裁者13 = ""
                            End If
                        Case 14
                            If String.IsNullOrEmpty(strArray(intIdx)) = False Then
                                strSplit2 = Replace(Replace(strArray(intIdx).ToString, strSplit, ","), """", "")
                                strCsv決裁者14 = strSplit2
                            Else
                                strCsv決裁者14 = ""
                            End If
                        Case 15
                            If String.IsNullOrEmpty(strArray(intIdx)) = False Then
                                strSplit2 = Replace(Replace(strArray(intIdx).ToString, strSplit, ","), """", "")
                                strCsv決裁者15 = strSplit2
                            Else
                                strCsv決裁者15 = ""
                            End If
                        Case 16
                            If String.IsNullOrEmpty(strArray(intIdx)) = False Then
                                strSplit2 = Replace(Replace(strArray(intIdx).ToString, strSplit, ","), """", "")
                                strCsv決裁者16 = strSplit2
                            Else
                                strCsv決裁者16 = ""
                            End If
                        Case 17
                            If String.IsNullOrEmpty(strArray(intIdx)) = False Then
                                strSplit2 = Replace(Replace(strArray(intIdx).ToString, strSplit, ","), """", "")
                                strCsv決裁者17 = strSplit2
                            Else
                                strCsv決裁者17 = ""
                            End If
                        Case 18
                            If String.IsNullOrEmpty(strArray(intIdx)) = False Then
                                strSplit2 = Replace(Replace(strArray(intIdx).ToString, strSplit, ","), """", "")
                                strCsv決裁者18 = strSplit2
                            Else
                                strCsv決裁者18 = ""
                            End If
                        Case 19
                            If String.IsNullOrEmpty(strArray(intIdx)) = False Then
                                strSplit2 = Replace(Replace(strArray(intIdx).ToString, strSplit, ","), """", "")
                                strCsv決裁者19 = strSplit2
                            Else
                                strCsv決裁者19 = ""
                            End If
                        Case 20
                            If String.IsNullOrEmpty(strArray(intIdx)) = False Then
                                strSplit2 = Replace(Replace(strArray(intIdx).ToString, strSplit, ","), """", "")
                                strCsv決裁者20 = strSplit2
                            Else
                                strCsv決裁者20 = ""
                            End If
                        Case 21
                            If String.IsNullOrEmpty(strArray(intIdx)) = False Then
                                strSplit2 = Replace(Replace(strArray(intIdx).ToString, strSplit, ","), """", "")
                                strCsv決裁者21 = strSplit2
                            Else
                                strCsv決裁者21 = ""
                            End If
                        Case 22
                            If String.IsNullOrEmpty(strArray(intIdx)) = False Then
                                strSplit2 = Replace(Replace(strArray(intIdx).ToString, strSplit, ","), """", "")
                                strCsv決裁者22 = strSplit2
                            Else
                                strCsv決裁者22 = ""
                            End If
                        Case 23
                            If String.IsNullOrEmpty(strArray(intIdx)) = False Then
                                strSplit2 = Replace(Replace(strArray(intIdx).ToString, strSplit, ","), """", "")
                                strCsv決裁者23 = strSplit2
                            Else
                                strCsv決裁者23 = ""
                            End If
                        Case 24
                            If String.IsNullOrEmpty(strArray(intIdx)) = False Then
                                strSplit2 = Replace(Replace(strArray(intIdx).ToString, strSplit, ","), """", "")
                                strCsv決裁者24 = strSplit2
                            Else
                                strCsv決裁者24 = ""
                            End If
                        Case 25
                            If String.IsNullOrEmpty(strArray(intIdx)) = False Then
                                strSplit2 = Replace(Replace(strArray(intIdx).ToString, strSplit, ","), """", "")
                                strCsv決裁者25 = strSplit2
                            Else
                                strCsv決裁者25 = ""
                            End If
                        Case 26
                            If String.IsNullOrEmpty(strArray(intIdx)) = False Then
                                strSplit2 = Replace(Replace(strArray(intIdx).ToString, strSplit, ","), """", "")
                                strCsv決裁者26 = strSplit2
                            Else
                                strCsv決裁者26 = ""
                            End If
                        Case 27
                            If String.IsNullOrEmpty(strArray(intIdx)) = False Then
                                strSplit2 = Replace(Replace(strArray(intIdx).ToString, strSplit, ","), """", "")
                                strCsv決裁者27 = strSplit2
                            Else
                                strCsv決裁者27 = ""
                            End If
                        Case 28
                            If String.IsNullOrEmpty(strArray(intIdx)) = False Then
                                strSplit2 = Replace(Replace(strArray(intIdx).ToString, strSplit, ","), """", "")
                                strCsv決裁者28 = strSplit2
                            Else
                                strCsv決裁者28 = ""
                            End If
                        Case 29
                            If String.IsNullOrEmpty(strArray(intIdx)) = False Then
                                strSplit2 = Replace(Replace(strArray(intIdx).ToString, strSplit, ","), """", "")
                                strCsv決裁者29 = strSplit2
                            Else
                                strCsv決裁者29 = ""
                            End If
                        Case 30
                            If String.IsNullOrEmpty(strArray(intIdx)) = False Then
                                strSplit2 = Replace(Replace(strArray(intIdx).ToString, strSplit, ","), """", "")
                                strCsv決裁者30 = strSplit2
                            Else
                                strCsv決裁者30 = ""
                            End If
                        Case 31
                            If String.IsNullOrEmpty(strArray(intIdx)) = False Then
                                strSplit2 = Replace(Replace(strArray(intIdx).ToString, strSplit, ","), """", "")
                                strCsv決裁者31 = strSplit2
                            Else
                                strCsv決裁者31 = ""
                            End If
                        Case 32
                            If String.IsNullOrEmpty(strArray(intIdx)) = False Then
                                strSplit2 = Replace(Replace(strArray(intIdx).ToString, strSplit, ","), """", "")
                                strCsv決裁者32 = strSplit2
                            Else
                                strCsv決裁者32 = ""
                            End If
                        Case 33
                            If String.IsNullOrEmpty(strArray(intIdx)) = False Then
                                strSplit2 = Replace(Replace(strArray(intIdx).ToString, strSplit, ","), """", "")
                                strCsv決裁者33 = strSplit2
                            Else
                                strCsv決裁者33 = ""
                            End If
                        Case 34
                            If String.IsNullOrEmpty(strArray(intIdx)) = False Then
                                strSplit2 = Replace(Replace(strArray(intIdx).ToString, strSplit, ","), """", "")
                                strCsv決裁者34 = strSplit2
                            Else
                                strCsv決裁者34 = ""
                            End If
                        Case 35
                            If String.IsNullOrEmpty(strArray(intIdx)) = False Then
                                strSplit2 = Replace(Replace(strArray(intIdx).ToString, strSplit, ","), """", "")
                                strCsv決裁者35 = strSplit2
                            Else
                                strCsv決裁者35 = ""
                            End If
                        Case 36
                            If String.IsNullOrEmpty(strArray(intIdx)) = False Then
                                strSplit2 = Replace(Replace(strArray(intIdx).ToString, strSplit, ","), """", "")
                                strCsv決裁者36 = strSplit2
                            Else
                                strCsv決裁者36 = ""
                            End If
                        Case 37
                            If String.IsNullOrEmpty(strArray(intIdx)) = False Then
                                strSplit2 = Replace(Replace(strArray(intIdx).ToString, strSplit, ","), """", "")
                                strCsv決裁者37 = strSplit2
                            Else
                                strCsv決裁者37 = ""
                            End If
                        Case 38
                            If String.IsNullOrEmpty(strArray(intIdx)) = False Then
                                strSplit2 = Replace(Replace(strArray(intIdx).ToString, strSplit, ","), """", "")
                                strCsv決裁者38 = strSplit2
                            Else
                                strCsv決裁者38 = ""
                            End If
                        Case 39
                            If String.IsNullOrEmpty(strArray(intIdx)) = False Then
                                strSplit2 = Replace(Replace(strArray(intIdx).ToString, strSplit, ","), """", "")
                                strCsv決裁者39 = strSplit2
                            Else
                                strCsv決裁者39 = ""
                            End If
                        Case 40
                            If String.IsNullOrEmpty(strArray(intIdx)) = False Then
                                strSplit2 = Replace(Replace(strArray(intIdx).ToString, strSplit, ","), """", "")
                                strCsv決裁者40 = strSplit2
                            Else
                                strCsv決裁者40 = ""
                            End If
                        Case 41
                            If String.IsNullOrEmpty(strArray(intIdx)) = False Then
                                strSplit2 = Replace(Replace(strArray(intIdx).ToString, strSplit, ","), """", "")
                                strCsv決裁者41 = strSplit2
                            Else
                                strCsv決裁者41 = ""
                            End If
                        Case 42
                            If String.IsNullOrEmpty(strArray(intIdx)) = False Then
                                strSplit2 = Replace(Replace(strArray(intIdx).ToString, strSplit, ","), """", "")
                                strCsv決裁者42 = strSplit2
                            Else
                                strCsv決裁者42 = ""
                            End If
                        Case 43
                            If String.IsNullOrEmpty(strArray(intIdx)) = False Then
                                strSplit2 = Replace(Replace(strArray(intIdx).ToString, strSplit, ","), """", "")
                                strCsv決裁者43 = strSplit2
                            Else
                                strCsv決裁者43 = ""
                            End If
                        Case 44
                            If String.IsNullOrEmpty(strArray(intIdx)) = False Then
                                strSplit2 = Replace(Replace(strArray(intIdx).ToString, strSplit, ","), """", "")
                                strCsv決裁者44 = strSplit2
                            Else
                                strCsv決裁者44 = ""
                            End If
                        Case 45
                            If String.IsNullOrEmpty(strArray(intIdx)) = False Then
                                strSplit2 = Replace(Replace(strArray(intIdx).ToString, strSplit, ","), """", "")
                                strCsv決裁者45 = strSplit2
                            Else
                                strCsv決裁者45 = ""
                            End If
                        Case 46
                            If String.IsNullOrEmpty(strArray(intIdx)) = False Then
                                strSplit2 = Replace(Replace(strArray(intIdx).ToString, strSplit, ","), """", "")
                                strCsv決裁者46 = strSplit2
                            Else
                                strCsv決裁者46 = ""
                            End If
                        Case 47
                            If String.IsNullOrEmpty(strArray(intIdx)) = False Then
                                strSplit2 = Replace(Replace(strArray(intIdx).ToString, strSplit, ","), """", "")
                                strCsv決裁者47 = strSplit2
                            Else
                                strCsv決裁者47 = ""
                            End If
                        Case 48
                            If String.IsNullOrEmpty(strArray(intIdx)) = False Then
                                strSplit2 = Replace(Replace(strArray(intIdx).ToString, strSplit, ","), """", "")
                                strCsv決裁者48 = strSplit2
                            Else
                                strCsv決裁者48 = ""
                            End If
                        Case 49
                            If String.IsNullOrEmpty(strArray(intIdx)) = False Then
                                strSplit2 = Replace(Replace(strArray(intIdx).ToString, strSplit, ","), """", "")
                                strCsv決裁者49 = strSplit2
                            Else
                                strCsv決裁者49 = ""
                            End If
                        Case 50
                            If String.IsNullOrEmpty(strArray(intIdx)) = False Then
                                strSplit2 = Replace(Replace(strArray(intIdx).ToString, strSplit, ","), """", "")
                                strCsv決裁者50 = strSplit2
                            Else
                                strCsv決裁者50 = ""
                            End If
                        Case 51
                            If String.IsNullOrEmpty(strArray(intIdx)) = False Then
                                strSplit2 = Replace(Replace(strArray(intIdx).ToString, strSplit, ","), """", "")
                                strCsv決裁者51 = strSplit2
                            Else
                                strCsv決裁者51 = ""
                            End If
                        Case 52
                            If String.IsNullOrEmpty(strArray(intIdx)) = False Then
                                strSplit2 = Replace(Replace(strArray(intIdx).ToString, strSplit, ","), """", "")
                                strCsv決裁者52 = strSplit2
                            Else
                                strCsv決裁者52 = ""
                            End If
                        Case 53
                            If String.IsNullOrEmpty(strArray(intIdx)) = False Then
                                strSplit2 = Replace(Replace(strArray(intIdx).ToString, strSplit, ","), """", "")
                                strCsv決裁者53 = strSplit2
                            Else
                                strCsv決裁者53 = ""
                            End If
                        Case 54
                            If String.IsNullOrEmpty(strArray(intIdx)) = False Then
                                strSplit2 = Replace(Replace(strArray(intIdx).ToString, strSplit, ","), """", "")
                                strCsv決裁者54 = strSplit2
                            Else
                                strCsv決裁者54 = ""
                            End If
                        Case 55
                            If String.IsNullOrEmpty(strArray(intIdx)) = False Then
                                strSplit2 = Replace(Replace(strArray(intIdx).ToString, strSplit, ","), """", "")
                                strCsv決裁者55 = strSplit2
                            Else
                                strCsv決裁者55 = ""
                            End If
                        Case 56
                            If String.IsNullOrEmpty(strArray(intIdx)) = False Then
                                strSplit2 = Replace(Replace(strArray(intIdx).ToString, strSplit, ","), """", "")
                                strCsv決裁者56 = strSplit2
                            Else
                                strCsv決裁者56 = ""
                            End If
                        Case 57
                            If String.IsNullOrEmpty(strArray(intIdx)) = False Then
                                strSplit2 = Replace(Replace(strArray(intIdx).ToString, strSplit, ","), """", "")
                                strCsv決裁者57 = strSplit2
                            Else
                                strCsv決裁者57 = ""
                            End If
                        Case 58
                            If String.IsNullOrEmpty(strArray(intIdx)) = False Then
                                strSplit2 = Replace(Replace(strArray(intIdx).ToString, strSplit, ","), """", "")
                                strCsv決裁者58 = strSplit2
                            Else
                                strCsv決裁者58 = ""
                            End If
                        Case 59
                            If String.IsNullOrEmpty(strArray(intIdx)) = False Then
                                strSplit2 = Replace(Replace(strArray(intIdx).ToString, strSplit, ","), """", "")
                                strCsv決裁者59 = strSplit2
                            Else
                                strCsv決裁者59 = ""
                            End If
                        Case 60
                            If String.IsNullOrEmpty(strArray(intIdx)) = False Then
                                strSplit2 = Replace(Replace(strArray(intIdx).ToString, strSplit, ","), """", "")
                                strCsv決裁者60 = strSplit2
                            Else
                                strCsv決裁者60 = ""
                            End If
                        Case 61
                            If String.IsNullOrEmpty(strArray(intIdx)) = False Then
                                strSplit2 = Replace(Replace(strArray(intIdx).ToString, strSplit, ","), """", "")
                                strCsv決裁者61 = strSplit2
                            Else
                                strCsv決裁者61 = ""
                            End If
                        Case 62
                            If String.IsNullOrEmpty(strArray(intIdx)) = False Then
                                strSplit2 = Replace(Replace(strArray(intIdx).ToString, strSplit, ","), """", "")
                                strCsv決裁者62 = strSplit2
                            Else
                                strCsv決裁者62 = ""
                            End If
                        Case 63
                            If String.IsNullOrEmpty(strArray(intIdx)) = False Then
                                strSplit2 = Replace(Replace(strArray(intIdx).ToString, strSplit, ","), """", "")
                                strCsv決裁者63 = strSplit2
                            Else
                                strCsv決裁者63 = ""
                            End If
                        Case 64
                            If String.IsNullOrEmpty(strArray(intIdx)) = False Then
                                strSplit2 = Replace(Replace(strArray(intIdx).ToString, strSplit, ","), """", "")
                                strCsv決裁者64 = strSplit2
                            Else
                                strCsv決裁者64 = ""
                            End If
                        Case 65
                            If String.IsNullOrEmpty(strArray(intIdx)) = False Then
                                strSplit2 = Replace(Replace(strArray(intIdx).ToString, strSplit, ","), """", "")
                                strCsv決裁者65 = strSplit2
                            Else
                                strCsv決裁者65 = ""
                            End If
                        Case 66
                            If String.IsNullOrEmpty(strArray(intIdx)) = False Then
                                strSplit2 = Replace(Replace(strArray(intIdx).ToString, strSplit, ","), """", "")
                                strCsv決裁者66 = strSplit2
                            Else
                                strCsv決裁者66 = ""
                            End If
                        Case 67
                            If String.IsNullOrEmpty(strArray(intIdx)) = False Then
                                strSplit2 = Replace(Replace(strArray(intIdx).ToString, strSplit, ","), """", "")
                                strCsv決裁者67 = strSplit2
                            Else
                                strCsv決裁者67 = ""
                            End If
                        Case 68
                            If String.IsNullOrEmpty(strArray(intIdx)) = False Then
                                strSplit2 = Replace(Replace(strArray(intIdx).ToString, strSplit, ","), """", "")
                                strCsv決裁者68 = strSplit2
                            Else
                                strCsv決裁者68 = ""
                            End If

                        ' The first column past index 68 stops the import; nothing is committed.
                        Case Else
                            ' The message shows the raw text of the offending line followed by the
                            ' column index, which is always 69 here, because the first extra
                            ' column stops the loop.
                            MsgBox("既定のCSVフォーマットでは無いようです。" &
                                              vbLf & vbLf & strLine & "行 " &
                                              intIdx & "列" & vbLf & vbLf &
                                              "処理を中止します。", vbInformation, "確認")
                            ' Returning from inside the Try still runs the Finally block, which
                            ' closes the reader and the connection with the transaction
                            ' uncommitted. No INSERT has been run for this line, and the status
                            ' box is left unchanged.
                            Return False

                    End Select
                Next

                '書式決裁者マスタへ追加
                strBuf = ""
                ' Each data line becomes six rows with 区分 1 to 6, written in that order. 区分 is a
                ' quoted literal in the SQL, and the 決裁者 columns are filled from ? markers or from
                ' literal empty strings.
                strBuf &= "INSERT INTO [書式決裁者マスタ] "
                strBuf &= "([区分],[決裁者１],[決裁者２],[決裁者３],[決裁者４],[決裁者５],[決裁者６],[決裁者７]) "
                strBuf &= "VALUES "
                ' The number is concatenated into a quoted literal, so the SQL reads ('1' and 区分
                ' is stored as text rather than taken from the CSV.
                strBuf &= "('" & 1 & "'"
                ' Seven markers for 決裁者１ to ７. OLE DB binds ? markers strictly by position, so the
                ' values passed below must be in column order and must match the markers in
                ' number.
                strBuf &= ",?,?,?,?,?,?,?"
                strBuf &= ")"
                cmd.CommandText = strBuf
                ' CSV columns 0 to 6 fill 決裁者１ to ７ of the 区分 1 row. Column 0 is held in strCsv区分,
                ' but it goes into 決裁者１, not into 区分.
                SetTextParameters(cmd, strCsv区分, strCsv決裁者１, strCsv決裁者２, strCsv決裁者３, strCsv決裁者４, strCsv決裁者５, strCsv決裁者６)
                cmd.ExecuteNonQuery()
                strBuf = ""
                strBuf &= "INSERT INTO [書式決裁者マスタ] "
                strBuf &= "([区分],[決裁者１],[決裁者２],[決裁者３],[決裁者４],[決裁者５],[決裁者６],[決裁者７]) "
                strBuf &= "VALUES "
                strBuf &= "('" & 2 & "'"
                strBuf &= ",?,?,?,?,?,?,?"
                strBuf &= ")"
                cmd.CommandText = strBuf
                ' The 区分 2 row takes CSV columns 13 to 19.
                SetTextParameters(cmd, strCsv決裁者13, strCsv決裁者14, strCsv決裁者15, strCsv決裁者16, strCsv決裁者17, strCsv決裁者18, strCsv決裁者19)
                cmd.ExecuteNonQuery()
                strBuf = ""
                strBuf &= "INSERT INTO [書式決裁者マスタ] "
                strBuf &= "([区分],[決裁者１],[決裁者２],[決裁者３],[決裁者４],[決裁者５],[決裁者６],[決裁者７]) "
                strBuf &= "VALUES "
                strBuf &= "('" & 3 & "'"
                ' Six markers plus a literal empty string for 決裁者７, so exactly six values must be
                ' bound for this row.
                strBuf &= ",?,?,?,?,?,?," &
                                "''"
                strBuf &= ")"
                cmd.CommandText = strBuf
                ' The 区分 3 row takes CSV columns 47 to 52.
                SetTextParameters(cmd, strCsv決裁者47, strCsv決裁者48, strCsv決裁者49, strCsv決裁者50, strCsv決裁者51, strCsv決裁者52)
                cmd.ExecuteNonQuery()
                strBuf = ""
                strBuf &= "INSERT INTO [書式決裁者マスタ] "
                strBuf &= "([区分],[決裁者１],[決裁者２],[決裁者３],[決裁者４],[決裁者５],[決裁者６],[決裁者７]) "
                strBuf &= "VALUES "
                strBuf &= "('" & 4 & "'"
                strBuf &= ",?,?,?,?,?,?,?"
                strBuf &= ")"
                cmd.CommandText = strBuf
                ' The 区分 4 row takes CSV columns 30 to 36, though it is written after the 区分 3
                ' row, which uses later columns.
                SetTextParameters(cmd, strCsv決裁者30, strCsv決裁者31, strCsv決裁者32, strCsv決裁者33, strCsv決裁者34, strCsv決裁者35, strCsv決裁者36)
                cmd.ExecuteNonQuery()

                strBuf = ""
                strBuf &= "INSERT INTO [書式決裁者マスタ] "
                strBuf &= "([区分],[決裁者１],[決裁者２],[決裁者３],[決裁者４],[決裁者５],[決裁者６],[決裁者７]) "
                strBuf &= "VALUES "
                strBuf &= "('" & 5 & "'"
                ' Three markers for 決裁者１ to ３, with literal empty strings for 決裁者４ to ７. Rows 5
                ' and 6 therefore each bind exactly three values.
                strBuf &= ",?,?,?," &
                                "'','','',''"
                strBuf &= ")"
                cmd.CommandText = strBuf
                ' The 区分 5 row takes CSV columns 63 to 65.
                SetTextParameters(cmd, strCsv決裁者63, strCsv決裁者64, strCsv決裁者65)
                cmd.ExecuteNonQuery()
                strBuf = ""
                strBuf &= "INSERT INTO [書式決裁者マスタ] "
                strBuf &= "([区分],[決裁者１],[決裁者２],[決裁者３],[決裁者４],[決裁者５],[決裁者６],[決裁者７]) "
                strBuf &= "VALUES "
                strBuf &= "('" & 6 & "'"
                strBuf &= ",?,?,?," &
                                "'','','',''"
                strBuf &= ")"
                cmd.CommandText = strBuf
                ' The 区分 6 row takes CSV columns 66 to 68, the last columns a line may have.
                SetTextParameters(cmd, strCsv決裁者66, strCsv決裁者67, strCsv決裁者68)
                cmd.ExecuteNonQuery()


' Reached after a data line's six inserts and straight from the header test. Both paths read the
' next line and refresh the count here.
Return1:
                strLine = objReadFile.ReadLine()
                ' The count uses thousands separators plus a 件 suffix. For example, 1234 data
                ' lines show as 1,234件, and header lines are not included.
                TxFileCount7.Text = Format(lngCnt, "#,##0") & "件"
                ' Refresh repaints the box at once. The loop runs on the UI thread without
                ' yielding, so otherwise the count would not visibly change until the import ends.
                Me.TxFileCount7.Refresh()
            Loop

            ' Reached only after the loop ends normally. The DELETE and all the inserts become
            ' visible together at this point.
            tx.Commit()
            ' The reader and connection are closed before the status text is set. The Finally
            ' block closes them again, which is allowed for both types.
            objReadFile.Close()
            cn.Close()

            TxFileCpyMsg7.Text = "取込処理 終了"
            TxFileCpyMsg7.Refresh()
            Ret = True

        Catch ex As System.IO.DriveNotFoundException
            MsgBox(TxFilePath.Text & vbLf &
                                     vbLf & "ドライブが見つかりませんでした。", vbInformation, "確認")
            ' Exit Function returns the function's own implicit result, which is never assigned
            ' and so is False. Ret is set but not returned on this path.
            Ret = False
            Exit Function
        Catch ex As System.IO.DirectoryNotFoundException
            MsgBox(TxFilePath.Text & vbLf &
                                     vbLf & "ディレクトリが見つかりませんでした。", vbInformation, "確認")
            Ret = False
            Exit Function
        Catch ex As System.IO.FileNotFoundException
            ' Only this case shows the full path and file name and marks the status box as failed.
            ' The drive and folder cases leave the status text as it was.
            MsgBox(TxFilePath.Text & TxFileName7.Text & vbLf &
                                     vbLf & "ファイルが見つかりませんでした。", vbInformation, "確認")
            TxFileCpyMsg7.Text = "取込処理 失敗"
            TxFileCpyMsg7.Refresh()
            Ret = False
            Exit Function
        Finally
            ' Runs on every exit, including success, the Case Else return, the Catch blocks and
            ' exceptions that are not caught here. The Nothing checks cover a failure that happens
            ' before the reader or connection was created.
            If objReadFile IsNot Nothing Then objReadFile.Close()
            If cn IsNot Nothing Then cn.Close()
        End Try
        Return Ret
    End Function

    ''' <summary>
    ''' Prepares the shared command for the next INSERT. The list is cleared first so that values
    ''' from the previous statement cannot shift positions. One text parameter is then added per
    ''' value in argument order, and a Nothing value is sent as "". Every parameter has the same
    ''' name, because OLE DB binds by position, so callers must pass exactly as many values as the
    ''' SQL has ? markers.
    ''' </summary>
    Private Sub SetTextParameters(ByVal cmd As OleDbCommand, ByVal ParamArray values() As String)
        cmd.Parameters.Clear()
        For Each value As String In values
            cmd.Parameters.AddWithValue("?", If(value, ""))
        Next
    End Sub

End Class
