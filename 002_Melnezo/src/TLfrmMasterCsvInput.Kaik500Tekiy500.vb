' Loads two Shift-JIS CSV files into the database behind this form: one replaces a single year's
' rows of 会計管理, the other replaces all of 摘要マスタ. Each function opens its file from TxFilePath plus
' a file-name box, opens an OleDb connection from mdl_conn, deletes the target rows and inserts
' one row per data line inside one transaction that is committed after the last line. Both use the
' same line scanner, which hides commas inside fields quoted after a comma as "@split@" before
' splitting on commas, and both skip a header line recognised by its first field. Progress and the
' outcome go to the form's count and message text boxes. A missing drive, folder or file, or a
' line with too many columns, shows a message and returns False.
Imports System.IO

Partial Public Class TLfrmMasterCsvInput
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Replaces the ledger rows of the year typed in 取込年度 with the rows of the Shift-JIS file
    ''' TxFileName2, numbering SEQ and 伝番 and adding the era name. A missing drive, folder or file
    ''' shows a message and returns False. Other exceptions reach the caller after the connection is
    ''' closed, which undoes the DELETE and the rows inserted so far.
    ''' </summary>
    Private Function Kaik500tbl_インポート() As Boolean

        Dim kousText As String
        Dim wSplit() As String
        Dim ix As Integer

        ' work1 collects the rewritten line, work2 one quoted field as it is read, and work3 that
        ' field with its inner commas replaced.
        Dim work1 As String = ""
        Dim work2 As String = ""
        Dim work3 As String = ""
        Dim strWork As String = ""
        Dim numWork As String = ""
        Dim mae As String = ""
        Dim ato As String = ""
        Dim i As Integer

        ' col0 to col34 hold the current line's fields by position. They are declared outside the
        ' line loop, so a line shorter than 35 fields keeps the previous line's values in its
        ' missing columns, and the first line gets 0, an empty string or Nothing there.
        Dim col0 As Integer
        Dim col1 As Integer
        Dim col2 As Integer
        Dim col3 As Integer
        Dim col4 As DateTime
        Dim col5 As String = ""
        Dim col6 As Integer
        Dim col7 As String = ""
        Dim col8 As String = ""
        Dim col9 As String = ""
        Dim col10 As String = ""
        Dim col11 As String = ""
        Dim col12 As Integer
        Dim col13 As Integer
        Dim col14 As Integer
        Dim col15 As Integer
        Dim col16 As String = ""
        Dim col17 As String = ""
        Dim col18 As Double
        Dim col19 As Double
        Dim col20 As Double
        Dim col21 As Double
        Dim col22 As Double
        Dim col23 As Integer
        Dim col24 As Integer
        Dim col25 As Integer
        Dim col26 As Double
        Dim col27 As Double
        Dim col28 As String = ""
        Dim col29 As String = ""
        Dim col30 As Double
        Dim col31 As Double
        Dim col32 As String = ""
        Dim col33 As Integer
        Dim col34 As Integer

        Dim sqlstr As String = ""

        ' SEQ for the next inserted row, continued from the largest SEQ left in 会計管理.
        Dim seq As Long

        Dim tItem3 As String = ""

        ' 伝番 written with the row; it stays 0 unless 収支 is 収入 or 支出.
        Dim updLevel As Decimal
        updLevel = 0

        '----パス指定#####################
        Dim wConn As New OleDb.OleDbConnection
        Dim rConn As New OleDb.OleDbConnection
        Dim wSp As StreamReader = Nothing


        Try

            Dim txt_path01 As New [String](TxFilePath.Text)
            Dim name_str As New [String](TxFileName2.Text)

            ' The file is opened before the connection, so a missing drive, folder or file is
            ' caught before anything is deleted.
            wSp = New StreamReader(txt_path01.ToString() & name_str.ToString(), System.Text.Encoding.GetEncoding("shift_jis"))

            wConn.Close()
            wConn.ConnectionString = mdl_conn
            wConn.Open()

            sqlstr = ""
            sqlstr = sqlstr & "DELETE * FROM 会計管理"
            ' A year box that CInt cannot convert throws before the DELETE runs, and that
            ' exception passes to the caller.
            sqlstr = sqlstr & " where 年度=" & CInt(txt取込年度.Text.Trim)

            ' The DELETE, the reads and the inserts run in one transaction that is committed after
            ' the last row, so an error part way keeps the year's rows as they were.
            Dim tx As OleDb.OleDbTransaction = wConn.BeginTransaction()
            Dim CmdC As New OleDb.OleDbCommand(sqlstr, wConn, tx)
            CmdC.ExecuteNonQuery()


            kousText = wSp.ReadLine()

            seq = 0

            ' The maximum is read on the same connection and transaction after the DELETE. For
            ' example, if 120 is the largest SEQ left, the first inserted row gets 121.
            Me.sqlstr = "select max(SEQ) as maxSEQM from 会計管理"
            wdb = New clsDB(Me.sqlstr)
            wdb.pConn = wConn
            wdb.pTran = tx
            wdb.read()

            ' MAX over an empty table yields one row holding Null, which leaves seq at 0.
            If wdb.pTable.Rows.Count > 0 Then
                If Not IsDBNull(wdb.pTable.Rows(0)("maxSEQM")) Then
                    seq = wdb.pTable.Rows(0)("maxSEQM")
                Else
                    seq = 0
                End If
            Else
                seq = 0
            End If

            ' ReadLine returns Nothing at end of file and VB's = treats Nothing as equal to "", so
            ' the loop stops at end of file or at the first blank line, and lines after a blank
            ' line are never read.
            Do Until kousText = ""
                mae = ",""" 'コンマ,"
                ato = """," 'コンマ"
                i = 0
                work1 = ""
                work2 = ""
                work3 = ""

                For ix = 1 To Len(kousText)
                    i = i + 1
                    ' A quoted field is recognised only when its opening quote follows a comma, so
                    ' a quoted first field is copied character by character and its commas still
                    ' split it. Trace for 1,"x,y",2: the comma is copied, then x,y is collected
                    ' with both quotes until the pair ", is seen.
                    If Mid(kousText, ix, 2).ToString = mae.ToString Then
                        work1 = work1 & Mid(kousText, ix, 1).ToString
                        ix = ix + 1
                        For i = ix To Len(kousText)
                            If Mid(kousText, i, 2).ToString = ato.ToString Then
                                work2 = work2 & Mid(kousText, i, 1)
                                Exit For
                            Else
                                work2 = work2 & Mid(kousText, i, 1)
                            End If
                        Next

                        ' Commas inside the quoted field become "@split@" so the Split below keeps
                        ' the field whole; each column puts them back or removes them. The
                        ' 1,"x,y",2 example becomes 1,"x@split@y",2 and splits into three fields.
                        work3 = Replace(work2, ",", "@split@")
                        work2 = ""
                        work1 = work1 & work3
                        work3 = ""

                        ' The outer Next moves ix one past the closing quote, onto the separating
                        ' comma. If no closing ", is found, i ends past the line's end, so the
                        ' rest of the line, closing quote included, becomes one field.
                        ix = i
                    Else
                        work1 = work1 & Mid(kousText, ix, 1).ToString
                    End If
                Next

                wSplit = Split(work1, ",")

                ' A line whose first field is 年度 is taken as the header and skipped.
                If wSplit(0).ToString = "年度" Then
                Else
                    ' seq rises for every data line, including lines the 摘要 check below does not
                    ' insert, so SEQ values can have gaps.
                    seq = seq + 1
                    Dim rdr As OleDb.OleDbDataReader

                    ' Each field is converted by its position. Integer.Parse and Double.Parse
                    ' throw on text they cannot read, which ends the import before the commit.
                    For ix = 0 To UBound(wSplit)

                        Select Case ix
                            Case 0
                                If Not String.IsNullOrEmpty(wSplit(ix)) Then
                                    col0 = Integer.Parse(wSplit(ix))
                                Else
                                    col0 = 0
                                End If
                            Case 1
                                If Not String.IsNullOrEmpty(wSplit(ix)) Then
                                    col1 = Integer.Parse(wSplit(ix))
                                Else
                                    col1 = 0
                                End If
                            Case 2
                                If Not String.IsNullOrEmpty(wSplit(ix)) Then
                                    col2 = Integer.Parse(wSplit(ix))
                                Else
                                    col2 = 0
                                End If
                            Case 3
                                If Not String.IsNullOrEmpty(wSplit(ix)) Then
                                    col3 = Integer.Parse(wSplit(ix))
                                Else
                                    col3 = 0
                                End If
                            Case 4
                                If Not String.IsNullOrEmpty(wSplit(ix)) Then
                                    ' Six digits are read as two digits of year plus 1988, then
                                    ' month and day, so 050401 gives 1993/04/01. Eight digits are
                                    ' split as yyyyMMdd, so 20230401 gives 2023/04/01. Any other
                                    ' length goes to DateTime.Parse unchanged, which reads it in
                                    ' the current culture.
                                    If wSplit(ix).Length = 6 Then
                                        numWork = CDbl(Mid(wSplit(ix), 1, 2)) + 1988
                                        strWork = numWork & "/" & Mid(wSplit(ix), 3, 2) & "/" & Mid(wSplit(ix), 5, 2)
                                    ElseIf wSplit(ix).Length = 8 Then
                                        strWork = Mid(wSplit(ix), 1, 4) & "/" & Mid(wSplit(ix), 5, 2) & "/" & Mid(wSplit(ix), 7, 2)
                                    Else
                                        strWork = wSplit(ix)
                                    End If
                                    col4 = DateTime.Parse(strWork)
                                Else
                                    col4 = Nothing
                                End If
                            Case 5
                                If Not String.IsNullOrEmpty(wSplit(ix)) Then
                                    col5 = wSplit(ix).ToString
                                Else
                                    col5 = ""
                                End If
                            Case 6
                                If Not String.IsNullOrEmpty(wSplit(ix)) Then
                                    col6 = Integer.Parse(wSplit(ix))
                                Else
                                    col6 = 0
                                End If
                            Case 7
                                If Not String.IsNullOrEmpty(wSplit(ix)) Then
                                    col7 = wSplit(ix)
                                    ' A code shorter than four characters is trimmed and padded on
                                    ' the right with zeros, so 12 becomes 1200. Longer codes are
                                    ' kept as they are, untrimmed.
                                    If col7.Trim.Length < 4 Then
                                        col7 = (col7.Trim & "0000").Substring(0, 4)
                                    End If
                                Else
                                    ' An empty code is stored as the string "0"; columns 8, 9, 10,
                                    ' 15, 16 and 17 do the same.
                                    col7 = 0
                                End If
                            Case 8
                                If Not String.IsNullOrEmpty(wSplit(ix)) Then
                                    col8 = wSplit(ix).ToString
                                Else
                                    col8 = 0
                                End If
                            Case 9
                                If Not String.IsNullOrEmpty(wSplit(ix)) Then
                                    col9 = wSplit(ix).ToString
                                Else
                                    col9 = 0
                                End If
                            Case 10
                                If Not String.IsNullOrEmpty(wSplit(ix)) Then
                                    col10 = wSplit(ix).ToString
                                Else
                                    col10 = 0
                                End If
                            Case 11
                                If Not String.IsNullOrEmpty(wSplit(ix)) Then
                                    col11 = wSplit(ix).ToString
                                Else
                                    col11 = ""
                                End If
                            Case 12
                                If Not String.IsNullOrEmpty(wSplit(ix)) Then
                                    col12 = Integer.Parse(wSplit(ix))
                                Else
                                    col12 = 0
                                End If
                            Case 13
                                If Not String.IsNullOrEmpty(wSplit(ix)) Then
                                    col13 = Integer.Parse(wSplit(ix))
                                Else
                                    col13 = 0
                                End If
                            Case 14
                                If Not String.IsNullOrEmpty(wSplit(ix)) Then
                                    col14 = Integer.Parse(wSplit(ix))
                                Else
                                    col14 = 0
                                End If
                            Case 15
                                If Not String.IsNullOrEmpty(wSplit(ix)) Then
                                    col15 = wSplit(ix).ToString
                                Else
                                    col15 = 0
                                End If
                            Case 16
                                If Not String.IsNullOrEmpty(wSplit(ix)) Then
                                    ' Text columns put the hidden commas back and drop every
                                    ' double quote, so "x@split@y" becomes x,y.
                                    strWork = Replace(Replace(wSplit(ix).ToString, "@split@", ","), Chr(34), "")
                                    col16 = strWork.Trim
                                Else
                                    col16 = 0
                                End If
                            Case 17
                                If Not String.IsNullOrEmpty(wSplit(ix)) Then
                                    strWork = Replace(Replace(wSplit(ix).ToString, "@split@", ","), Chr(34), "")
                                    col17 = strWork.Trim
                                Else
                                    col17 = 0
                                End If
                            Case 18
                                If Not String.IsNullOrEmpty(wSplit(ix)) Then
                                    ' Numeric columns drop the hidden commas instead, so a quoted
                                    ' amount "1,234" becomes 1234 before Double.Parse.
                                    numWork = Replace(Replace(wSplit(ix).ToString, "@split@", ""), Chr(34), "")
                                    col18 = Double.Parse(numWork)
                                Else
                                    col18 = 0
                                End If
                            Case 19
                                If Not String.IsNullOrEmpty(wSplit(ix)) Then
                                    numWork = Replace(Replace(wSplit(ix).ToString, "@split@", ""), Chr(34), "")
                                    col19 = Double.Parse(numWork)
                                Else
                                    col19 = 0
                                End If
                            Case 20
                                If Not String.IsNullOrEmpty(wSplit(ix)) Then
                                    numWork = Replace(Replace(wSplit(ix).ToString, "@split@", ""), Chr(34), "")
                                    col20 = Double.Parse(numWork)
                                Else
                                    col20 = 0
                                End If
                            Case 21
                                If Not String.IsNullOrEmpty(wSplit(ix)) Then
                                    numWork = Replace(Replace(wSplit(ix).ToString, "@split@", ""), Chr(34), "")
                                    col21 = Double.Parse(numWork)
                                Else
                                    col21 = 0
                                End If
                            Case 22
                                If Not String.IsNullOrEmpty(wSplit(ix)) Then
                                    numWork = Replace(Replace(wSplit(ix).ToString, "@split@", ""), Chr(34), "")
                                    col22 = Double.Parse(numWork)
                                Else
                                    col22 = 0
                                End If
                            Case 23
                                If Not String.IsNullOrEmpty(wSplit(ix)) Then
                                    col23 = Integer.Parse(wSplit(ix))
                                Else
                                    col23 = 0
                                End If
                            Case 24
                                If Not String.IsNullOrEmpty(wSplit(ix)) Then
                                    col24 = Integer.Parse(wSplit(ix))
                                Else
                                    col24 = 0
                                End If
                            Case 25
                                If Not String.IsNullOrEmpty(wSplit(ix)) Then
                                    col25 = Integer.Parse(wSplit(ix))
                                Else
                                    col25 = 0
                                End If
                            Case 26
                                If Not String.IsNullOrEmpty(wSplit(ix)) Then
                                    numWork = Replace(Replace(wSplit(ix).ToString, "@split@", ""), Chr(34), "")
                                    col26 = Double.Parse(numWork)
                                Else
                                    col26 = 0
                                End If
                            Case 27
                                If Not String.IsNullOrEmpty(wSplit(ix)) Then
                                    numWork = Replace(Replace(wSplit(ix).ToString, "@split@", ""), Chr(34), "")
                                    col27 = Double.Parse(numWork)
                                Else
                                    col27 = 0
                                End If
                            Case 28
                                If Not String.IsNullOrEmpty(wSplit(ix)) Then
                                    col28 = wSplit(ix).ToString
                                Else
                                    col28 = ""
                                End If
                            Case 29
                                If Not String.IsNullOrEmpty(wSplit(ix)) Then
                                    col29 = wSplit(ix).ToString
                                Else
                                    col29 = ""
                                End If
                            Case 30
                                If Not String.IsNullOrEmpty(wSplit(ix)) Then
                                    numWork = Replace(Replace(wSplit(ix).ToString, "@split@", ""), Chr(34), "")
                                    col30 = Double.Parse(numWork)
                                Else
                                    col30 = 0
                                End If
                            Case 31
                                If Not String.IsNullOrEmpty(wSplit(ix)) Then
                                    numWork = Replace(Replace(wSplit(ix).ToString, "@split@", ""), Chr(34), "")
                                    col31 = Double.Parse(numWork)
                                Else
                                    col31 = 0
                                End If
                            Case 32
                                If Not String.IsNullOrEmpty(wSplit(ix)) Then
                                    strWork = Replace(Replace(wSplit(ix).ToString, "@split@", ","), Chr(34), "")
                                    col32 = strWork
                                Else
                                    col32 = 0
                                End If
                                ' 摘要 is cut to 44 characters here, so only lines that reach column
                                ' 32 are cut.
                                If col16.Length > 44 Then
                                    col16 = col16.Substring(0, 44)
                                End If
                            Case 33
                                If Not String.IsNullOrEmpty(wSplit(ix)) Then
                                    col33 = Integer.Parse(wSplit(ix))
                                Else
                                    col33 = 0
                                End If
                            Case 34
                                If Not String.IsNullOrEmpty(wSplit(ix)) Then
                                    col34 = Integer.Parse(wSplit(ix))
                                Else
                                    col34 = 0
                                End If
                            ' A 36th column ends the import with a message. The Return skips
                            ' tx.Commit, so the year's rows are left as they were, as with any
                            ' other failure after the DELETE.
                            Case Else
                                MsgBox("既定のCSVフォーマットでは無いようです。" & vbLf & vbLf & kousText & "行 " & ix & "列" & vbLf & vbLf & "処理を中止します。", MsgBoxStyle.Information, "確認")
                                Return False
                        End Select
                    Next

                    '元号
                    sqlstr = "Select * "
                    ' Takes the era whose start year is the latest one at or before column 34.
                    ' With rows starting at 1989 and 2019, a column 34 of 2020 picks the 2019 row.
                    ' tItem3 stays blank when no era starts that early.
                    sqlstr = sqlstr & "From 元号マスタ "
                    sqlstr = sqlstr & "where 開始西暦年 <= " & col34 & " "
                    sqlstr = sqlstr & "Order By 開始西暦年 Desc"

                    ' CmdC is reused so every statement runs on wConn under tx.
                    CmdC.CommandText = sqlstr

                    rdr = CmdC.ExecuteReader
                    If rdr.HasRows Then
                        rdr.Read()
                        If Not String.IsNullOrEmpty(rdr("元号").ToString) Then
                            tItem3 = rdr("元号").ToString
                        Else
                            tItem3 = ""
                        End If
                    Else
                        tItem3 = ""
                    End If
                    ' The reader must be closed before CmdC runs the INSERT below.
                    rdr.Close()

                    '伝番取得
                    updLevel = 0
                    ' Finds the largest 伝番 among rows with the same 項, 目, 節 and 収支 in the year,
                    ' read after the DELETE and after this run's earlier inserts.
                    Me.sqlstr = "select max(伝番) as max伝番 from 会計管理"
                    Me.sqlstr = Me.sqlstr & " where 項='" & Replace(col8, "'", "''")
                    Me.sqlstr = Me.sqlstr & "' and 目='" & Replace(col9, "'", "''")
                    Me.sqlstr = Me.sqlstr & "' and 節='" & Replace(col10, "'", "''")
                    Me.sqlstr = Me.sqlstr & "' and 収支='" & Replace(col11, "'", "''")
                    Me.sqlstr = Me.sqlstr & "'"
                    ' The DELETE and this lookup use the year from the text box, while 年度 is
                    ' stored from column 0, so they agree only when the file holds that year.
                    Me.sqlstr = Me.sqlstr & " and 年度=" & CInt(txt取込年度.Text)

                    wdb = New clsDB(Me.sqlstr)
                    wdb.pConn = wConn
                    wdb.pTran = tx
                    wdb.read()
                    ' MAX always returns one row, so Rows(0) exists even when nothing matches. The
                    ' first 収入 or 支出 row of a group gets 1 and the next gets the stored maximum
                    ' plus 1. Any other 収支 value gets 0.
                    If col11 = "収入" Or col11 = "支出" Then
                        If IsDBNull(wdb.pTable.Rows(0)("max伝番")) Then
                            updLevel = 1
                        Else
                            updLevel = CLng(wdb.pTable.Rows(0)("max伝番")) + 1
                        End If
                    End If

                    sqlstr = ""
                    ' Values are built into the SQL text. Strings have their single quotes
                    ' doubled, while numbers and the date are written as they print.
                    sqlstr = sqlstr & "INSERT INTO [会計管理] "
                    sqlstr = sqlstr & "([年度],[年月日],[会計名コード],[支出調書],[摘要],[支払先]"
                    sqlstr = sqlstr & ",[予算額],[収入額],[支出額],[予算残額],[通帳残額],[当初予算],[増減予算]"
                    sqlstr = sqlstr & ",[同一通帳管理],[前年度予算額],[比較増減]"
                    sqlstr = sqlstr & ",[SEQ]"
                    sqlstr = sqlstr & ",[予算取込フラグ]"
                    sqlstr = sqlstr & ",[収支]"
                    sqlstr = sqlstr & ",[項],[目],[節]"
                    sqlstr = sqlstr & ",[年],[月],[日],[元号],[伝番],[西暦年度]) "
                    sqlstr = sqlstr & "VALUES "
                    ' 年度 comes from column 0 of the line.
                    sqlstr = sqlstr & "(" & col0
                    ' An empty date column leaves 年月日 Null.
                    If col4 = Nothing Then
                        sqlstr = sqlstr & ",Null"
                    Else
                        ' The date is written as an Access #...# literal in its default text form
                        ' for the current culture.
                        sqlstr = sqlstr & ",#" & col4 & "#"
                    End If
                    sqlstr = sqlstr & ",'" & Replace(col7, "'", "''") & "'"
                    sqlstr = sqlstr & ",'" & col14 & "'"
                    sqlstr = sqlstr & ",'" & Replace(col16, "'", "''") & "'"
                    sqlstr = sqlstr & ",'" & Replace(col17, "'", "''") & "'"

                    sqlstr = sqlstr & "," & col18
                    sqlstr = sqlstr & "," & col19
                    sqlstr = sqlstr & "," & col20
                    sqlstr = sqlstr & "," & col21
                    sqlstr = sqlstr & "," & col22
                    sqlstr = sqlstr & "," & col26
                    sqlstr = sqlstr & "," & col27
                    sqlstr = sqlstr & ",'" & Replace(col29, "'", "''") & "'"
                    sqlstr = sqlstr & "," & col30
                    sqlstr = sqlstr & "," & col31
                    sqlstr = sqlstr & "," & seq
                    ' 予算取込フラグ is '1' only for a 当初予算額 line dated month 4, day 1, where column 2 is
                    ' the month and column 3 the day.
                    If col16 = "当初予算額" AndAlso col2 = 4 AndAlso col3 = 1 Then
                        sqlstr = sqlstr & ",'1'"
                    Else
                        sqlstr = sqlstr & ",'0'"
                    End If
                    sqlstr = sqlstr & ",'" & Replace(col11, "'", "''") & "'"
                    sqlstr = sqlstr & ",'" & Replace(col8, "'", "''") & "'"
                    sqlstr = sqlstr & ",'" & Replace(col9, "'", "''") & "'"
                    sqlstr = sqlstr & ",'" & Replace(col10, "'", "''") & "'"
                    ' Columns 1 to 3 fill 年, 月 and 日 as text.
                    sqlstr = sqlstr & ",'" & col1 & "'"
                    sqlstr = sqlstr & ",'" & col2 & "'"
                    sqlstr = sqlstr & ",'" & col3 & "'"
                    sqlstr = sqlstr & ",'" & tItem3 & "'," & updLevel

                    ' Column 34 fills 西暦年度, the same year used for the era lookup.
                    sqlstr = sqlstr & "," & col34

                    sqlstr = sqlstr & ")"

                    CmdC.CommandText = sqlstr

                    ' A line whose 摘要 column was empty has col16 set to "0" and is not inserted,
                    ' although its SEQ was already used.
                    If col16 <> "0" Then
                        CmdC.ExecuteNonQuery()
                    End If

                End If
                kousText = wSp.ReadLine()

                ' The count shows seq, which starts from the table's largest SEQ, so it shows that
                ' maximum plus the lines read, not the rows inserted; with a maximum of 120 and 30
                ' lines it shows 150件.
                TxFileCount2.Text = Format(seq, "#,##0") & "件"
                TxFileCount2.Refresh()

            Loop

            ' Only here do the DELETE and all inserts become permanent.
            tx.Commit()
            wSp.Close()

            TxFileCpyMsg2.Text = "取込処理 終了"
            TxFileCpyMsg2.Refresh()

            Return True

        Catch dn As DriveNotFoundException
            MsgBox(TxFilePath.Text & vbLf & vbLf & "ドライブが見つかりませんでした。", MsgBoxStyle.Information, "確認")
            Return False
        Catch dn As DirectoryNotFoundException
            MsgBox(TxFilePath.Text & vbLf & vbLf & "ディレクトリが見つかりませんでした。", MsgBoxStyle.Information, "確認")
            Return False
        Catch fn As FileNotFoundException
            MsgBox(TxFilePath.Text & TxFileName2.Text & vbLf & vbLf & "ファイルが見つかりませんでした。", MsgBoxStyle.Information, "確認")

            TxFileCpyMsg2.Text = "取込処理 失敗"
            TxFileCpyMsg2.Refresh()

            Return False

        Finally
            ' Runs on every exit. Closing an uncommitted connection here is what leaves the table
            ' unchanged after a failure.
            If wConn.State <> ConnectionState.Closed Then
                wConn.Close()
            End If

            wConn.Dispose()

            If rConn.State <> ConnectionState.Closed Then
                rConn.Close()
            End If

            rConn.Dispose()

            If wSp IsNot Nothing Then
                wSp.Close()
            End If

        End Try

    End Function

    ''' <summary>
    ''' Replaces all of 摘要マスタ with the code and text pairs in the Shift-JIS file TxFileName3, using
    ''' the same line scanner as Kaik500tbl_インポート. A missing drive, folder or file, or a line with
    ''' more than two columns, shows a message and returns False. Other exceptions pass to the
    ''' caller without the commit.
    ''' </summary>
    Private Function Tekiy500tbl_インポート() As Boolean

        Dim kousText As String
        Dim wSplit() As String
        Dim ix As Integer

        Dim work1 As String
        Dim work2 As String
        Dim work3 As String
        Dim strWork As String
        Dim numWork As String
        Dim mae As String
        Dim ato As String
        Dim i As Integer

        Dim sqlstr As String

        Dim col0 As Integer
        Dim col1 As String = ""

        Dim seq As Integer

        Dim wConn As New OleDb.OleDbConnection
        Dim wSp As StreamReader = Nothing


        Try

            Dim txt_path01 As New [String](TxFilePath.Text)
            Dim name_str As New [String](TxFileName3.Text)

            ' The file is opened before the DELETE, so a missing file leaves the master untouched.
            wSp = New StreamReader(txt_path01.ToString() & name_str.ToString(), System.Text.Encoding.GetEncoding("shift_jis"))

            sqlstr = ""
            wConn.ConnectionString = mdl_conn
            wConn.Open()

            sqlstr = ""
            ' The whole master is emptied, not one year. The file was opened above, so a missing
            ' file leaves the master intact, and the DELETE is committed with the last row only.
            sqlstr = sqlstr & "DELETE * FROM 摘要マスタ"
            Dim tx As OleDb.OleDbTransaction = wConn.BeginTransaction()

            Dim CmdC As New OleDb.OleDbCommand(sqlstr, wConn, tx)
            CmdC.ExecuteNonQuery()


            ' The first line is read before the loop. The loop stops at end of file or at the
            ' first blank line, because Nothing compares equal to "".
            kousText = wSp.ReadLine()

            seq = 0

            Do Until kousText = ""
                ' Quoted fields that follow a comma have their inner commas hidden as "@split@"
                ' before the split, as in the ledger import.
                mae = ",""" 'コンマ,"
                ato = """," 'コンマ"
                i = 0
                work1 = ""
                work2 = ""
                work3 = ""

                For ix = 1 To Len(kousText)
                    i = i + 1
                    If Mid(kousText, ix, 2).ToString = mae.ToString Then
                        work1 = work1 & Mid(kousText, ix, 1).ToString
                        ix = ix + 1
                        For i = ix To Len(kousText)
                            If Mid(kousText, i, 2).ToString = ato.ToString Then
                                work2 = work2 & Mid(kousText, i, 1)
                                Exit For
                            Else
                                work2 = work2 & Mid(kousText, i, 1)
                            End If
                        Next

                        work3 = Replace(work2, ",", "@split@")
                        work2 = ""
                        work1 = work1 & work3
                        work3 = ""

                        ix = i
                    Else
                        work1 = work1 & Mid(kousText, ix, 1).ToString
                    End If
                Next

                wSplit = Split(work1, ",")

                ' A first field of ｺｰﾄﾞ marks the header line, which is skipped.
                If wSplit(0).ToString = "ｺｰﾄﾞ" Then
                Else
                    ' seq counts the data lines from 0 and feeds only the count display.
                    seq = seq + 1
                    ' A line holding only a code gets an empty second field, so it is still
                    ' inserted, and its 摘要 becomes "0".
                    If UBound(wSplit) < 1 Then ReDim Preserve wSplit(1)

                    For ix = 0 To UBound(wSplit)

                        Select Case ix
                            Case 0
                                If Not String.IsNullOrEmpty(wSplit(ix)) Then
                                    ' The code drops quotes and hidden commas before parsing, so
                                    ' "1,000" becomes 1000. Text Integer.Parse cannot read throws
                                    ' and ends the import before the commit.
                                    numWork = Replace(Replace(wSplit(ix).ToString, "@split@", ""), Chr(34), "")
                                    col0 = Integer.Parse(numWork)
                                Else
                                    col0 = 0
                                End If
                            Case 1
                                If Not String.IsNullOrEmpty(wSplit(ix)) Then
                                    ' The text keeps its commas and loses its double quotes.
                                    strWork = Replace(Replace(wSplit(ix).ToString, "@split@", ","), Chr(34), "")
                                    col1 = strWork
                                Else
                                    col1 = 0
                                End If
                            ' A third column stops the import. The Return skips tx.Commit, so the
                            ' emptied master is not committed.
                            Case Else
                                MsgBox("既定のCSVフォーマットでは無いようです。" & vbLf & vbLf & kousText & "行 " & ix & "列" & vbLf & vbLf & "処理を中止します。", MsgBoxStyle.Information, "確認")
                                Return False
                        End Select
                    Next

                    sqlstr = ""
                    sqlstr = sqlstr & "INSERT INTO [摘要マスタ] "
                    sqlstr = sqlstr & "([摘要コード],[摘要]) "
                    sqlstr = sqlstr & "VALUES "
                    ' Every data line is inserted, with quotes in the text doubled. A code
                    ' repeated in the file is inserted twice.
                    sqlstr = sqlstr & "( " & col0
                    sqlstr = sqlstr & ",'" & Replace(col1, "'", "''") & "'"
                    sqlstr = sqlstr & ")"

                    CmdC.CommandText = sqlstr
                    CmdC.ExecuteNonQuery()

                End If
                kousText = wSp.ReadLine()

                ' The count shows the data lines read so far, header excluded.
                TxFileCount3.Text = Format(seq, "#,##0") & "件"
                TxFileCount3.Refresh()

            Loop

            ' The DELETE and all inserts become permanent only here.
            tx.Commit()
            wSp.Close()
            wConn.Close()

            TxFileCpyMsg3.Text = "取込処理 終了"
            TxFileCpyMsg3.Refresh()
            Return True

        Catch dn As DriveNotFoundException
            MsgBox(TxFilePath.Text & vbLf & vbLf & "ドライブが見つかりませんでした。", MsgBoxStyle.Information, "確認")
            Return False
        Catch dn As DirectoryNotFoundException
            MsgBox(TxFilePath.Text & vbLf & vbLf & "ディレクトリが見つかりませんでした。", MsgBoxStyle.Information, "確認")
            Return False
        Catch fn As FileNotFoundException
            MsgBox(TxFilePath.Text & TxFileName3.Text & vbLf & vbLf & "ファイルが見つかりませんでした。", MsgBoxStyle.Information, "確認")

            TxFileCpyMsg3.Text = "取込処理 失敗"
            TxFileCpyMsg3.Refresh()

            Return False

        Finally
            ' Runs on every exit, including the early Return. The connection is closed here when
            ' the body did not already close it.
            If wConn.State <> ConnectionState.Closed Then
                wConn.Close()
            End If

            wConn.Dispose()

            If wSp IsNot Nothing Then
                wSp.Close()
            End If

        End Try

    End Function

End Class
