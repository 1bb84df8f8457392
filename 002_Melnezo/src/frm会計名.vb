' Lists the 会計名 table from Kihon.mdb in a grid and offers add, edit, main-menu and exit buttons.
' On load it builds the shared Jet OLEDB connection strings for Kihon.mdb and Kaikei.mdb under the
' startup folder's Data directory, then fills the grid through sub表示. The add and edit buttons
' open __frm会計登録 modally and reload the grid once it closes.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb

Public Class __frm会計名

    Private sqlStr    As String
    Private kihonMdb  As String
    Private kaikeiMdb As String

    Private wDb       As clsDB

    Private Sub frmStartMenu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' SQL文
        sqlStr = "select CD,会計名 from 会計名 order by CD"

        kihonMdb = Application.StartupPath & "\Data\Kihon.mdb"
        ' Quoting the path with Chr(34) keeps a startup folder with spaces as one Data Source
        ' value; sub表示 reads pubConnStr, so it must be set before the first call.
        pubConnStr = "Provider=" & Chr(34) & "Microsoft.Jet.OLEDB.4.0" & Chr(34) & ";"
        pubConnStr = pubConnStr & "Data Source=" & Chr(34) & kihonMdb & Chr(34) & ";"

        kaikeiMdb = Application.StartupPath & "\Data\Kaikei.mdb"
        pubConnStrKaikei = "Provider=" & Chr(34) & "Microsoft.Jet.OLEDB.4.0" & Chr(34) & ";"
        pubConnStrKaikei = pubConnStrKaikei & "Data Source=" & Chr(34) & kaikeiMdb & Chr(34) & ";"

        Call sub表示()

    End Sub

    Private Sub sub表示()

        ' グリット初期化
        If DgvEx1 IsNot Nothing Then
        End If

        Using wConn As New OleDbConnection(pubConnStr)
            wDb = New clsDB(sqlStr)
            wDb.pConn = wConn

            ' データ読込
            wDb.read()

            ' An empty table only shows a prompt, and binding still goes ahead with zero rows.
            If wDb.pTable.Rows.Count = 0 Then
                MessageBox.Show("会計名を登録してください", "")
            End If

            DgvEx1.DataSource = wDb.pTable

            ' Column 0 is CD and column 1 is 会計名, following the select list; reordering that query
            ' shifts these settings.
            DgvEx1.Columns( 0 ).Width = 100
            DgvEx1.Columns( 0 ).DefaultCellStyle.Font = New Font( "ＭＳ ゴシック",11 )
            DgvEx1.Columns( 1 ).Width = 330
            DgvEx1.Columns( 1 ).DefaultCellStyle.Font = New Font( "ＭＳ ゴシック",11 )

        End Using

    End Sub

    ' 会計名追加ボタン
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Dim wfrm As New __frm会計登録

        ' Blank values here, against the selected row's values in Button2_Click, are the only
        ' difference between adding and editing.
        wfrm.pCd = ""
        wfrm.pName = ""

        wfrm.ShowDialog()
        wfrm.Dispose()

        Call sub表示()

    End Sub

    ' 会計名修正ボタン
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        ' 選択している行無し
        If DgvEx1.CurrentRow Is Nothing Then
            Exit Sub
        End If

        If DgvEx1.CurrentRow.Index < 0 Then
            Exit Sub
        End If

        Dim wfrm As New __frm会計登録

        ' With Option Strict Off the cell's Object value is converted implicitly to the property's
        ' type.
        wfrm.pCd = DgvEx1.Rows(DgvEx1.CurrentRow.Index).Cells(0).Value
        wfrm.pName = DgvEx1.Rows(DgvEx1.CurrentRow.Index).Cells(1).Value

        wfrm.ShowDialog()
        wfrm.Dispose()

        Call sub表示()

    End Sub

    ' 実行ボタン
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        ' The form is hidden while frmMainMenu runs modally and reappears when that menu closes.
        Me.Visible = False

        Dim wfrm As New frmMainMenu

        wfrm.ShowDialog()
        wfrm.Dispose()

        Me.Visible = True
    End Sub

    ' 終了ボタン
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

        Me.Close()

    End Sub

End Class
