<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelect02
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.picGazo = New System.Windows.Forms.PictureBox()
        Me.DgvEx1 = New Melnezo.DgvEx()
        Me.gコード = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.g名称 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.picGazo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DgvEx1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button1.Location = New System.Drawing.Point(325, 483)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(92, 37)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "選　択"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button2.Location = New System.Drawing.Point(423, 483)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(92, 37)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "キャンセル"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'picGazo
        '
        Me.picGazo.Location = New System.Drawing.Point(0, 12)
        Me.picGazo.Name = "picGazo"
        Me.picGazo.Size = New System.Drawing.Size(527, 467)
        Me.picGazo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picGazo.TabIndex = 3
        Me.picGazo.TabStop = False
        '
        'DgvEx1
        '
        Me.DgvEx1.AllowUserToAddRows = False
        Me.DgvEx1.AllowUserToDeleteRows = False
        Me.DgvEx1.AllowUserToResizeColumns = False
        Me.DgvEx1.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvEx1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DgvEx1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvEx1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.gコード, Me.g名称})
        Me.DgvEx1.Location = New System.Drawing.Point(50, 40)
        Me.DgvEx1.MultiSelect = False
        Me.DgvEx1.Name = "DgvEx1"
        Me.DgvEx1.ReadOnly = True
        Me.DgvEx1.RowTemplate.Height = 21
        Me.DgvEx1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DgvEx1.Size = New System.Drawing.Size(449, 403)
        Me.DgvEx1.TabIndex = 0
        '
        'gコード
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.gコード.DefaultCellStyle = DataGridViewCellStyle2
        Me.gコード.HeaderText = "コード"
        Me.gコード.Name = "gコード"
        Me.gコード.ReadOnly = True
        Me.gコード.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.gコード.Width = 80
        '
        'g名称
        '
        Me.g名称.HeaderText = "名称"
        Me.g名称.Name = "g名称"
        Me.g名称.ReadOnly = True
        Me.g名称.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.g名称.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.g名称.Width = 300
        '
        'frmSelect
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(527, 532)
        Me.Controls.Add(Me.DgvEx1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.picGazo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "frmSelect"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "コード検索"
        CType(Me.picGazo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DgvEx1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents DgvEx1 As Melnezo.DgvEx
    Friend WithEvents picGazo As PictureBox
    Friend WithEvents gコード As DataGridViewTextBoxColumn
    Friend WithEvents g名称 As DataGridViewTextBoxColumn
End Class
