' Loads every row of the wk予算整理簿 work table, ordered by SEQ, into a grid through a DataView, and
' shows the account name passed in by the caller. Callers must set prKaikeiKbn and prName before
' the form loads, because initialization reads them for the column 11 header and the name box.
' Function keys route to the button handlers. The check box re-sorts the shared view, and rows are
' tinted during cell formatting according to their 摘要S text.
Imports System.Data.OleDb

Public Class frmYosanSeiriBoChk
    Dim wTable As DataTable
    Dim wTable2 As DataTable
    Dim wRowNo As Integer
    Dim wdb As clsDB
    Dim sqlstr As String
    Dim wSeq As Decimal
    Dim wKaikeiKbn As String '会計区分（収入or支出）
    Dim wName As String
    ''' <summary>
    ''' After loading, this is the grid's data source and wraps wTable, so re-sorting it reorders
    ''' the grid without querying again.
    ''' </summary>
    Dim DvData As New DataView()
    ''' <summary>
    ''' Only the exact value "収入" gives column 11 the header "収入額"; any other value, Nothing
    ''' included, gives "支出額".
    ''' </summary>
    Public Property prKaikeiKbn() As String
        '会計区分 Property

        Get

            Return Me.wKaikeiKbn
        End Get

        Set(ByVal Value As String)

            Me.wKaikeiKbn = Value
        End Set

    End Property

    Public Property prName() As String
        'メイン画面から渡された会計名
        Get

            Return Me.wName
        End Get

        Set(ByVal Value As String)

            Me.wName = Value
        End Set

    End Property

    ''' <summary>
    ''' Handlers receive Nothing for e, which works because none of them reads it. F7 only fires
    ''' while Button7 is enabled.
    ''' </summary>
    Private Sub frmKinsenSuitoBo確認_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F1 Then
            Call Button1_Click(Me, Nothing)
        End If
        If e.KeyCode = Keys.F5 Then
            Call Button5_Click(Me, Nothing)
        End If
        If e.KeyCode = Keys.F7 And Button7.Enabled = True Then
            Call Button7_Click(Me, Nothing)
        End If
        If e.KeyCode = Keys.F12 Then
            Call Button12_Click(Me, Nothing)
        End If
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        mdl_connection = New OleDbConnection
        mdl_connection.ConnectionString = mdl_connLocal
        Call sub画面初期化()
    End Sub

    Private Sub sub画面初期化()
        ' The exact type match skips subclasses of TextBoxEx, and the loop reaches only direct
        ' children of the form, not controls inside containers.
        For Each c As Control In Me.Controls
            If (c.GetType Is GetType(TextBoxEx)) Then
                c.Text = ""
            End If
        Next
        mdl_connection = New OleDbConnection
        mdl_connection.ConnectionString = mdl_connLocal
        DgvEx1.Rows.Clear()
        DgvEx1.Columns(0).Visible = True
        'クエリー作成
        sqlstr = ""
        sqlstr += "SELECT                              "
        sqlstr += "[SEQ],                              "
        sqlstr += "[年度],[年],[月],[日],              "
        sqlstr += "[摘要S],                            "
        sqlstr += "[会計名コード] as 会計コード,[項] as 会計名項,[目],[節],      "
        ' The S amount columns are text, and LTRIM drops leading spaces so the right alignment set
        ' below lines them up by their last character.
        sqlstr += "LTRIM([収入予定額S]) as 収入予定額S,LTRIM([収入額S]) as 収入額S,LTRIM([収入未済額S]) as 収入未済額S,    "
        sqlstr += "[年月日]                            "
        sqlstr += "FROM wk予算整理簿                   "
        sqlstr += "ORDER BY [SEQ] "

        wdb = New clsDB(sqlstr)
        wTable = New DataTable
        'データーセットの表示
        Try
            wdb.pConn = mdl_connection      'クラスで作成してあるコネクションを渡します
            wdb.read()                    'SQL実行でデーターテーブルにデータが格納される
            wTable = wdb.pTable           'データーテーブルをプロパティーを使って参照渡し
            DvData = New DataView(wTable)
            Dim i As Integer
            ' This runs before the view is bound, so it styles only columns the grid already holds
            ' at this point.
            For i = 0 To DgvEx1.Columns.Count - 1 '数値フィールドの文字ピッチ設定と右寄せ設定
                DgvEx1.Columns(i).DefaultCellStyle.Font = New Font("ＭＳ 明朝", 8, FontStyle.Regular)
                If DgvEx1.Columns(i).Name = "収入予定額S" Or
                    DgvEx1.Columns(i).Name = "収入額S" Or
                    DgvEx1.Columns(i).Name = "収入未済額S" Then
                    DgvEx1.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                End If
            Next
            DgvEx1.RowHeadersWidth = 30

            DgvEx1.DataSource = DvData

            ' With columns in query order, index 0 is SEQ and index 11 is 収入額S, which is why 11 is
            ' the column relabelled below.
            DgvEx1.Columns(0).Visible = False
            If wKaikeiKbn = "収入" Then
                DgvEx1.Columns(11).HeaderText = "収入額"
            Else
                DgvEx1.Columns(11).HeaderText = "支出額"
            End If
            txt会計名.Text = prName '会計名項目欄にメイン画面から渡された会計名を表示、使用不可、色設定
            txt会計名.Enabled = False
            txt会計名.BackColor = txt会計名.BackColor

        Catch ex As Exception
            ' On failure the message is shown and the grid stays cleared, with no rows bound.
            MessageBox.Show(ex.Message, "会計名・取得エラー")
        End Try

    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Hide()
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' The caption is the toggle state, so changing this text breaks the switch. The first
        ' press puts the amounts at display positions 7–9 and 会計名項/目/節 at 10–12. The next press
        ' restores query order (amounts 10–12, the others 7–9).
        If Button5.Text = "金額項目を移動(F5)" Then
            DgvEx1.Columns("収入予定額S").DisplayIndex = 7
            DgvEx1.Columns("収入額S").DisplayIndex = 8
            DgvEx1.Columns("収入未済額S").DisplayIndex = 9
            DgvEx1.Columns("会計名項").DisplayIndex = 10
            DgvEx1.Columns("目").DisplayIndex = 11
            DgvEx1.Columns("節").DisplayIndex = 12
            Button5.Text = "金額項目を戻す(F5)"
        Else
            DgvEx1.Columns("収入予定額S").DisplayIndex = 10
            DgvEx1.Columns("収入額S").DisplayIndex = 11
            DgvEx1.Columns("収入未済額S").DisplayIndex = 12
            DgvEx1.Columns("会計名項").DisplayIndex = 7
            DgvEx1.Columns("目").DisplayIndex = 8
            DgvEx1.Columns("節").DisplayIndex = 9
            Button5.Text = "金額項目を移動(F5)"
        End If
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click

    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click

    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click

    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click

    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click

    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click

    End Sub

    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click

    End Sub

    ''' <summary>
    ''' Only a 摘要S cell holding a String triggers colouring, and it paints the whole row through the
    ''' row's default style.
    ''' </summary>
    Private Sub DgvEx1_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DgvEx1.CellFormatting
        Dim dgv As DataGridView = DirectCast(sender, DataGridView)
        Dim str As String()
        '摘要が"月分　計"または"累　計"を含む行は色分け
        If dgv.Columns(e.ColumnIndex).Name = "摘要S" AndAlso
            TypeOf (e.Value) Is String Then
            Dim val As String = CStr(e.Value)
            '摘要が"累　計"の行は薄青色に
            str = Split(val, "累　計", 30, CompareMethod.Text)
            If UBound(str) > 0 Then
                dgv.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.LightBlue
            Else
                '摘要が"月分　計"の行は薄赤色に
                str = Split(val, "月分　計", 30, CompareMethod.Text)
                If UBound(str) > 0 Then
                    dgv.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.Pink
                End If
            End If
        End If
    End Sub

    Private Sub ChkNarabi_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkNarabi.CheckedChanged
        If ChkNarabi.Checked = True Then
            ' SEQ stays sortable in the view even though its grid column is hidden.
            DvData.Sort = "SEQ DESC"
        Else
            DvData.Sort = "SEQ ASC"
        End If
    End Sub


End Class
