<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmShusiInput3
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
        Me.lbl項 = New System.Windows.Forms.Label()
        Me.lbl目 = New System.Windows.Forms.Label()
        Me.lbl節 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.lbl位置 = New System.Windows.Forms.Label()
        Me.picGazo = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lbl和暦 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txt支出額 = New Melnezo.TextBoxEx()
        Me.txt日 = New Melnezo.TextBoxEx()
        Me.txt月 = New Melnezo.TextBoxEx()
        Me.txt年 = New Melnezo.TextBoxEx()
        Me.txt年度 = New Melnezo.TextBoxEx()
        Me.txt収入額 = New Melnezo.TextBoxEx()
        Me.txt支払先 = New Melnezo.TextBoxEx()
        Me.txt摘要 = New Melnezo.TextBoxEx()
        Me.txt収支 = New Melnezo.TextBoxEx()
        Me.txtコード = New Melnezo.TextBoxEx()
        CType(Me.picGazo, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.Button2.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button2.Location = New System.Drawing.Point(86, 624)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(80, 40)
        Me.Button2.TabIndex = 41
        Me.Button2.TabStop = False
        Me.Button2.Text = "画面クリア(F2)"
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
        Me.Button3.Text = "削　除(F3)"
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
        Me.Button5.Text = "コード選択(F5)"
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
        'lbl項
        '
        Me.lbl項.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lbl項.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl項.Location = New System.Drawing.Point(373, 234)
        Me.lbl項.Name = "lbl項"
        Me.lbl項.Size = New System.Drawing.Size(170, 23)
        Me.lbl項.TabIndex = 5
        Me.lbl項.Text = "１２３４５６７８９０"
        Me.lbl項.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl目
        '
        Me.lbl目.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lbl目.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl目.Location = New System.Drawing.Point(553, 234)
        Me.lbl目.Name = "lbl目"
        Me.lbl目.Size = New System.Drawing.Size(170, 23)
        Me.lbl目.TabIndex = 6
        Me.lbl目.Text = "１２３４５６７８"
        Me.lbl目.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl節
        '
        Me.lbl節.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lbl節.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl節.Location = New System.Drawing.Point(733, 234)
        Me.lbl節.Name = "lbl節"
        Me.lbl節.Size = New System.Drawing.Size(170, 23)
        Me.lbl節.TabIndex = 7
        Me.lbl節.Text = "１２３４５６７８"
        Me.lbl節.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Blue
        Me.Label4.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(116, 207)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(41, 24)
        Me.Label4.TabIndex = 66
        Me.Label4.Text = "年度"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Blue
        Me.Label5.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(180, 207)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(25, 24)
        Me.Label5.TabIndex = 67
        Me.Label5.Text = "年"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Blue
        Me.Label6.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(221, 207)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(25, 24)
        Me.Label6.TabIndex = 68
        Me.Label6.Text = "月"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Blue
        Me.Label7.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(262, 207)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(25, 24)
        Me.Label7.TabIndex = 69
        Me.Label7.Text = "日"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Blue
        Me.Label8.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(306, 207)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(62, 24)
        Me.Label8.TabIndex = 70
        Me.Label8.Text = "コード"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Blue
        Me.Label9.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(373, 207)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(170, 24)
        Me.Label9.TabIndex = 71
        Me.Label9.Text = "会計名(項)"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Blue
        Me.Label10.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(553, 207)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(170, 24)
        Me.Label10.TabIndex = 72
        Me.Label10.Text = "科目名(目)"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Blue
        Me.Label11.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(733, 207)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(170, 24)
        Me.Label11.TabIndex = 73
        Me.Label11.Text = "費目名(節)"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Blue
        Me.Label12.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Location = New System.Drawing.Point(116, 306)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(52, 24)
        Me.Label12.TabIndex = 74
        Me.Label12.Text = "収支"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Blue
        Me.Label13.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Location = New System.Drawing.Point(191, 306)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(712, 24)
        Me.Label13.TabIndex = 75
        Me.Label13.Text = "摘要"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Blue
        Me.Label14.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.White
        Me.Label14.Location = New System.Drawing.Point(191, 405)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(233, 24)
        Me.Label14.TabIndex = 76
        Me.Label14.Text = "支払先"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Blue
        Me.Label15.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.White
        Me.Label15.Location = New System.Drawing.Point(659, 405)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(108, 24)
        Me.Label15.TabIndex = 77
        Me.Label15.Text = "収入額"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl位置
        '
        Me.lbl位置.AutoSize = True
        Me.lbl位置.Location = New System.Drawing.Point(949, 22)
        Me.lbl位置.Name = "lbl位置"
        Me.lbl位置.Size = New System.Drawing.Size(38, 12)
        Me.lbl位置.TabIndex = 78
        Me.lbl位置.Text = "Label1"
        Me.lbl位置.Visible = False
        '
        'picGazo
        '
        Me.picGazo.Location = New System.Drawing.Point(12, 59)
        Me.picGazo.Name = "picGazo"
        Me.picGazo.Size = New System.Drawing.Size(989, 504)
        Me.picGazo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picGazo.TabIndex = 79
        Me.picGazo.TabStop = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Blue
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(795, 405)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(108, 24)
        Me.Label1.TabIndex = 81
        Me.Label1.Text = "支出額"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Blue
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(116, 90)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(171, 30)
        Me.Label2.TabIndex = 82
        Me.Label2.Text = "収支入力画面"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.Location = New System.Drawing.Point(585, 575)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(416, 16)
        Me.Label3.TabIndex = 83
        Me.Label3.Text = "データ修正は、登録（Ｆ１２）を、押してください。"
        '
        'lbl和暦
        '
        Me.lbl和暦.AutoSize = True
        Me.lbl和暦.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl和暦.Location = New System.Drawing.Point(56, 237)
        Me.lbl和暦.Name = "lbl和暦"
        Me.lbl和暦.Size = New System.Drawing.Size(56, 16)
        Me.lbl和暦.TabIndex = 84
        Me.lbl和暦.Text = "XXXXXX"
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label16.Location = New System.Drawing.Point(684, 40)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(312, 13)
        Me.Label16.TabIndex = 85
        Me.Label16.Text = "Label16"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt支出額
        '
        Me.txt支出額.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt支出額.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt支出額.Location = New System.Drawing.Point(795, 432)
        Me.txt支出額.MaxLength = 9
        Me.txt支出額.Name = "txt支出額"
        Me.txt支出額.Size = New System.Drawing.Size(108, 23)
        Me.txt支出額.TabIndex = 80
        Me.txt支出額.Text = "32,280"
        Me.txt支出額.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt日
        '
        Me.txt日.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt日.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt日.Location = New System.Drawing.Point(262, 234)
        Me.txt日.MaxLength = 2
        Me.txt日.Name = "txt日"
        Me.txt日.Size = New System.Drawing.Size(25, 23)
        Me.txt日.TabIndex = 3
        Me.txt日.Text = "26"
        Me.txt日.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt月
        '
        Me.txt月.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt月.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt月.Location = New System.Drawing.Point(221, 234)
        Me.txt月.MaxLength = 2
        Me.txt月.Name = "txt月"
        Me.txt月.Size = New System.Drawing.Size(25, 23)
        Me.txt月.TabIndex = 2
        Me.txt月.Text = "26"
        Me.txt月.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt年
        '
        Me.txt年.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt年.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt年.Location = New System.Drawing.Point(180, 234)
        Me.txt年.MaxLength = 2
        Me.txt年.Name = "txt年"
        Me.txt年.Size = New System.Drawing.Size(25, 23)
        Me.txt年.TabIndex = 1
        Me.txt年.Text = "26"
        Me.txt年.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt年度
        '
        Me.txt年度.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt年度.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt年度.Location = New System.Drawing.Point(116, 234)
        Me.txt年度.MaxLength = 2
        Me.txt年度.Name = "txt年度"
        Me.txt年度.Size = New System.Drawing.Size(41, 23)
        Me.txt年度.TabIndex = 0
        Me.txt年度.TabStop = False
        Me.txt年度.Text = "26"
        Me.txt年度.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt収入額
        '
        Me.txt収入額.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt収入額.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt収入額.Location = New System.Drawing.Point(659, 432)
        Me.txt収入額.MaxLength = 9
        Me.txt収入額.Name = "txt収入額"
        Me.txt収入額.Size = New System.Drawing.Size(108, 23)
        Me.txt収入額.TabIndex = 11
        Me.txt収入額.Text = "32,280"
        Me.txt収入額.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt支払先
        '
        Me.txt支払先.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt支払先.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txt支払先.Location = New System.Drawing.Point(191, 432)
        Me.txt支払先.MaxLength = 14
        Me.txt支払先.Name = "txt支払先"
        Me.txt支払先.Size = New System.Drawing.Size(233, 23)
        Me.txt支払先.TabIndex = 10
        Me.txt支払先.Text = "１２３４５６７８９０１２３４"
        '
        'txt摘要
        '
        Me.txt摘要.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt摘要.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txt摘要.Location = New System.Drawing.Point(191, 333)
        Me.txt摘要.MaxLength = 44
        Me.txt摘要.Name = "txt摘要"
        Me.txt摘要.Size = New System.Drawing.Size(712, 23)
        Me.txt摘要.TabIndex = 9
        Me.txt摘要.Text = "１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０１２３４"
        '
        'txt収支
        '
        Me.txt収支.BackColor = System.Drawing.Color.Yellow
        Me.txt収支.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt収支.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txt収支.Location = New System.Drawing.Point(116, 333)
        Me.txt収支.MaxLength = 5
        Me.txt収支.Name = "txt収支"
        Me.txt収支.ReadOnly = True
        Me.txt収支.Size = New System.Drawing.Size(52, 23)
        Me.txt収支.TabIndex = 8
        Me.txt収支.TabStop = False
        Me.txt収支.Text = "収入"
        '
        'txtコード
        '
        Me.txtコード.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtコード.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtコード.Location = New System.Drawing.Point(306, 234)
        Me.txtコード.MaxLength = 6
        Me.txtコード.Name = "txtコード"
        Me.txtコード.Size = New System.Drawing.Size(62, 23)
        Me.txtコード.TabIndex = 4
        Me.txtコード.Text = "123456"
        '
        'frmShusiInput3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 666)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.lbl和暦)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txt支出額)
        Me.Controls.Add(Me.lbl位置)
        Me.Controls.Add(Me.txt日)
        Me.Controls.Add(Me.txt月)
        Me.Controls.Add(Me.txt年)
        Me.Controls.Add(Me.txt年度)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txt収入額)
        Me.Controls.Add(Me.txt支払先)
        Me.Controls.Add(Me.txt摘要)
        Me.Controls.Add(Me.txt収支)
        Me.Controls.Add(Me.lbl節)
        Me.Controls.Add(Me.lbl目)
        Me.Controls.Add(Me.lbl項)
        Me.Controls.Add(Me.txtコード)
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
        Me.Controls.Add(Me.picGazo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.KeyPreview = True
        Me.Name = "frmShusiInput3"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "収支データ入力"
        CType(Me.picGazo, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents txtコード As Melnezo.TextBoxEx
    Friend WithEvents lbl項 As System.Windows.Forms.Label
    Friend WithEvents lbl目 As System.Windows.Forms.Label
    Friend WithEvents lbl節 As System.Windows.Forms.Label
    Friend WithEvents txt収支 As Melnezo.TextBoxEx
    Friend WithEvents txt摘要 As Melnezo.TextBoxEx
    Friend WithEvents txt支払先 As Melnezo.TextBoxEx
    Friend WithEvents txt収入額 As Melnezo.TextBoxEx
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txt年度 As Melnezo.TextBoxEx
    Friend WithEvents txt年 As Melnezo.TextBoxEx
    Friend WithEvents txt月 As Melnezo.TextBoxEx
    Friend WithEvents txt日 As Melnezo.TextBoxEx
    Friend WithEvents lbl位置 As System.Windows.Forms.Label
    Friend WithEvents picGazo As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txt支出額 As Melnezo.TextBoxEx
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lbl和暦 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
End Class
