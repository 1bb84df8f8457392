<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrnTokusokuKoz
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrnTokusokuKoz))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btnExec = New System.Windows.Forms.Button()
        Me.btnEnd = New System.Windows.Forms.Button()
        Me.PrintControl1 = New Musashi.RprtNET.PrintControl()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.DtpDate前回 = New System.Windows.Forms.DateTimePicker()
        Me.DtpDate再 = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.CK = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.学年 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.クラス = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.番号 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.保護者名 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.振替金額 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ChkOnOff = New System.Windows.Forms.CheckBox()
        Me.DtpDate印刷 = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnExec
        '
        Me.btnExec.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnExec.Location = New System.Drawing.Point(686, 81)
        Me.btnExec.Name = "btnExec"
        Me.btnExec.Size = New System.Drawing.Size(95, 32)
        Me.btnExec.TabIndex = 2
        Me.btnExec.Text = "印　刷"
        Me.btnExec.UseVisualStyleBackColor = True
        '
        'btnEnd
        '
        Me.btnEnd.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnEnd.Location = New System.Drawing.Point(787, 81)
        Me.btnEnd.Name = "btnEnd"
        Me.btnEnd.Size = New System.Drawing.Size(95, 32)
        Me.btnEnd.TabIndex = 3
        Me.btnEnd.Text = "終　了"
        Me.btnEnd.UseVisualStyleBackColor = True
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Document = Me.PrintDocument1
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.Visible = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Blue
        Me.Label3.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(288, 37)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(96, 22)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "前回振替日"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.Location = New System.Drawing.Point(18, 22)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(802, 47)
        Me.Label6.TabIndex = 15
        '
        'DtpDate前回
        '
        Me.DtpDate前回.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.DtpDate前回.Location = New System.Drawing.Point(390, 37)
        Me.DtpDate前回.Name = "DtpDate前回"
        Me.DtpDate前回.Size = New System.Drawing.Size(136, 23)
        Me.DtpDate前回.TabIndex = 1
        '
        'DtpDate再
        '
        Me.DtpDate再.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.DtpDate再.Location = New System.Drawing.Point(132, 37)
        Me.DtpDate再.Name = "DtpDate再"
        Me.DtpDate再.Size = New System.Drawing.Size(136, 23)
        Me.DtpDate再.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Blue
        Me.Label1.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(30, 37)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 22)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "再振替日"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeColumns = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.CK, Me.学年, Me.クラス, Me.番号, Me.保護者名, Me.振替金額})
        Me.DataGridView1.Location = New System.Drawing.Point(30, 119)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowTemplate.Height = 21
        Me.DataGridView1.Size = New System.Drawing.Size(852, 419)
        Me.DataGridView1.TabIndex = 18
        '
        'CK
        '
        Me.CK.DataPropertyName = "CK"
        Me.CK.HeaderText = "CK"
        Me.CK.Name = "CK"
        Me.CK.Width = 40
        '
        '学年
        '
        Me.学年.DataPropertyName = "学年"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.学年.DefaultCellStyle = DataGridViewCellStyle1
        Me.学年.HeaderText = "学年"
        Me.学年.Name = "学年"
        Me.学年.ReadOnly = True
        Me.学年.Width = 70
        '
        'クラス
        '
        Me.クラス.DataPropertyName = "クラス"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.クラス.DefaultCellStyle = DataGridViewCellStyle2
        Me.クラス.HeaderText = "クラス"
        Me.クラス.Name = "クラス"
        Me.クラス.ReadOnly = True
        Me.クラス.Width = 70
        '
        '番号
        '
        Me.番号.DataPropertyName = "番号"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.番号.DefaultCellStyle = DataGridViewCellStyle3
        Me.番号.HeaderText = "番号"
        Me.番号.Name = "番号"
        Me.番号.ReadOnly = True
        Me.番号.Width = 70
        '
        '保護者名
        '
        Me.保護者名.DataPropertyName = "保護者名"
        Me.保護者名.HeaderText = "保護者名"
        Me.保護者名.Name = "保護者名"
        Me.保護者名.ReadOnly = True
        Me.保護者名.Width = 150
        '
        '振替金額
        '
        Me.振替金額.DataPropertyName = "振替金額"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.振替金額.DefaultCellStyle = DataGridViewCellStyle4
        Me.振替金額.HeaderText = "振替金額"
        Me.振替金額.Name = "振替金額"
        Me.振替金額.ReadOnly = True
        '
        'ChkOnOff
        '
        Me.ChkOnOff.AutoSize = True
        Me.ChkOnOff.Location = New System.Drawing.Point(49, 97)
        Me.ChkOnOff.Name = "ChkOnOff"
        Me.ChkOnOff.Size = New System.Drawing.Size(77, 16)
        Me.ChkOnOff.TabIndex = 41
        Me.ChkOnOff.Text = "全てon/off"
        Me.ChkOnOff.UseVisualStyleBackColor = True
        '
        'DtpDate印刷
        '
        Me.DtpDate印刷.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.DtpDate印刷.Location = New System.Drawing.Point(661, 37)
        Me.DtpDate印刷.Name = "DtpDate印刷"
        Me.DtpDate印刷.Size = New System.Drawing.Size(136, 23)
        Me.DtpDate印刷.TabIndex = 42
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Blue
        Me.Label2.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(559, 37)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(96, 22)
        Me.Label2.TabIndex = 43
        Me.Label2.Text = "印刷日"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmPrnTokusokuKoz
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(916, 562)
        Me.Controls.Add(Me.DtpDate印刷)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ChkOnOff)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.DtpDate再)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.DtpDate前回)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnEnd)
        Me.Controls.Add(Me.btnExec)
        Me.Controls.Add(Me.Label6)
        Me.Name = "frmPrnTokusokuKoz"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmPrnHimokuM"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btnExec As System.Windows.Forms.Button
    Friend WithEvents btnEnd As System.Windows.Forms.Button
    Friend WithEvents PrintControl1 As Musashi.RprtNET.PrintControl
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents DtpDate前回 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DtpDate再 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents ChkOnOff As System.Windows.Forms.CheckBox
    Friend WithEvents CK As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents 学年 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents クラス As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 番号 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 保護者名 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 振替金額 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtpDate印刷 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
