<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKeikaku4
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
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.DDgvEx1 = New SpNounyukin.DDgvEx()
        Me.TxtGakunen = New SpNounyukin.TextBoxEx()
        Me.TxtNendo = New SpNounyukin.TextBoxEx()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.LblTtlCho = New System.Windows.Forms.Label()
        Me.LblTtlNyu = New System.Windows.Forms.Label()
        Me.納入合計 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtBango = New SpNounyukin.TextBoxEx()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxtKumi = New SpNounyukin.TextBoxEx()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.LblChikuMei = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TxtChikuCd = New SpNounyukin.TextBoxEx()
        Me.Button8_Tiku = New System.Windows.Forms.Button()
        Me.LblKbn = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.CmbKbn = New System.Windows.Forms.ComboBox()
        Me.TxtChosi = New SpNounyukin.TextBoxEx()
        Me.Label13 = New System.Windows.Forms.Label()
        CType(Me.DDgvEx1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button1.Location = New System.Drawing.Point(825, 60)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(95, 32)
        Me.Button1.TabIndex = 17
        Me.Button1.Text = "抽　出"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button4.Location = New System.Drawing.Point(925, 60)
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
        'Button5
        '
        Me.Button5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button5.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button5.Location = New System.Drawing.Point(1024, 60)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(95, 32)
        Me.Button5.TabIndex = 28
        Me.Button5.Text = "更　新"
        Me.Button5.UseVisualStyleBackColor = True
        Me.Button5.Visible = False
        '
        'Label6
        '
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.Location = New System.Drawing.Point(11, 39)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(805, 63)
        Me.Label6.TabIndex = 14
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Blue
        Me.Label1.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(21, 49)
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
        Me.Label3.Location = New System.Drawing.Point(371, 49)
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
        Me.Label4.Location = New System.Drawing.Point(471, 49)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(23, 22)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "年"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(120, 9)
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
        Me.Label9.Location = New System.Drawing.Point(12, 9)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(82, 22)
        Me.Label9.TabIndex = 23
        Me.Label9.Text = "抽出条件"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DDgvEx1
        '
        Me.DDgvEx1.AllowUserToAddRows = False
        Me.DDgvEx1.AllowUserToDeleteRows = False
        Me.DDgvEx1.AllowUserToResizeColumns = False
        Me.DDgvEx1.AllowUserToResizeRows = False
        Me.DDgvEx1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.DDgvEx1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DDgvEx1.Location = New System.Drawing.Point(11, 110)
        Me.DDgvEx1.MultiSelect = False
        Me.DDgvEx1.Name = "DDgvEx1"
        Me.DDgvEx1.RowTemplate.Height = 21
        Me.DDgvEx1.Size = New System.Drawing.Size(1101, 449)
        Me.DDgvEx1.TabIndex = 16
        '
        'TxtGakunen
        '
        Me.TxtGakunen.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtGakunen.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtGakunen.Location = New System.Drawing.Point(430, 48)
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
        Me.TxtNendo.Location = New System.Drawing.Point(80, 49)
        Me.TxtNendo.MaxLength = 4
        Me.TxtNendo.Name = "TxtNendo"
        Me.TxtNendo.Size = New System.Drawing.Size(61, 22)
        Me.TxtNendo.TabIndex = 0
        Me.TxtNendo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Button8
        '
        Me.Button8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button8.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button8.Location = New System.Drawing.Point(865, 570)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(95, 32)
        Me.Button8.TabIndex = 45
        Me.Button8.Text = "印　刷"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'LblTtlCho
        '
        Me.LblTtlCho.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblTtlCho.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LblTtlCho.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblTtlCho.Location = New System.Drawing.Point(452, 577)
        Me.LblTtlCho.Name = "LblTtlCho"
        Me.LblTtlCho.Size = New System.Drawing.Size(97, 18)
        Me.LblTtlCho.TabIndex = 46
        Me.LblTtlCho.Text = "0"
        Me.LblTtlCho.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblTtlNyu
        '
        Me.LblTtlNyu.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblTtlNyu.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LblTtlNyu.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblTtlNyu.Location = New System.Drawing.Point(662, 577)
        Me.LblTtlNyu.Name = "LblTtlNyu"
        Me.LblTtlNyu.Size = New System.Drawing.Size(97, 18)
        Me.LblTtlNyu.TabIndex = 47
        Me.LblTtlNyu.Text = "0"
        Me.LblTtlNyu.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '納入合計
        '
        Me.納入合計.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.納入合計.BackColor = System.Drawing.Color.Blue
        Me.納入合計.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.納入合計.ForeColor = System.Drawing.Color.White
        Me.納入合計.Location = New System.Drawing.Point(364, 575)
        Me.納入合計.Name = "納入合計"
        Me.納入合計.Size = New System.Drawing.Size(82, 22)
        Me.納入合計.TabIndex = 48
        Me.納入合計.Text = "納入合計"
        Me.納入合計.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.Color.Blue
        Me.Label2.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(574, 575)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(82, 22)
        Me.Label2.TabIndex = 49
        Me.Label2.Text = "入金合計"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(601, 49)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(23, 22)
        Me.Label5.TabIndex = 53
        Me.Label5.Text = "番"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtBango
        '
        Me.TxtBango.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtBango.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtBango.Location = New System.Drawing.Point(559, 48)
        Me.TxtBango.MaxLength = 3
        Me.TxtBango.Name = "TxtBango"
        Me.TxtBango.Size = New System.Drawing.Size(41, 22)
        Me.TxtBango.TabIndex = 3
        Me.TxtBango.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(535, 49)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(23, 22)
        Me.Label7.TabIndex = 51
        Me.Label7.Text = "組"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtKumi
        '
        Me.TxtKumi.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtKumi.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtKumi.Location = New System.Drawing.Point(492, 48)
        Me.TxtKumi.MaxLength = 3
        Me.TxtKumi.Name = "TxtKumi"
        Me.TxtKumi.Size = New System.Drawing.Size(41, 22)
        Me.TxtKumi.TabIndex = 2
        Me.TxtKumi.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.Location = New System.Drawing.Point(294, 14)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(335, 15)
        Me.Label8.TabIndex = 54
        Me.Label8.Text = "上段：保護者納入予定額　　下段：保護者入金額"
        '
        'LblChikuMei
        '
        Me.LblChikuMei.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LblChikuMei.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblChikuMei.Location = New System.Drawing.Point(249, 49)
        Me.LblChikuMei.Name = "LblChikuMei"
        Me.LblChikuMei.Size = New System.Drawing.Size(112, 22)
        Me.LblChikuMei.TabIndex = 63
        Me.LblChikuMei.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Blue
        Me.Label11.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(145, 49)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(56, 22)
        Me.Label11.TabIndex = 62
        Me.Label11.Text = "地　区"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtChikuCd
        '
        Me.TxtChikuCd.BackColor = System.Drawing.Color.Yellow
        Me.TxtChikuCd.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtChikuCd.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtChikuCd.Location = New System.Drawing.Point(204, 49)
        Me.TxtChikuCd.MaxLength = 3
        Me.TxtChikuCd.Name = "TxtChikuCd"
        Me.TxtChikuCd.Size = New System.Drawing.Size(41, 22)
        Me.TxtChikuCd.TabIndex = 61
        Me.TxtChikuCd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Button8_Tiku
        '
        Me.Button8_Tiku.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button8_Tiku.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button8_Tiku.Location = New System.Drawing.Point(990, 570)
        Me.Button8_Tiku.Name = "Button8_Tiku"
        Me.Button8_Tiku.Size = New System.Drawing.Size(112, 32)
        Me.Button8_Tiku.TabIndex = 64
        Me.Button8_Tiku.Text = "印 刷(地区別)"
        Me.Button8_Tiku.UseVisualStyleBackColor = True
        '
        'LblKbn
        '
        Me.LblKbn.AutoSize = True
        Me.LblKbn.Location = New System.Drawing.Point(796, 53)
        Me.LblKbn.Name = "LblKbn"
        Me.LblKbn.Size = New System.Drawing.Size(11, 12)
        Me.LblKbn.TabIndex = 77
        Me.LblKbn.Text = "0"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Blue
        Me.Label12.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Location = New System.Drawing.Point(629, 48)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(66, 22)
        Me.Label12.TabIndex = 76
        Me.Label12.Text = "徴収区分"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CmbKbn
        '
        Me.CmbKbn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbKbn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmbKbn.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmbKbn.FormattingEnabled = True
        Me.CmbKbn.Location = New System.Drawing.Point(701, 47)
        Me.CmbKbn.Name = "CmbKbn"
        Me.CmbKbn.Size = New System.Drawing.Size(89, 23)
        Me.CmbKbn.TabIndex = 75
        '
        'TxtChosi
        '
        Me.TxtChosi.BackColor = System.Drawing.Color.Yellow
        Me.TxtChosi.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtChosi.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtChosi.Location = New System.Drawing.Point(224, 77)
        Me.TxtChosi.MaxLength = 100
        Me.TxtChosi.Name = "TxtChosi"
        Me.TxtChosi.Size = New System.Drawing.Size(77, 22)
        Me.TxtChosi.TabIndex = 87
        Me.TxtChosi.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Blue
        Me.Label13.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Location = New System.Drawing.Point(143, 77)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(75, 22)
        Me.Label13.TabIndex = 88
        Me.Label13.Text = "長子児童"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmKeikaku4
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1124, 612)
        Me.Controls.Add(Me.TxtChosi)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.LblKbn)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.CmbKbn)
        Me.Controls.Add(Me.Button8_Tiku)
        Me.Controls.Add(Me.LblChikuMei)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.TxtChikuCd)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TxtBango)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TxtKumi)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.納入合計)
        Me.Controls.Add(Me.LblTtlNyu)
        Me.Controls.Add(Me.LblTtlCho)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.Button5)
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
        Me.Name = "frmKeikaku4"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "生徒台帳(保護者)"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.DDgvEx1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DDgvEx1 As DDgvEx
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Lbl人数 As System.Windows.Forms.Label
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtNendo As SpNounyukin.TextBoxEx
    Friend WithEvents TxtGakunen As SpNounyukin.TextBoxEx
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents LblTtlCho As System.Windows.Forms.Label
    Friend WithEvents LblTtlNyu As System.Windows.Forms.Label
    Friend WithEvents 納入合計 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TxtBango As SpNounyukin.TextBoxEx
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TxtKumi As SpNounyukin.TextBoxEx
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents LblChikuMei As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TxtChikuCd As SpNounyukin.TextBoxEx
    Friend WithEvents Button8_Tiku As System.Windows.Forms.Button
    Friend WithEvents LblKbn As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents CmbKbn As System.Windows.Forms.ComboBox
    Friend WithEvents TxtChosi As SpNounyukin.TextBoxEx
    Friend WithEvents Label13 As System.Windows.Forms.Label
End Class
