<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmサンプル
    Inherits System.Windows.Forms.Form

    'Form はコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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
        Dim dataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.DgvEx1 = New Melnezo.DgvEx()
        Me.g年月 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gコード = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.g項 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.g目 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.g節 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.g収支 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        CType(Me.DgvEx1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(7, 624)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(80, 40)
        Me.Button1.TabIndex = 40
        Me.Button1.TabStop = False
        Me.Button1.Text = "終了"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Enabled = False
        Me.Button2.Location = New System.Drawing.Point(86, 624)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(80, 40)
        Me.Button2.TabIndex = 41
        Me.Button2.TabStop = False
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Enabled = False
        Me.Button3.Location = New System.Drawing.Point(165, 624)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(80, 40)
        Me.Button3.TabIndex = 42
        Me.Button3.TabStop = False
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Enabled = False
        Me.Button4.Location = New System.Drawing.Point(244, 624)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(80, 40)
        Me.Button4.TabIndex = 43
        Me.Button4.TabStop = False
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Enabled = False
        Me.Button5.Location = New System.Drawing.Point(347, 624)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(80, 40)
        Me.Button5.TabIndex = 44
        Me.Button5.TabStop = False
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Enabled = False
        Me.Button6.Location = New System.Drawing.Point(426, 624)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(80, 40)
        Me.Button6.TabIndex = 45
        Me.Button6.TabStop = False
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Enabled = False
        Me.Button7.Location = New System.Drawing.Point(505, 624)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(80, 40)
        Me.Button7.TabIndex = 46
        Me.Button7.TabStop = False
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Enabled = False
        Me.Button8.Location = New System.Drawing.Point(584, 624)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(80, 40)
        Me.Button8.TabIndex = 47
        Me.Button8.TabStop = False
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Enabled = False
        Me.Button9.Location = New System.Drawing.Point(684, 624)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(80, 40)
        Me.Button9.TabIndex = 48
        Me.Button9.TabStop = False
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.Enabled = False
        Me.Button10.Location = New System.Drawing.Point(763, 624)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(80, 40)
        Me.Button10.TabIndex = 49
        Me.Button10.TabStop = False
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.Enabled = False
        Me.Button11.Location = New System.Drawing.Point(842, 624)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(80, 40)
        Me.Button11.TabIndex = 50
        Me.Button11.TabStop = False
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Button12
        '
        Me.Button12.Enabled = False
        Me.Button12.Location = New System.Drawing.Point(921, 624)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(80, 40)
        Me.Button12.TabIndex = 51
        Me.Button12.TabStop = False
        Me.Button12.UseVisualStyleBackColor = True
        '
        'DgvEx1
        '
        Me.DgvEx1.AllowUserToResizeColumns = False
        Me.DgvEx1.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvEx1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DgvEx1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvEx1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.g年月, Me.gコード, Me.g項, Me.g目, Me.g節, Me.g収支})
        Me.DgvEx1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DgvEx1.Location = New System.Drawing.Point(29, 52)
        Me.DgvEx1.Name = "DgvEx1"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvEx1.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        DataGridViewCellStyle3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.DgvEx1.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.DgvEx1.RowTemplate.Height = 21
        Me.DgvEx1.Size = New System.Drawing.Size(951, 523)
        Me.DgvEx1.TabIndex = 0
        '
        'g年月
        '
        dataGridViewCellStyle5.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.g年月.DefaultCellStyle = dataGridViewCellStyle5
        Me.g年月.HeaderText = "会計年度開始月"
        Me.g年月.Name = "g年月"
        Me.g年月.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.g年月.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.g年月.Width = 120
        '
        'gコード
        '
        Me.gコード.HeaderText = "コード"
        Me.gコード.Name = "gコード"
        Me.gコード.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gコード.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.gコード.Width = 120
        '
        'g項
        '
        Me.g項.HeaderText = "会計名(項)"
        Me.g項.Name = "g項"
        Me.g項.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.g項.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.g項.Width = 150
        '
        'g目
        '
        Me.g目.HeaderText = "科目名(目)"
        Me.g目.Name = "g目"
        Me.g目.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.g目.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.g目.Width = 150
        '
        'g節
        '
        Me.g節.HeaderText = "費目名(節)"
        Me.g節.Name = "g節"
        Me.g節.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.g節.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.g節.Width = 150
        '
        'g収支
        '
        Me.g収支.HeaderText = "収支"
        Me.g収支.Items.AddRange(New Object() {"収入", "支出"})
        Me.g収支.Name = "g収支"
        Me.g収支.Width = 120
        '
        'frmサンプル
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 666)
        Me.Controls.Add(Me.Button12)
        Me.Controls.Add(Me.Button11)
        Me.Controls.Add(Me.Button10)
        Me.Controls.Add(Me.Button9)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.DgvEx1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "frmサンプル"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmサンプル"
        CType(Me.DgvEx1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DgvEx1 As Melnezo.DgvEx
    Friend WithEvents g年月 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gコード As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents g項 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents g目 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents g節 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents g収支 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button

End Class
