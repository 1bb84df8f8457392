<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNyukinShusei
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LblChikuMei = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.抽出Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Lbl人数 = New System.Windows.Forms.Label()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Btn文字更新 = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.ChkOnOff = New System.Windows.Forms.CheckBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Cmb徴収 = New System.Windows.Forms.ComboBox()
        Me.Chk免除 = New System.Windows.Forms.CheckBox()
        Me.LblNendo = New System.Windows.Forms.Label()
        Me.LblMonth = New System.Windows.Forms.Label()
        Me.LblChokbn = New System.Windows.Forms.Label()
        Me.LblMenjo = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.CmbHimoku = New System.Windows.Forms.ComboBox()
        Me.LblHiCD = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.LblProc = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TxtDSEQ = New SpNounyukin.TextBoxEx()
        Me.TxtBango = New SpNounyukin.TextBoxEx()
        Me.TxtNyukin = New SpNounyukin.TextBoxEx()
        Me.TxtMonth = New SpNounyukin.TextBoxEx()
        Me.TxtMoji = New SpNounyukin.TextBoxEx()
        Me.DDgvEx1 = New SpNounyukin.DDgvEx()
        Me.入金日 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DSEQ = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.学年 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.クラス = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.番号 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.児童名 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.地区CD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.費目CD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.費目名 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.金額 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TxtName = New SpNounyukin.TextBoxEx()
        Me.TxtKumi = New SpNounyukin.TextBoxEx()
        Me.TxtGakunen = New SpNounyukin.TextBoxEx()
        Me.TxtChikuCd = New SpNounyukin.TextBoxEx()
        Me.TxtNendo = New SpNounyukin.TextBoxEx()
        CType(Me.DDgvEx1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Blue
        Me.Label1.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(34, 61)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 22)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "年　度"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Blue
        Me.Label2.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(170, 60)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 22)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "地　区"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Blue
        Me.Label3.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(170, 85)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 22)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "年　組"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblChikuMei
        '
        Me.LblChikuMei.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LblChikuMei.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblChikuMei.Location = New System.Drawing.Point(279, 60)
        Me.LblChikuMei.Name = "LblChikuMei"
        Me.LblChikuMei.Size = New System.Drawing.Size(112, 22)
        Me.LblChikuMei.TabIndex = 10
        Me.LblChikuMei.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(268, 85)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(23, 22)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "年"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(327, 84)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(23, 22)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "組"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.Location = New System.Drawing.Point(11, 39)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(619, 100)
        Me.Label6.TabIndex = 14
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Blue
        Me.Label7.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(170, 110)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(56, 22)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "生徒名"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '抽出Button1
        '
        Me.抽出Button1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.抽出Button1.Location = New System.Drawing.Point(781, 105)
        Me.抽出Button1.Name = "抽出Button1"
        Me.抽出Button1.Size = New System.Drawing.Size(95, 32)
        Me.抽出Button1.TabIndex = 17
        Me.抽出Button1.Text = "抽　出"
        Me.抽出Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(100, 7)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(95, 25)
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
        'Button4
        '
        Me.Button4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button4.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button4.Location = New System.Drawing.Point(978, 104)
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
        Me.Button5.Enabled = False
        Me.Button5.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button5.Location = New System.Drawing.Point(880, 54)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(95, 32)
        Me.Button5.TabIndex = 28
        Me.Button5.Text = "更　新"
        Me.Button5.UseVisualStyleBackColor = True
        Me.Button5.Visible = False
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(795, 179)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(279, 323)
        Me.Label11.TabIndex = 33
        Me.Label11.Text = "①抽出条件を指定し、""抽出""ボタン。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　＊免除分の入" & _
            "金（保護者からの徴収免除分の入金）" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　→条件のデータを抽出" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "②表示した入金データを削除" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　→""削除""ボ" & _
            "タンをクリック。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label12
        '
        Me.Label12.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label12.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Blue
        Me.Label12.Location = New System.Drawing.Point(889, 527)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(174, 23)
        Me.Label12.TabIndex = 35
        Me.Label12.Text = "①セルを選択し下のボックスに入力すると一括入力できます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "②更新ボタン" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "*" & _
            "複数セル選択可能です。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label12.Visible = False
        '
        'Btn文字更新
        '
        Me.Btn文字更新.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn文字更新.Location = New System.Drawing.Point(978, 581)
        Me.Btn文字更新.Name = "Btn文字更新"
        Me.Btn文字更新.Size = New System.Drawing.Size(95, 25)
        Me.Btn文字更新.TabIndex = 36
        Me.Btn文字更新.Text = "セルへ書込"
        Me.Btn文字更新.UseVisualStyleBackColor = True
        Me.Btn文字更新.Visible = False
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Blue
        Me.Label13.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Location = New System.Drawing.Point(34, 85)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(56, 22)
        Me.Label13.TabIndex = 38
        Me.Label13.Text = "月"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button6
        '
        Me.Button6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button6.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button6.Location = New System.Drawing.Point(880, 105)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(95, 32)
        Me.Button6.TabIndex = 39
        Me.Button6.Text = "削　除"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'ChkOnOff
        '
        Me.ChkOnOff.AutoSize = True
        Me.ChkOnOff.Location = New System.Drawing.Point(37, 157)
        Me.ChkOnOff.Name = "ChkOnOff"
        Me.ChkOnOff.Size = New System.Drawing.Size(77, 16)
        Me.ChkOnOff.TabIndex = 40
        Me.ChkOnOff.Text = "全てon/off"
        Me.ChkOnOff.UseVisualStyleBackColor = True
        Me.ChkOnOff.Visible = False
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Blue
        Me.Label14.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.White
        Me.Label14.Location = New System.Drawing.Point(406, 59)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(78, 22)
        Me.Label14.TabIndex = 41
        Me.Label14.Text = "徴収区分"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Cmb徴収
        '
        Me.Cmb徴収.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cmb徴収.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Cmb徴収.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Cmb徴収.FormattingEnabled = True
        Me.Cmb徴収.Location = New System.Drawing.Point(490, 59)
        Me.Cmb徴収.Name = "Cmb徴収"
        Me.Cmb徴収.Size = New System.Drawing.Size(80, 23)
        Me.Cmb徴収.TabIndex = 42
        '
        'Chk免除
        '
        Me.Chk免除.AutoSize = True
        Me.Chk免除.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Chk免除.ForeColor = System.Drawing.Color.Red
        Me.Chk免除.Location = New System.Drawing.Point(656, 114)
        Me.Chk免除.Name = "Chk免除"
        Me.Chk免除.Size = New System.Drawing.Size(119, 19)
        Me.Chk免除.TabIndex = 43
        Me.Chk免除.Text = "免除分の入金"
        Me.Chk免除.UseVisualStyleBackColor = True
        '
        'LblNendo
        '
        Me.LblNendo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblNendo.Location = New System.Drawing.Point(1003, 432)
        Me.LblNendo.Name = "LblNendo"
        Me.LblNendo.Size = New System.Drawing.Size(47, 18)
        Me.LblNendo.TabIndex = 44
        Me.LblNendo.Text = "LblNendo"
        Me.LblNendo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblMonth
        '
        Me.LblMonth.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblMonth.Location = New System.Drawing.Point(1003, 450)
        Me.LblMonth.Name = "LblMonth"
        Me.LblMonth.Size = New System.Drawing.Size(47, 18)
        Me.LblMonth.TabIndex = 45
        Me.LblMonth.Text = "LblMonth"
        Me.LblMonth.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblChokbn
        '
        Me.LblChokbn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblChokbn.Location = New System.Drawing.Point(1003, 466)
        Me.LblChokbn.Name = "LblChokbn"
        Me.LblChokbn.Size = New System.Drawing.Size(47, 18)
        Me.LblChokbn.TabIndex = 46
        Me.LblChokbn.Text = "LblChokbn"
        Me.LblChokbn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblMenjo
        '
        Me.LblMenjo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblMenjo.Location = New System.Drawing.Point(1003, 484)
        Me.LblMenjo.Name = "LblMenjo"
        Me.LblMenjo.Size = New System.Drawing.Size(47, 18)
        Me.LblMenjo.TabIndex = 47
        Me.LblMenjo.Text = "LblMenjo"
        Me.LblMenjo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Blue
        Me.Label15.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.White
        Me.Label15.Location = New System.Drawing.Point(655, 59)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(56, 22)
        Me.Label15.TabIndex = 49
        Me.Label15.Text = "入金日"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Blue
        Me.Label8.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(406, 109)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(56, 22)
        Me.Label8.TabIndex = 51
        Me.Label8.Text = "費　目"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CmbHimoku
        '
        Me.CmbHimoku.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbHimoku.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmbHimoku.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmbHimoku.FormattingEnabled = True
        Me.CmbHimoku.Location = New System.Drawing.Point(468, 108)
        Me.CmbHimoku.Name = "CmbHimoku"
        Me.CmbHimoku.Size = New System.Drawing.Size(131, 23)
        Me.CmbHimoku.TabIndex = 50
        '
        'LblHiCD
        '
        Me.LblHiCD.AutoSize = True
        Me.LblHiCD.Location = New System.Drawing.Point(605, 118)
        Me.LblHiCD.Name = "LblHiCD"
        Me.LblHiCD.Size = New System.Drawing.Size(21, 12)
        Me.LblHiCD.TabIndex = 52
        Me.LblHiCD.Text = "CD"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(393, 86)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(23, 22)
        Me.Label10.TabIndex = 55
        Me.Label10.Text = "番"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.LblProc.TabIndex = 56
        Me.LblProc.Text = "処理中です。しばらくお待ちください。"
        Me.LblProc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LblProc.Visible = False
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Blue
        Me.Label16.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.White
        Me.Label16.Location = New System.Drawing.Point(406, 140)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(56, 22)
        Me.Label16.TabIndex = 58
        Me.Label16.Text = "DSEQ"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtDSEQ
        '
        Me.TxtDSEQ.BackColor = System.Drawing.Color.Yellow
        Me.TxtDSEQ.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtDSEQ.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtDSEQ.Location = New System.Drawing.Point(468, 140)
        Me.TxtDSEQ.MaxLength = 3
        Me.TxtDSEQ.Name = "TxtDSEQ"
        Me.TxtDSEQ.Size = New System.Drawing.Size(89, 22)
        Me.TxtDSEQ.TabIndex = 57
        Me.TxtDSEQ.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtBango
        '
        Me.TxtBango.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtBango.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtBango.Location = New System.Drawing.Point(363, 84)
        Me.TxtBango.MaxLength = 2
        Me.TxtBango.Name = "TxtBango"
        Me.TxtBango.Size = New System.Drawing.Size(30, 22)
        Me.TxtBango.TabIndex = 54
        Me.TxtBango.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtNyukin
        '
        Me.TxtNyukin.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtNyukin.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtNyukin.Location = New System.Drawing.Point(717, 59)
        Me.TxtNyukin.MaxLength = 10
        Me.TxtNyukin.Name = "TxtNyukin"
        Me.TxtNyukin.Size = New System.Drawing.Size(95, 22)
        Me.TxtNyukin.TabIndex = 53
        Me.TxtNyukin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtMonth
        '
        Me.TxtMonth.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtMonth.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtMonth.Location = New System.Drawing.Point(96, 85)
        Me.TxtMonth.MaxLength = 2
        Me.TxtMonth.Name = "TxtMonth"
        Me.TxtMonth.Size = New System.Drawing.Size(34, 22)
        Me.TxtMonth.TabIndex = 37
        Me.TxtMonth.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtMoji
        '
        Me.TxtMoji.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtMoji.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtMoji.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.TxtMoji.Location = New System.Drawing.Point(884, 553)
        Me.TxtMoji.MaxLength = 10
        Me.TxtMoji.Name = "TxtMoji"
        Me.TxtMoji.Size = New System.Drawing.Size(189, 22)
        Me.TxtMoji.TabIndex = 34
        Me.TxtMoji.Visible = False
        '
        'DDgvEx1
        '
        Me.DDgvEx1.AllowUserToAddRows = False
        Me.DDgvEx1.AllowUserToResizeColumns = False
        Me.DDgvEx1.AllowUserToResizeRows = False
        Me.DDgvEx1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DDgvEx1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DDgvEx1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.入金日, Me.DSEQ, Me.学年, Me.クラス, Me.番号, Me.児童名, Me.地区CD, Me.費目CD, Me.費目名, Me.金額})
        Me.DDgvEx1.Location = New System.Drawing.Point(11, 179)
        Me.DDgvEx1.Name = "DDgvEx1"
        Me.DDgvEx1.ReadOnly = True
        Me.DDgvEx1.RowTemplate.Height = 21
        Me.DDgvEx1.Size = New System.Drawing.Size(778, 380)
        Me.DDgvEx1.TabIndex = 16
        '
        '入金日
        '
        Me.入金日.DataPropertyName = "入金日"
        Me.入金日.HeaderText = "入金日"
        Me.入金日.MaxInputLength = 10
        Me.入金日.Name = "入金日"
        Me.入金日.ReadOnly = True
        Me.入金日.Width = 80
        '
        'DSEQ
        '
        Me.DSEQ.DataPropertyName = "DSEQ"
        Me.DSEQ.HeaderText = "DSEQ"
        Me.DSEQ.MaxInputLength = 12
        Me.DSEQ.Name = "DSEQ"
        Me.DSEQ.ReadOnly = True
        Me.DSEQ.Width = 60
        '
        '学年
        '
        Me.学年.DataPropertyName = "学年"
        Me.学年.HeaderText = "学年"
        Me.学年.MaxInputLength = 3
        Me.学年.Name = "学年"
        Me.学年.ReadOnly = True
        Me.学年.Width = 60
        '
        'クラス
        '
        Me.クラス.DataPropertyName = "クラス"
        Me.クラス.HeaderText = "クラス"
        Me.クラス.MaxInputLength = 3
        Me.クラス.Name = "クラス"
        Me.クラス.ReadOnly = True
        Me.クラス.Width = 60
        '
        '番号
        '
        Me.番号.DataPropertyName = "番号"
        Me.番号.HeaderText = "番号"
        Me.番号.MaxInputLength = 3
        Me.番号.Name = "番号"
        Me.番号.ReadOnly = True
        Me.番号.Width = 60
        '
        '児童名
        '
        Me.児童名.DataPropertyName = "児童名"
        Me.児童名.HeaderText = "児童名"
        Me.児童名.MaxInputLength = 20
        Me.児童名.Name = "児童名"
        Me.児童名.ReadOnly = True
        Me.児童名.Width = 120
        '
        '地区CD
        '
        Me.地区CD.DataPropertyName = "地区CD"
        Me.地区CD.HeaderText = "地区CD"
        Me.地区CD.MaxInputLength = 3
        Me.地区CD.Name = "地区CD"
        Me.地区CD.ReadOnly = True
        Me.地区CD.Width = 70
        '
        '費目CD
        '
        Me.費目CD.DataPropertyName = "費目CD"
        Me.費目CD.HeaderText = "費目CD"
        Me.費目CD.MaxInputLength = 4
        Me.費目CD.Name = "費目CD"
        Me.費目CD.ReadOnly = True
        Me.費目CD.Width = 70
        '
        '費目名
        '
        Me.費目名.DataPropertyName = "費目名"
        Me.費目名.HeaderText = "費目名"
        Me.費目名.MaxInputLength = 20
        Me.費目名.Name = "費目名"
        Me.費目名.ReadOnly = True
        Me.費目名.Width = 80
        '
        '金額
        '
        Me.金額.DataPropertyName = "金額"
        Me.金額.HeaderText = "金額"
        Me.金額.MaxInputLength = 12
        Me.金額.Name = "金額"
        Me.金額.ReadOnly = True
        '
        'TxtName
        '
        Me.TxtName.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtName.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.TxtName.Location = New System.Drawing.Point(232, 110)
        Me.TxtName.MaxLength = 10
        Me.TxtName.Name = "TxtName"
        Me.TxtName.Size = New System.Drawing.Size(159, 22)
        Me.TxtName.TabIndex = 4
        '
        'TxtKumi
        '
        Me.TxtKumi.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtKumi.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtKumi.Location = New System.Drawing.Point(294, 84)
        Me.TxtKumi.MaxLength = 2
        Me.TxtKumi.Name = "TxtKumi"
        Me.TxtKumi.Size = New System.Drawing.Size(30, 22)
        Me.TxtKumi.TabIndex = 3
        Me.TxtKumi.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtGakunen
        '
        Me.TxtGakunen.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtGakunen.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtGakunen.Location = New System.Drawing.Point(232, 84)
        Me.TxtGakunen.MaxLength = 2
        Me.TxtGakunen.Name = "TxtGakunen"
        Me.TxtGakunen.Size = New System.Drawing.Size(30, 22)
        Me.TxtGakunen.TabIndex = 2
        Me.TxtGakunen.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtChikuCd
        '
        Me.TxtChikuCd.BackColor = System.Drawing.Color.Yellow
        Me.TxtChikuCd.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtChikuCd.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtChikuCd.Location = New System.Drawing.Point(232, 60)
        Me.TxtChikuCd.MaxLength = 3
        Me.TxtChikuCd.Name = "TxtChikuCd"
        Me.TxtChikuCd.Size = New System.Drawing.Size(41, 22)
        Me.TxtChikuCd.TabIndex = 1
        Me.TxtChikuCd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtNendo
        '
        Me.TxtNendo.Enabled = False
        Me.TxtNendo.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtNendo.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtNendo.Location = New System.Drawing.Point(96, 61)
        Me.TxtNendo.MaxLength = 4
        Me.TxtNendo.Name = "TxtNendo"
        Me.TxtNendo.Size = New System.Drawing.Size(48, 22)
        Me.TxtNendo.TabIndex = 0
        Me.TxtNendo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'frmNyukinShusei
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1076, 612)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.TxtDSEQ)
        Me.Controls.Add(Me.LblProc)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.TxtBango)
        Me.Controls.Add(Me.TxtNyukin)
        Me.Controls.Add(Me.LblHiCD)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.CmbHimoku)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.LblMenjo)
        Me.Controls.Add(Me.LblChokbn)
        Me.Controls.Add(Me.LblMonth)
        Me.Controls.Add(Me.LblNendo)
        Me.Controls.Add(Me.Chk免除)
        Me.Controls.Add(Me.Cmb徴収)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.ChkOnOff)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.TxtMonth)
        Me.Controls.Add(Me.Btn文字更新)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.TxtMoji)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Lbl人数)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.抽出Button1)
        Me.Controls.Add(Me.DDgvEx1)
        Me.Controls.Add(Me.TxtName)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TxtKumi)
        Me.Controls.Add(Me.LblChikuMei)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtGakunen)
        Me.Controls.Add(Me.TxtChikuCd)
        Me.Controls.Add(Me.TxtNendo)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label6)
        Me.Name = "frmNyukinShusei"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "生徒台帳(保護者)"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.DDgvEx1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtNendo As SpNounyukin.TextBoxEx
    Friend WithEvents TxtChikuCd As SpNounyukin.TextBoxEx
    Friend WithEvents TxtGakunen As SpNounyukin.TextBoxEx
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LblChikuMei As System.Windows.Forms.Label
    Friend WithEvents TxtKumi As SpNounyukin.TextBoxEx
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TxtName As SpNounyukin.TextBoxEx
    Friend WithEvents DDgvEx1 As SpNounyukin.DDgvEx
    Friend WithEvents 抽出Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Lbl人数 As System.Windows.Forms.Label
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TxtMoji As SpNounyukin.TextBoxEx
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Btn文字更新 As System.Windows.Forms.Button
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TxtMonth As SpNounyukin.TextBoxEx
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents ChkOnOff As System.Windows.Forms.CheckBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Cmb徴収 As System.Windows.Forms.ComboBox
    Friend WithEvents Chk免除 As System.Windows.Forms.CheckBox
    Friend WithEvents LblNendo As System.Windows.Forms.Label
    Friend WithEvents LblMonth As System.Windows.Forms.Label
    Friend WithEvents LblChokbn As System.Windows.Forms.Label
    Friend WithEvents LblMenjo As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents CmbHimoku As System.Windows.Forms.ComboBox
    Friend WithEvents LblHiCD As System.Windows.Forms.Label
    Friend WithEvents TxtNyukin As SpNounyukin.TextBoxEx
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TxtBango As SpNounyukin.TextBoxEx
    Friend WithEvents 入金日 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DSEQ As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 学年 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents クラス As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 番号 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 児童名 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 地区CD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 費目CD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 費目名 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 金額 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LblProc As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TxtDSEQ As SpNounyukin.TextBoxEx
End Class
