<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKessanBiko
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
    Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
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
    Me.DgvEx2 = New Melnezo.DgvEx()
    Me.DgvEx1 = New Melnezo.DgvEx()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.Label2 = New System.Windows.Forms.Label()
    Me.lbl会計 = New System.Windows.Forms.Label()
    CType(Me.DgvEx2, System.ComponentModel.ISupportInitialize).BeginInit()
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
    Me.Button5.Enabled = False
    Me.Button5.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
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
    Me.Button12.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Button12.Location = New System.Drawing.Point(921, 624)
    Me.Button12.Name = "Button12"
    Me.Button12.Size = New System.Drawing.Size(80, 40)
    Me.Button12.TabIndex = 51
    Me.Button12.TabStop = False
    Me.Button12.Text = "登　録(F12)"
    Me.Button12.UseVisualStyleBackColor = True
    '
    'DgvEx2
    '
    Me.DgvEx2.AllowUserToAddRows = False
    Me.DgvEx2.AllowUserToDeleteRows = False
    Me.DgvEx2.AllowUserToResizeColumns = False
    Me.DgvEx2.AllowUserToResizeRows = False
    DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
    DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Highlight
    DataGridViewCellStyle11.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    DataGridViewCellStyle11.ForeColor = System.Drawing.Color.White
    DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
    DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
    DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
    Me.DgvEx2.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle11
    Me.DgvEx2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    Me.DgvEx2.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
    Me.DgvEx2.Location = New System.Drawing.Point(29, 348)
    Me.DgvEx2.Name = "DgvEx2"
    DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
    DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
    DataGridViewCellStyle12.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
    DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
    DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
    DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
    Me.DgvEx2.RowHeadersDefaultCellStyle = DataGridViewCellStyle12
    DataGridViewCellStyle13.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.DgvEx2.RowsDefaultCellStyle = DataGridViewCellStyle13
    Me.DgvEx2.RowTemplate.Height = 21
    Me.DgvEx2.Size = New System.Drawing.Size(951, 251)
    Me.DgvEx2.TabIndex = 52
    '
    'DgvEx1
    '
    Me.DgvEx1.AllowUserToAddRows = False
    Me.DgvEx1.AllowUserToDeleteRows = False
    Me.DgvEx1.AllowUserToResizeColumns = False
    Me.DgvEx1.AllowUserToResizeRows = False
    DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
    DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Highlight
    DataGridViewCellStyle14.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    DataGridViewCellStyle14.ForeColor = System.Drawing.Color.White
    DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
    DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
    DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
    Me.DgvEx1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle14
    Me.DgvEx1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    Me.DgvEx1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
    Me.DgvEx1.Location = New System.Drawing.Point(29, 52)
    Me.DgvEx1.Name = "DgvEx1"
    DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
    DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.Control
    DataGridViewCellStyle15.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.WindowText
    DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
    DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
    DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
    Me.DgvEx1.RowHeadersDefaultCellStyle = DataGridViewCellStyle15
    DataGridViewCellStyle16.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.DgvEx1.RowsDefaultCellStyle = DataGridViewCellStyle16
    Me.DgvEx1.RowTemplate.Height = 21
    Me.DgvEx1.Size = New System.Drawing.Size(951, 251)
    Me.DgvEx1.TabIndex = 0
    '
    'Label1
    '
    Me.Label1.BackColor = System.Drawing.Color.Blue
    Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label1.ForeColor = System.Drawing.Color.White
    Me.Label1.Location = New System.Drawing.Point(26, 25)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(219, 24)
    Me.Label1.TabIndex = 74
    Me.Label1.Text = "収入科目備考欄入力"
    Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'Label2
    '
    Me.Label2.BackColor = System.Drawing.Color.Blue
    Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label2.ForeColor = System.Drawing.Color.White
    Me.Label2.Location = New System.Drawing.Point(26, 321)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(219, 24)
    Me.Label2.TabIndex = 75
    Me.Label2.Text = "支出科目備考欄入力"
    Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'lbl会計
    '
    Me.lbl会計.BackColor = System.Drawing.Color.Blue
    Me.lbl会計.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.lbl会計.ForeColor = System.Drawing.Color.White
    Me.lbl会計.Location = New System.Drawing.Point(781, 9)
    Me.lbl会計.Name = "lbl会計"
    Me.lbl会計.Size = New System.Drawing.Size(198, 24)
    Me.lbl会計.TabIndex = 76
    Me.lbl会計.Text = "会計名"
    Me.lbl会計.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'frmKessanBiko
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(1008, 666)
    Me.Controls.Add(Me.lbl会計)
    Me.Controls.Add(Me.Label2)
    Me.Controls.Add(Me.Label1)
    Me.Controls.Add(Me.DgvEx2)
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
    Me.KeyPreview = True
    Me.Name = "frmKessanBiko"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
    Me.Text = "決算書・備考"
    CType(Me.DgvEx2, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.DgvEx1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents DgvEx1 As Melnezo.DgvEx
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
  Friend WithEvents DgvEx2 As Melnezo.DgvEx
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents Label2 As System.Windows.Forms.Label
  Friend WithEvents lbl会計 As System.Windows.Forms.Label
End Class
