Imports System.Data.SqlClient
Imports System.Data.OleDb
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKaikeiM2
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DgvEx1 = New Melnezo.DgvEx()
        Me.g項1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.g項 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.g同一 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        CType(Me.DgvEx1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button1.Location = New System.Drawing.Point(340, 546)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(115, 38)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "終　了"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Blue
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(166, 30)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "同一通帳指定画面"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DgvEx1
        '
        Me.DgvEx1.AllowUserToAddRows = False
        Me.DgvEx1.AllowUserToDeleteRows = False
        Me.DgvEx1.AllowUserToResizeColumns = False
        Me.DgvEx1.AllowUserToResizeRows = False
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvEx1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.DgvEx1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvEx1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.g項1, Me.g項, Me.g同一})
        Me.DgvEx1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DgvEx1.Location = New System.Drawing.Point(12, 45)
        Me.DgvEx1.MultiSelect = False
        Me.DgvEx1.Name = "DgvEx1"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvEx1.RowHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.DgvEx1.RowTemplate.Height = 21
        Me.DgvEx1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DgvEx1.Size = New System.Drawing.Size(443, 486)
        Me.DgvEx1.TabIndex = 2
        '
        'g項1
        '
        Me.g項1.HeaderText = "項１"
        Me.g項1.Name = "g項1"
        Me.g項1.ReadOnly = True
        Me.g項1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.g項1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.g項1.Width = 50
        '
        'g項
        '
        DataGridViewCellStyle9.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.g項.DefaultCellStyle = DataGridViewCellStyle9
        Me.g項.HeaderText = "項"
        Me.g項.Name = "g項"
        Me.g項.ReadOnly = True
        Me.g項.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.g項.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.g項.Width = 200
        '
        'g同一
        '
        DataGridViewCellStyle10.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.g同一.DefaultCellStyle = DataGridViewCellStyle10
        Me.g同一.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.ComboBox
        Me.g同一.HeaderText = "同一通帳管理"
        Me.g同一.Items.AddRange(New Object() {"しない", "同一通帳１", "同一通帳２", "同一通帳３", "同一通帳４", "同一通帳５"})
        Me.g同一.Name = "g同一"
        Me.g同一.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.g同一.Width = 150
        '
        'frmKaikeiM2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(467, 587)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.DgvEx1)
        Me.Controls.Add(Me.Button1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "frmKaikeiM2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "同一通帳管理"
        CType(Me.DgvEx1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents DgvEx1 As DgvEx
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents g項1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents g項 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents g同一 As System.Windows.Forms.DataGridViewComboBoxColumn
End Class
