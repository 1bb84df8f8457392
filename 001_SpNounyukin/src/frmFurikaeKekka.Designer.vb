<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFurikaeKekka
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
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Lbl人数 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.LblPath = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.LblProc = New System.Windows.Forms.Label()
        Me.TxtNendo = New SpNounyukin.TextBoxEx()
        Me.DDgvEx1 = New SpNounyukin.DDgvEx()
        Me.TxtHikiotosiBi = New SpNounyukin.TextBoxEx()
        Me.TxtYM = New SpNounyukin.TextBoxEx()
        Me.Button6 = New System.Windows.Forms.Button()
        CType(Me.DDgvEx1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button1.Location = New System.Drawing.Point(685, 60)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(95, 32)
        Me.Button1.TabIndex = 17
        Me.Button1.Text = "実　行"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button4.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button4.Location = New System.Drawing.Point(969, 60)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(95, 32)
        Me.Button4.TabIndex = 26
        Me.Button4.Text = "終　了"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Lbl人数
        '
        Me.Lbl人数.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Lbl人数.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Lbl人数.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lbl人数.Location = New System.Drawing.Point(13, 584)
        Me.Lbl人数.Name = "Lbl人数"
        Me.Lbl人数.Size = New System.Drawing.Size(81, 18)
        Me.Lbl人数.TabIndex = 27
        Me.Lbl人数.Text = "Label11"
        Me.Lbl人数.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.Location = New System.Drawing.Point(11, 39)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(641, 68)
        Me.Label6.TabIndex = 14
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Blue
        Me.Label1.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(212, 47)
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
        Me.Label3.Location = New System.Drawing.Point(388, 47)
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
        Me.Label2.Location = New System.Drawing.Point(48, 47)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 22)
        Me.Label2.TabIndex = 29
        Me.Label2.Text = "年度"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button2.Location = New System.Drawing.Point(820, 60)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(121, 32)
        Me.Button2.TabIndex = 30
        Me.Button2.Text = "入金登録"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button3.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button3.Location = New System.Drawing.Point(897, 570)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(121, 32)
        Me.Button3.TabIndex = 31
        Me.Button3.Text = "振替不能リスト印刷"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'LblPath
        '
        Me.LblPath.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LblPath.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblPath.Location = New System.Drawing.Point(138, 72)
        Me.LblPath.Name = "LblPath"
        Me.LblPath.Size = New System.Drawing.Size(473, 33)
        Me.LblPath.TabIndex = 32
        Me.LblPath.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Blue
        Me.Label5.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(16, 80)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(116, 22)
        Me.Label5.TabIndex = 33
        Me.Label5.Text = "取込ファイル"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(617, 80)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(26, 23)
        Me.Button5.TabIndex = 34
        Me.Button5.Text = "..."
        Me.Button5.UseVisualStyleBackColor = True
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
        Me.LblProc.TabIndex = 58
        Me.LblProc.Text = "処理中です。しばらくお待ちください。"
        Me.LblProc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LblProc.Visible = False
        '
        'TxtNendo
        '
        Me.TxtNendo.Enabled = False
        Me.TxtNendo.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtNendo.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtNendo.Location = New System.Drawing.Point(110, 47)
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
        Me.DDgvEx1.MultiSelect = False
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
        Me.TxtHikiotosiBi.Location = New System.Drawing.Point(450, 47)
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
        Me.TxtYM.Location = New System.Drawing.Point(274, 47)
        Me.TxtYM.MaxLength = 7
        Me.TxtYM.Name = "TxtYM"
        Me.TxtYM.Size = New System.Drawing.Size(78, 22)
        Me.TxtYM.TabIndex = 0
        Me.TxtYM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Button6
        '
        Me.Button6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button6.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button6.Location = New System.Drawing.Point(756, 570)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(121, 32)
        Me.Button6.TabIndex = 59
        Me.Button6.Text = "振替済明細印刷"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'frmFurikaeKekka
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1076, 612)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.LblProc)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.LblPath)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtNendo)
        Me.Controls.Add(Me.Lbl人数)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.DDgvEx1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TxtHikiotosiBi)
        Me.Controls.Add(Me.TxtYM)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label6)
        Me.Name = "frmFurikaeKekka"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "振替結果取込"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.DDgvEx1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DDgvEx1 As SpNounyukin.DDgvEx
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Lbl人数 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtYM As SpNounyukin.TextBoxEx
    Friend WithEvents TxtHikiotosiBi As SpNounyukin.TextBoxEx
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TxtNendo As SpNounyukin.TextBoxEx
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents LblPath As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents LblProc As System.Windows.Forms.Label
    Friend WithEvents Button6 As System.Windows.Forms.Button
End Class
