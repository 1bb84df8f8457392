<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNonyuBag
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Lbl人数 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.LblTtlCho = New System.Windows.Forms.Label()
        Me.納入合計 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Btn印刷 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ChkOnOffHi = New System.Windows.Forms.CheckBox()
        Me.ChkOnOffJi = New System.Windows.Forms.CheckBox()
        Me.ChkHogo = New System.Windows.Forms.CheckBox()
        Me.TxtChikuCd = New TextBoxEx()
        Me.DDgvEx2 = New DDgvEx()
        Me.DataGridViewCheckBoxColumn1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.TxtBango = New TextBoxEx()
        Me.TxtKumi = New TextBoxEx()
        Me.DDgvEx1 = New DDgvEx()
        Me.対象 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.TxtGakunen = New TextBoxEx()
        Me.TxtNendo = New TextBoxEx()
        Me.LblChikuMei = New System.Windows.Forms.Label()
        CType(Me.DDgvEx2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DDgvEx1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button1.Location = New System.Drawing.Point(561, 68)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(95, 32)
        Me.Button1.TabIndex = 17
        Me.Button1.Text = "抽　出"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button4.Location = New System.Drawing.Point(969, 69)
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
        Me.Label6.Location = New System.Drawing.Point(56, 33)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(452, 67)
        Me.Label6.TabIndex = 14
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Blue
        Me.Label1.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(71, 41)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 22)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "年　度"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Blue
        Me.Label3.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(205, 41)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 22)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "年　組"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(314, 41)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(23, 22)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "年"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(161, 9)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(80, 22)
        Me.Button2.TabIndex = 18
        Me.Button2.Text = "条件クリア"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Blue
        Me.Label9.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(53, 9)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(82, 22)
        Me.Label9.TabIndex = 23
        Me.Label9.Text = "抽出条件"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblTtlCho
        '
        Me.LblTtlCho.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblTtlCho.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LblTtlCho.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblTtlCho.Location = New System.Drawing.Point(395, 584)
        Me.LblTtlCho.Name = "LblTtlCho"
        Me.LblTtlCho.Size = New System.Drawing.Size(97, 18)
        Me.LblTtlCho.TabIndex = 48
        Me.LblTtlCho.Text = "0"
        Me.LblTtlCho.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '納入合計
        '
        Me.納入合計.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.納入合計.BackColor = System.Drawing.Color.Blue
        Me.納入合計.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.納入合計.ForeColor = System.Drawing.Color.White
        Me.納入合計.Location = New System.Drawing.Point(307, 582)
        Me.納入合計.Name = "納入合計"
        Me.納入合計.Size = New System.Drawing.Size(82, 22)
        Me.納入合計.TabIndex = 50
        Me.納入合計.Text = "納入合計"
        Me.納入合計.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(473, 42)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(23, 22)
        Me.Label5.TabIndex = 55
        Me.Label5.Text = "番"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(390, 42)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(23, 22)
        Me.Label7.TabIndex = 53
        Me.Label7.Text = "組"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Btn印刷
        '
        Me.Btn印刷.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn印刷.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Btn印刷.Location = New System.Drawing.Point(969, 570)
        Me.Btn印刷.Name = "Btn印刷"
        Me.Btn印刷.Size = New System.Drawing.Size(95, 32)
        Me.Btn印刷.TabIndex = 56
        Me.Btn印刷.Text = "納入袋印刷"
        Me.Btn印刷.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Blue
        Me.Label2.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(205, 69)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 22)
        Me.Label2.TabIndex = 59
        Me.Label2.Text = "地　区"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ChkOnOffHi
        '
        Me.ChkOnOffHi.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ChkOnOffHi.AutoSize = True
        Me.ChkOnOffHi.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ChkOnOffHi.Location = New System.Drawing.Point(783, 118)
        Me.ChkOnOffHi.Name = "ChkOnOffHi"
        Me.ChkOnOffHi.Size = New System.Drawing.Size(95, 19)
        Me.ChkOnOffHi.TabIndex = 60
        Me.ChkOnOffHi.Text = "全てon/off"
        Me.ChkOnOffHi.UseVisualStyleBackColor = True
        '
        'ChkOnOffJi
        '
        Me.ChkOnOffJi.AutoSize = True
        Me.ChkOnOffJi.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ChkOnOffJi.Location = New System.Drawing.Point(26, 118)
        Me.ChkOnOffJi.Name = "ChkOnOffJi"
        Me.ChkOnOffJi.Size = New System.Drawing.Size(95, 19)
        Me.ChkOnOffJi.TabIndex = 61
        Me.ChkOnOffJi.Text = "全てon/off"
        Me.ChkOnOffJi.UseVisualStyleBackColor = True
        '
        'ChkHogo
        '
        Me.ChkHogo.AutoSize = True
        Me.ChkHogo.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ChkHogo.ForeColor = System.Drawing.Color.Red
        Me.ChkHogo.Location = New System.Drawing.Point(179, 118)
        Me.ChkHogo.Name = "ChkHogo"
        Me.ChkHogo.Size = New System.Drawing.Size(374, 19)
        Me.ChkHogo.TabIndex = 62
        Me.ChkHogo.Text = "保護者で集計する場合はチェック（長子の生徒を表示）"
        Me.ChkHogo.UseVisualStyleBackColor = True
        '
        'TxtChikuCd
        '
        Me.TxtChikuCd.BackColor = System.Drawing.Color.Yellow
        Me.TxtChikuCd.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtChikuCd.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtChikuCd.Location = New System.Drawing.Point(267, 68)
        Me.TxtChikuCd.MaxLength = 3
        Me.TxtChikuCd.Name = "TxtChikuCd"
        Me.TxtChikuCd.Size = New System.Drawing.Size(41, 22)
        Me.TxtChikuCd.TabIndex = 58
        Me.TxtChikuCd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'DDgvEx2
        '
        Me.DDgvEx2.AllowUserToAddRows = False
        Me.DDgvEx2.AllowUserToDeleteRows = False
        Me.DDgvEx2.AllowUserToResizeColumns = False
        Me.DDgvEx2.AllowUserToResizeRows = False
        Me.DDgvEx2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DDgvEx2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DDgvEx2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewCheckBoxColumn1})
        Me.DDgvEx2.Location = New System.Drawing.Point(783, 140)
        Me.DDgvEx2.MultiSelect = False
        Me.DDgvEx2.Name = "DDgvEx2"
        Me.DDgvEx2.RowHeadersWidth = 30
        Me.DDgvEx2.RowTemplate.Height = 21
        Me.DDgvEx2.Size = New System.Drawing.Size(281, 419)
        Me.DDgvEx2.TabIndex = 57
        '
        'DataGridViewCheckBoxColumn1
        '
        Me.DataGridViewCheckBoxColumn1.DataPropertyName = "対象"
        Me.DataGridViewCheckBoxColumn1.HeaderText = "対象"
        Me.DataGridViewCheckBoxColumn1.Name = "DataGridViewCheckBoxColumn1"
        Me.DataGridViewCheckBoxColumn1.Width = 40
        '
        'TxtBango
        '
        Me.TxtBango.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtBango.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtBango.Location = New System.Drawing.Point(426, 41)
        Me.TxtBango.MaxLength = 3
        Me.TxtBango.Name = "TxtBango"
        Me.TxtBango.Size = New System.Drawing.Size(41, 22)
        Me.TxtBango.TabIndex = 3
        Me.TxtBango.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtKumi
        '
        Me.TxtKumi.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtKumi.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtKumi.Location = New System.Drawing.Point(343, 41)
        Me.TxtKumi.MaxLength = 3
        Me.TxtKumi.Name = "TxtKumi"
        Me.TxtKumi.Size = New System.Drawing.Size(41, 22)
        Me.TxtKumi.TabIndex = 2
        Me.TxtKumi.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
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
        Me.DDgvEx1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.対象})
        Me.DDgvEx1.Location = New System.Drawing.Point(26, 140)
        Me.DDgvEx1.MultiSelect = False
        Me.DDgvEx1.Name = "DDgvEx1"
        Me.DDgvEx1.RowHeadersWidth = 30
        Me.DDgvEx1.RowTemplate.Height = 21
        Me.DDgvEx1.Size = New System.Drawing.Size(737, 419)
        Me.DDgvEx1.TabIndex = 16
        '
        '対象
        '
        Me.対象.DataPropertyName = "対象"
        Me.対象.HeaderText = "対象"
        Me.対象.Name = "対象"
        Me.対象.Width = 40
        '
        'TxtGakunen
        '
        Me.TxtGakunen.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtGakunen.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtGakunen.Location = New System.Drawing.Point(267, 40)
        Me.TxtGakunen.MaxLength = 3
        Me.TxtGakunen.Name = "TxtGakunen"
        Me.TxtGakunen.Size = New System.Drawing.Size(41, 22)
        Me.TxtGakunen.TabIndex = 1
        Me.TxtGakunen.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtNendo
        '
        Me.TxtNendo.Enabled = False
        Me.TxtNendo.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtNendo.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtNendo.Location = New System.Drawing.Point(133, 41)
        Me.TxtNendo.MaxLength = 4
        Me.TxtNendo.Name = "TxtNendo"
        Me.TxtNendo.Size = New System.Drawing.Size(61, 22)
        Me.TxtNendo.TabIndex = 0
        Me.TxtNendo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LblChikuMei
        '
        Me.LblChikuMei.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LblChikuMei.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblChikuMei.ForeColor = System.Drawing.Color.Black
        Me.LblChikuMei.Location = New System.Drawing.Point(314, 68)
        Me.LblChikuMei.Name = "LblChikuMei"
        Me.LblChikuMei.Size = New System.Drawing.Size(153, 22)
        Me.LblChikuMei.TabIndex = 63
        Me.LblChikuMei.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmNonyuBag
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1076, 612)
        Me.Controls.Add(Me.LblChikuMei)
        Me.Controls.Add(Me.ChkHogo)
        Me.Controls.Add(Me.ChkOnOffJi)
        Me.Controls.Add(Me.ChkOnOffHi)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtChikuCd)
        Me.Controls.Add(Me.DDgvEx2)
        Me.Controls.Add(Me.Btn印刷)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TxtBango)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TxtKumi)
        Me.Controls.Add(Me.納入合計)
        Me.Controls.Add(Me.LblTtlCho)
        Me.Controls.Add(Me.Lbl人数)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.DDgvEx1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TxtGakunen)
        Me.Controls.Add(Me.TxtNendo)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label6)
        Me.Name = "frmNonyuBag"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "生徒台帳(保護者)"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.DDgvEx2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DDgvEx1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DDgvEx1 As DDgvEx
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Lbl人数 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtNendo As SpNounyukin.TextBoxEx
    Friend WithEvents TxtGakunen As SpNounyukin.TextBoxEx
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents LblTtlCho As System.Windows.Forms.Label
    Friend WithEvents 納入合計 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TxtBango As SpNounyukin.TextBoxEx
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TxtKumi As SpNounyukin.TextBoxEx
    Friend WithEvents 対象 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Btn印刷 As System.Windows.Forms.Button
    Friend WithEvents DDgvEx2 As DDgvEx
    Friend WithEvents DataGridViewCheckBoxColumn1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtChikuCd As SpNounyukin.TextBoxEx
    Friend WithEvents ChkOnOffHi As System.Windows.Forms.CheckBox
    Friend WithEvents ChkOnOffJi As System.Windows.Forms.CheckBox
    Friend WithEvents ChkHogo As System.Windows.Forms.CheckBox
    Friend WithEvents LblChikuMei As System.Windows.Forms.Label

End Class
