' Shows the 地区 table (district code and name) in an editable grid and saves edits made there. On
' load, sub納入金Ｄパス queries the table and binds the result to DDgvEx1. Because the grid stays bound
' to the form-level DtSeito, edits land in that table, and the update button passes DtSeito to
' clsDB's update. Each path opens its own OleDb connection from mdl_conn.
Imports RprtCtrl
Imports System.Data
Imports System.Data.OleDb

Public Class frmMstChiku

    Private Cdb As clsDB
    Private Strsql As String
    ''' <summary>
    ''' Shared between loading and updating: the grid is bound to it, and the update button hands
    ''' this same table to clsDB.
    ''' </summary>
    Private DtSeito As New DataTable

    'Form Loadイベント
    Private Sub frmSeito_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Try

            '表示処理
            sub納入金Ｄパス("")

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Form1_Loadでエラー")
        End Try

    End Sub


    '表示
    Private Sub sub納入金Ｄパス(ByVal para As String)
        Using cnt As New OleDbConnection
            '接続
            cnt.ConnectionString = mdl_conn
            cnt.Open()

            ' An empty argument, as the Load handler passes, selects the default query ordered by
            ' code; any other value is run as the full SQL text.
            If String.IsNullOrEmpty(para) Then

                Strsql = "select 地区CD,地区名 from 地区 order by 地区CD"


            Else

                Strsql = para

            End If

            Cdb = New clsDB(Strsql)
            Cdb.pConn = cnt

            Cdb.read()
            ' Binding a copy means the grid edits a table separate from Cdb.pTable, which the next
            ' clsDB replaces.
            DtSeito = Cdb.pTable.Copy

            DDgvEx1.DataSource = DtSeito

            Lbl人数.Text = DtSeito.Rows.Count.ToString & " 地区"

            'フィールドの設定

            Dim col As Integer
            For col = 0 To DtSeito.Columns.Count - 1

                DDgvEx1.Columns(col).DefaultCellStyle.Font = New Font("MS UI Gothic", 10)

            Next col


            ' Columns 0 and 1 are used directly, so whatever query runs must return at least two
            ' columns.
            DDgvEx1.Columns(0).Width = 80
            DDgvEx1.Columns(1).Width = 150


            'フィールドの設定

            DDgvEx1.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            Dim i As Integer

            For i = 0 To DDgvEx1.ColumnCount - 1
                'ソート不可に

                DDgvEx1.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable

            Next i

        End Using

    End Sub

    '終了ボタン
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Me.Dispose()
    End Sub

    '更新ボタン
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click

        Dim ret As Integer
        ret = MessageBox.Show("表示内容で更新しますか？", "確認", MessageBoxButtons.YesNo)

        If ret = Windows.Forms.DialogResult.No Then
            Exit Sub

        End If

        'Gridのフォーカスを外す
        Dim celBefore As DataGridViewCell
        ' Clearing and restoring the current cell ends any edit in progress, so the typed value is
        ' committed to DtSeito before it is saved.
        celBefore = DDgvEx1.CurrentCell
        DDgvEx1.CurrentCell = Nothing
        DDgvEx1.CurrentCell = celBefore

        Try
            '更新処理
            Using cnt As New OleDbConnection
                '接続
                cnt.ConnectionString = mdl_conn
                cnt.Open()


                ' This query only supplies clsDB with its command; its rows are cleared, and then
                ' DtSeito replaces the table passed to update.
                Strsql = "select 地区CD,地区名 from 地区 where 地区CD=9900"

                Cdb = New clsDB(Strsql)
                Cdb.pConn = cnt
                Cdb.read()

                Cdb.pTable.Rows.Clear()

                Cdb.pTable = DtSeito

                Cdb.update()

            End Using

            MessageBox.Show("データ更新が終了しました。")

        Catch ex As Exception

            MessageBox.Show(ex.Message, "更新エラー")

        End Try

    End Sub

    Private Sub DDgvEx1_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DDgvEx1.CellEnter


        '地区名の列に入った場合
        If e.ColumnIndex = 1 Then
            'IMEをＯＮにする
            DDgvEx1.ImeMode = Windows.Forms.ImeMode.On
            '編集モードにする
            DDgvEx1.EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
        Else
            'IMEをＯＦＦにする
            DDgvEx1.ImeMode = Windows.Forms.ImeMode.Disable

            '【イベントでセットしないと効かない】
            '選択されたセルを終わり（またはＦ２キーを押された時）に編集モードにする
            DDgvEx1.EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2

        End If


    End Sub

    ''' <summary>
    ''' Every grid data error, such as text typed into a numeric cell, shows this same message.
    ''' </summary>
    Private Sub DDgvEx1_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DDgvEx1.DataError

        MessageBox.Show("数値を入力してください。")
        e.Cancel = False

    End Sub


End Class
