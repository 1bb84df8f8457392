<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrnKessansho
    Inherits System.Windows.Forms.Form

    'Form は Dispose をオーバーライドしてコンポーネントのリストをクリーンアップします。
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrnKessansho))
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog
        Me.Label9 = New System.Windows.Forms.Label
        Me.cmb会計名 = New System.Windows.Forms.ComboBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.rdo決算書 = New System.Windows.Forms.RadioButton
        Me.rdo計算書 = New System.Windows.Forms.RadioButton
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lbl年度 = New System.Windows.Forms.Label
        Me.chk科目集計 = New System.Windows.Forms.CheckBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txt年 = New Melnezo.TextBoxEx
        Me.txt月 = New Melnezo.TextBoxEx
        Me.txt日 = New Melnezo.TextBoxEx
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button1.Location = New System.Drawing.Point(366, 210)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(100, 40)
        Me.Button1.TabIndex = 6
        Me.Button1.Text = "印　刷"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button2.Location = New System.Drawing.Point(472, 210)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(100, 40)
        Me.Button2.TabIndex = 7
        Me.Button2.Text = "終　了"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Blue
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(57, 74)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(97, 24)
        Me.Label1.TabIndex = 73
        Me.Label1.Text = "会 計 名"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PrintDocument1
        '
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.Visible = False
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Blue
        Me.Label9.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(57, 24)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(431, 24)
        Me.Label9.TabIndex = 84
        Me.Label9.Text = "決算書　印刷条件設定"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmb会計名
        '
        Me.cmb会計名.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb会計名.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb会計名.FormattingEnabled = True
        Me.cmb会計名.Location = New System.Drawing.Point(170, 74)
        Me.cmb会計名.Name = "cmb会計名"
        Me.cmb会計名.Size = New System.Drawing.Size(185, 24)
        Me.cmb会計名.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txt年)
        Me.GroupBox1.Controls.Add(Me.rdo決算書)
        Me.GroupBox1.Controls.Add(Me.rdo計算書)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txt月)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txt日)
        Me.GroupBox1.Location = New System.Drawing.Point(169, 111)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(403, 85)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(234, 21)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(22, 15)
        Me.Label5.TabIndex = 93
        Me.Label5.Text = "年"
        '
        'rdo決算書
        '
        Me.rdo決算書.AutoSize = True
        Me.rdo決算書.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdo決算書.Location = New System.Drawing.Point(15, 51)
        Me.rdo決算書.Name = "rdo決算書"
        Me.rdo決算書.Size = New System.Drawing.Size(131, 19)
        Me.rdo決算書.TabIndex = 7
        Me.rdo決算書.TabStop = True
        Me.rdo決算書.Text = "決算書（年度末）"
        Me.rdo決算書.UseVisualStyleBackColor = True
        '
        'rdo計算書
        '
        Me.rdo計算書.AutoSize = True
        Me.rdo計算書.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdo計算書.Location = New System.Drawing.Point(15, 17)
        Me.rdo計算書.Name = "rdo計算書"
        Me.rdo計算書.Size = New System.Drawing.Size(161, 19)
        Me.rdo計算書.TabIndex = 2
        Me.rdo計算書.TabStop = True
        Me.rdo計算書.Text = "収支計算書（月末毎）"
        Me.rdo計算書.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(346, 21)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(45, 15)
        Me.Label4.TabIndex = 91
        Me.Label4.Text = "日まで"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(290, 21)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(22, 15)
        Me.Label3.TabIndex = 90
        Me.Label3.Text = "月"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Blue
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(58, 121)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(97, 24)
        Me.Label2.TabIndex = 87
        Me.Label2.Text = "帳票種類"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl年度
        '
        Me.lbl年度.AutoSize = True
        Me.lbl年度.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl年度.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl年度.ForeColor = System.Drawing.Color.Red
        Me.lbl年度.Location = New System.Drawing.Point(501, 27)
        Me.lbl年度.Name = "lbl年度"
        Me.lbl年度.Size = New System.Drawing.Size(71, 21)
        Me.lbl年度.TabIndex = 92
        Me.lbl年度.Text = "XX年度"
        '
        'chk科目集計
        '
        Me.chk科目集計.AutoSize = True
        Me.chk科目集計.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk科目集計.Location = New System.Drawing.Point(212, 215)
        Me.chk科目集計.Name = "chk科目集計"
        Me.chk科目集計.Size = New System.Drawing.Size(80, 19)
        Me.chk科目集計.TabIndex = 93
        Me.chk科目集計.Text = "集計する"
        Me.chk科目集計.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Blue
        Me.Label6.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(57, 210)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(146, 24)
        Me.Label6.TabIndex = 94
        Me.Label6.Text = "科目(目)で集計"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt年
        '
        Me.txt年.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt年.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt年.Location = New System.Drawing.Point(202, 18)
        Me.txt年.MaxLength = 2
        Me.txt年.Name = "txt年"
        Me.txt年.Size = New System.Drawing.Size(28, 22)
        Me.txt年.TabIndex = 5
        Me.txt年.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt月
        '
        Me.txt月.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt月.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt月.Location = New System.Drawing.Point(259, 18)
        Me.txt月.MaxLength = 2
        Me.txt月.Name = "txt月"
        Me.txt月.Size = New System.Drawing.Size(28, 22)
        Me.txt月.TabIndex = 6
        Me.txt月.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt日
        '
        Me.txt日.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt日.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt日.Location = New System.Drawing.Point(313, 18)
        Me.txt日.MaxLength = 2
        Me.txt日.Name = "txt日"
        Me.txt日.Size = New System.Drawing.Size(28, 22)
        Me.txt日.TabIndex = 7
        Me.txt日.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'frmPrnKessansho
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(584, 262)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.chk科目集計)
        Me.Controls.Add(Me.lbl年度)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmb会計名)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "frmPrnKessansho"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "決算書印刷"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmb会計名 As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents rdo決算書 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo計算書 As System.Windows.Forms.RadioButton
    Friend WithEvents txt月 As Melnezo.TextBoxEx
    Friend WithEvents txt日 As Melnezo.TextBoxEx
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lbl年度 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txt年 As Melnezo.TextBoxEx
    Friend WithEvents chk科目集計 As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
End Class
