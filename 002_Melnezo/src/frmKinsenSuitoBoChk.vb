''' <summary>
''' Shows the rows of the wk金銭出納簿 table, ordered by SEQ, in the DgvEx1 grid. The account name
''' supplied through prName appears in a disabled text box. Load points the module-wide
''' mdl_connection at mdl_connLocal and calls sub画面初期化, which queries through clsDB and binds a
''' DataView over the result to the grid. Once bound, F5 or Button5 swaps the column positions of
''' the amount columns, ChkNarabi flips the view's sort direction, and CellFormatting colours total
''' rows by the text in 摘要S.
''' </summary>
Public Class frmKinsenSuitoBoChk
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the query result from clsDB; DvData wraps it and is what the grid actually shows.
    ''' </summary>
    Private wTable As DataTable
    Private wTable2 As DataTable
    Private wRowNo As Integer         '選択していちばん番目の行NO
    Private wdb As clsDB
    Private sqlstr As String
    Private wSeq As Decimal
    Private wKaikeiKbn As String
    ''' <summary>
    ''' Copied into txt会計名 during initialisation, so it must be set before the form is shown.
    ''' </summary>
    Dim wName As String                   'form　上での会計名

    ''' <summary>
    ''' Replaced with a new view on every initialisation, so a sort chosen through ChkNarabi is not
    ''' carried over to the new view even though the checkbox keeps its state.
    ''' </summary>
    Private DvData As New DataView     '複数行データを格納するデータビュー


#Region "コントロール Property宣言"

    Public Property prKaikeiKbn() As String
        Set(ByVal value As String)
            Me.wKaikeiKbn = value
        End Set
        Get
            Return Me.wKaikeiKbn
        End Get
    End Property

    ''' <summary>
    ''' Read by sub画面初期化 at Load time; a value set after the form has loaded does not reach the text
    ''' box.
    ''' </summary>
    Public Property prName() As String
        Set(ByVal value As String)
            Me.wName = value
        End Set
        Get
            Return Me.wName
        End Get
    End Property

