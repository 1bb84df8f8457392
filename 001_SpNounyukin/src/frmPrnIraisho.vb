' Prints a one-page bank debit request from values a caller sets through the properties before
' printing. The print button resets the page counters, shows a printer dialog and, on OK, a
' maximized preview. The PrintPage handler then loads the report layout, fills its text fields and
' table cells from the stored fields, and renders the page. The page counters are shared between
' the button and the handler, and the handler resets them after the last page so a later pass
' starts at page one again.
Option Strict Off
Option Explicit On

Imports Musashi.RprtNET
Imports Musashi.RprtNET.Renderer


Public Class frmPrnIraisho

#Region "メンバー変数"

    Private strSql As String
    Private wDB As clsDB
    Private DtFurikae As New DataTable
    Private StrGinkoName As String
    Private StrIraiName As String
    Private StrIraiCode As String
    Private StrYYYYMM As String
    Private StrHikiDate As String
    Private IntNinzu As Integer
    Private DecKingaku As Decimal

    ''' <summary>
    ''' intMaxPage stays 1 in the shown code, so every run produces exactly one page.
    ''' </summary>
    Private intMaxPage As Integer = 1
    Private intPage As Integer = 0
    Private intMaxGyo As Integer = 10
    Private intGyo As Integer = 0
    Private intMeisaiSta As Integer = 2
    Private Datymd As Date


#End Region

#Region "プロパティ"

    '銀行名
    Public Property PpGikoName() As String
        Get
            Return StrGinkoName
        End Get
        Set(ByVal Value As String)
            StrGinkoName = Value
        End Set
    End Property

    '依頼主名
    Public Property PpIraiName() As String
        Get
            Return StrIraiName
        End Get
        Set(ByVal Value As String)
            StrIraiName = Value
        End Set
    End Property

    '依頼主コード
    Public Property PpIraiCode() As String
        Get
            Return StrIraiCode
        End Get
        Set(ByVal Value As String)
            StrIraiCode = Value
        End Set
    End Property

    '年月
    Public Property PpYyyyMm() As String
        Get
            Return StrYYYYMM
        End Get
        Set(ByVal Value As String)
            ' Must hold text that CDate can parse as a date under the current culture, because
            ' PrintPage converts it and would throw otherwise.
            StrYYYYMM = Value
        End Set
    End Property
    '引落日
    Public Property PpHikiDate() As String
        Get
            Return StrHikiDate
        End Get
        Set(ByVal Value As String)
            StrHikiDate = Value
        End Set
    End Property
    '人数
    Public Property PpNinzu() As Integer
        Get
            Return IntNinzu
        End Get
        Set(ByVal Value As Integer)
            IntNinzu = Value
        End Set
    End Property
    '金額
    Public Property PpKingaku() As Decimal
        Get
            Return DecKingaku
        End Get
        Set(ByVal Value As Decimal)
            DecKingaku = Value
        End Set
    End Property

#End Region

#Region "ロード"
    Private Sub frmPrnHimokuM_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
#End Region

#Region "印刷ボタン"
    Private Sub btnExec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExec.Click

        ' Resetting here makes a new run start at page 1 even if an earlier run stopped midway.
        intMaxPage = 1
        intPage = 0
        intGyo = 0

        PrintDocument1.DefaultPageSettings.Landscape = False

        Me.PrintPreviewDialog1.PrintPreviewControl.StartPage = 0
        Me.PrintPreviewDialog1.PrintPreviewControl.Zoom = 1.0
        Me.PrintPreviewDialog1.WindowState = System.Windows.Forms.FormWindowState.Maximized

        Dim pd As New PrintDialog

        ' The preview opens only when the print dialog returns OK; cancelling ends the run with
        ' nothing shown.
        pd.Document = PrintDocument1
        ' PrintDialogの表示
        If pd.ShowDialog() = DialogResult.OK Then
            ' プレビュー画面を表示
            PrintPreviewDialog1.ShowDialog()
        End If

    End Sub
#End Region

#Region "印刷制御"
    ''' <summary>
    ''' Runs once for each page rendered, both for the preview and for actual printing, and reloads
    ''' the layout file every time.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        'rprファイルロード
        PrintControl1.OpenFile(Application.StartupPath & "\ReportN\04引落し依頼書.rpr")

        '印刷用グラフィックスオブジェクトの取得
        Dim g As System.Drawing.Graphics = e.Graphics

        ' Example: intPage goes from 0 to 1, which equals intMaxPage 1, so HasMorePages is False
        ' and rendering stops after one page.
        intPage += 1

        ' 次のページが存在するか
        If intPage = intMaxPage Then
            e.HasMorePages = False
        Else
            e.HasMorePages = True
        End If

        '銀行名
        PrintControl1.SetText("Txt銀行名", StrGinkoName & "　御中")
        '作成日
        PrintControl1.SetText("TxtPrintDate", Today.ToString("yyyy年 M月 d日"))
        '対象年月
        PrintControl1.SetText("TxtYyyyMm", CDate(StrYYYYMM).ToString("yyyy年 M月度"))

        '依頼主
        PrintControl1.SetTableCellText("Table1", 0, 1, StrIraiName)
        '依頼主コード
        PrintControl1.SetTableCellText("Table1", 1, 1, StrIraiCode)
        '引落日
        PrintControl1.SetTableCellText("Table1", 2, 1, StrHikiDate)
        '人数
        PrintControl1.SetTableCellText("Table1", 3, 1, IntNinzu.ToString("#,##0") & " 件　　　　　　　")
        '金額
        PrintControl1.SetTableCellText("Table1", 4, 1, DecKingaku.ToString("#,##0") & " 円　　　　　　　")

        ' rpfの定義に従いページの印刷を行う
        PrintControl1.PrintPage(g)

        ' Clears the counters after the last page so the next pass, such as printing after the
        ' preview, starts again at page 1.
        If intMaxPage = intPage Then
            intPage = 0
            intGyo = 0
        End If

    End Sub
#End Region

#Region "終了"
    Private Sub btnEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnd.Click
        'フォームの終了
        Me.Close()
    End Sub
#End Region

End Class
