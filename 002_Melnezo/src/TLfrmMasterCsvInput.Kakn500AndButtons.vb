' Imports a Shift_JIS CSV into the CSV_Import_WKTable work table and rebuilds 摘要マスタ from it, and
' holds the form's close and import buttons plus a helper that drops a table. The import reads the
' folder and file name from TxFilePath and TxFileName3, reports progress in TxFileCount3 and
' TxFileCpyMsg3, and opens its database through mdl_conn. It deletes the master, inserts one work
' row per CSV data line, then groups the work rows by one column to number the new master entries,
' all inside one transaction. The work-table inserts must therefore come before the grouping
' query, which reads them back. The import button checks the year box and asks for confirmation
' before calling 処理開始.
Partial Public Class TLfrmMasterCsvInput
    Inherits System.Windows.Forms.Form

#Region "★★インポート処理★★ 相手先"

    ''' <summary>
    ''' Returns True only after the transaction is committed. It returns False when the drive,
    ''' folder or file is missing, or when a line has more than 30 fields. Parse and conversion
    ''' errors are not among the caught exceptions, so they leave this method through Finally
    ''' without a commit.
    ''' </summary>
    Private Function Kakn500tbl_インポート() As Boolean

        ' Starts as False and is set to True only on the fully successful path.
        Dim brRet As Boolean

        Dim stream As System.IO.StreamReader = Nothing
        Dim MyDB As System.Data.OleDb.OleDbConnection = Nothing
        Dim rs As System.Data.OleDb.OleDbDataReader = Nothing

        Dim strFilePath As String
        Dim strFileName As String
        Dim line As String

        Dim s6 As String
        Dim j As Integer
        Dim wMoji As String = ""
        Dim s As String = ""

        Try

            strFilePath = TxFilePath.Text
            strFileName = TxFileName3.Text

            ' The path is plain concatenation, so TxFilePath must end with a separator. The file
            ' is opened before the database, so a missing file throws before anything is deleted.
            stream = New System.IO.StreamReader(strFilePath.ToString & strFileName.ToString, System.Text.Encoding.GetEncoding("shift_jis"))

            'データベースOPEN=======================================
            MyDB = New System.Data.OleDb.OleDbConnection
            MyDB.ConnectionString = mdl_conn
            MyDB.Open()

            '=======================================================
            '1)CSVデータをテーブルへ取込
            '=======================================================

            s = ""
            ' Only 摘要マスタ is emptied here; the grouping query below reads whatever rows
            ' CSV_Import_WKTable holds when it runs.
            s = s & "DELETE * FROM 摘要マスタ"

            ' This one command is reused for every row INSERT and for the grouping SELECT below.
            ' All of them run in one transaction, committed at the end, so a stop part way keeps
            ' the master as it was.
            Dim tx As System.Data.OleDb.OleDbTransaction = MyDB.BeginTransaction()
            Dim cn As System.Data.OleDb.OleDbCommand = New System.Data.OleDb.OleDbCommand(s, MyDB, tx)
            cn.ExecuteNonQuery()

            ' The first line read is the header; the 年度 test below skips it.
            line = stream.ReadLine()


            ' Counts data rows actually inserted and becomes each row's SEQ; it is reset later and
            ' reused for the master codes.
            Dim sCount As Integer = 0

            ' ReadLine returns Nothing at end of file, and VB's string = treats Nothing as "", so
            ' end of file stops the loop. A blank line in the middle of the file stops it too.
            Do Until line = ""
                '項目区切 準備
                Dim sMode1, sMode2 As String
                Dim iMode As Integer
                Dim w1, w2, w3 As String

                ' Commas inside a field that opens with ," and closes with ", are turned into
                ' @split@ in w1, so the Split below keeps such a field whole.
                sMode1 = ",""" 'カンマ＋ダブルコーテーション
                sMode2 = """," 'ダブルコーテーション＋カンマ
                iMode = 0
                w1 = ""
                w2 = ""
                w3 = ""

                ' Trace for 1,"a,b",2. At j=2 ," matches, so the comma goes to w1 and j moves to
                ' the quote. The inner loop collects "a,b" and stops at the closing ", pair. The
                ' marker turns this into "a@split@b", and the outer loop goes on from the comma
                ' after the closing quote, giving 1,"a@split@b",2.
                For j = 1 To Len(line)
                    iMode = iMode + 1
                    If Mid(line, j, 2).ToString = sMode1.ToString Then
                        w1 = w1 & Mid(line, j, 1).ToString
                        ' Moves j onto the opening quote, so the inner loop starts collecting from
                        ' the quote itself.
                        j = j + 1
                        For iMode = j To Len(line)
                            ' The quote of the closing ", pair is kept in w2. If no such pair
                            ' exists, the loop runs to the end of the line and leaves iMode at
                            ' Len+1, which ends the outer loop as well.
                            If Mid(line, iMode, 2).ToString = sMode2.ToString Then
                                w2 = w2 & Mid(line, iMode, 1)
                                Exit For
                            Else
                                w2 = w2 & Mid(line, iMode, 1)
                            End If
                        Next

                        w3 = Replace(w2, ",", "@split@")
                        w2 = ""

                        w1 = w1 & w3
                        w3 = ""
                        ' The outer Next then moves j one past the closing quote, so the separator
                        ' comma is copied to w1 as an ordinary character.
                        j = iMode

                    Else
                        w1 = w1 & Mid(line, j, 1).ToString
                    End If
                Next

                Dim w4() As String
                ' Quoted fields still carry their quote marks and the @split@ marker here; only
                ' some fields are decoded below.
                w4 = Split(w1, ",")

                ' Rows whose first field is empty, and the 年度 header row, are skipped without
                ' being counted or inserted.
                If String.IsNullOrEmpty(w4(0)) Or w4(0).ToString = "年度" Then
                Else

                    sCount = sCount + 1


                    ' In VB, locals declared without an initializer inside the loop keep their
                    ' value from the previous row. Each one below is therefore given an initializer,
                    ' so a row with fewer fields leaves the missing ones blank.
                    Dim NENDO As Integer = 0
                    Dim SHIKIBETUKUBUN As Integer = 0
                    Dim DENPYOU_NO As Integer = 0
                    Dim EDA_NO As Integer = 0
                    Dim DENPYOU_DATE As DateTime = Nothing
                    Dim TEKIYOU As String = ""
                    Dim KAMOKU_CODE As Integer = 0
                    Dim KAMOKU_NAME As String = ""
                    Dim KMK_KIKAN As String = ""
                    Dim HJNM_KAMOKU_CODE As String = ""
                    Dim HJNM_KAMOKU_NAME As String = ""
                    Dim KESSAN_KAMOKU_CODE As String = ""
                    Dim KESSAN_KAMOKU_NAME As Integer = 0
                    Dim KARI_KAMOKU_CODE As Integer = 0
                    Dim KARI_KAMOKU_NAME As String = ""
                    Dim KASI_KAMOKU_CODE As Integer = 0
                    Dim KASI_KAMOKU_NAME As String = ""
                    Dim TORIHIKIMOTO As String = ""
                    Dim HOJO_KA_CODE As Integer = 0
                    Dim BUMON_CODE As String = ""

                    '2017/01/16 課税区分コード追加(ここから)-------------
                    Dim WORK_KINGAKU As Double = 0
                    Dim KARIKATA_ZEINUKI_KINGAKU As Double = 0
                    Dim KARIKATA_SHOHIZEI_KINGAKU As Double = 0
                    Dim KASIKATA_ZEINUKI_KINGAKU As Double = 0
                    Dim KASIKATA_SHOHIZEI_KINGAKU As Double = 0

                    Dim KAZEI_HOUSHIKI_CODE As Integer = 0
                    '2017/01/16 課税区分コード追加(ここまで)-------------

                    Dim KANRI_1 As Integer = 0
                    Dim KANRI_2 As Integer = 0
                    Dim KANRI_3 As Integer = 0
                    Dim KOUMOKU_CODE As Integer = 0


                    ' Field index n is stored in work column F(n+1). Fields missing from a short
                    ' row keep the initializers above.
                    For j = 0 To UBound(w4)

                        Select Case j
                            Case 0
                                ' Integer.Parse throws on non-digit text, including a field still
                                ' wrapped in quotes.
                                If Not String.IsNullOrEmpty(w4(j)) Then
                                    NENDO = Integer.Parse(w4(j))
                                Else
                                    NENDO = 0
                                End If
                            Case 1
                                If Not String.IsNullOrEmpty(w4(j)) Then
                                    SHIKIBETUKUBUN = Integer.Parse(w4(j))
                                Else
                                    SHIKIBETUKUBUN = 0
                                End If
                            Case 2
                                If Not String.IsNullOrEmpty(w4(j)) Then
                                    DENPYOU_NO = Integer.Parse(w4(j))
                                Else
                                    DENPYOU_NO = 0
                                End If
                            Case 3
                                If Not String.IsNullOrEmpty(w4(j)) Then
                                    EDA_NO = Integer.Parse(w4(j))
                                Else
                                    EDA_NO = 0
                                End If
                            Case 4
                                If Not String.IsNullOrEmpty(w4(j)) Then
                                    ' Six digits are read as a two-digit year plus 1988, then
                                    ' month and day, so 290401 gives 2017/04/01. Eight digits are
                                    ' read as YYYYMMDD. With any other length DateTime.Parse
                                    ' receives the field text as it is.
                                    If w4(j).Length = 6 Then
                                        s6 = CStr(Mid(w4(j), 1, 2) + 1988)

                                        wMoji = s6 & "/" & Mid(w4(j), 3, 2) & "/" & Mid(w4(j), 5, 2)
                                    Else
                                        If w4(j).Length = 8 Then
                                            wMoji = Mid(w4(j), 1, 4) & "/" & Mid(w4(j), 5, 2) & "/" & Mid(w4(j), 7, 2)
                                        Else
                                            wMoji = w4(j)
                                        End If
                                    End If
                                    DENPYOU_DATE = DateTime.Parse(wMoji)
                                Else
                                    ' Nothing here is the DateTime default value.
                                    DENPYOU_DATE = Nothing
                                End If
                            Case 5
                                If Not String.IsNullOrEmpty(w4(j)) Then
                                    ' The description keeps any @split@ marker and quotes; only
                                    ' fields 16 to 23 are decoded.
                                    TEKIYOU = w4(j).ToString
                                Else
                                    TEKIYOU = ""
                                End If

                            Case 6
                                If Not String.IsNullOrEmpty(w4(j)) Then
                                    KAMOKU_CODE = Integer.Parse(w4(j))
                                Else
                                    KAMOKU_CODE = 0
                                End If
                            Case 7
                                If Not String.IsNullOrEmpty(w4(j)) Then
                                    KAMOKU_NAME = w4(j)
                                Else
                                    ' Assigning 0 to a String stores "0". Empty fields 7 to 10 and
                                    ' 16 to 18 therefore become "0", while empty fields 5, 11 and
                                    ' 25 become "".
                                    KAMOKU_NAME = 0
                                End If
                            Case 8
                                If Not String.IsNullOrEmpty(w4(j)) Then
                                    KMK_KIKAN = w4(j).ToString
                                Else
                                    KMK_KIKAN = 0
                                End If
                            Case 9
                                If Not String.IsNullOrEmpty(w4(j)) Then
                                    HJNM_KAMOKU_CODE = w4(j).ToString
                                Else
                                    HJNM_KAMOKU_CODE = 0
                                End If
                            Case 10
                                If Not String.IsNullOrEmpty(w4(j)) Then
                                    HJNM_KAMOKU_NAME = w4(j).ToString
                                Else
                                    HJNM_KAMOKU_NAME = 0
                                End If
                            Case 11
                                If Not String.IsNullOrEmpty(w4(j)) Then
                                    KESSAN_KAMOKU_CODE = w4(j).ToString
                                Else
                                    KESSAN_KAMOKU_CODE = ""
                                End If
                            Case 12
                                If Not String.IsNullOrEmpty(w4(j)) Then
                                    KESSAN_KAMOKU_NAME = Integer.Parse(w4(j))
                                Else
                                    KESSAN_KAMOKU_NAME = 0
                                End If
                            Case 13
                                If Not String.IsNullOrEmpty(w4(j)) Then
                                    KARI_KAMOKU_CODE = Integer.Parse(w4(j))
                                Else
                                    KARI_KAMOKU_CODE = 0
                                End If
                            Case 14
                                If Not String.IsNullOrEmpty(w4(j)) Then
                                    KASI_KAMOKU_CODE = Integer.Parse(w4(j))
                                Else
                                    KASI_KAMOKU_CODE = 0
                                End If
                            Case 15
                                If Not String.IsNullOrEmpty(w4(j)) Then
                                    ' The text is converted implicitly to Integer, so non-numeric
                                    ' text throws InvalidCastException.
                                    KOUMOKU_CODE = w4(j).ToString
                                Else
                                    KOUMOKU_CODE = 0
                                End If
                            Case 16
                                If Not String.IsNullOrEmpty(w4(j)) Then
                                    ' Text fields restore the protected commas and strip quotes,
                                    ' so "a@split@b" becomes a,b.
                                    wMoji = Replace(Replace(w4(j).ToString, "@split@", ","), """", "")
                                    TORIHIKIMOTO = wMoji
                                Else
                                    TORIHIKIMOTO = 0
                                End If
                            Case 17
                                If Not String.IsNullOrEmpty(w4(j)) Then
                                    wMoji = Replace(Replace(w4(j).ToString, "@split@", ","), """", "")
                                    ' This value goes to F18, the column the new 摘要マスタ entries are
                                    ' built from.
                                    KARI_KAMOKU_NAME = wMoji
                                Else
                                    KARI_KAMOKU_NAME = 0
                                End If
                            Case 18
                                If Not String.IsNullOrEmpty(w4(j)) Then
                                    wMoji = Replace(Replace(w4(j).ToString, "@split@", ","), """", "")
                                    KASI_KAMOKU_NAME = wMoji
                                Else
                                    KASI_KAMOKU_NAME = 0
                                End If
                            Case 19
                                If Not String.IsNullOrEmpty(w4(j)) Then
                                    ' Amounts drop the marker instead of restoring a comma, so a
                                    ' thousands separator disappears: "1,234" becomes 1@split@234,
                                    ' then 1234.
                                    s6 = Replace(Replace(w4(j).ToString, "@split@", ""), """", "")
                                    KARIKATA_ZEINUKI_KINGAKU = Double.Parse(s6)
                                Else
                                    KARIKATA_ZEINUKI_KINGAKU = 0
                                End If
                            Case 20
                                If Not String.IsNullOrEmpty(w4(j)) Then
                                    s6 = Replace(Replace(w4(j).ToString, "@split@", ""), """", "")
                                    KARIKATA_SHOHIZEI_KINGAKU = Double.Parse(s6)
                                Else
                                    KARIKATA_SHOHIZEI_KINGAKU = 0
                                End If

                            Case 21
                                If Not String.IsNullOrEmpty(w4(j)) Then
                                    s6 = Replace(Replace(w4(j).ToString, "@split@", ""), """", "")
                                    KASIKATA_ZEINUKI_KINGAKU = Double.Parse(s6)
                                Else
                                    KASIKATA_ZEINUKI_KINGAKU = 0
                                End If


                            Case 22
                                If Not String.IsNullOrEmpty(w4(j)) Then
                                    s6 = Replace(Replace(w4(j).ToString, "@split@", ""), """", "")
                                    KASIKATA_SHOHIZEI_KINGAKU = Double.Parse(s6)
                                Else
                                    KASIKATA_SHOHIZEI_KINGAKU = 0
                                End If


                            Case 23
                                If Not String.IsNullOrEmpty(w4(j)) Then
                                    s6 = Replace(Replace(w4(j).ToString, "@split@", ""), """", "")
                                    WORK_KINGAKU = Double.Parse(s6)
                                Else
                                    WORK_KINGAKU = 0
                                End If

                            Case 24
                                If Not String.IsNullOrEmpty(w4(j)) Then
                                    HOJO_KA_CODE = Integer.Parse(w4(j))
                                Else
                                    HOJO_KA_CODE = 0
                                End If
                            Case 25
                                If Not String.IsNullOrEmpty(w4(j)) Then
                                    BUMON_CODE = w4(j).ToString
                                Else
                                    BUMON_CODE = ""
                                End If
                            Case 26
                                If Not String.IsNullOrEmpty(w4(j)) Then
                                    KANRI_1 = Integer.Parse(w4(j))
                                Else
                                    KANRI_1 = 0
                                End If
                            Case 27
                                If Not String.IsNullOrEmpty(w4(j)) Then
                                    KANRI_2 = Integer.Parse(w4(j))
                                Else
                                    KANRI_2 = 0
                                End If
                            Case 28
                                If Not String.IsNullOrEmpty(w4(j)) Then
                                    KANRI_3 = Integer.Parse(w4(j))
                                Else
                                    KANRI_3 = 0
                                End If
                            Case 29
                                If Not String.IsNullOrEmpty(w4(j)) Then
                                    ' Implicit conversion to Integer here as well; non-numeric
                                    ' text throws.
                                    KAZEI_HOUSHIKI_CODE = w4(j).ToString
                                Else
                                    KAZEI_HOUSHIKI_CODE = 0
                                End If

                            ' The first field past 29 stops the import.
                            Case Else
                                ' The message shows the raw line text and the column index j,
                                ' which is 30 or more. The Return runs Finally, which closes the
                                ' connection with the transaction still uncommitted.
                                MsgBox("既定のCSVフォーマットでは無いようです。" & vbLf & vbLf _
                                     & line & "行 " & j & "列" & vbLf & vbLf _
                                   & "処理を中止します。", MsgBoxStyle.Information, "確認")
                                Return False
                        End Select
                    Next j
                    'INSERT実行
                    s = ""
                    ' SEQ plus 40 columns. F01 to F30 receive CSV fields 0 to 29, and F31 to F40
                    ' are filled with empty strings.
                    s = s & "INSERT INTO [CSV_Import_WKTable] "

                    s = s & "([SEQ]"
                    s = s & ",[F01],[F02],[F03],[F04],[F05],[F06],[F07],[F08],[F09],[F10]"
                    s = s & ",[F11],[F12],[F13],[F14],[F15],[F16],[F17],[F18],[F19],[F20]"
                    s = s & ",[F21],[F22],[F23],[F24],[F25],[F26],[F27],[F28],[F29],[F30]"
                    s = s & ",[F31],[F32],[F33],[F34],[F35],[F36],[F37],[F38],[F39],[F40]"
                    s = s & ") "

                    s = s & "VALUES "

                    ' SEQ is the only unquoted value; every other value goes in as a quoted
                    ' literal, including the numbers and the date.
                    s = s & "(" & sCount 'SEQ
                    s = s & ",'" & NENDO & "'" 'NENDO
                    s = s & ",'" & SHIKIBETUKUBUN & "'" 'SHIKIBETUKUBUN
                    s = s & ",'" & DENPYOU_NO & "'" 'DENPYOU_NO
                    s = s & ",'" & EDA_NO & "'" 'EDA_NO
                    ' The date is concatenated in its default string form.
                    s = s & ",'" & DENPYOU_DATE & "'" 'DENPYOU_DATE
                    ' Doubling single quotes keeps text fields from ending the SQL literal;
                    ' numeric values need no escaping.
                    s = s & ",'" & Replace(TEKIYOU, "'", "''") & "'" 'TEKIYOU
                    s = s & ",'" & KAMOKU_CODE & "'" 'KAMOKU_CODE
                    s = s & ",'" & Replace(KAMOKU_NAME, "'", "''") & "'" 'KAMOKU_NAME
                    s = s & ",'" & Replace(KMK_KIKAN, "'", "''") & "'" 'KMK_KIKAN
                    s = s & ",'" & Replace(HJNM_KAMOKU_CODE, "'", "''") & "'" 'HJNM_KAMOKU_CODE
                    s = s & ",'" & Replace(HJNM_KAMOKU_NAME, "'", "''") & "'" 'HJNM_KAMOKU_NAME
                    s = s & ",'" & Replace(KESSAN_KAMOKU_CODE, "'", "''") & "'" 'KESSAN_KAMOKU_CODE
                    s = s & ",'" & KESSAN_KAMOKU_NAME & "'" 'KESSAN_KAMOKU_NAME
                    s = s & ",'" & KARI_KAMOKU_CODE & "'" 'KARI_KAMOKU_CODE
                    s = s & ",'" & KASI_KAMOKU_CODE & "'" 'KASI_KAMOKU_CODE
                    s = s & ",'" & KOUMOKU_CODE & "'"
                    s = s & ",'" & Replace(TORIHIKIMOTO, "'", "''") & "'" 'TORIHIKIMOTO
                    s = s & ",'" & Replace(KARI_KAMOKU_NAME, "'", "''") & "'" 'KARI_KAMOKU_NAME
                    s = s & ",'" & Replace(KASI_KAMOKU_NAME, "'", "''") & "'" 'KASI_KAMOKU_NAME

                    s = s & ",'" & KARIKATA_ZEINUKI_KINGAKU & "'"
                    s = s & ",'" & KARIKATA_SHOHIZEI_KINGAKU & "'"
                    s = s & ",'" & KASIKATA_ZEINUKI_KINGAKU & "'"
                    s = s & ",'" & KASIKATA_SHOHIZEI_KINGAKU & "'"
                    s = s & ",'" & WORK_KINGAKU & "'"

                    s = s & ",'" & HOJO_KA_CODE & "'" 'HOJO_KA_CODE
                    s = s & ",'" & Replace(BUMON_CODE, "'", "''") & "'" 'BUMON_CODE
                    s = s & ",'" & KANRI_1 & "'" 'KANRI_1
                    s = s & ",'" & KANRI_2 & "'" 'KANRI_2
                    s = s & ",'" & KANRI_3 & "'" 'KANRI_3
                    s = s & ",'" & KAZEI_HOUSHIKI_CODE & "'" 'KAZEI_HOUSHIKI_CODE

                    '--2017.11.08 追加
                    s = s & ",''"
                    ' These lines and the one above add exactly ten empty values for F31 to F40,
                    ' so the VALUES list stays the same length as the 41-column list.
                    s = s & ",''"
                    s = s & ",''"
                    s = s & ",''"
                    s = s & ",''"
                    s = s & ",''"
                    s = s & ",''"
                    s = s & ",''"
                    s = s & ",''"
                    s = s & ",''"

                    s = s & ")"


                    ' The same command and transaction as the DELETE, with only its text replaced.
                    cn.CommandText = s
                    cn.ExecuteNonQuery()


                End If

                '次行への移行
                line = stream.ReadLine()

                ' Updated after every line read, including skipped ones, and shows the number of
                ' rows inserted so far.
                TxFileCount3.Text = Format(sCount, "#,##0") & "件"
                TxFileCount3.Refresh()
            Loop

            '######################################################
            '摘要マスタへの登録
            '######################################################

            sCount = 0

            ' Returns one row per distinct F18 value with its latest F05, drops Null F18, and
            ' orders the rows newest first.
            s = "SELECT "
            s = s & "Max(F05) AS 直近入力日,"
            s = s & "F18      AS 摘要 "
            s = s & "FROM CSV_Import_WKTable "


            s = s & "GROUP  BY F18 "
            s = s & "HAVING    F18 Is Not Null "
            s = s & "ORDER BY Max(F05) DESC"

            cn.CommandText = s
            ' The reader runs on the transaction's command and stays open while the inserts below
            ' run.
            rs = cn.ExecuteReader()

            If rs.HasRows Then

                Do While rs.Read()
                    ' Codes follow the reader's order. With two descriptions, the one whose latest
                    ' F05 sorts highest gets code 1 and the other gets code 2.
                    sCount = sCount + 1

                    s = ""
                    s = s & "INSERT INTO [摘要マスタ] "
                    s = s & "("
                    s = s & "[摘要コード],[摘要]"
                    s = s & ") "
                    s = s & "VALUES "

                    s = s & "("
                    s = s & sCount & ",'" & Replace(rs("摘要").ToString, "'", "''") & "'"
                    s = s & ")"

                    ' A separate command is used because cn is busy with the open reader; it still
                    ' joins tx.
                    Dim cm As System.Data.OleDb.OleDbCommand = New System.Data.OleDb.OleDbCommand(s, MyDB, tx)
                    cm.ExecuteNonQuery()
                Loop

            Else
            End If

            ' The reader is closed before the commit.
            rs.Close()
            ' The delete, the work rows and the new master rows become permanent together only
            ' here.
            tx.Commit()

            '######################################################

            stream.Close()
            MyDB.Close()

            TxFileCpyMsg3.Text = "取込処理 終了"
            brRet = True
            TxFileCount3.Refresh()

        Catch ex As System.IO.DriveNotFoundException
            ' The drive and folder errors show a message but leave the status text unchanged.
            MsgBox(TxFilePath.Text & vbLf & vbLf _
                   & "ドライブが見つかりませんでした。", MsgBoxStyle.Information, "確認")
            brRet = False
        Catch ex As System.IO.DirectoryNotFoundException
            MsgBox(TxFilePath.Text & vbLf & vbLf _
                   & "ディレクトリが見つかりませんでした。", MsgBoxStyle.Information, "確認")
            brRet = False
        Catch ex As System.IO.FileNotFoundException
            ' Only the missing-file case also writes the failure status.
            MsgBox(TxFilePath.Text & TxFileName3.Text & vbLf & vbLf _
                   & "ファイルが見つかりませんでした。", MsgBoxStyle.Information, "確認")
            TxFileCpyMsg3.Text = "取込処理 失敗"
            TxFileCount3.Refresh()
            brRet = False
        Finally
            ' Runs on every exit, including the early Return; on success it repeats the close
            ' calls made above.
            If rs IsNot Nothing Then rs.Close()
            If stream IsNot Nothing Then stream.Close()
            If MyDB IsNot Nothing Then MyDB.Close()
        End Try

        Return brRet

    End Function
#End Region

#Region "テーブル削除"

    ''' <summary>
    ''' Drops the named table through the Jet 4.0 provider, using its own fixed connection string
    ''' rather than mdl_conn. It returns True unless one of the three caught errors occurs.
    ''' </summary>
    Private Function fncTable削除(ByVal wTable As String) As Boolean

        Dim brRet As Boolean = True
        Dim MyDB As System.Data.OleDb.OleDbConnection = Nothing

        Try
            Dim strDBPath As String

            strDBPath = "Provider=""Microsoft.Jet.OLEDB.4.0"";"
            strDBPath = strDBPath & "Data Source=""D:\スクールプロ会計\Kaikei.mdb"";"

            'データベースOPEN=======================================
            MyDB = New System.Data.OleDb.OleDbConnection
            MyDB.ConnectionString = strDBPath
            MyDB.Open()

            '####################################################################
            '仕訳データテーブル削除
            '####################################################################
            Dim MyCommand As New System.Data.OleDb.OleDbCommand
            MyCommand.Connection = MyDB
            Dim strSQL As String

            ' Closing brackets in the name are doubled, so a]b becomes [a]]b].
            strSQL = "DROP TABLE [" & Replace(wTable, "]", "]]") & "]"
            MyCommand.CommandText = strSQL
            MyCommand.ExecuteNonQuery()

            '####################################################################

        Catch ex As System.InvalidOperationException
            ' Any InvalidOperationException or OleDbException, whatever its cause, shows the same
            ' not-found message.
            MsgBox(vbLf & vbLf _
                   & "Tableが見つかりませんでした。", MsgBoxStyle.Information, "確認")
            brRet = False
        Catch ex As System.Data.OleDb.OleDbException
            MsgBox(vbLf & vbLf _
                   & "Tableが見つかりませんでした。", MsgBoxStyle.Information, "確認")
            brRet = False
        Catch ex As System.IO.FileNotFoundException
            ' This message is built from TxFileName1, not from the table name.
            MsgBox(TxFilePath.Text & TxFileName1.Text & vbLf & vbLf _
                   & "ファイルが見つかりませんでした。", MsgBoxStyle.Information, "確認")
            brRet = False
        Finally
            If MyDB IsNot Nothing Then MyDB.Close()
        End Try

        Return brRet

    End Function
#End Region

    ''' <summary>
    ''' Closes the form.
    ''' </summary>
    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs the master import after a year check and a confirmation.
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        ' A non-numeric year stops here, and the cursor is returned to the year box.
        If Not IsNumeric(Me.txt取込年度.Text) Then
            MessageBox.Show("年度を入力してください")
            Me.txt取込年度.Select()
        Else
            Dim ans As MsgBoxResult = MsgBox("桐のマスタＣＳＶを取り込みます。" & _
                                             vbLf & vbLf & vbLf & _
                                            "よろしいですか？", MsgBoxStyle.OkCancel Or MsgBoxStyle.Information, "確認")

            ' Cancel does nothing.
            If ans = MsgBoxResult.Ok Then
                処理開始()
                ' Shown whenever 処理開始 returns, whichever way it ended.
                MessageBox.Show("取込処理が終了しました。" & vbCrLf & "会計名マスタを確認し、同一通帳管理を設定してください。", "終了")
            End If

        End If
    End Sub
End Class
