Imports System.Data.OleDb

''' <summary>
''' 会計のメインメニュー。起動時に開始月・会計年度・元号・入力可能期間・作業用ローカルDBを設定する。
''' </summary>
Public Class frmMainMenu

    ''' <summary>
    ''' Sets up the whole session. It registers the idle handler and builds the connection string
    ''' for the local work database. It then reads the start month and the era from the main
    ''' database and derives the fiscal year from them. Last, it fixes the input period, which needs
    ''' the start month, era start year and year number to be set first.
    ''' </summary>
    Private Sub frmMainMenu_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Removing the handler before adding it keeps subアイドル時画面処理 attached once even if Load runs
        ' again; removing a handler that is not attached does nothing.
        RemoveHandler Application.Idle, AddressOf subアイドル時画面処理
        AddHandler Application.Idle, AddressOf subアイドル時画面処理
        Try
            '作業用ローカルDB（印刷・確認画面のワークテーブル）
            kaikeiMdbLocal = Application.StartupPath & "\Data\KaikeiLocal.mdb"
            ' The provider name and the file path are each wrapped in double quotes, so a startup
            ' path containing spaces or semicolons still parses.
            mdl_connLocal = "Provider=""Microsoft.Jet.OLEDB.4.0"";"
            mdl_connLocal &= "Data Source=""" & kaikeiMdbLocal & """;"

            Using conn As New OleDbConnection
                ' Both queries below share this connection through pConn, so they read the
                ' database that mdl_conn points at.
                conn.ConnectionString = mdl_conn

                '開始月（管理 SEQ=2 の PRNDLG、無ければ４月）
                Dim wdb As New clsDB("select * from 管理 where SEQ=2")
                wdb.pConn = conn
                wdb.read()
                ' Four is the fallback when there is no SEQ=2 row or PRNDLG is null; a non-numeric
                ' PRNDLG makes CInt throw, which lands in the Catch below.
                mdl_startMonth = 4
                If wdb.pTable.Rows.Count > 0 AndAlso Not IsDBNull(wdb.pTable.Rows(0)("PRNDLG")) Then
                    mdl_startMonth = CInt(wdb.pTable.Rows(0)("PRNDLG"))
                End If

                '現在の会計年度（西暦）：今月が開始月より前なら前年が年度
                Dim w西暦年度 As Integer
                ' With start month 4, a day in month 2 of year Y belongs to fiscal year Y-1, while
                ' a day in month 4 or later belongs to Y.
                If Today.Month < mdl_startMonth Then
                    w西暦年度 = Today.Year - 1
                Else
                    w西暦年度 = Today.Year
                End If

                '元号：開始西暦年が年度より前の最新の元号（年度は１年から）
                wdb = New clsDB("select * from 元号マスタ order by 開始西暦年 desc")
                wdb.pConn = conn
                wdb.read()
                For i As Integer = 0 To wdb.pTable.Rows.Count - 1
                    If CInt(wdb.pTable.Rows(i)("開始西暦年")) < w西暦年度 Then
                        mdl_gengo = wdb.pTable.Rows(i)("元号")
                        mdl_西暦開始年 = wdb.pTable.Rows(i)("開始西暦年")
                        ' Fiscal year minus era start year, e.g. start year 2000 and fiscal year
                        ' 2006 give year 6.
                        mdl_nendo = w西暦年度 - mdl_西暦開始年
                        Exit For
                    End If
                Next
            End Using

            ' Runs only if every read above succeeded; an exception skips it, and the period and
            ' label stay unset.
            Call sub年度期間設定()

        Catch ex As Exception
            ' Any failure is only reported and the menu still opens.
            MessageBox.Show(ex.Message, "Form1_Loadでエラー")
        End Try
    End Sub

    '入力可能期間（会計年度の開始月１日～翌年の前月末日）
    Private Sub sub年度期間設定()
        ' Rebuilds the calendar year from year number plus era start year. Start month 4 with
        ' calendar year 2006 gives 2006-04-01 to 2007-03-31. AddYears then AddDays(-1) lands on
        ' the true month end, e.g. start month 3 ends on the last day of February. A start month
        ' outside 1–12 makes the Date constructor throw.
        mdl_dateStart = New Date(mdl_nendo + mdl_西暦開始年, mdl_startMonth, 1)
        mdl_dateEnd = mdl_dateStart.AddYears(1).AddDays(-1)
        lbl会計年度.Text = "会計年度：" & mdl_gengo & mdl_nendo & "年度"
    End Sub

    ''' <summary>
    ''' Hides the menu while the screen runs modally. A form shown with ShowDialog is not disposed
    ''' on close, so it is disposed here; each caller passes a fresh instance.
    ''' </summary>
    Private Sub sub画面表示(ByVal f As Form)
        Me.Visible = False
        f.ShowDialog()
        f.Dispose()
        Me.Visible = True
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        sub画面表示(New frmShusiInput3)
    End Sub

    '予算入力：会計を選び、収入の次に支出（収入の合計を渡す）
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Dim wCode As String
        Dim wName As String
        ' The picker is shown with prType 1, and its code and name are read after it closes,
        ' before Using disposes it.
        Using fSel As New frmShusiInput1
            fSel.prType = 1
            fSel.ShowDialog()
            wCode = fSel.prCodeS
            wName = fSel.prName
        End Using
        ' An empty name (also Nothing, since VB string "=" treats Nothing as "") means nothing was
        ' chosen, so no budget screens open.
        If wName = "" Then Exit Sub

        Dim f As New frmYosanInput
        f.prShusiKBN = "収入"
        f.prKaikeiKbn = wCode
        f.prKaikei名 = wName
        sub画面表示(f)

        ' The expenditure screen is a new instance and gets the three income totals as the module
        ' variables hold them after the income screen closed.
        f = New frmYosanInput
        f.prShusiKBN = "支出"
        f.prKaikeiKbn = wCode
        f.prKaikei名 = wName
        f.prYIN予算 = mdl_yIn予算収入
        f.prYIN前予 = mdl_yIn前年予算収入
        f.prYIN比較 = mdl_yIn比較収入
        sub画面表示(f)
    End Sub

    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        sub画面表示(New frmYosanZogenInput)
    End Sub

    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        sub画面表示(New frmShusi修正検索)
    End Sub

    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs) Handles Button5.Click
        sub画面表示(New frmSelect処理)
    End Sub

    Private Sub Button6_Click(sender As System.Object, e As System.EventArgs) Handles Button6.Click
        sub画面表示(New frmKamokuShukei)
    End Sub

    Private Sub Button7_Click(sender As System.Object, e As System.EventArgs) Handles Button7.Click
        sub画面表示(New frmPrnNikkei)
    End Sub

    Private Sub Button8_Click(sender As System.Object, e As System.EventArgs) Handles Button8.Click
        sub画面表示(New frmPrnKinsenSito)
    End Sub

    Private Sub Button9_Click(sender As System.Object, e As System.EventArgs) Handles Button9.Click
        sub画面表示(New frmPrnYosanSeiri)
    End Sub

    Private Sub Button10_Click(sender As System.Object, e As System.EventArgs) Handles Button10.Click
        sub画面表示(New frmPrnYosansho)
    End Sub

    Private Sub Button11_Click(sender As System.Object, e As System.EventArgs) Handles Button11.Click
        sub画面表示(New frmPrnKessansho)
    End Sub

    Private Sub Button12_Click(sender As System.Object, e As System.EventArgs) Handles Button12.Click
        sub画面表示(New frmPrnTukibetuSishutu)
    End Sub

    Private Sub Button13_Click(sender As System.Object, e As System.EventArgs) Handles Button13.Click
        sub画面表示(New frmPrnZandaka)
    End Sub

    Private Sub Button14_Click(sender As System.Object, e As System.EventArgs) Handles Button14.Click
        sub画面表示(New frmKaikeiM)
    End Sub

    Private Sub Button15_Click(sender As System.Object, e As System.EventArgs) Handles Button15.Click
        sub画面表示(New frmTekiyoM)
    End Sub

    Private Sub Button16_Click(sender As System.Object, e As System.EventArgs) Handles Button16.Click
        sub画面表示(New frmSiharaisakiM)
    End Sub

    Private Sub Button17_Click(sender As System.Object, e As System.EventArgs) Handles Button17.Click
        sub画面表示(New frmKessaisha)
    End Sub

    Private Sub Button18_Click(sender As System.Object, e As System.EventArgs) Handles Button18.Click
        sub画面表示(New frmChoshoSeetei)
    End Sub

    Private Sub Button19_Click(sender As System.Object, e As System.EventArgs) Handles Button19.Click
        sub画面表示(New __frm会計名)
    End Sub

    '年度切替の後は入力可能期間を新しい年度で求め直す
    Private Sub Button20_Click(sender As System.Object, e As System.EventArgs) Handles Button20.Click
        sub画面表示(New frmNendoChange)
        ' The year-change screen may alter the year and era globals, so the period and label are
        ' rebuilt after it closes.
        Call sub年度期間設定()
    End Sub

    Private Sub Button21_Click(sender As System.Object, e As System.EventArgs) Handles Button21.Click
        sub画面表示(New frmStartMonth)
    End Sub

    Private Sub Button22_Click(sender As System.Object, e As System.EventArgs) Handles Button22.Click
        sub画面表示(New frmDbBackUp2)
    End Sub

    Private Sub Button23_Click(sender As System.Object, e As System.EventArgs) Handles Button23.Click
        sub画面表示(New frmCsvOut)
    End Sub

    Private Sub Button24_Click(sender As System.Object, e As System.EventArgs) Handles Button24.Click
        sub画面表示(New frmCSVIO)
    End Sub

    Private Sub Button25_Click(sender As System.Object, e As System.EventArgs) Handles Button25.Click
        sub画面表示(New TLfrmMasterCsvInput)
    End Sub

    Private Sub Button26_Click(sender As System.Object, e As System.EventArgs) Handles Button26.Click
        Me.Close()
    End Sub

End Class
