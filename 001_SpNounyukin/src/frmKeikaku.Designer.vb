<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKeikaku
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
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CmbHimoku = New System.Windows.Forms.ComboBox()
        Me.CmbKbn = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.LblKbn = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.LblProc = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Cmb末子 = New System.Windows.Forms.ComboBox()
        Me.Btn文字更新 = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.TxtMoji = New SpNounyukin.TextBoxEx()
        Me.TxtChoKingaku = New SpNounyukin.TextBoxEx()
        Me.TxtChoMonth = New SpNounyukin.TextBoxEx()
        Me.TxtBango = New SpNounyukin.TextBoxEx()
        Me.TxtKumi = New SpNounyukin.TextBoxEx()
        Me.DDgvEx1 = New SpNounyukin.DDgvEx()
        Me.TxtGakunen = New SpNounyukin.TextBoxEx()
        Me.TxtNendo = New SpNounyukin.TextBoxEx()
        CType(Me.DDgvEx1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button1.Location = New System.Drawing.Point(493, 60)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(111, 32)
        Me.Button1.TabIndex = 5
        Me.Button1.Text = "抽　出"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button4.Location = New System.Drawing.Point(736, 60)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(111, 32)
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
        Me.Button5.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button5.Location = New System.Drawing.Point(613, 60)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(111, 32)
        Me.Button5.TabIndex = 28
        Me.Button5.Text = "更　新"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.Location = New System.Drawing.Point(11, 31)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(474, 62)
        Me.Label6.TabIndex = 14
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Blue
        Me.Label1.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(38, 40)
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
        Me.Label3.Location = New System.Drawing.Point(195, 41)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 22)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "学　年"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(304, 41)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(23, 22)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "年"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(122, 7)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(73, 23)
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
        'Button7
        '
        Me.Button7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button7.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button7.Location = New System.Drawing.Point(958, 12)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(106, 32)
        Me.Button7.TabIndex = 40
        Me.Button7.Text = "計画作成"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(380, 41)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(23, 22)
        Me.Label2.TabIndex = 42
        Me.Label2.Text = "組"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CmbHimoku
        '
        Me.CmbHimoku.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbHimoku.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmbHimoku.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmbHimoku.FormattingEnabled = True
        Me.CmbHimoku.Location = New System.Drawing.Point(126, 66)
        Me.CmbHimoku.Name = "CmbHimoku"
        Me.CmbHimoku.Size = New System.Drawing.Size(131, 23)
        Me.CmbHimoku.TabIndex = 43
        '
        'CmbKbn
        '
        Me.CmbKbn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbKbn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmbKbn.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmbKbn.FormattingEnabled = True
        Me.CmbKbn.Location = New System.Drawing.Point(343, 66)
        Me.CmbKbn.Name = "CmbKbn"
        Me.CmbKbn.Size = New System.Drawing.Size(89, 23)
        Me.CmbKbn.TabIndex = 44
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Blue
        Me.Label5.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(64, 67)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(56, 22)
        Me.Label5.TabIndex = 45
        Me.Label5.Text = "費　目"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Blue
        Me.Label7.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(281, 65)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(56, 22)
        Me.Label7.TabIndex = 46
        Me.Label7.Text = "区　分"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblKbn
        '
        Me.LblKbn.AutoSize = True
        Me.LblKbn.Location = New System.Drawing.Point(438, 72)
        Me.LblKbn.Name = "LblKbn"
        Me.LblKbn.Size = New System.Drawing.Size(11, 12)
        Me.LblKbn.TabIndex = 47
        Me.LblKbn.Text = "0"
        '
        'Button3
        '
        Me.Button3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button3.Location = New System.Drawing.Point(848, 12)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(106, 32)
        Me.Button3.TabIndex = 48
        Me.Button3.Text = "計画作成(生徒毎)"
        Me.Button3.UseVisualStyleBackColor = True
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
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(456, 41)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(23, 22)
        Me.Label8.TabIndex = 60
        Me.Label8.Text = "番"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button6
        '
        Me.Button6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button6.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button6.Location = New System.Drawing.Point(1004, 56)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(48, 22)
        Me.Button6.TabIndex = 75
        Me.Button6.Text = "更新"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(1022, 81)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(23, 22)
        Me.Label13.TabIndex = 74
        Me.Label13.Text = "円"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(924, 81)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(23, 22)
        Me.Label12.TabIndex = 73
        Me.Label12.Text = "月"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.BackColor = System.Drawing.Color.Blue
        Me.Label11.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(890, 56)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(108, 22)
        Me.Label11.TabIndex = 72
        Me.Label11.Text = "調整(加算)"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button8
        '
        Me.Button8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button8.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button8.Location = New System.Drawing.Point(736, 12)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(106, 32)
        Me.Button8.TabIndex = 76
        Me.Button8.Text = "計画作成(費目毎)"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Blue
        Me.Label10.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(279, 5)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(105, 22)
        Me.Label10.TabIndex = 78
        Me.Label10.Text = "生徒抽出区分"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Cmb末子
        '
        Me.Cmb末子.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cmb末子.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Cmb末子.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Cmb末子.FormattingEnabled = True
        Me.Cmb末子.Location = New System.Drawing.Point(390, 5)
        Me.Cmb末子.Name = "Cmb末子"
        Me.Cmb末子.Size = New System.Drawing.Size(146, 23)
        Me.Cmb末子.TabIndex = 77
        '
        'Btn文字更新
        '
        Me.Btn文字更新.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn文字更新.Location = New System.Drawing.Point(969, 577)
        Me.Btn文字更新.Name = "Btn文字更新"
        Me.Btn文字更新.Size = New System.Drawing.Size(95, 25)
        Me.Btn文字更新.TabIndex = 80
        Me.Btn文字更新.Text = "セルへ書込"
        Me.Btn文字更新.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label14.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Blue
        Me.Label14.Location = New System.Drawing.Point(667, 582)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(179, 19)
        Me.Label14.TabIndex = 81
        Me.Label14.Text = "セルへの一括書き込み(月毎)"
        '
        'Button9
        '
        Me.Button9.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button9.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button9.Location = New System.Drawing.Point(542, 14)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(111, 32)
        Me.Button9.TabIndex = 82
        Me.Button9.Text = "計画削除(台帳)"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'TxtMoji
        '
        Me.TxtMoji.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtMoji.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtMoji.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtMoji.Location = New System.Drawing.Point(852, 579)
        Me.TxtMoji.MaxLength = 10
        Me.TxtMoji.Name = "TxtMoji"
        Me.TxtMoji.Size = New System.Drawing.Size(111, 22)
        Me.TxtMoji.TabIndex = 79
        Me.TxtMoji.TabStop = False
        '
        'TxtChoKingaku
        '
        Me.TxtChoKingaku.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtChoKingaku.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtChoKingaku.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtChoKingaku.Location = New System.Drawing.Point(948, 81)
        Me.TxtChoKingaku.MaxLength = 6
        Me.TxtChoKingaku.Name = "TxtChoKingaku"
        Me.TxtChoKingaku.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtChoKingaku.Size = New System.Drawing.Size(70, 22)
        Me.TxtChoKingaku.TabIndex = 71
        Me.TxtChoKingaku.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtChoMonth
        '
        Me.TxtChoMonth.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtChoMonth.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtChoMonth.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtChoMonth.Location = New System.Drawing.Point(890, 81)
        Me.TxtChoMonth.MaxLength = 2
        Me.TxtChoMonth.Name = "TxtChoMonth"
        Me.TxtChoMonth.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtChoMonth.Size = New System.Drawing.Size(31, 22)
        Me.TxtChoMonth.TabIndex = 70
        Me.TxtChoMonth.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtBango
        '
        Me.TxtBango.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtBango.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtBango.Location = New System.Drawing.Point(409, 40)
        Me.TxtBango.MaxLength = 3
        Me.TxtBango.Name = "TxtBango"
        Me.TxtBango.Size = New System.Drawing.Size(41, 22)
        Me.TxtBango.TabIndex = 4
        Me.TxtBango.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtKumi
        '
        Me.TxtKumi.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtKumi.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtKumi.Location = New System.Drawing.Point(333, 40)
        Me.TxtKumi.MaxLength = 2
        Me.TxtKumi.Name = "TxtKumi"
        Me.TxtKumi.Size = New System.Drawing.Size(41, 22)
        Me.TxtKumi.TabIndex = 3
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
        Me.DDgvEx1.Location = New System.Drawing.Point(11, 110)
        Me.DDgvEx1.Name = "DDgvEx1"
        Me.DDgvEx1.RowTemplate.Height = 21
        Me.DDgvEx1.Size = New System.Drawing.Size(1053, 449)
        Me.DDgvEx1.TabIndex = 16
        '
        'TxtGakunen
        '
        Me.TxtGakunen.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtGakunen.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtGakunen.Location = New System.Drawing.Point(257, 40)
        Me.TxtGakunen.MaxLength = 2
        Me.TxtGakunen.Name = "TxtGakunen"
        Me.TxtGakunen.Size = New System.Drawing.Size(41, 22)
        Me.TxtGakunen.TabIndex = 2
        Me.TxtGakunen.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtNendo
        '
        Me.TxtNendo.Enabled = False
        Me.TxtNendo.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtNendo.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtNendo.Location = New System.Drawing.Point(100, 40)
        Me.TxtNendo.MaxLength = 4
        Me.TxtNendo.Name = "TxtNendo"
        Me.TxtNendo.Size = New System.Drawing.Size(61, 22)
        Me.TxtNendo.TabIndex = 0
        Me.TxtNendo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'frmKeikaku
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1076, 612)
        Me.Controls.Add(Me.Button9)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Btn文字更新)
        Me.Controls.Add(Me.TxtMoji)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Cmb末子)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.TxtChoKingaku)
        Me.Controls.Add(Me.TxtChoMonth)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.TxtBango)
        Me.Controls.Add(Me.LblProc)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.LblKbn)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.CmbKbn)
        Me.Controls.Add(Me.CmbHimoku)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtKumi)
        Me.Controls.Add(Me.Button7)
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
        Me.Name = "frmKeikaku"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "生徒台帳(保護者)"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.DDgvEx1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DDgvEx1 As SpNounyukin.DDgvEx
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
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtKumi As SpNounyukin.TextBoxEx
    Friend WithEvents CmbHimoku As System.Windows.Forms.ComboBox
    Friend WithEvents CmbKbn As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents LblKbn As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents LblProc As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TxtBango As SpNounyukin.TextBoxEx
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TxtChoKingaku As SpNounyukin.TextBoxEx
    Friend WithEvents TxtChoMonth As SpNounyukin.TextBoxEx
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Cmb末子 As System.Windows.Forms.ComboBox
    Friend WithEvents Btn文字更新 As System.Windows.Forms.Button
    Friend WithEvents TxtMoji As SpNounyukin.TextBoxEx
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Button9 As System.Windows.Forms.Button
End Class
