' Imports a bank transfer result file made of fixed-width 120-character records and matches each
' data record to a student. It shows the results in a grid and can register successful transfers
' as payments or print lists of successes and failures. Load reads the account-aggregation flag
' and the withdrawal fee. Button5 picks the file, and Button1 splits it into 120-character lines
' in fff.txt, checks the header's withdrawal date and then calls subデータ作成 to fill DtNou. DtNou is
' the state shared by payment registration (Button2_Click_1) and both print buttons, so an import
' must run first; each of those stops while DtNou is empty.
Option Explicit On
Imports System.Data
Imports System.Data.OleDb
Imports System.IO

Public Class frmFurikaeKekka
    ''' <summary>
    ''' Replaced by a new clsDB for every query, and each instance is given the open connection
    ''' through pConn before read or update is called.
    ''' </summary>
    Dim Cdb As clsDB                                 'データコントロール
    Dim Strsql As String
    Dim DtSeito As New DataTable
    Dim DtKihon As New DataTable
    ''' <summary>
    ''' Import result with the 振替結果 column layout, one row per data record; filled by subデータ作成 and
    ''' read by registration and both print handlers.
    ''' </summary>
    Dim DtNou As New DataTable
    ''' <summary>
    ''' Planned amounts for the chosen month, one row per eldest child or per student depending on
    ''' IntKozaShukei.
    ''' </summary>
    Dim DtPatn As New DataTable
    Dim StrYM, StrYMD As String
    Dim IntMonth As Integer
    Dim FlgErrLength As Boolean
    Dim FlgErrDate As Boolean
    ''' <summary>
    ''' 1 groups by eldest child and matches records by bank account; any other value, including a
    ''' missing 基本情報 row or an unparsable value, matches by the student number in the record.
    ''' </summary>
    Dim IntKozaShukei As Integer
    ''' <summary>
    ''' Withdrawal fee, held as a whole number; added to the planned amount in the amount check and
    ''' subtracted per row in the print totals.
    ''' </summary>
    Dim DecTesuu As Integer = 0

    Private Sub frmSeito_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        TxtNendo.Text = mdl_西暦年度
        TxtYM.Text = Today.ToString("yyyy/MM")
        Dim DtD As DateTime
        ' On a parse failure only a message is shown, and DtD keeps its default value for the
        ' steps below.
        If Not DateTime.TryParse(TxtYM.Text.Trim & "/01", DtD) Then
            MessageBox.Show("年月を確認してください。")
        End If
        IntMonth = DtD.Month
        ' Last day of the month: first of the next month minus one day, e.g. month 02 of a leap
        ' year gives day 29.
        TxtHikiotosiBi.Text = DateAdd(DateInterval.Day, -1, DateAdd(DateInterval.Month, 1, DtD))
        Try
            Using dbconn As New System.Data.OleDb.OleDbConnection
                dbconn.ConnectionString = mdl_conn
                dbconn.Open()
                Strsql = "select * from 基本情報 where KSEQ=1"
                Cdb = New clsDB(Strsql)
                Cdb.pConn = dbconn
                Cdb.read()

                DtKihon = Cdb.pTable.Copy()
                If DtKihon.Rows.Count > 0 Then
                    ' A value that does not parse as an integer falls back to 0, i.e. matching by
                    ' student number.
                    If Integer.TryParse(DtKihon.Rows(0)("口座集計").ToString(), IntKozaShukei) = False Then
                        IntKozaShukei = 0
                    End If
                    DecTesuu = DtKihon.Rows(0)("引落手数料_01")
                Else
                    IntKozaShukei = 0
                End If
            End Using

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Form1_Loadでエラー")
        End Try
    End Sub
    Private Sub subデータ作成()
        Try
            Using dbconn As New System.Data.OleDb.OleDbConnection
                dbconn.ConnectionString = mdl_conn
                dbconn.Open()
                ' Name of the monthly amount column, e.g. year/month "yyyy/07" selects 金額07.
                StrYM = "金額" & CDate(TxtYM.Text.Trim & "/01").Month.ToString("00")
                ' Sums every sibling's plan under the eldest child's number; the WHERE on S.徴収区分
                ' also drops plan rows with no ledger row for the year.
                If IntKozaShukei = 1 Then
                    Strsql = "select P.長子SSEQ,sum(" & StrYM & ") as 金額 from 納入計画パ P"
                    Strsql += " left outer join (select * from 生徒台帳 where 年度=" & mdl_西暦年度.ToString & ") S on S.SSEQ = P.SSEQ"
                    Strsql += " where P.年度=" & mdl_西暦年度.ToString & " and S.徴収区分=0"
                    Strsql += " group by P.長子SSEQ"
                Else
                    ' Sums per student with no 徴収区分 filter, keyed under the same alias so later
                    ' lookups use 長子SSEQ in both modes.
                    Strsql = "select SSEQ as 長子SSEQ,sum(" & StrYM & ") as 金額 from 納入計画パ"
                    Strsql += " where 年度=" & mdl_西暦年度.ToString
                    Strsql += " group by SSEQ"
                End If
                Cdb = New clsDB(Strsql)
                Cdb.pConn = dbconn
                Cdb.read()
                DtPatn = Cdb.pTable.Copy
                Dim dv2 As DataView = New DataView(DtPatn)
                Strsql = ""
                Strsql += "Select * "
                ' Truncated to 30 characters so it compares with the 30-character name field of
                ' the record.
                Strsql += ", LEFT(口座名義カナ,30) As 口座名義カナ30"
                Strsql += " from 生徒台帳"
                Strsql += " where 年度=" & mdl_西暦年度.ToString
                Cdb = New clsDB(Strsql)
                Cdb.pConn = dbconn
                Cdb.read()
                DtSeito = Cdb.pTable.Copy

                Dim dv3 As DataView = New DataView(DtSeito)
                Strsql = "select * from 振替結果"
                Cdb = New clsDB(Strsql)
                Cdb.pConn = dbconn
                Cdb.read()
                ' Only the column layout of 振替結果 is kept; clearing and AcceptChanges leave DtNou
                ' empty with that schema.
                DtNou = Cdb.pTable.Copy
                DtNou.Rows.Clear()
                DtNou.AcceptChanges()
                Dim line As String
                Dim IntNum As Integer
                Using reader As System.IO.StreamReader = _
                    New System.IO.StreamReader(Application.StartupPath & "\fff.txt", _
                    System.Text.Encoding.GetEncoding("shift_jis"))
                    'インプットデータの最後の行まで繰り返す
                    Do While reader.Peek() > -1
                        'ファイルを1行ずつ読み込む
                        line = reader.ReadLine()
                        dv3.RowFilter = ""
                        ' Only records starting with "2" are data records; every other line is
                        ' skipped. IntNum counts them and becomes FSEQ.
                        If line.Substring(0, 1) = "2" Then
                            IntNum += 1
                            Dim StrFilter As String
                            dv3.RowFilter = ""
                            If IntKozaShukei = 1 Then
                                ' Zero-based fields: bank 1-4, branch 20-22, type 42, account
                                ' 43-49, name 50-79; 長子区分=1 limits the match to the eldest
                                ' sibling's ledger row.
                                StrFilter = "銀行NO='" & line.Substring(1, 4).Trim
                                StrFilter &= "' and 支店NO='" & line.Substring(20, 3).Trim
                                StrFilter &= "' and 種目='" & line.Substring(42, 1).Trim
                                StrFilter &= "' and 口座番号='" & line.Substring(43, 7).Trim
                                StrFilter &= "' and 口座名義カナ30='" & line.Substring(50, 30).Trim.Trim
                                StrFilter &= "' and 長子区分=1"
                            Else
                                StrFilter = "SSEQ="
                                ' Characters 91-100 are read as a number, so "0000001234" becomes
                                ' SSEQ=1234; a non-numeric field throws and the outer Catch ends
                                ' the whole import.
                                StrFilter &= CDec(line.Substring(91, 10).Trim()).ToString()
                            End If
                            dv3.RowFilter = StrFilter
                            Dim dr As DataRow = DtNou.NewRow
                            ' When several ledger rows match, the first one in the view is used.
                            If dv3.Count > 0 Then
                                dr("学年") = dv3(0)("学年")
                                dr("クラス") = dv3(0)("クラス")
                                dr("番号") = dv3(0)("番号")
                                dr("保護者名") = dv3(0)("保護者名")
                                If IntKozaShukei = 1 Then
                                    dr("長子SSEQ") = dv3(0)("長子SSEQ")
                                Else
                                    dr("長子SSEQ") = dv3(0)("SSEQ")
                                End If
                            Else
                                ' Unmatched records get zeros, so the plan lookup below searches
                                ' for key 0.
                                dr("学年") = 0
                                dr("クラス") = 0
                                dr("番号") = 0
                                dr("保護者名") = ""
                                dr("長子SSEQ") = 0
                            End If
                            ' Transferred amount from characters 80-89, stored as trimmed text.
                            dr("振替金額") = line.Substring(80, 10).Trim()
                            dv2.RowFilter = ""
                            dv2.RowFilter = "長子SSEQ=" & dr("長子SSEQ").ToString
                            ' Result code at character 111: "0" is labelled 振替済, and any other
                            ' code leaves 備考 empty.
                            If line.Substring(111, 1) = "0" Then
                                dr("備考") = "振替済"
                                If dv3.Count = 0 Then
                                    dr("備考") += ".生徒無"
                                End If
                                ' E.g. plan 10000 plus fee 110 gives 10110; a file amount of 10000
                                ' makes 備考 "振替済.予定額 10110". Since 備考 is then no longer exactly
                                ' 振替済, registration skips the row and it prints on the failure
                                ' list.
                                If dv2.Count > 0 AndAlso dr("振替金額") <> CDec(dv2(0)("金額")) + CDec(DecTesuu) Then
                                    dr("備考") += ".予定額 " & (CDec(dv2(0)("金額")) + CDec(DecTesuu)).ToString
                                End If
                            Else
                                dr("備考") = ""
                            End If
                            dr("銀行NO") = line.Substring(1, 4).Trim()
                            dr("銀行名") = line.Substring(5, 15).Trim
                            dr("支店NO") = line.Substring(20, 3).Trim()
                            dr("支店名") = line.Substring(23, 15).Trim
                            dr("種目") = line.Substring(42, 1).Trim()
                            dr("口座番号") = line.Substring(43, 7).Trim()
                            dr("口座名義カナ") = line.Substring(50, 30).Trim()

                            dr("FSEQ") = IntNum
                            DtNou.Rows.Add(dr)
                        End If
                    Loop
                    'ファイルを閉じる
                    reader.Close()
                End Using
                ' An empty result still binds the grid, so an earlier result is cleared from view.
                If DtNou.Rows.Count = 0 Then
                    MessageBox.Show("作成する振替データはありません")
                End If
                DDgvEx1.DataSource = DtNou
                For I As Integer = 0 To DDgvEx1.ColumnCount - 1
                    ' And binds tighter than Or, so columns 0, 1, 2, 7, 9 and 11 get width 40.
                    If I > -1 And I < 3 Or I = 7 Or I = 9 Or I = 11 Then
                        DDgvEx1.Columns(I).Width = 40
                    ElseIf I = 3 Or I = 8 Or I = 10 Or I = 13 Then
                        DDgvEx1.Columns(I).Width = 120
                    ElseIf I = 5 Then
                        DDgvEx1.Columns(I).Width = 150
                    Else
                        DDgvEx1.Columns(I).Width = 90
                    End If
                    DDgvEx1.Columns(I).DefaultCellStyle.Font = New Font("MS UI Gothic", 10)
                    DDgvEx1.Columns(I).SortMode = DataGridViewColumnSortMode.NotSortable
                    ' Column 4 is shown right-aligned with thousands separators.
                    If I = 4 Then
                        DDgvEx1.Columns(I).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        DDgvEx1.Columns(I).DefaultCellStyle.Format = "#,##0"
                    End If
                Next
                For I As Integer = 0 To DDgvEx1.RowCount - 1
                    ' Marks rows whose bank name, branch name, account number or kana name from
                    ' the file is blank; unmatched students are not marked unless these fields are
                    ' blank.
                    If DDgvEx1.Rows(I).Cells("銀行名").Value = "" OrElse _
                    DDgvEx1.Rows(I).Cells("支店名").Value = "" OrElse _
                    DDgvEx1.Rows(I).Cells("口座番号").Value = "" OrElse _
                    DDgvEx1.Rows(I).Cells("口座名義カナ").Value = "" Then
                        DDgvEx1.Rows(I).DefaultCellStyle.BackColor = Color.LightPink
                    End If
                Next
                Lbl人数.Text = DtNou.Rows.Count.ToString & " 件"
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message, "取込エラー")
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
     Handles Button1.Click
        Try
            ' A cancelled file dialog leaves the path empty, which ends here.
            If File.Exists(LblPath.Text) Then
            Else
                MessageBox.Show("ファイルがありません", "確認")
                Exit Sub
            End If
            FlgErrLength = False
            FlgErrDate = False
            Dim strInput As String
            Dim FlgFirst As Boolean = False
            'テキストファイルを読み込む
            '文字列を指定して初期化する

            Using sr As New StreamReader(LblPath.Text, System.Text.Encoding.GetEncoding("shift_jis"))
                ' fff.txt is overwritten on every run, so it only holds the current file's
                ' records.
                Using sw As New StreamWriter(Application.StartupPath & "\fff.txt", False, System.Text.Encoding.GetEncoding("shift_jis"))

                    Do While sr.Peek() > -1
                        strInput = sr.ReadLine()
                        ' Lines whose length is not a multiple of 120 are dropped with no message;
                        ' a 360-character line yields three records.
                        If strInput.Length Mod 120 = 0 Then
                            Dim Cnt As Integer = strInput.Length / 120
                            Dim StrKaigyou As String
                            For I As Integer = 0 To Cnt - 1
                                StrKaigyou = strInput.Substring(I * 120, 120)
                                sw.WriteLine(StrKaigyou)
                            Next
                        End If
                    Loop
                End Using
            End Using
            ' Keeps a copy of the input file in the bk subfolder, prefixed with a timestamp;
            ' File.Copy throws if that folder does not exist, and the Catch below reports it.
            If File.Exists(Application.StartupPath & "\fff.txt") Then
                File.Copy(LblPath.Text, Application.StartupPath & "\bk\" & Now.ToString("yyyyMMddHHmmss") & Path.GetFileName(LblPath.Text))
            End If
            Using sr As New StreamReader(Application.StartupPath & "\fff.txt", System.Text.Encoding.GetEncoding("shift_jis"))
                Do While sr.Peek() > -1
                    strInput = sr.ReadLine()
                    If strInput.Length <> 120 Then
                        FlgErrLength = True
                    End If
                    ' Header record "1": characters 54-57 must equal the withdrawal date as MMdd,
                    ' e.g. "0531" for the 31st of month 05.
                    If strInput.Substring(0, 1) = "1" Then
                        If strInput.Substring(54, 4) <> CDate(TxtHikiotosiBi.Text).ToString("MMdd") Then
                            FlgErrDate = True
                        End If
                    End If
                Loop
                'ファイルを閉じる
                sr.Close()
            End Using
            ' Month saved for 月分 in the payment rows written by registration.
            IntMonth = CDate(TxtYM.Text).Month
            ' Data is only built when both the length check and the date check pass; otherwise the
            ' message names each failed check.
            If FlgErrLength = False AndAlso FlgErrDate = False Then
                LblProc.Visible = True
                LblProc.Update()
                subデータ作成()
                LblProc.Visible = False
            Else
                Dim StrMsg As String = ""
                If FlgErrLength Then
                    StrMsg = "データサイズと"
                End If
                If FlgErrDate Then
                    StrMsg &= "引落日が間違っています"
                End If
                MessageBox.Show(StrMsg, "ファイルエラー")
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ファイル指定エラー")
        End Try
    End Sub


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Closes this form.
        Dispose()
    End Sub

    Private Sub DDgvEx1_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DDgvEx1.CellEnter
        ' Column 3 is edited with the IME on and opens for editing as soon as it is entered; the
        ' other columns disable the IME.
        If e.ColumnIndex = 3 Then
            DDgvEx1.ImeMode = Windows.Forms.ImeMode.[On]
            DDgvEx1.EditMode = DataGridViewEditMode.EditOnEnter
        Else
            DDgvEx1.ImeMode = Windows.Forms.ImeMode.Disable
            DDgvEx1.EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
        End If
    End Sub

    Private Sub DDgvEx1_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DDgvEx1.CellValueChanged
        ' Any change in columns 4-15 recomputes column 16 as their total, with non-numeric cells
        ' counted as 0, e.g. 1000, "abc" and blank give 1000.
        If e.ColumnIndex > 3 AndAlso e.ColumnIndex < 16 Then
            Dim dec1 As Decimal = 0
            Dim dec2 As Decimal = 0
            For I As Integer = 4 To 15
                If IsNumeric(DDgvEx1.Rows(e.RowIndex).Cells(I).Value) Then
                    dec1 = CDec(DDgvEx1.Rows(e.RowIndex).Cells(I).Value)
                Else
                    dec1 = 0
                End If
                dec2 += dec1
            Next
            DDgvEx1.Rows(e.RowIndex).Cells(16).Value = dec2
        End If
    End Sub

    Private Sub TxtYM_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtYM.Validated

    End Sub

    ''' <summary>
    ''' Cancelling keeps focus in the box until a valid year/month is entered.
    ''' </summary>
    Private Sub TxtYM_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtYM.Validating
        Dim DtD As DateTime
        If Not DateTime.TryParse(TxtYM.Text.Trim & "/01", DtD) Then
            MessageBox.Show("年月を確認してください。")
            e.Cancel = True
        End If
        IntMonth = DtD.Month
    End Sub

    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If DtNou.Rows.Count = 0 Then
            MessageBox.Show("作成する振替データはありません")
            Exit Sub
        End If
        ' Answering No stops before any database access.
        If MessageBox.Show("入金登録しますか？", "確認", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
            MessageBox.Show("処理を中止しました")
            Exit Sub
        End If
        Dim DtYM As Date = CDate(TxtYM.Text.Trim & "/01")
        Dim DtHikiotosiBi As Date = CDate(TxtHikiotosiBi.Text.Trim)
        Dim DecNKSEQ, DecDSEQ As Decimal
        Dim DtNK As New DataTable
        Dim DtKeisan As New DataTable
        Dim DvTemp As New DataView

        LblProc.Visible = True
        LblProc.Update()
        Try
            Using dbconn As New OleDbConnection
                dbconn.ConnectionString = mdl_conn
                dbconn.Open()
                ' New NKSEQ values continue from the current maximum; an empty table gives 0, so
                ' the first row gets 1.
                Strsql = "select max(NKSEQ) from 入金"
                Cdb = New clsDB(Strsql)
                Cdb.pConn = dbconn
                Cdb.read()
                If IsDBNull(Cdb.pTable.Rows(0)(0)) Then
                    DecNKSEQ = 0
                Else
                    DecNKSEQ = Cdb.pTable(0)(0)
                End If

                ' One DSEQ of max+1 is shared by every row added in this run, grouping them as a
                ' single batch.
                Strsql = "select max(DSEQ) from 入金"
                Cdb = New clsDB(Strsql)
                Cdb.pConn = dbconn
                Cdb.read()
                If IsDBNull(Cdb.pTable.Rows(0)(0)) Then
                    DecDSEQ = 0
                Else
                    DecDSEQ = Cdb.pTable(0)(0)
                End If

                ' This query is used for the 入金 column layout; its rows are cleared before new
                ' ones are added.
                Strsql = "select * from 入金 where 年度=9900"
                Cdb = New clsDB(Strsql)
                Cdb.pConn = dbconn
                Cdb.read()
                DtNK = Cdb.pTable
                DtNK.Rows.Clear()
                ' One row per student and fee item with the chosen month's amount, limited to
                ' students with 徴収区分=0.
                Strsql = "select P.SSEQ,P.長子SSEQ,P.費目CD,P.金額" & DtYM.Month.ToString("00") & " as 金額 from 納入計画パ P"
                Strsql += " left outer join (select * from 生徒台帳 where 年度=" & TxtNendo.Text.Trim & ") S on S.SSEQ = P.SSEQ"
                Strsql += " where P.年度=" & TxtNendo.Text.Trim & " and S.徴収区分=0"
                Strsql += " order by P.長子SSEQ,P.費目CD"
                Cdb = New clsDB(Strsql)
                Cdb.pConn = dbconn
                Cdb.read()
                DtKeisan = Cdb.pTable
                DvTemp = New DataView(DtKeisan)
                Dim DecUpd As Decimal = DecNKSEQ
                Dim DecADD As Decimal = DecDSEQ + 1
                For I As Integer = 0 To DtNou.Rows.Count - 1
                    ' Only rows whose 備考 is exactly 振替済 are registered; those with appended notes
                    ' are skipped.
                    If DtNou.Rows(I)("備考") = "振替済" Then
                        ' In aggregation mode the stored key is the eldest child's number and
                        ' picks up every sibling's fee items; otherwise it is the student's own
                        ' SSEQ. E.g. two siblings with three items each add six rows, and NKSEQ
                        ' advances by six.
                        If IntKozaShukei = 1 Then
                            DvTemp.RowFilter = "長子SSEQ=" & DtNou.Rows(I)("長子SSEQ").ToString
                        Else
                            DvTemp.RowFilter = "SSEQ=" & DtNou.Rows(I)("長子SSEQ").ToString
                        End If
                        For J As Integer = 0 To DvTemp.Count - 1
                            DecUpd += 1
                            Dim DrNK As DataRow = DtNK.NewRow
                            DrNK("NKSEQ") = DecUpd
                            DrNK("年度") = TxtNendo.Text
                            DrNK("DSEQ") = DecADD
                            DrNK("入金日") = TxtHikiotosiBi.Text
                            DrNK("SSEQ") = DvTemp(J)("SSEQ")
                            DrNK("長子SSEQ") = DvTemp(J)("長子SSEQ")
                            DrNK("費目CD") = DvTemp(J)("費目CD")
                            ' Month taken from IntMonth, which the import or the year/month
                            ' validation last set.
                            DrNK("月分") = IntMonth
                            DrNK("金額") = DvTemp(J)("金額")
                            DrNK("備考") = Today.ToShortDateString & " 入力分"
                            ' Marks these payments as collection category 3.
                            DrNK("徴収区分") = 3
                            DtNK.Rows.Add(DrNK)
                        Next
                    End If
                    DvTemp.RowFilter = ""
                Next

                ' A fresh clsDB on the same query has its table replaced by DtNK before update is
                ' called.
                Strsql = "select * from 入金 where 年度=9900"
                Cdb = New clsDB(Strsql)
                Cdb.pConn = dbconn
                Cdb.read()
                Cdb.pTable.Rows.Clear()
                Cdb.pTable = DtNK
                Cdb.update()

            End Using
            MessageBox.Show("データ更新が終了しました。", "正常終了")
        Catch ex As Exception
            MessageBox.Show(ex.Message, "振込作成エラー")
        End Try
        ' Runs after both success and error, so the progress label is always hidden.
        LblProc.Visible = False
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        '  InitialDirectoryプロパティに
        '初期表示するディレクトリ名を指定する
        Dim ofd As New OpenFileDialog()
        ' Suggested file name; the user can pick any existing file.
        ofd.FileName = "Furikae.txt"
        ofd.InitialDirectory = "C:\"
        '[ファイルの種類]
        ofd.Filter = _
            "すべてのファイル(*.*)|*.*"
        'タイトル設定
        ofd.Title = "開くファイルを選択してください"
        'ダイアログを表示する
        ofd.CheckFileExists = True
        ofd.CheckPathExists = True
        If ofd.ShowDialog() = DialogResult.OK Then
            '選択されたファイルを表示する
            LblPath.Text = ofd.FileName
        Else
            ' A cancelled dialog clears the path, so the import reports a missing file.
            LblPath.Text = ""
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If DtNou.Rows.Count = 0 Then
            MessageBox.Show("印刷データはありません。")
            Exit Sub
        End If
        Dim DtPrn As New DataTable
        DtPrn = DtNou.Copy
        Dim dv As New DataView(DtPrn)
        ' Failure list: every row not exactly 振替済, including successes that carry .生徒無 or .予定額
        ' notes.
        dv.RowFilter = "備考<>'振替済'"
        dv.Sort = "学年,クラス,番号"
        DtPrn = dv.ToTable.Copy
        Dim DecMoney As Decimal = 0.0
        Dim IntCnt As Integer
        For I As Integer = 0 To DtPrn.Rows.Count - 1
            ' Total without the fee, e.g. two rows of 10110 with fee 110 give 20000.
            DecMoney += CDec(DtPrn.Rows(I)("振替金額")) - CDec(DecTesuu)
            IntCnt += 1
        Next
        ' A summary row holding the count and the total is added to the end of the sorted rows.
        Dim DrNew As DataRow = DtPrn.NewRow
        DrNew("保護者名") = "件数：" & IntCnt.ToString
        DrNew("振替金額") = DecMoney
        DrNew("備考") = "手数料抜き"
        DtPrn.Rows.Add(DrNew)

        Dim frmPrn As New frmPrnKouzaFuno
        frmPrn.pDtPrn = DtPrn
        frmPrn.pHikiDate = CDate(TxtHikiotosiBi.Text).ToShortDateString
        frmPrn.pTitle = "口座振替不能　一覧"
        frmPrn.ShowDialog()
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        If DtNou.Rows.Count = 0 Then
            MessageBox.Show("印刷データはありません。")
            Exit Sub
        End If
        Dim DtPrn As New DataTable
        DtPrn = DtNou.Copy
        Dim dv As New DataView(DtPrn)
        ' Success list: only rows whose 備考 is exactly 振替済, the same rows registration uses.
        dv.RowFilter = "備考='振替済'"
        dv.Sort = "学年,クラス,番号"
        DtPrn = dv.ToTable.Copy
        Dim DecMoney As Decimal = 0.0
        Dim IntCnt As Integer
        For I As Integer = 0 To DtPrn.Rows.Count - 1
            ' Each row's amount minus the fee, summed the same way as on the failure list.
            DecMoney += CDec(DtPrn.Rows(I)("振替金額")) - CDec(DecTesuu)
            IntCnt += 1
        Next
        Dim DrNew As DataRow = DtPrn.NewRow
        DrNew("保護者名") = "件数：" & IntCnt.ToString
        DrNew("振替金額") = DecMoney
        DrNew("備考") = "手数料抜き"
        DtPrn.Rows.Add(DrNew)
        Dim frmPrn As New frmPrnKouzaFuno
        frmPrn.pDtPrn = DtPrn
        frmPrn.pHikiDate = CDate(TxtHikiotosiBi.Text).ToShortDateString
        frmPrn.pTitle = "口座振替済　一覧"
        frmPrn.ShowDialog()
    End Sub
End Class
