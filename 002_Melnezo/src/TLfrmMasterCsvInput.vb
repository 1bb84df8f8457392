' Declares the controls of a Windows Forms window and the private working state it keeps, builds
' the controls by calling InitializeComponent when constructed, and releases the component
' container on disposal. The controls include a group with a text box, a button and a folder
' browser dialog, and thirteen numbered sets that each pair a check box with three text boxes.
' They also include further buttons numbered up to 15, a year text box, two labels and one more
' check box. Every control field is declared WithEvents, so any handler attached with a Handles
' clause follows whichever instance the field currently holds.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class TLfrmMasterCsvInput
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Control fields are Friend, so other code in the same assembly can reach them, and as
    ''' reference fields they are Nothing until assigned.
    ''' </summary>
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents TxFilePath As Melnezo.TextBoxEx
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The numbered sets share their suffix: CheckBoxN, TxFileNameN, TxFileCountN and TxFileCpyMsgN
    ''' exist for each N from 1 to 13, although they are declared out of numeric order.
    ''' </summary>
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox7 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents TxFileName7 As Melnezo.TextBoxEx
    Friend WithEvents TxFileName6 As Melnezo.TextBoxEx
    Friend WithEvents TxFileName5 As Melnezo.TextBoxEx
    Friend WithEvents TxFileName4 As Melnezo.TextBoxEx
    Friend WithEvents TxFileName3 As Melnezo.TextBoxEx
    Friend WithEvents TxFileName2 As Melnezo.TextBoxEx
    Friend WithEvents TxFileName1 As Melnezo.TextBoxEx
    Friend WithEvents TxFileCount2 As Melnezo.TextBoxEx
    Friend WithEvents TxFileCount7 As Melnezo.TextBoxEx
    Friend WithEvents TxFileCount6 As Melnezo.TextBoxEx
    Friend WithEvents TxFileCount5 As Melnezo.TextBoxEx
    Friend WithEvents TxFileCount4 As Melnezo.TextBoxEx
    Friend WithEvents TxFileCount3 As Melnezo.TextBoxEx
    Friend WithEvents TxFileCount1 As Melnezo.TextBoxEx
    Friend WithEvents TxFileCpyMsg7 As Melnezo.TextBoxEx
    Friend WithEvents TxFileCpyMsg6 As Melnezo.TextBoxEx
    Friend WithEvents TxFileCpyMsg5 As Melnezo.TextBoxEx
    Friend WithEvents TxFileCpyMsg4 As Melnezo.TextBoxEx
    Friend WithEvents TxFileCpyMsg3 As Melnezo.TextBoxEx
    Friend WithEvents TxFileCpyMsg1 As Melnezo.TextBoxEx
    Friend WithEvents TxFileCpyMsg2 As Melnezo.TextBoxEx
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents TxFileCpyMsg8 As Melnezo.TextBoxEx
    Friend WithEvents TxFileCount8 As Melnezo.TextBoxEx
    Friend WithEvents TxFileName8 As Melnezo.TextBoxEx
    Friend WithEvents CheckBox8 As System.Windows.Forms.CheckBox
    Friend WithEvents TxFileCpyMsg9 As Melnezo.TextBoxEx
    Friend WithEvents TxFileCount9 As Melnezo.TextBoxEx
    Friend WithEvents TxFileName9 As Melnezo.TextBoxEx
    Friend WithEvents CheckBox9 As System.Windows.Forms.CheckBox
    Friend WithEvents TxFileCpyMsg11 As Melnezo.TextBoxEx
    Friend WithEvents TxFileCount11 As Melnezo.TextBoxEx
    Friend WithEvents TxFileName11 As Melnezo.TextBoxEx
    Friend WithEvents CheckBox11 As System.Windows.Forms.CheckBox
    Friend WithEvents TxFileCpyMsg10 As Melnezo.TextBoxEx
    Friend WithEvents TxFileCount10 As Melnezo.TextBoxEx
    Friend WithEvents TxFileName10 As Melnezo.TextBoxEx
    Friend WithEvents CheckBox10 As System.Windows.Forms.CheckBox
    Friend WithEvents TxFileCpyMsg13 As Melnezo.TextBoxEx
    Friend WithEvents TxFileCount13 As Melnezo.TextBoxEx
    Friend WithEvents TxFileName13 As Melnezo.TextBoxEx
    Friend WithEvents CheckBox13 As System.Windows.Forms.CheckBox
    Friend WithEvents TxFileCpyMsg12 As Melnezo.TextBoxEx
    Friend WithEvents TxFileCount12 As Melnezo.TextBoxEx
    Friend WithEvents TxFileName12 As Melnezo.TextBoxEx
    Friend WithEvents CheckBox12 As System.Windows.Forms.CheckBox
    Friend WithEvents txt取込年度 As Melnezo.TextBoxEx
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents chk摘要skip As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' These working fields live as long as the form instance; the ones without an initializer
    ''' start as Nothing (sqlstr, wTable, wdb, wName) or zero (wCodeInt, wCodeStr).
    ''' </summary>
    Private sqlstr As String
    Private wTable As DataTable
    Private wdb As clsDB
    Private wCodeInt As Int32
    Private wCodeStr As Int32
    Private wName As String
    ''' <summary>
    ''' wType and wFlg are set explicitly to 0 and False, which are the same values their types
    ''' would take by default.
    ''' </summary>
    Private wType As Integer = 0
    Private wFlg As Boolean = False

    ''' <summary>
    ''' The control fields are only usable after InitializeComponent returns, so any constructor
    ''' setup that touches them must come after this call.
    ''' </summary>
    Public Sub New()

        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()


    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base Form cleanup still runs even if disposing the
        ' container throws.
        Try
            ' components is Nothing when no container was created, and disposing is False on the
            ' finalizer path, where managed objects must not be touched.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Passing the same disposing flag makes the base class take the matching managed or
            ' finalizer cleanup path.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
