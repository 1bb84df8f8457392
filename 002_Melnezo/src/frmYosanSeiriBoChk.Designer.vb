<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmYosanSeiriBoChk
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
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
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
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.lbl位置 = New System.Windows.Forms.Label()
        Me.DgvEx1 = New Melnezo.DgvEx()
        Me.SEQ = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.年度 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.年 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.月 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.日 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.摘要S = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.会計コード = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.会計名項 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.目 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.節 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.収入予定額S = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.収入額S = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.収入未済額S = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.年月日 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txt会計名 = New Melnezo.TextBoxEx()
        Me.ChkNarabi = New System.Windows.Forms.CheckBox()
        CType(Me.DgvEx1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button1.Location = New System.Drawing.Point(7, 624)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(80, 40)
        Me.Button1.TabIndex = 40
        Me.Button1.TabStop = False
        Me.Button1.Text = "終　了(F1)"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Enabled = False
        Me.Button2.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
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
        Me.Button3.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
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
        Me.Button4.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button4.Location = New System.Drawing.Point(244, 624)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(80, 40)
        Me.Button4.TabIndex = 43
        Me.Button4.TabStop = False
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button5.Location = New System.Drawing.Point(347, 624)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(80, 40)
        Me.Button5.TabIndex = 44
        Me.Button5.TabStop = False
        Me.Button5.Text = "金額項目を移動(F5)"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Enabled = False
        Me.Button6.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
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
        Me.Button7.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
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
        Me.Button8.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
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
        Me.Button9.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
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
        Me.Button10.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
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
        Me.Button11.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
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
        Me.Button12.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button12.Location = New System.Drawing.Point(921, 624)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(80, 40)
        Me.Button12.TabIndex = 51
        Me.Button12.TabStop = False
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Blue
        Me.Label4.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(26, 21)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(99, 24)
        Me.Label4.TabIndex = 67
        Me.Label4.Text = "会計名"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label17
        '
        Me.Label17.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label17.Location = New System.Drawing.Point(25, 47)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(1035, 2)
        Me.Label17.TabIndex = 94
        '
        'lbl位置
        '
        Me.lbl位置.AutoSize = True
        Me.lbl位置.Location = New System.Drawing.Point(898, 7)
        Me.lbl位置.Name = "lbl位置"
        Me.lbl位置.Size = New System.Drawing.Size(44, 12)
        Me.lbl位置.TabIndex = 107
        Me.lbl位置.Text = "Label22"
        Me.lbl位置.Visible = False
        '
        'DgvEx1
        '
        Me.DgvEx1.AllowDrop = True
        Me.DgvEx1.AllowUserToAddRows = False
        Me.DgvEx1.AllowUserToDeleteRows = False
        Me.DgvEx1.AllowUserToResizeRows = False
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvEx1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.DgvEx1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvEx1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SEQ, Me.年度, Me.年, Me.月, Me.日, Me.摘要S, Me.会計コード, Me.会計名項, Me.目, Me.節, Me.収入予定額S, Me.収入額S, Me.収入未済額S, Me.年月日})
        Me.DgvEx1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DgvEx1.Location = New System.Drawing.Point(25, 51)
        Me.DgvEx1.MultiSelect = False
        Me.DgvEx1.Name = "DgvEx1"
        Me.DgvEx1.ReadOnly = True
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvEx1.RowHeadersDefaultCellStyle = DataGridViewCellStyle5
        DataGridViewCellStyle6.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.DgvEx1.RowsDefaultCellStyle = DataGridViewCellStyle6
        Me.DgvEx1.RowTemplate.Height = 21
        Me.DgvEx1.Size = New System.Drawing.Size(1064, 523)
        Me.DgvEx1.TabIndex = 108
        '
        'SEQ
        '
        Me.SEQ.DataPropertyName = "SEQ"
        Me.SEQ.HeaderText = "SEQ"
        Me.SEQ.Name = "SEQ"
        Me.SEQ.ReadOnly = True
        Me.SEQ.Width = 50
        '
        '年度
        '
        Me.年度.DataPropertyName = "年度"
        Me.年度.HeaderText = "年度"
        Me.年度.Name = "年度"
        Me.年度.ReadOnly = True
        Me.年度.Visible = False
        Me.年度.Width = 25
        '
        '年
        '
        Me.年.DataPropertyName = "年"
        Me.年.HeaderText = "年"
        Me.年.Name = "年"
        Me.年.ReadOnly = True
        Me.年.Width = 25
        '
        '月
        '
        Me.月.DataPropertyName = "月"
        Me.月.HeaderText = "月"
        Me.月.Name = "月"
        Me.月.ReadOnly = True
        Me.月.Width = 25
        '
        '日
        '
        Me.日.DataPropertyName = "日"
        Me.日.HeaderText = "日"
        Me.日.Name = "日"
        Me.日.ReadOnly = True
        Me.日.Width = 25
        '
        '摘要S
        '
        Me.摘要S.DataPropertyName = "摘要S"
        Me.摘要S.HeaderText = "摘要"
        Me.摘要S.Name = "摘要S"
        Me.摘要S.ReadOnly = True
        Me.摘要S.Width = 300
        '
        '会計コード
        '
        Me.会計コード.DataPropertyName = "会計コード"
        Me.会計コード.HeaderText = "ｺｰﾄﾞ"
        Me.会計コード.Name = "会計コード"
        Me.会計コード.ReadOnly = True
        Me.会計コード.Visible = False
        '
        '会計名項
        '
        Me.会計名項.DataPropertyName = "会計名項"
        Me.会計名項.HeaderText = "項"
        Me.会計名項.Name = "会計名項"
        Me.会計名項.ReadOnly = True
        '
        '目
        '
        Me.目.DataPropertyName = "目"
        Me.目.HeaderText = "目"
        Me.目.Name = "目"
        Me.目.ReadOnly = True
        '
        '節
        '
        Me.節.DataPropertyName = "節"
        Me.節.HeaderText = "節"
        Me.節.Name = "節"
        Me.節.ReadOnly = True
        '
        '収入予定額S
        '
        Me.収入予定額S.DataPropertyName = "収入予定額S"
        Me.収入予定額S.HeaderText = "予算額"
        Me.収入予定額S.Name = "収入予定額S"
        Me.収入予定額S.ReadOnly = True
        '
        '収入額S
        '
        Me.収入額S.DataPropertyName = "収入額S"
        Me.収入額S.HeaderText = "支出額"
        Me.収入額S.Name = "収入額S"
        Me.収入額S.ReadOnly = True
        '
        '収入未済額S
        '
        Me.収入未済額S.DataPropertyName = "収入未済額S"
        Me.収入未済額S.HeaderText = "予算残額"
        Me.収入未済額S.Name = "収入未済額S"
        Me.収入未済額S.ReadOnly = True
        '
        '年月日
        '
        Me.年月日.DataPropertyName = "年月日"
        Me.年月日.HeaderText = "年月日"
        Me.年月日.Name = "年月日"
        Me.年月日.ReadOnly = True
        Me.年月日.Visible = False
        '
        'txt会計名
        '
        Me.txt会計名.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt会計名.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt会計名.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txt会計名.Location = New System.Drawing.Point(131, 22)
        Me.txt会計名.MaxLength = 4
        Me.txt会計名.Name = "txt会計名"
        Me.txt会計名.Size = New System.Drawing.Size(195, 23)
        Me.txt会計名.TabIndex = 0
        Me.txt会計名.Text = "1234"
        '
        'ChkNarabi
        '
        Me.ChkNarabi.AutoSize = True
        Me.ChkNarabi.BackColor = System.Drawing.SystemColors.Control
        Me.ChkNarabi.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ChkNarabi.ForeColor = System.Drawing.Color.Blue
        Me.ChkNarabi.Location = New System.Drawing.Point(409, 22)
        Me.ChkNarabi.Name = "ChkNarabi"
        Me.ChkNarabi.Size = New System.Drawing.Size(109, 17)
        Me.ChkNarabi.TabIndex = 110
        Me.ChkNarabi.Text = "降順に並び換え"
        Me.ChkNarabi.UseVisualStyleBackColor = False
        '
        'frmYosanSeiriBoChk
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1113, 666)
        Me.Controls.Add(Me.ChkNarabi)
        Me.Controls.Add(Me.DgvEx1)
        Me.Controls.Add(Me.lbl位置)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.txt会計名)
        Me.Controls.Add(Me.Label4)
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
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.KeyPreview = True
        Me.Name = "frmYosanSeiriBoChk"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "収支/予算データ 検索・修正"
        CType(Me.DgvEx1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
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
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txt会計名 As Melnezo.TextBoxEx
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents lbl位置 As System.Windows.Forms.Label
    Friend WithEvents DgvEx1 As Melnezo.DgvEx
    Friend WithEvents ChkNarabi As System.Windows.Forms.CheckBox
    Friend WithEvents SEQ As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 年度 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 年 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 月 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 日 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 摘要S As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 会計コード As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 会計名項 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 目 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 節 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 収入予定額S As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 収入額S As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 収入未済額S As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 年月日 As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
