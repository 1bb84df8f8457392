' Prints a list of rows (grade-class-number key, name, transfer amount, remarks) from a DataTable
' passed in through pDtPrn, 40 rows per page, on a report template. When the name option is
' checked, btnExec_Click first replaces each row's 保護者名 with the child's name from the current
' year's 生徒台帳 and then opens a print dialog followed by the preview. PrintDocument1_PrintPage runs
' once per page and shares intPage and intGyo across calls to know which rows come next. Both
' counters are reset before printing and after the last page, so each render starts from the first
' row.
Imports System.Data.SqlTypes
Imports System.Data.OleDb

Public Class frmPrnKouzaFuno
    '**************************************************
    ' ﾌﾟﾛﾊﾟﾃｨ宣言
    '--------------------------------------------------
    Private strSql As String '// SQL
    Private wDB As clsDB   '// DataModule

	Private wTableWaku As New DataTable

    Private strTitle As String                  '// 見出し
    Public Property pTitle() As String
        Get
            Return strTitle
        End Get
        Set(ByVal value As String)
            strTitle = value
        End Set
    End Property
    Private intNendo As Integer                 '// 年度
    Private strHikiDate As String               '// 振替日
    Public Property pHikiDate() As String
        Get
            Return strHikiDate
        End Get
        Set(ByVal value As String)
            strHikiDate = value
        End Set
    End Property
    Public Property pNendo() As Integer
        Get
            Return intNendo
        End Get
        Set(ByVal value As Integer)
            intNendo = value
        End Set
    End Property
	''' <summary>
	''' The setter keeps the caller's DataTable object itself, so the name replacement in
	''' btnExec_Click changes rows the caller also sees.
	''' </summary>
	Public Property pDtPrn() As DataTable
		Get
			Return wTableWaku
		End Get
		Set(ByVal value As DataTable)
			wTableWaku = value
		End Set
	End Property

	'//***********************************************************************
	'// 印刷のバインド位置
	'//-----------------------------------------------------------------------
	Dim intMaxPage As Integer = 1   '// 全体の件数 ページ単位
	Dim intPage As Integer = 0      '// レポートのページ番号
	''' <summary>
	''' Rows per page; used both to count pages and to find each page's last row.
	''' </summary>
	Dim intMaxGyo As Integer = 40   '// 一枚の印刷レコード数
	''' <summary>
	''' Index of the next source row to print; it carries over from one PrintPage call to the next.
	''' </summary>
	Dim intGyo As Integer = 0       '// Gridの行番号
	Dim intMeisaiSta As Integer = 2 '// 印刷列の最初の位置
	'//***********************************************************************

	Private Sub frmPrnHimokuM_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

		'**********************************
		'// タイトルの表示
		'----------------------------------
		LblTitle.Text = strTitle & "を印刷します。"
		'//---------------------------------
		ChkSeitoMei.Checked = True

	End Sub

    Private Sub btnExec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExec.Click

		'// レコードの存在チェック
		If wTableWaku.Rows.Count = 0 Then
			MessageBox.Show("印刷するデータはありません")
		Else

			'//**********************************************************************
			'// 児童名を印刷する場合（チェック有）は児童名を更新する。
			'//----------------------------------------------------------------------
			If ChkSeitoMei.Checked = True Then
				'// 生徒台帳の読込
				Using conn As New OleDbConnection
					'// DB ConnectionStringを接続状態へドライバーとDBを指定する
					conn.ConnectionString = mdl_conn
					'// DBをオープン
					conn.Open()

					strSql = "select * from 生徒台帳" _
					& " where 年度=" & mdl_西暦年度.ToString _
					& " order by 学年 desc,クラス,番号"
					Dim wWdate As New clsDB(strSql)
					wWdate.pConn = conn
					wWdate.read()
					Dim dv As New DataView(wWdate.pTable)

					For ii As Integer = 0 To wTableWaku.Rows.Count - 1
						'// 生徒台帳の児童名を更新する
						dv.RowFilter = ""
						' A filter is built only when all three key fields are numeric, because
						' they go into the RowFilter unquoted; other rows keep their existing
						' name.
						If IsNumeric(wTableWaku(ii)("学年").ToString) = True _
						AndAlso IsNumeric(wTableWaku(ii)("クラス").ToString) = True _
						AndAlso IsNumeric(wTableWaku(ii)("番号").ToString) = True Then
							dv.RowFilter = "学年=" & wTableWaku(ii)("学年").ToString _
							& " and クラス=" & wTableWaku(ii)("クラス").ToString _
							& " and 番号=" & wTableWaku(ii)("番号").ToString
							If dv.Count > 0 Then
								' The first matching ledger row supplies the name; with no match
								' the row is left unchanged.
								wTableWaku(ii)("保護者名") = dv(0)("児童名").ToString
							End If
						End If
					Next
					'//-----------------------------------------------------------------
				End Using
			End If
			'//**********************************************************************

			'// ページ数の算定
			intMaxPage = Math.Ceiling(wTableWaku.Rows.Count / intMaxGyo)
			'// ページ項目/行項目 位置の初期化
			intPage = 0
			intGyo = 0
			'// 用紙種類を縦向きに設定
			PrintDocument1.DefaultPageSettings.Landscape = False
			'// プレビュー画面の初期化
			PrintPreviewDialog1.PrintPreviewControl.StartPage = 0
			PrintPreviewDialog1.PrintPreviewControl.Zoom = 1
			'// プレビュー表示
			PrintPreviewDialog1.WindowState = FormWindowState.Maximized
			Dim objPDialog As New PrintDialog
			objPDialog.Document = Me.PrintDocument1
			' The preview opens only if the user confirms the print dialog; either way the form
			' then closes.
			If objPDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
				PrintPreviewDialog1.ShowDialog()
			End If
			Me.Close()
		End If

	End Sub


	Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
		Dim stgRpt As String
		Dim ii As Integer

		'// レポートファイル名を指定する
		stgRpt = Application.StartupPath & "\ReportN\07振替不能.rpr"
		' The template file is opened again on every page event, before its fields are filled.
		PrintControl1.OpenFile(stgRpt)

		'// 描画オブジェクトの取得
		Dim g As Graphics
		g = e.Graphics

		'// Print データの作成
		intPage += 1        '// ページ処理を加算
		' The event is raised again while HasMorePages is True, so it is False only on the last
		' page.
		If intPage = intMaxPage Then
			e.HasMorePages = False
		Else
			e.HasMorePages = True
		End If

		Dim intGyoCount As Integer
		Dim intDown As Integer

		'//-------------------------
		'// 初期化
		intDown = 0         '// 項目の移動数
		intGyoCount = 0     '// 印刷行数カウント
		'//-------------------------

		'// タイトル情報の設定
		PrintControl1.SetText("Txtタイトル", strTitle)

		'// タイトル氏名の設定
		If ChkSeitoMei.Checked = True Then
			' The column heading follows the same checkbox as the name replacement, so it matches
			' the names printed.
			PrintControl1.SetText("Txt氏名", mdl_SeitoKoumoku)
		Else
			PrintControl1.SetText("Txt氏名", "保護者名")
		End If
		PrintControl1.SetText("TxtPrintDate", "印刷日: " & Today.ToShortDateString)
		PrintControl1.SetText("TxtPage", "Page: " & intPage.ToString)
		PrintControl1.SetText("Txt振替日", strHikiDate)

		'//*********************************************************
		'// 表の印刷内容データの作成
		'// 場所：行範囲の設定、列数の初期化
		Dim strSeitoKey As String

		'// 範囲の設定 ｜ 1レポートでの印刷行数
		Dim intEnd As Integer
		Dim intMAXEnd As Integer  '// ページの最大行
		Dim sigma3 As Integer '// Gridの印字行の計算とステップ移動の係数を保存

		'// 1レポートの印刷行数
		intMAXEnd = 9900
		'// ページの終了行の設定を行う。
		intEnd = intMaxGyo * intPage
		' The last page is cut to the data: with 85 rows, page 3 gives 120, which is lowered to
		' 85, so rows 80 to 84 print.
		If wTableWaku.Rows.Count < intEnd Then
			intEnd = wTableWaku.Rows.Count
		End If
		'// ページの開始行からページの終行までをループする。
		For ii = intGyo To intEnd - 1 Step 1

			'// 件数の計算
			intDown = intDown + 1
			'// 行位置の計算
			sigma3 = intGyo - (intMaxGyo * (intPage - 1))
			strSeitoKey = wTableWaku.Rows(ii)("学年").ToString _
						& "-" & wTableWaku.Rows(ii)("クラス").ToString _
						& "-" & wTableWaku.Rows(ii)("番号").ToString
			PrintControl1.SetTableCellText("Table1", sigma3, 0, strSeitoKey)
			PrintControl1.SetTableCellText("Table1", sigma3, 1, wTableWaku.Rows(ii)("保護者名").ToString)
			' The amount must convert to Decimal; "#,###" adds thousands separators (12345 becomes
			' "12,345").
			PrintControl1.SetTableCellText("Table1", sigma3, 2, CType(wTableWaku.Rows(ii)("振替金額").ToString, Decimal).ToString("#,###"))
			PrintControl1.SetTableCellText("Table1", sigma3, 3, wTableWaku.Rows(ii)("備考").ToString)
			intGyo += 1
		Next

		PrintControl1.PrintPage(g)

		'// 印刷処理後の設定処理
		If intMaxPage = intPage Then
			'// 全体のレコード数が終了の場合のみ印刷位置を初期化する。
			intPage = 0
			intGyo = 0
		End If

	End Sub

	Private Sub btnEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnd.Click
		Me.Close()
	End Sub

End Class