#End Region

    ''' <summary>
    ''' The form only sees these keys when its KeyPreview is on; the handlers are called with e as
    ''' Nothing, which is fine because none of them reads e.
    ''' </summary>
    Private Sub frmKinsenSuitoBo確認_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then Button1_Click(Me, Nothing)        '終了
        If e.KeyCode = Keys.F5 Then Button5_Click(Me, Nothing)        '金額項目を移動
        ' Only F7 checks that its button is enabled; the other keys run their handlers regardless
        ' of button state.
        If e.KeyCode = Keys.F7 And Button7.Enabled Then Button7_Click(Me, Nothing)
        If e.KeyCode = Keys.F12 Then Button12_Click(Me, Nothing)

    End Sub

    ''' <summary>
    ''' Replaces the shared module connection object, so other code using mdl_connection afterwards
    ''' gets this new, unopened instance.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'DB接続
        mdl_connection = New OleDb.OleDbConnection   'コピーデータ用
        mdl_connection.ConnectionString = mdl_connLocal

        '画面項目の初期化
        Call sub画面初期化()


    End Sub

    Private Sub sub画面初期化()

        Dim ctl As Control
        ' Only direct children of the form are visited, and the exact-type test skips subclasses
        ' of TextBoxEx, so nested or derived boxes keep their text.
        For Each ctl In Me.Controls                   'Formのコントロールの数だけループ
            If ctl.GetType() Is GetType(TextBoxEx) Then
                ctl.Text = ""                                       'クリア
            End If
        Next

        ' DB接続
        mdl_connection = New OleDb.OleDbConnection
        mdl_connection.ConnectionString = mdl_connLocal

        DgvEx1.Rows.Clear()      'データグリッドクリア
        ' Column 0 is shown here and hidden again after binding at the end of the Try block.
        DgvEx1.Columns(0).Visible = True

        '金銭出納簿データをSEQ順に取得
        sqlstr = ""
        sqlstr += "SELECT                              "
        sqlstr += "[SEQ],                              "
        sqlstr += "[年度],[年],[月],[日],              "
        sqlstr += "[摘要S],                            "

        sqlstr += "[会計名コード] as 会計コード,[項] as 会計名項,[目],[節],      "
        ' LTRIM removes leading spaces from the text amounts so that the right alignment set below
        ' is not pushed inward by padding.
        sqlstr += "LTRIM([収入額S]) as 収入額S,LTRIM([支出額S]) as 支出額S,LTRIM([通帳残額S]) as 通帳残額S,    "
        sqlstr += "[年月日]                            "
        sqlstr += "FROM wk金銭出納簿                   "


        ' This gives the initial order; the view has no Sort until ChkNarabi changes it.
        sqlstr += "ORDER BY [SEQ] "

        wdb = New clsDB(sqlstr)
        wTable = New DataTable

        Try
            wdb.pConn = mdl_connection
            ' Any failure here or in binding is caught below, and the grid stays empty.
            wdb.read()

            wTable = wdb.pTable()

            DvData = New DataView(wTable)
            Dim i As Integer
            ' Runs before DataSource is set, so only columns that already exist in the grid get
            ' the small font and the right alignment.
            For i = 0 To DgvEx1.Columns.Count - 1

                DgvEx1.Columns(i).DefaultCellStyle.Font = New Font("MS Pゴシック", 6, FontStyle.Regular)   '文字サイズ

                If DgvEx1.Columns(i).Name = "収入額S" Or DgvEx1.Columns(i).Name = "支出額S" Or DgvEx1.Columns(i).Name = "通帳残額S" Then

                    DgvEx1.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                End If

            Next

            'データグリッドをビューに接続
            DgvEx1.RowHeadersWidth = 30
            DgvEx1.DataSource = DvData
            DgvEx1.Columns(0).Visible = False

            'データを画面にセット
            txt会計名.Text = Me.prName             '2020/06/02追加

            txt会計名.Enabled = False
            txt会計名.BackColor = txt会計名.BackColor

        Catch ex As Exception
            ' Every exception in the load and bind path ends here with a message box; nothing is
            ' retried.
            MessageBox.Show(ex.Message, "会計名・取得エラー")
        End Try

    End Sub

    '========================================================================================
    'Button1(終了)
    '　機能：画面を閉じる
    '========================================================================================
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click


        ' Hides the form first so it disappears before Close releases it.
        Me.Hide()
        Me.Close()

    End Sub

    '========================================================================================
    'Button2
    '　機能：未使用
    '========================================================================================
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

    End Sub

    '========================================================================================
    'Button3
    '　機能：未使用
    '========================================================================================
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

    End Sub

    '========================================================================================
    'Button4
    '　機能：未使用
    '========================================================================================
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

    End Sub

    '========================================================================================
    'Button5(金額項目を移動）
    '　機能：データグリッドの金額項目を移動する
    '========================================================================================
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click

        ' The button's own caption is the toggle state, so the caption strings here and below must
        ' match exactly. For example, the first press moves 収入額S, 支出額S and 通帳残額S to positions 7–9
        ' and 項, 目 and 節 to 10–12. The next press puts them back.
        If Button5.Text = "金額項目を移動(F5)" Then
            DgvEx1.Columns("収入額S").DisplayIndex = 7
            DgvEx1.Columns("支出額S").DisplayIndex = 8
            DgvEx1.Columns("通帳残額S").DisplayIndex = 9
            DgvEx1.Columns("会計名項").DisplayIndex = 10
            DgvEx1.Columns("目").DisplayIndex = 11
            DgvEx1.Columns("節").DisplayIndex = 12
            Button5.Text = "金額項目を戻す(F5)"
        Else
            DgvEx1.Columns("収入額S").DisplayIndex = 10
            DgvEx1.Columns("支出額S").DisplayIndex = 11
            DgvEx1.Columns("通帳残額S").DisplayIndex = 12
            DgvEx1.Columns("会計名項").DisplayIndex = 7
            DgvEx1.Columns("目").DisplayIndex = 8
            DgvEx1.Columns("節").DisplayIndex = 9
            Button5.Text = "金額項目を移動(F5)"
        End If

    End Sub

    '========================================================================================
    'Button6
    '　機能：未使用
    '========================================================================================
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click

    End Sub

    '========================================================================================
    'Button7
    '　機能：未使用
    '========================================================================================
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click

    End Sub

    '========================================================================================
    'Button8
    '　機能：未使用
    '========================================================================================
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click

    End Sub

    '========================================================================================
    'Button9
    '　機能：未使用
    '========================================================================================
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click

    End Sub

    '========================================================================================
    'Button10
    '　機能：未使用
    '========================================================================================
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click

    End Sub


    '========================================================================================
    'Button11
    '　機能：未使用
    '========================================================================================
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click

    End Sub

    '========================================================================================
    'Button12
    '　機能：未使用
    '========================================================================================
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click

    End Sub


    '========================================================================================
    '
    '　機能：Celのフォーマットを行う
    '========================================================================================
    Private Sub DgvEx1_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DgvEx1.CellFormatting

        'DataGridView1の取得
        Dim dgv As DataGridView = CType(sender, DataGridView)

        ' Only 摘要S is inspected, but the colour chosen is applied to the whole row.
        If dgv.Columns(e.ColumnIndex).Name = "摘要S" Then                '摘要列をキーワードでチェック

            ' Null or DBNull values are not String, so those rows are left uncoloured.
            If TypeOf e.Value Is String Then                'セルの値が文字列か調べる

                Dim sTest As String
                Dim sTestAry() As String

                sTest = CType(e.Value, String)                            'INPUT：検索対象文字列

                sTestAry = Split(sTest, "累　計", 30, vbTextCompare)
                If UBound(sTestAry) > 0 Then
                    '特別な行(累計行)の場合、背景色を水色にする
                    dgv.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.LightBlue
                    ' The running-total test comes first, so text containing both markers gets
                    ' light blue rather than pink.
                    Exit Sub
                Else

                    sTestAry = Split(sTest, "月分　計", 30, vbTextCompare)

                    If UBound(sTestAry) > 0 Then
                        '特別な行(月分計行)の場合、背景色をピンクにする
                        dgv.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.Pink
                    End If
                    Exit Sub

                End If
            End If
        End If

    End Sub


    ''' <summary>
    ''' Sorting the DataView reorders the grid directly; the SEQ column must be in the query for
    ''' this sort string to work.
    ''' </summary>
    Private Sub ChkNarabi_CheckedChanged(sender As Object, e As EventArgs) Handles ChkNarabi.CheckedChanged

        If ChkNarabi.Checked Then
            DvData.Sort = "SEQ DESC"
        Else
            DvData.Sort = "SEQ ASC"
        End If

    End Sub

End Class
