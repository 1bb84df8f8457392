<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFurikae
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
        Me.BtnExec = New System.Windows.Forms.Button()
        Me.BtnEnd = New System.Windows.Forms.Button()
        Me.Lbl人数 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.BtnMkTxt = New System.Windows.Forms.Button()
        Me.BtnPrnIrai = New System.Windows.Forms.Button()
        Me.LblProc = New System.Windows.Forms.Label()
        Me.Lbl金額 = New System.Windows.Forms.Label()
        Me.BtnPrnToku = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.BtnPrnMeisai = New System.Windows.Forms.Button()
        Me.LblTxt = New System.Windows.Forms.Label()
        Me.TxtNendo = New SpNounyukin.TextBoxEx()
        Me.DDgvEx1 = New SpNounyukin.DDgvEx()
        Me.TxtHikiotosiBi = New SpNounyukin.TextBoxEx()
        Me.TxtYM = New SpNounyukin.TextBoxEx()
        Me.Label5 = New System.Windows.Forms.Label()
        CType(Me.DDgvEx1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BtnExec
        '
        Me.BtnExec.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnExec.Location = New System.Drawing.Point(625, 60)
        Me.BtnExec.Name = "BtnExec"
        Me.BtnExec.Size = New System.Drawing.Size(95, 32)
        Me.BtnExec.TabIndex = 17
        Me.BtnExec.Text = "実　行"
        Me.BtnExec.UseVisualStyleBackColor = True
        '
        'BtnEnd
        '
        Me.BtnEnd.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnEnd.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnEnd.Location = New System.Drawing.Point(969, 60)
        Me.BtnEnd.Name = "BtnEnd"
        Me.BtnEnd.Size = New System.Drawing.Size(95, 32)
        Me.BtnEnd.TabIndex = 26
        Me.BtnEnd.Text = "終　了"
        Me.BtnEnd.UseVisualStyleBackColor = True
        '
        'Lbl人数
        '
        Me.Lbl人数.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Lbl人数.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Lbl人数.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lbl人数.Location = New System.Drawing.Point(13, 584)
        Me.Lbl人数.Name = "Lbl人数"
        Me.Lbl人数.Size = New System.Drawing.Size(112, 18)
        Me.Lbl人数.TabIndex = 27
        Me.Lbl人数.Text = "Label11"
        Me.Lbl人数.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.Location = New System.Drawing.Point(11, 39)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(581, 54)
        Me.Label6.TabIndex = 14
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Blue
        Me.Label1.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(212, 63)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 22)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "年月"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Blue
        Me.Label3.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(388, 63)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 22)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "引落日"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Blue
        Me.Label9.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(12, 9)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(82, 22)
        Me.Label9.TabIndex = 23
        Me.Label9.Text = "抽出条件"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Blue
        Me.Label2.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(48, 63)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 22)
        Me.Label2.TabIndex = 29
        Me.Label2.Text = "年度"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BtnMkTxt
        '
        Me.BtnMkTxt.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnMkTxt.Location = New System.Drawing.Point(760, 60)
        Me.BtnMkTxt.Name = "BtnMkTxt"
        Me.BtnMkTxt.Size = New System.Drawing.Size(121, 32)
        Me.BtnMkTxt.TabIndex = 30
        Me.BtnMkTxt.Text = "全銀データ作成"
        Me.BtnMkTxt.UseVisualStyleBackColor = True
        '
        'BtnPrnIrai
        '
        Me.BtnPrnIrai.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnPrnIrai.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnPrnIrai.Location = New System.Drawing.Point(760, 570)
        Me.BtnPrnIrai.Name = "BtnPrnIrai"
        Me.BtnPrnIrai.Size = New System.Drawing.Size(121, 32)
        Me.BtnPrnIrai.TabIndex = 31
        Me.BtnPrnIrai.Text = "引落依頼書印刷"
        Me.BtnPrnIrai.UseVisualStyleBackColor = True
        '
        'LblProc
        '
        Me.LblProc.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblProc.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LblProc.Font = New System.Drawing.Font("MS UI Gothic", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblProc.Location = New System.Drawing.Point(270, 230)
        Me.LblProc.Name = "LblProc"
        Me.LblProc.Size = New System.Drawing.Size(500, 150)
        Me.LblProc.TabIndex = 57
        Me.LblProc.Text = "処理中です。しばらくお待ちください。"
        Me.LblProc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LblProc.Visible = False
        '
        'Lbl金額
        '
        Me.Lbl金額.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Lbl金額.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Lbl金額.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lbl金額.Location = New System.Drawing.Point(166, 584)
        Me.Lbl金額.Name = "Lbl金額"
        Me.Lbl金額.Size = New System.Drawing.Size(130, 18)
        Me.Lbl金額.TabIndex = 58
        Me.Lbl金額.Text = "Label11"
        Me.Lbl金額.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnPrnToku
        '
        Me.BtnPrnToku.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnPrnToku.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnPrnToku.Location = New System.Drawing.Point(887, 570)
        Me.BtnPrnToku.Name = "BtnPrnToku"
        Me.BtnPrnToku.Size = New System.Drawing.Size(121, 32)
        Me.BtnPrnToku.TabIndex = 59
        Me.BtnPrnToku.Text = "督促印刷"
        Me.BtnPrnToku.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Red
        Me.Label4.Location = New System.Drawing.Point(393, 43)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(107, 13)
        Me.Label4.TabIndex = 60
        Me.Label4.Text = "または、再引落日"
        '
        'BtnPrnMeisai
        '
        Me.BtnPrnMeisai.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnPrnMeisai.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnPrnMeisai.Location = New System.Drawing.Point(625, 570)
        Me.BtnPrnMeisai.Name = "BtnPrnMeisai"
        Me.BtnPrnMeisai.Size = New System.Drawing.Size(121, 32)
        Me.BtnPrnMeisai.TabIndex = 61
        Me.BtnPrnMeisai.Text = "振替明細印刷"
        Me.BtnPrnMeisai.UseVisualStyleBackColor = True
        '
        'LblTxt
        '
        Me.LblTxt.AutoSize = True
        Me.LblTxt.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblTxt.Location = New System.Drawing.Point(758, 32)
        Me.LblTxt.Name = "LblTxt"
        Me.LblTxt.Size = New System.Drawing.Size(38, 12)
        Me.LblTxt.TabIndex = 62
        Me.LblTxt.Text = "Label5"
        '
        'TxtNendo
        '
        Me.TxtNendo.Enabled = False
        Me.TxtNendo.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtNendo.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtNendo.Location = New System.Drawing.Point(110, 63)
        Me.TxtNendo.MaxLength = 7
        Me.TxtNendo.Name = "TxtNendo"
        Me.TxtNendo.Size = New System.Drawing.Size(78, 22)
        Me.TxtNendo.TabIndex = 28
        Me.TxtNendo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'DDgvEx1
        '
        Me.DDgvEx1.AllowUserToAddRows = False
        Me.DDgvEx1.AllowUserToDeleteRows = False
        Me.DDgvEx1.AllowUserToResizeColumns = False
        Me.DDgvEx1.AllowUserToResizeRows = False
        Me.DDgvEx1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DDgvEx1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DDgvEx1.Location = New System.Drawing.Point(11, 110)
        Me.DDgvEx1.Name = "DDgvEx1"
        Me.DDgvEx1.ReadOnly = True
        Me.DDgvEx1.RowTemplate.Height = 21
        Me.DDgvEx1.Size = New System.Drawing.Size(1053, 449)
        Me.DDgvEx1.TabIndex = 16
        '
        'TxtHikiotosiBi
        '
        Me.TxtHikiotosiBi.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtHikiotosiBi.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtHikiotosiBi.Location = New System.Drawing.Point(450, 63)
        Me.TxtHikiotosiBi.MaxLength = 10
        Me.TxtHikiotosiBi.Name = "TxtHikiotosiBi"
        Me.TxtHikiotosiBi.Size = New System.Drawing.Size(94, 22)
        Me.TxtHikiotosiBi.TabIndex = 1
        Me.TxtHikiotosiBi.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtYM
        '
        Me.TxtYM.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtYM.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtYM.Location = New System.Drawing.Point(274, 63)
        Me.TxtYM.MaxLength = 7
        Me.TxtYM.Name = "TxtYM"
        Me.TxtYM.Size = New System.Drawing.Size(78, 22)
        Me.TxtYM.TabIndex = 0
        Me.TxtYM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Red
        Me.Label5.Location = New System.Drawing.Point(758, 9)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(251, 12)
        Me.Label5.TabIndex = 63
        Me.Label5.Text = "データ作成場所　↓(クリックすると保存先を開きます)"
        '
        'frmFurikae
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1076, 612)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.LblTxt)
        Me.Controls.Add(Me.BtnPrnMeisai)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.BtnPrnToku)
        Me.Controls.Add(Me.Lbl金額)
        Me.Controls.Add(Me.LblProc)
        Me.Controls.Add(Me.BtnPrnIrai)
        Me.Controls.Add(Me.BtnMkTxt)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtNendo)
        Me.Controls.Add(Me.Lbl人数)
        Me.Controls.Add(Me.BtnEnd)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.BtnExec)
        Me.Controls.Add(Me.DDgvEx1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TxtHikiotosiBi)
        Me.Controls.Add(Me.TxtYM)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label6)
        Me.Name = "frmFurikae"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "生徒台帳(保護者)"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.DDgvEx1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DDgvEx1 As SpNounyukin.DDgvEx
    Friend WithEvents BtnExec As System.Windows.Forms.Button
    Friend WithEvents BtnEnd As System.Windows.Forms.Button
    Friend WithEvents Lbl人数 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtYM As SpNounyukin.TextBoxEx
    Friend WithEvents TxtHikiotosiBi As SpNounyukin.TextBoxEx
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TxtNendo As SpNounyukin.TextBoxEx
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents BtnMkTxt As System.Windows.Forms.Button
    Friend WithEvents BtnPrnIrai As System.Windows.Forms.Button
    Friend WithEvents LblProc As System.Windows.Forms.Label
    Friend WithEvents Lbl金額 As System.Windows.Forms.Label
    Friend WithEvents BtnPrnToku As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents BtnPrnMeisai As System.Windows.Forms.Button
    Friend WithEvents LblTxt As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
End Class
