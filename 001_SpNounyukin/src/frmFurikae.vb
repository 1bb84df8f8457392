' Builds one month's account-transfer debit list, shows it in a grid, and writes it out as a
' fixed-width text file and as printed reports. Load reads 基本情報 and 金融機関 once into form fields.
' BtnExec runs subデータ作成, which sums the month's planned amounts, subtracts payments already
' received, drops rows without a positive balance or full account data, adds the fee and stores
' the result in DtNou. The text-file, request-form, reminder and detail-print buttons all read
' DtNou, IntNinzu or DecKingaku, so they reflect the last BtnExec run. DvKinyuu is shared between
' methods: each one sets its RowFilter and then resets it to empty.
Imports RprtCtrl
Imports System.Data.OleDb

Public Class frmFurikae
    ''' <summary>
    ''' Recreated for every query: each use sets pConn to the open connection, calls read, and
    ''' copies pTable before the next query replaces it.
    ''' </summary>
    Dim Cdb As clsDB                        'データベース関連

    Dim Strsql As String                    'SQL文字列
    Dim DtSeito As New DataTable
    Dim DtKihon As New DataTable
    Dim DtKinyuu As New DataTable
    ''' <summary>
    ''' View over DtKinyuu kept for the life of the form; subデータ作成 and the text-file writer filter
    ''' it by 銀行NO and 支店NO and clear the filter when done.
    ''' </summary>
    Dim DvKinyuu As New DataView
    ''' <summary>
    ''' Result of the last subデータ作成 run, one row per debit; the grid binds to it and the output
    ''' buttons read it.
    ''' </summary>
    Dim DtNou As New DataTable
    Dim DtNou0 As New DataTable
    Dim StrYM As String
    Dim StrYMD As String
    ''' <summary>
    ''' Month number of TxtYM, set on load and on validation; used to match 入金.月分 when subtracting
    ''' payments.
    ''' </summary>
    Dim IntMonth As Integer
    ''' <summary>
    ''' Row count and fee-inclusive total of DtNou after the last run; DecKingaku is only added to
    ''' inside subデータ作成, so the caller resets both first.
    ''' </summary>
    Dim IntNinzu As Integer
    Dim DecKingaku As Decimal
    ''' <summary>
    ''' Per-debit fee from 引落手数料_01, 0 when the column is missing or not an integer.
    ''' </summary>
    Dim IntTesuu As Integer
    ''' <summary>
    ''' A value of 1 groups debits by 長子SSEQ, so siblings share one debit; any other value debits
    ''' each student SSEQ separately.
    ''' </summary>
    Dim IntKozaShukei As Integer
    ''' <summary>
    ''' Bank name of the school's own account, passed to the request form.
    ''' </summary>
    Dim StrFurikaeGinko As String

    ''' <summary>
    ''' Any exception inside the Try is shown in a message box and the form still opens.
    ''' </summary>
    Private Sub frmSeito_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Lbl人数.Text = ""
        Lbl金額.Text = ""
        TxtNendo.Text = mdl_西暦年度
        TxtYM.Text = Today.ToString("yyyy/MM")
        Dim ymd As Date
        If Date.TryParse(TxtYM.Text.Trim & "/01", ymd) = False Then
            MessageBox.Show("年月を確認してください。")
        End If
        IntMonth = ymd.Month
        ' Debit day defaults to the month's last day: day 1 plus one month minus one day, so a
        ' 30-day month yields day 30.
        TxtHikiotosiBi.Text = DateAdd(DateInterval.Day, -1, DateAdd(DateInterval.Month, 1, ymd))

        Try
            Using conn As New OleDbConnection    ' DBへの接続(開く)
                conn.ConnectionString = mdl_conn
                conn.Open()

                ''' 基本情報の読込み
                Strsql = "select * from 基本情報 where KSEQ=1"
                Cdb = New clsDB(Strsql)
                Cdb.pConn = conn : Cdb.read()
                DtKihon = Cdb.pTable.Copy
                If DtKihon.Rows.Count > 0 Then
                    If Integer.TryParse(DtKihon.Rows(0).Item("引落手数料_01").ToString, IntTesuu) = False Then IntTesuu = 0
                Else
                    IntTesuu = 0
                End If
                If DtKihon.Rows.Count > 0 Then
                    If Integer.TryParse(DtKihon.Rows(0).Item("口座集計").ToString, IntKozaShukei) = False Then IntKozaShukei = 0
                Else
                    IntKozaShukei = 0
                End If

                ' Reads Rows(0) directly, so 基本情報 must hold a KSEQ=1 row; an empty table raises
                ' here and is caught below.
                If DtKihon.Rows(0).Item("出力先フォルダ_01").ToString = "" Then
                    LblTxt.Text = "作成する保存先が設定されていません"
                Else
                    LblTxt.Text = DtKihon.Rows(0).Item("出力先フォルダ_01").ToString
                End If

                Strsql = "select * from 金融機関"
                Cdb = New clsDB(Strsql)
                Cdb.pConn = conn : Cdb.read()
                DtKinyuu = Cdb.pTable.Copy
                DvKinyuu = New DataView(DtKinyuu)

                Dim StrGin As String = DtKihon(0).Item("金融機関CD_01").ToString.Trim
                Dim StrSiten As String = DtKihon(0).Item("支店CD_01").ToString.Trim
                ' Checks that the school's own bank and branch codes exist in 金融機関; if not,
                ' BtnExec is disabled so no debit list can be built.
                DvKinyuu.RowFilter = "銀行NO='" & StrGin & "' and 支店NO='" & StrSiten & "'"
                If DvKinyuu.Count = 0 Then
                    MessageBox.Show("基本情報に正しい振込口座情報を設定してください。(" & StrGin & "-" & StrSiten & ")無")
                    BtnExec.Enabled = False
                Else
                    ' Stores 銀行名, not the kana column that the text file uses.
                    StrFurikaeGinko = DvKinyuu.Item(0).Item("銀行名").ToString
                End If
                ' Cleared so later filters start from the whole table.
                DvKinyuu.RowFilter = ""
            End Using

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Form1_Loadでエラー")
        End Try
    End Sub


    ''' <summary>
    ''' Rebuilds DtNou for the year in TxtNendo and the month in TxtYM, then fills the grid and the
    ''' count and amount labels.
    ''' </summary>
    Private Sub subデータ作成()
        '基本抽出（年月の集計）
        Using conn As New OleDbConnection    ' DBへの接続(開く)
            conn.ConnectionString = mdl_conn
            conn.Open()

            Strsql = "select * from 生徒台帳"
            Cdb = New clsDB(Strsql)
            Cdb.pConn = conn : Cdb.read()
            ' Student table for all years, used only to look up account data by SSEQ in the loop
            ' below.
            DtSeito = Cdb.pTable.Copy
            Dim DvSeito As New DataView(DtSeito)
            Dim StrGroup As String = ""
            If IntKozaShukei = 1 Then
                Strsql = "select S.学年,S.クラス,S.番号,S.保護者名"
                ' The month column is chosen by name: month 5 gives sum(金額05) here and 金額05>0 in
                ' the where clause.
                Strsql += ",sum(金額" & (CDate(TxtYM.Text & "/01")).Month.ToString("00") & ") as 振替金額"
                Strsql += ",max(備考) as 備考,N.長子SSEQ"
                Strsql += ",'' as 銀行NO,'' as 銀行名,'' as 支店NO,'' as 支店名"
                ' Account columns are selected as empty placeholders and filled per row in the
                ' loop below.
                Strsql += ",'' as 種目,'' as 口座番号,'' as 口座名義カナ,0 as FSEQ"
                Strsql += " from (納入計画パ N"
                ' S joins each plan to the eldest child's record (長子区分=1) of the year, which
                ' supplies grade, class, number and guardian name; S2 joins the plan's own student
                ' only to require 徴収区分=0.
                Strsql += " left outer join (select * from 生徒台帳 where 長子区分=1 and 年度=" & TxtNendo.Text.Trim & ") S on S.SSEQ = N.長子SSEQ)"
                Strsql += " left outer join (select * from 生徒台帳 where 年度=" & TxtNendo.Text.Trim & ") S2 on S2.SSEQ = N.SSEQ"
                Strsql += " where N.年度=" & TxtNendo.Text.Trim
                Strsql += " and 金額" & (CDate(TxtYM.Text & "/01")).Month.ToString("00") & ">0" '年略
                Strsql += " and S2.徴収区分=0"
                ' N.区分 is not part of the group key, so a payer with plans under more than one 区分
                ' gets a single row.
                StrGroup = "N.年度,S.学年,S.クラス,S.番号,S.保護者名,N.長子SSEQ"
                ' Grouping by 長子SSEQ sums all siblings' plans into one row per eldest child.
                Strsql += " group by " & StrGroup
                StrGroup = "N.年度,S.学年 desc,S.クラス,S.番号,S.保護者名"
                Strsql += " order by " & StrGroup
            Else
                Strsql = "select S.学年,S.クラス,S.番号,S.保護者名"
                Strsql += ",sum(金額" & (CDate(TxtYM.Text & "/01")).Month.ToString("00") & ") as 振替金額"
                Strsql += ",max(備考) as 備考,N.SSEQ as 長子SSEQ"
                Strsql += ",'' as 銀行NO,'' as 銀行名,'' as 支店NO,'' as 支店名"
                Strsql += ",'' as 種目,'' as 口座番号,'' as 口座名義カナ,0 as FSEQ"
                Strsql += " from 納入計画パ N"
                ' Right join to this year's students with 徴収区分=0; the where on N.年度 then keeps
                ' only students that have a plan row.
                Strsql += " right outer join (select * from 生徒台帳 where 徴収区分=0 and 年度=" & TxtNendo.Text.Trim & ") S on S.SSEQ = N.SSEQ"
                Strsql += " where N.年度=" & TxtNendo.Text.Trim
                Strsql += " and 金額" & (CDate(TxtYM.Text & "/01")).Month.ToString("00") & ">0" '年略
                ' One row per student, with SSEQ aliased as 長子SSEQ so the rest of the method
                ' handles both modes alike.
                StrGroup = "N.年度,S.学年,S.クラス,S.番号,S.保護者名,N.SSEQ"
                Strsql += " group by " & StrGroup
                StrGroup = "N.年度,S.学年 desc,S.クラス,S.番号,S.保護者名"
                Strsql += " order by " & StrGroup
            End If
            Cdb = New clsDB(Strsql)
            Cdb.pConn = conn : Cdb.read()
            DtNou = Cdb.pTable.Copy
            Dim Kensu As Integer = DtNou.Rows.Count
            '納入済金額
            If IntKozaShukei = 1 Then
                ' Payments with 徴収区分 below 5 are summed per 長子SSEQ and 月分, only for students with
                ' 徴収区分=0, matching the grouping of the plan query.
                Strsql = "select Ny.長子SSEQ,月分,SUM(金額) as 入金額 from 入金 Ny"
                Strsql += " left outer join (select * from 生徒台帳 where 年度=" & TxtNendo.Text.Trim & ") S on S.SSEQ = Ny.SSEQ"
                Strsql += " where Ny.徴収区分<5 and Ny.年度=" & TxtNendo.Text.Trim
                Strsql += " and S.徴収区分=0" '年略
                Strsql += " group by Ny.長子SSEQ,Ny.月分 order by Ny.長子SSEQ"
            Else
                ' Per-student mode aliases SSEQ as 長子SSEQ so the payment filter below is the same
                ' in both modes.
                Strsql = "select SSEQ as 長子SSEQ,月分,SUM(金額) as 入金額 from 入金"
                Strsql += " where 徴収区分<5 and 年度=" & TxtNendo.Text.Trim
                Strsql += " group by SSEQ,月分 order by SSEQ"
            End If

            Cdb = New clsDB(Strsql)
            Cdb.pConn = conn : Cdb.read()
            Dim DtNyuukin = New DataTable : Dim DvNyuukin As New DataView
            DtNyuukin = Cdb.pTable.Copy
            DvNyuukin = New DataView(DtNyuukin)


            ' For each debit row, copies account fields from the student whose SSEQ equals 長子SSEQ
            ' and looks up the kana bank and branch names; DvSeito(0) requires that student to
            ' exist in 生徒台帳.
            For n As Integer = 0 To DtNou.Rows.Count - 1 '生徒台帳レコード数分の繰り返し (生徒台帳のレコードを抽出)

                DvSeito.RowFilter = "SSEQ=" & DtNou.Rows(n).Item("長子SSEQ").ToString
                DvKinyuu.RowFilter = "銀行NO='" & DvSeito(0).Item("銀行NO").ToString.Trim &
                    "' and 支店NO='" & DvSeito(0).Item("支店NO").ToString.Trim & "'"

                DtNou.Rows(n).Item("銀行NO") = DvSeito(0).Item("銀行NO").ToString.Trim
                DtNou.Rows(n).Item("支店NO") = DvSeito(0).Item("支店NO").ToString.Trim
                DtNou.Rows(n).Item("種目") = DvSeito(0).Item("種目").ToString.Trim
                ' Account number is left-padded to 7 digits, e.g. 12345 becomes 0012345.
                DtNou.Rows(n).Item("口座番号") = DvSeito(0).Item("口座番号").ToString.Trim.PadLeft(7, "0")
                DtNou.Rows(n).Item("口座名義カナ") = FncSmBgRep(DvSeito(0).Item("口座名義カナ").ToString.Trim)
                ' When the bank/branch pair is not in 金融機関, 銀行名 and 支店名 stay empty and the filter
                ' after the loop removes the row.
                If DvKinyuu.Count > 0 Then
                    DtNou.Rows(n).Item("銀行名") = DvKinyuu.Item(0).Item("銀行名カナ").ToString.Trim
                    DtNou.Rows(n).Item("支店名") = DvKinyuu.Item(0).Item("支店名カナ").ToString.Trim
                End If
                ' Payments are matched on IntMonth; e.g. a plan sum of 12000 with 5000 already
                ' paid for that month leaves 7000.
                DvNyuukin.RowFilter = "長子SSEQ=" & DtNou.Rows(n).Item("長子SSEQ").ToString _
                    & " and 月分=" & IntMonth.ToString
                If DvNyuukin.Count > 0 Then
                    '引落発生額の減額
                    DtNou.Rows(n).Item("振替金額") -= CLng(DvNyuukin.Item(0).Item("入金額"))
                End If
                ' Filters are cleared so the next iteration and the other methods see all rows.
                DvSeito.RowFilter = ""
                DvKinyuu.RowFilter = ""
                DvNyuukin.RowFilter = ""

            Next n

            '未引落額0を除去
            Dim DvNou As New DataView(DtNou)
            DvNou.RowFilter = ""
            ' Keeps rows with a positive balance and non-empty bank, branch, account number, type
            ' and kana name; ToTable makes DtNou a new table holding only these rows.
            DvNou.RowFilter = "振替金額>0 and 銀行名<>'' and 支店名<>'' and 口座番号<>'' and 種目<>'' and 口座名義カナ<>''"
            Dim DtWork As New DataTable
            DtWork = DvNou.ToTable.Copy
            DtNou = DtWork.Copy

            '件数金額ゲット
            IntNinzu = DtNou.Rows.Count
            ' The fee is added after filtering, so only debited rows carry it: 7000 plus a fee of
            ' 100 gives 7100, and that amount also goes into DecKingaku.
            For n As Integer = 0 To DtNou.Rows.Count - 1
                DtNou.Rows.Item(n).Item("振替金額") += IntTesuu
                DecKingaku += DtNou.Rows(n).Item("振替金額")
            Next n

            If DtNou.Rows.Count = 0 Then
                MessageBox.Show("作成する振替データはありません")
            End If

            DDgvEx1.DataSource = DtNou
            ' Column indexes follow the select list: 3 is 保護者名, 4 is 振替金額 (right-aligned as
            ' #,##0), 8 and 10 are the bank and branch names, 13 is 口座名義カナ.
            For n As Integer = 0 To DDgvEx1.ColumnCount - 1
                If n > -1 And n < 3 _
                    Or n = 6 Or n = 7 Or n = 9 Or n = 11 Then
                    DDgvEx1.Columns(n).Width = 40
                ElseIf n = 3 Or n = 5 Or n = 8 Or n = 10 Or n = 13 Then
                    DDgvEx1.Columns(n).Width = 120
                Else
                    DDgvEx1.Columns(n).Width = 100
                End If

                DDgvEx1.Columns(n).DefaultCellStyle.Font = New Font("MS UI Gothic", 10)

                DDgvEx1.Columns(n).SortMode = DataGridViewColumnSortMode.NotSortable

                If n = 4 Then
                    DDgvEx1.Columns(n).DefaultCellStyle.Alignment = _
                DataGridViewContentAlignment.MiddleRight
                    DDgvEx1.Columns(n).DefaultCellStyle.Format = "#,##0"
                End If
            Next n
            For m As Integer = 0 To DDgvEx1.RowCount - 1
                ' Marks in pink any row whose bank, branch, account number or kana name cell is
                ' empty.
                If DDgvEx1.Rows(m).Cells("銀行名").Value = "" OrElse _
                    DDgvEx1.Rows(m).Cells("支店名").Value = "" OrElse
                    DDgvEx1.Rows(m).Cells("口座番号").Value = "" OrElse _
                    DDgvEx1.Rows(m).Cells("口座名義カナ").Value = "" Then
                    DDgvEx1.Rows(m).DefaultCellStyle.BackColor = Color.LightPink
                End If
            Next m

            Lbl人数.Text = IntNinzu.ToString("#,###0") & " 件"
            Lbl金額.Text = DecKingaku.ToString("#,##0") & " 円"
        End Using
    End Sub

    ''' <summary>
    ''' Resets the count and total before rebuilding, since subデータ作成 only adds to them;
    ''' LblProc.Update paints the label before the query starts.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles BtnExec.Click

        LblProc.Visible = True
        LblProc.Update()
        IntNinzu = 0 : DecKingaku = 0
        subデータ作成()
        LblProc.Visible = False

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles BtnEnd.Click
        ' Disposing the form closes it.
        Me.Dispose()
    End Sub

    Private Sub DDgvEx1_CellEnter(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DDgvEx1.CellEnter
        ' Only column 3, 保護者名, turns IME on and edits as soon as the cell is entered; other
        ' columns disable IME and need a keystroke or F2.
        If e.ColumnIndex = 3 Then
            DDgvEx1.ImeMode = Windows.Forms.ImeMode.On
            DDgvEx1.EditMode = DataGridViewEditMode.EditOnEnter
        Else
            DDgvEx1.ImeMode = Windows.Forms.ImeMode.Disable
            DDgvEx1.EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
        End If
    End Sub

    Private Sub DDgvEx1_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DDgvEx1.CellValueChanged
        If e.ColumnIndex > 3 AndAlso e.ColumnIndex < 16 Then
            Dim Intkingaku, IntGokei As Decimal
            Intkingaku = 0 : IntGokei = 0
        End If
    End Sub

    Private Sub TxtYM_Validated(sender As Object, e As EventArgs) Handles TxtYM.Validated

    End Sub

    Private Sub TxtYM_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TxtYM.Validating
        Dim ymd As Date
        ' Cancelling keeps focus in TxtYM until the text plus /01 parses as a date; IntMonth is
        ' refreshed so the payment lookup follows the edited month.
        If Date.TryParse(TxtYM.Text.Trim & "/01", ymd) = False Then
            MessageBox.Show("年月を確認してください。")
            e.Cancel = True
        End If
        IntMonth = ymd.Month
    End Sub

    ''' <summary>
    ''' Writes DtNou to Furikae.txt in the 出力先フォルダ_01 folder as Shift_JIS, overwriting any existing
    ''' file: one header, one detail per row, a trailer with count and total, and an end record.
    ''' </summary>
    Private Sub Button2_Click_1(sender As Object, e As EventArgs) Handles BtnMkTxt.Click
        If DtNou.Rows.Count = 0 Then
            MessageBox.Show("作成する振替データはありません")
            Exit Sub
        End If
        Dim StrYM As Date = CDate(TxtYM.Text.Trim & "/01")
        Dim StrMD As Date = CDate(TxtHikiotosiBi.Text.Trim)
        Dim WkHead, WkMeisai, WkTale As String

        Try
            Using Writer_Renamed As New System.IO.StreamWriter(DtKihon.Rows(0).Item("出力先フォルダ_01").ToString _
                                                    & "\Furikae.txt", False, System.Text.Encoding.GetEncoding("shift_jis"))

                Dim intMeisaiCou As Integer = 0
                Dim decMeisaiKingaku, decGokei As Decimal : decGokei = 0

                DvKinyuu.RowFilter = ""
                ' Header carries the school's own account. This lookup expects the pair to exist,
                ' which Load checked before leaving BtnExec enabled, and without BtnExec DtNou has
                ' no rows and the method exits above.
                DvKinyuu.RowFilter = "銀行NO='" & DtKihon(0).Item("金融機関CD_01").ToString.Trim &
                    "' and 支店NO='" & DtKihon(0).Item("支店CD_01").ToString.Trim & "'"
                Dim StrKame As String = FncSmBgRep(DtKihon(0).Item("口座名義名_01").ToString.Trim)
                Dim StrGin As String = FncSmBgRep(DvKinyuu.Item(0).Item("銀行名カナ").ToString.Trim)
                Dim StrSit As String = FncSmBgRep(DvKinyuu.Item(0).Item("支店名カナ").ToString.Trim)


                'ヘッダーレコード
                WkHead = "1910" '種別コード(領域1)
                ' Fixed-width fields: names are padded with spaces and cut by Mid to 40 or 15
                ' characters; codes get leading zeros from fncMojiUme before RightB.
                WkHead &= (RightB(fncMojiUme("0", 10) + DtKihon(0).Item("企業CD_01").ToString, 10)) '委託者コード(領域1)
                WkHead &= Mid(StrKame & fncMojiUme(" ", 40), 1, 40) '委託者名(領域1)
                ' Only the month and day of the debit date are written.
                WkHead &= (StrMD.ToString("MMdd")) '引落日(領域1)
                WkHead &= (DtKihon(0).Item("金融機関CD_01").ToString.Trim) '委託金融機関番号(領域2)
                WkHead &= (Mid(StrGin & fncMojiUme(" ", 15), 1, 15)) '委託金融機関名(領域2)
                WkHead &= (DtKihon(0).Item("支店CD_01").ToString.Trim) '委託支店番号(領域3)
                WkHead &= (Mid(StrSit & fncMojiUme(" ", 15), 1, 15)) '委託支店名(領域3)
                WkHead &= (DtKihon(0).Item("預金種目_01").ToString.Trim) '預金種目(領域3)
                WkHead &= Mid(DtKihon(0).Item("口座番号_01").ToString.PadLeft(7, "0"), 1, 7) '口座番号(領域3)
                WkHead &= fncMojiUme(" ", 17) '(領域4)
                DvKinyuu.RowFilter = ""
                Writer_Renamed.WriteLine(WkHead)

                ' Width arguments of each detail add up to 120; kana names longer than their field
                ' are truncated by Mid.
                For j As Integer = 0 To DtNou.Rows.Count - 1 '振替対象分の処理

                    WkMeisai = "2" '請求情報レコード(領域1)

                    If (CDec(DtNou.Rows(j).Item("振替金額").ToString.Trim)) > 0 Then
                        StrGin = FncSmBgRep(DtNou.Rows(j).Item("銀行名").ToString.Trim)
                        StrSit = FncSmBgRep(DtNou.Rows(j).Item("支店名").ToString.Trim)
                        StrKame = FncSmBgRep(DtNou.Rows(j).Item("口座名義カナ").ToString.Trim)


                        WkMeisai &= RightB(fncMojiUme("0", 4) + DtNou.Rows(j).Item("銀行NO").ToString.Trim, 4) '引落銀行番号(領域1)

                        WkMeisai &= (Mid(StrGin & fncMojiUme(" ", 15).ToString, 1, 15)) '引落銀行名(領域1)
                        WkMeisai &= RightB(fncMojiUme("0", 3) + DtNou.Rows(j).Item("支店NO").ToString.Trim, 3) '引落支店番号(領域2)
                        WkMeisai &= (Mid(StrSit & fncMojiUme(" ", 15).ToString, 1, 15)) '引落支店名(領域2)
                        WkMeisai &= (fncMojiUme(" ", 4).ToString) '手形交換所番号(領域2)
                        WkMeisai &= RightB("0" + DtNou.Rows(j).Item("種目").ToString.Trim, 1) '預金種目(領域3)
                        WkMeisai &= Mid(DtNou.Rows(j).Item("口座番号").ToString.Trim.PadLeft(7, "0"), 1, 7) '口座番号(領域3)
                        WkMeisai &= Mid(StrKame & fncMojiUme(" ", 30), 1, 30) '預金者名(領域3)
                        ' The amount already includes the fee added in subデータ作成.
                        WkMeisai &= (RightB(fncMojiUme("0", 10) + CDec(DtNou.Rows(j).Item("振替金額").ToString.Trim).ToString, 10)) '引落金額(領域3)
                        WkMeisai &= "1" '新規コード(領域4)
                        WkMeisai &= (RightB(fncMojiUme("0", 10) + DtNou.Rows(j).Item("長子SSEQ").ToString.Trim, 10)) '顧客番号(領域4)
                        WkMeisai &= fncMojiUme("0", 10) '振替結果コード(領域4)
                        WkMeisai &= "0" '預金者区分(領域4)
                        WkMeisai &= " " '(領域4)
                        WkMeisai &= fncMojiUme(" ", 7) '(領域4)
                        ' Only written rows feed decGokei and intMeisaiCou, so the trailer totals
                        ' match the detail lines.
                        If (CDec(DtNou.Rows(j).Item("振替金額").ToString.Trim)) > 0 Then
                            decGokei += CDec(DtNou.Rows(j).Item("振替金額").ToString.Trim) '引落金額
                            Writer_Renamed.WriteLine(WkMeisai)
                            intMeisaiCou += 1
                        End If
                    End If

                Next j

                'トレーラーレコード
                WkTale = "8" '種別コード(領域7)
                WkTale &= RightB(fncMojiUme("0", 6) + intMeisaiCou.ToString.Trim, 6) '合計件数(領域7)
                ' decGokei is formatted with "0", giving plain digits without separators or
                ' decimals.
                WkTale &= RightB(fncMojiUme("0", 12) + decGokei.ToString("0").Trim, 12) '合計金額(領域7)
                WkTale &= fncMojiUme("0", 36) '(領域7)
                WkTale &= fncMojiUme(" ", 65) '(領域7)
                Writer_Renamed.WriteLine(WkTale)

                'エンドレコード
                WkTale = "9" '種別コード(領域7)
                WkTale &= fncMojiUme(" ", 119) '(領域7)
                Writer_Renamed.WriteLine(WkTale)
                Writer_Renamed.Close()
            End Using
            MessageBox.Show("振替データ作成が完了しました。", "正常終了")
        Catch ex As Exception
            MessageBox.Show(ex.Message, "振込作成エラー")
        End Try
    End Sub

    ''' <summary>
    ''' Opens the transfer request form with the school's bank name, name and code plus the count
    ''' and total of the last run; before any BtnExec run these are 0.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles BtnPrnIrai.Click
        Dim SFP As New frmPrnIraisho

        SFP.PpGikoName = StrFurikaeGinko '金融機関名
        SFP.PpIraiName = DtKihon(0).Item("学校名称").ToString.Trim  '依頼人名
        SFP.PpIraiCode = DtKihon(0).Item("企業CD_01").ToString.Trim  '依頼人コード
        SFP.PpYyyyMm = TxtYM.Text & "/01"     '対象年月
        SFP.PpHikiDate = TxtHikiotosiBi.Text  '引落日
        SFP.PpNinzu = IntNinzu
        SFP.PpKingaku = DecKingaku
        SFP.ShowDialog()
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles BtnPrnToku.Click
        Dim SDP As New frmPrnTokusokuKoz
        ' Reminder print gets DtNou and the debit date; pDate前回 is left empty.
        SDP.pTable = DtNou
        SDP.pDate再 = TxtHikiotosiBi.Text
        SDP.pDate前回 = ""
        SDP.ShowDialog()
    End Sub

    Private Sub BtnPrnMeisai_Click(sender As Object, e As EventArgs) Handles BtnPrnMeisai.Click
        Try

            Using conn As New OleDbConnection    ' DBへの接続(開く)
                conn.ConnectionString = mdl_conn
                conn.Open()

                ' Reads 振替結果 only for its column layout; the rows are cleared and refilled from
                ' DtNou.
                Strsql = "select * from 振替結果"
                Cdb = New clsDB(Strsql)
                Cdb.pConn = conn : Cdb.read()
                Dim DtPrnMeisai As New DataTable : DtPrnMeisai = Cdb.pTable.Copy
                DtPrnMeisai.Rows.Clear()
                Dim DrTemp As DataRow
                ' Adds decimal columns HIM01 to HIM15, one per 費目 position, set to 0 for every row
                ' below.
                For n As Integer = 0 To 14
                    DtPrnMeisai.Columns.Add("HIM" & (n + 1).ToString("00"), Type.GetType("System.Decimal"))
                Next n

                For s As Integer = 0 To DtNou.Rows.Count - 1
                    DrTemp = DtPrnMeisai.NewRow
                    ' FSEQ numbers the rows from 1 in DtNou order.
                    DrTemp("FSEQ") = s + 1
                    DrTemp("学年") = DtNou(s).Item("学年")
                    DrTemp("クラス") = DtNou(s).Item("クラス")
                    DrTemp("番号") = DtNou(s).Item("番号")
                    DrTemp("保護者名") = DtNou(s).Item("保護者名").ToString
                    DrTemp("振替金額") = DtNou(s).Item("振替金額")
                    DrTemp("銀行NO") = DtNou(s).Item("銀行NO").ToString
                    DrTemp("支店NO") = DtNou(s).Item("支店NO").ToString
                    DrTemp("種目") = DtNou(s).Item("種目").ToString
                    DrTemp("口座番号") = DtNou(s).Item("口座番号").ToString
                    DrTemp("口座名義カナ") = DtNou(s).Item("口座名義カナ").ToString.Trim
                    For p As Integer = 0 To 14
                        DrTemp("HIM" & (p + 1).ToString("00")) = 0
                    Next p
                    DtPrnMeisai.Rows.Add(DrTemp)
                Next s

                '生徒台帳
                Strsql = "select *  from 生徒台帳 where 年度=" & mdl_西暦年度.ToString _
                        & " order by 学年 desc,クラス,番号"
                Cdb = New clsDB(Strsql)
                Cdb.pConn = conn : Cdb.read()
                Dim dtSeitoList As New DataTable : dtSeitoList = Cdb.pTable.Copy
                Dim dvSeito As New DataView(dtSeitoList)

                '費目
                Strsql = "select * from 費目 where 学年=99 and 年度=" & mdl_西暦年度.ToString & " order by 費目CD"
                Cdb = New clsDB(Strsql)
                Cdb.pConn = conn : Cdb.read()
                Dim dtHimoku As New DataTable : dtHimoku = Cdb.pTable.Copy
                Dim StrHimoku() As String = {"", "", "", "", "", "", "", "", ""}
                For n As Integer = 0 To dtHimoku.Rows.Count - 1
                    If n < 9 Then
                        StrHimoku(n) = dtHimoku.Rows(n).Item("費目名").ToString
                    End If
                Next n

                '納入計画
                Strsql = "select * from 納入計画パ where 年度=" & mdl_西暦年度.ToString
                Cdb = New clsDB(Strsql)
                Cdb.pConn = conn : Cdb.read()
                Dim dtKeikaku As New DataTable : dtKeikaku = Cdb.pTable.Copy
                Dim dvnou As New DataView(dtKeikaku)

                ' For each debit row, finds every student of the year with the same bank, branch,
                ' type, account number and kana name; in per-student mode grade, class and number
                ' must also match, so only that student is found.
                For n As Integer = 0 To DtPrnMeisai.Rows.Count - 1
                    Dim StrFindKouza As String
                    StrFindKouza = "銀行NO='" & DtPrnMeisai.Rows(n).Item("銀行NO").ToString & "'"
                    StrFindKouza += " and 支店NO='" & DtPrnMeisai.Rows(n).Item("支店NO").ToString & "'"
                    StrFindKouza += " and 種目='" & DtPrnMeisai.Rows(n).Item("種目").ToString & "'"
                    StrFindKouza += " and 口座番号='" & DtPrnMeisai.Rows(n).Item("口座番号").ToString & "'"
                    StrFindKouza += " and 口座名義カナ='" & DtPrnMeisai.Rows(n).Item("口座名義カナ").ToString.Trim & "'"
                    If IntKozaShukei = 0 Then
                        StrFindKouza += " and 学年=" & DtPrnMeisai.Rows(n).Item("学年").ToString
                        StrFindKouza += " and クラス=" & DtPrnMeisai.Rows(n).Item("クラス").ToString
                        StrFindKouza += " and 番号=" & DtPrnMeisai.Rows(n).Item("番号").ToString
                    End If
                    dvSeito.RowFilter = StrFindKouza
                    For m As Integer = 0 To dvSeito.Count - 1
                        ' Student labels are appended to the 備考 taken from DtNou, comma-separated,
                        ' as grade-class-number followed by the child's name.
                        If DtPrnMeisai.Rows(n).Item("備考").ToString <> "" Then
                            DtPrnMeisai.Rows(n).Item("備考") += ","
                        End If
                        DtPrnMeisai.Rows(n).Item("備考") += (dvSeito(m).Item("学年").ToString _
                                                          & "-" & dvSeito(m).Item("クラス").ToString _
                                                          & "-" & dvSeito(m).Item("番号").ToString _
                                                          & dvSeito(m).Item("児童名").ToString)

                        ' Each plan row of the student adds its month amount to the HIM column
                        ' whose position equals its 費目CD's row in dtHimoku; e.g. a 費目CD found in
                        ' the third row adds to HIM03.
                        dvnou.RowFilter = "SSEQ=" & dvSeito(m).Item("SSEQ").ToString
                        dvnou.Sort = "費目CD"
                        For lp As Integer = 0 To dvnou.Count - 1
                            For z1 As Integer = 0 To dtHimoku.Rows.Count - 1
                                If dvnou(lp).Item("費目CD") = dtHimoku.Rows(z1).Item("費目CD") Then
                                    DtPrnMeisai.Rows(n).Item("HIM" & (z1 + 1).ToString("00")) += dvnou(lp).Item("金額" & (CDate(TxtYM.Text & "/01")).Month.ToString("00"))
                                End If
                            Next z1
                        Next lp
                    Next m
                Next n

                ' Index 0 totals 振替金額; indexes 1 to 13 total HIM01 to HIM13.
                Dim DecGokei(13) As Decimal
                '前項の累計
                For n As Integer = 0 To DtPrnMeisai.Rows.Count - 1
                    DecGokei(0) += CDec(DtPrnMeisai.Rows(n).Item("振替金額"))
                    DecGokei(1) += CDec(DtPrnMeisai.Rows(n).Item("HIM01"))
                    DecGokei(2) += CDec(DtPrnMeisai.Rows(n).Item("HIM02"))
                    DecGokei(3) += CDec(DtPrnMeisai.Rows(n).Item("HIM03"))
                    DecGokei(4) += CDec(DtPrnMeisai.Rows(n).Item("HIM04"))
                    DecGokei(5) += CDec(DtPrnMeisai.Rows(n).Item("HIM05"))
                    DecGokei(6) += CDec(DtPrnMeisai.Rows(n).Item("HIM06"))
                    DecGokei(7) += CDec(DtPrnMeisai.Rows(n).Item("HIM07"))
                    DecGokei(8) += CDec(DtPrnMeisai.Rows(n).Item("HIM08"))
                    DecGokei(9) += CDec(DtPrnMeisai.Rows(n).Item("HIM09"))
                    DecGokei(10) += CDec(DtPrnMeisai.Rows(n).Item("HIM10"))
                    DecGokei(11) += CDec(DtPrnMeisai.Rows(n).Item("HIM11"))
                    DecGokei(12) += CDec(DtPrnMeisai.Rows(n).Item("HIM12"))
                    DecGokei(13) += CDec(DtPrnMeisai.Rows(n).Item("HIM13"))
                Next n

                DrTemp = DtPrnMeisai.NewRow
                DrTemp("保護者名") = "（合計）"
                DrTemp("振替金額") = DecGokei(0)
                DrTemp("HIM01") = DecGokei(1)
                DrTemp("HIM02") = DecGokei(2)
                DrTemp("HIM03") = DecGokei(3)
                DrTemp("HIM04") = DecGokei(4)
                DrTemp("HIM05") = DecGokei(5)
                DrTemp("HIM06") = DecGokei(6)
                DrTemp("HIM07") = DecGokei(7)
                DrTemp("HIM08") = DecGokei(8)
                DrTemp("HIM09") = DecGokei(9)
                DrTemp("HIM10") = DecGokei(10)
                DrTemp("HIM11") = DecGokei(11)
                DrTemp("HIM12") = DecGokei(12)
                DrTemp("HIM13") = DecGokei(13)
                ' The count is taken before the total row is added, so it is the number of debit
                ' rows.
                DrTemp("備考") = DtPrnMeisai.Rows.Count.ToString & " 件"
                DtPrnMeisai.Rows.Add(DrTemp)

                Dim pN As Integer = 0

                Dim FPls As New frmPrnFurikaeMeisai
                FPls.pDtPrn = DtPrnMeisai.Copy
                FPls.pNendo = mdl_西暦年度.ToString
                FPls.pHikiDate = TxtHikiotosiBi.Text.Trim
                FPls.pHimoku = StrHimoku
                FPls.pTitle = "振替明細表"

                FPls.ShowDialog()


            End Using


        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub LblTxt_Click(sender As Object, e As EventArgs) Handles LblTxt.Click
        ' Opens Explorer with the path shown in the label selected.
        Process.Start("EXPLORER.EXE", "/select," & LblTxt.Text & "")
    End Sub
End Class
