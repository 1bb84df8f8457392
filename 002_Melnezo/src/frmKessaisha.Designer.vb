<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKessaisha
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
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button6 = New System.Windows.Forms.Button
        Me.Button7 = New System.Windows.Forms.Button
        Me.Button8 = New System.Windows.Forms.Button
        Me.Button9 = New System.Windows.Forms.Button
        Me.Button10 = New System.Windows.Forms.Button
        Me.Button11 = New System.Windows.Forms.Button
        Me.Button12 = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.chkKinto = New System.Windows.Forms.CheckBox
        Me.txt支出裁決3 = New Melnezo.TextBoxEx
        Me.txt支出裁決2 = New Melnezo.TextBoxEx
        Me.txt支出裁決1 = New Melnezo.TextBoxEx
        Me.txt収入裁決3 = New Melnezo.TextBoxEx
        Me.txt収入裁決2 = New Melnezo.TextBoxEx
        Me.txt収入裁決1 = New Melnezo.TextBoxEx
        Me.txt戻入7 = New Melnezo.TextBoxEx
        Me.txt戻入6 = New Melnezo.TextBoxEx
        Me.txt戻入5 = New Melnezo.TextBoxEx
        Me.txt戻入4 = New Melnezo.TextBoxEx
        Me.txt戻入3 = New Melnezo.TextBoxEx
        Me.txt戻入2 = New Melnezo.TextBoxEx
        Me.txt戻入1 = New Melnezo.TextBoxEx
        Me.txt戻出7 = New Melnezo.TextBoxEx
        Me.txt戻出6 = New Melnezo.TextBoxEx
        Me.txt戻出5 = New Melnezo.TextBoxEx
        Me.txt戻出4 = New Melnezo.TextBoxEx
        Me.txt戻出3 = New Melnezo.TextBoxEx
        Me.txt戻出2 = New Melnezo.TextBoxEx
        Me.txt戻出1 = New Melnezo.TextBoxEx
        Me.txt支出7 = New Melnezo.TextBoxEx
        Me.txt支出6 = New Melnezo.TextBoxEx
        Me.txt支出5 = New Melnezo.TextBoxEx
        Me.txt支出4 = New Melnezo.TextBoxEx
        Me.txt支出3 = New Melnezo.TextBoxEx
        Me.txt支出2 = New Melnezo.TextBoxEx
        Me.txt支出1 = New Melnezo.TextBoxEx
        Me.txt収入7 = New Melnezo.TextBoxEx
        Me.txt収入6 = New Melnezo.TextBoxEx
        Me.txt収入5 = New Melnezo.TextBoxEx
        Me.txt収入4 = New Melnezo.TextBoxEx
        Me.txt収入3 = New Melnezo.TextBoxEx
        Me.txt収入2 = New Melnezo.TextBoxEx
        Me.txt収入1 = New Melnezo.TextBoxEx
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
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(45, 100)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(76, 16)
        Me.Label1.TabIndex = 86
        Me.Label1.Text = "１．収入"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(45, 160)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(76, 16)
        Me.Label2.TabIndex = 94
        Me.Label2.Text = "２．支出"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(45, 240)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(76, 16)
        Me.Label3.TabIndex = 102
        Me.Label3.Text = "３．戻出"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label4.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(45, 300)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(76, 16)
        Me.Label4.TabIndex = 110
        Me.Label4.Text = "４．戻入"
        '
        'Label5
        '
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Location = New System.Drawing.Point(48, 192)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(863, 3)
        Me.Label5.TabIndex = 111
        '
        'Label6
        '
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.Location = New System.Drawing.Point(42, 333)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(863, 3)
        Me.Label6.TabIndex = 112
        '
        'Label7
        '
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label7.Location = New System.Drawing.Point(48, 487)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(863, 3)
        Me.Label7.TabIndex = 121
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label8.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.Location = New System.Drawing.Point(45, 456)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(178, 16)
        Me.Label8.TabIndex = 120
        Me.Label8.Text = "６．支出日計表裁決者"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label10.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.Location = New System.Drawing.Point(45, 391)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(178, 16)
        Me.Label10.TabIndex = 119
        Me.Label10.Text = "５．収入日計表裁決者"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Blue
        Me.Label11.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(45, 26)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(201, 30)
        Me.Label11.TabIndex = 122
        Me.Label11.Text = "決裁者登録画面"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Blue
        Me.Label9.Location = New System.Drawing.Point(543, 567)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(416, 16)
        Me.Label9.TabIndex = 123
        Me.Label9.Text = "データ修正は、登録（Ｆ１２）を、押してください。"
        '
        'chkKinto
        '
        Me.chkKinto.AutoSize = True
        Me.chkKinto.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkKinto.Location = New System.Drawing.Point(821, 26)
        Me.chkKinto.Name = "chkKinto"
        Me.chkKinto.Size = New System.Drawing.Size(90, 19)
        Me.chkKinto.TabIndex = 124
        Me.chkKinto.TabStop = False
        Me.chkKinto.Text = "文字均等"
        Me.chkKinto.UseVisualStyleBackColor = True
        '
        'txt支出裁決3
        '
        Me.txt支出裁決3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt支出裁決3.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txt支出裁決3.Location = New System.Drawing.Point(483, 453)
        Me.txt支出裁決3.MaxLength = 5
        Me.txt支出裁決3.Name = "txt支出裁決3"
        Me.txt支出裁決3.Size = New System.Drawing.Size(92, 22)
        Me.txt支出裁決3.TabIndex = 118
        '
        'txt支出裁決2
        '
        Me.txt支出裁決2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt支出裁決2.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txt支出裁決2.Location = New System.Drawing.Point(373, 453)
        Me.txt支出裁決2.MaxLength = 5
        Me.txt支出裁決2.Name = "txt支出裁決2"
        Me.txt支出裁決2.Size = New System.Drawing.Size(92, 22)
        Me.txt支出裁決2.TabIndex = 117
        '
        'txt支出裁決1
        '
        Me.txt支出裁決1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt支出裁決1.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txt支出裁決1.Location = New System.Drawing.Point(263, 453)
        Me.txt支出裁決1.MaxLength = 5
        Me.txt支出裁決1.Name = "txt支出裁決1"
        Me.txt支出裁決1.Size = New System.Drawing.Size(92, 22)
        Me.txt支出裁決1.TabIndex = 116
        '
        'txt収入裁決3
        '
        Me.txt収入裁決3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt収入裁決3.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txt収入裁決3.Location = New System.Drawing.Point(483, 387)
        Me.txt収入裁決3.MaxLength = 5
        Me.txt収入裁決3.Name = "txt収入裁決3"
        Me.txt収入裁決3.Size = New System.Drawing.Size(92, 22)
        Me.txt収入裁決3.TabIndex = 115
        '
        'txt収入裁決2
        '
        Me.txt収入裁決2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt収入裁決2.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txt収入裁決2.Location = New System.Drawing.Point(373, 387)
        Me.txt収入裁決2.MaxLength = 5
        Me.txt収入裁決2.Name = "txt収入裁決2"
        Me.txt収入裁決2.Size = New System.Drawing.Size(92, 22)
        Me.txt収入裁決2.TabIndex = 114
        '
        'txt収入裁決1
        '
        Me.txt収入裁決1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt収入裁決1.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txt収入裁決1.Location = New System.Drawing.Point(263, 387)
        Me.txt収入裁決1.MaxLength = 5
        Me.txt収入裁決1.Name = "txt収入裁決1"
        Me.txt収入裁決1.Size = New System.Drawing.Size(92, 22)
        Me.txt収入裁決1.TabIndex = 113
        '
        'txt戻入7
        '
        Me.txt戻入7.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt戻入7.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txt戻入7.Location = New System.Drawing.Point(813, 298)
        Me.txt戻入7.MaxLength = 5
        Me.txt戻入7.Name = "txt戻入7"
        Me.txt戻入7.Size = New System.Drawing.Size(92, 22)
        Me.txt戻入7.TabIndex = 27
        '
        'txt戻入6
        '
        Me.txt戻入6.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt戻入6.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txt戻入6.Location = New System.Drawing.Point(703, 298)
        Me.txt戻入6.MaxLength = 5
        Me.txt戻入6.Name = "txt戻入6"
        Me.txt戻入6.Size = New System.Drawing.Size(92, 22)
        Me.txt戻入6.TabIndex = 26
        '
        'txt戻入5
        '
        Me.txt戻入5.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt戻入5.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txt戻入5.Location = New System.Drawing.Point(593, 298)
        Me.txt戻入5.MaxLength = 5
        Me.txt戻入5.Name = "txt戻入5"
        Me.txt戻入5.Size = New System.Drawing.Size(92, 22)
        Me.txt戻入5.TabIndex = 25
        '
        'txt戻入4
        '
        Me.txt戻入4.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt戻入4.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txt戻入4.Location = New System.Drawing.Point(483, 298)
        Me.txt戻入4.MaxLength = 5
        Me.txt戻入4.Name = "txt戻入4"
        Me.txt戻入4.Size = New System.Drawing.Size(92, 22)
        Me.txt戻入4.TabIndex = 24
        '
        'txt戻入3
        '
        Me.txt戻入3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt戻入3.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txt戻入3.Location = New System.Drawing.Point(373, 298)
        Me.txt戻入3.MaxLength = 5
        Me.txt戻入3.Name = "txt戻入3"
        Me.txt戻入3.Size = New System.Drawing.Size(92, 22)
        Me.txt戻入3.TabIndex = 23
        '
        'txt戻入2
        '
        Me.txt戻入2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt戻入2.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txt戻入2.Location = New System.Drawing.Point(263, 298)
        Me.txt戻入2.MaxLength = 5
        Me.txt戻入2.Name = "txt戻入2"
        Me.txt戻入2.Size = New System.Drawing.Size(92, 22)
        Me.txt戻入2.TabIndex = 22
        '
        'txt戻入1
        '
        Me.txt戻入1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt戻入1.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txt戻入1.Location = New System.Drawing.Point(153, 298)
        Me.txt戻入1.MaxLength = 5
        Me.txt戻入1.Name = "txt戻入1"
        Me.txt戻入1.Size = New System.Drawing.Size(92, 22)
        Me.txt戻入1.TabIndex = 21
        '
        'txt戻出7
        '
        Me.txt戻出7.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt戻出7.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txt戻出7.Location = New System.Drawing.Point(813, 238)
        Me.txt戻出7.MaxLength = 5
        Me.txt戻出7.Name = "txt戻出7"
        Me.txt戻出7.Size = New System.Drawing.Size(92, 22)
        Me.txt戻出7.TabIndex = 20
        '
        'txt戻出6
        '
        Me.txt戻出6.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt戻出6.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txt戻出6.Location = New System.Drawing.Point(703, 238)
        Me.txt戻出6.MaxLength = 5
        Me.txt戻出6.Name = "txt戻出6"
        Me.txt戻出6.Size = New System.Drawing.Size(92, 22)
        Me.txt戻出6.TabIndex = 19
        '
        'txt戻出5
        '
        Me.txt戻出5.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt戻出5.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txt戻出5.Location = New System.Drawing.Point(593, 238)
        Me.txt戻出5.MaxLength = 5
        Me.txt戻出5.Name = "txt戻出5"
        Me.txt戻出5.Size = New System.Drawing.Size(92, 22)
        Me.txt戻出5.TabIndex = 18
        '
        'txt戻出4
        '
        Me.txt戻出4.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt戻出4.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txt戻出4.Location = New System.Drawing.Point(483, 238)
        Me.txt戻出4.MaxLength = 5
        Me.txt戻出4.Name = "txt戻出4"
        Me.txt戻出4.Size = New System.Drawing.Size(92, 22)
        Me.txt戻出4.TabIndex = 17
        '
        'txt戻出3
        '
        Me.txt戻出3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt戻出3.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txt戻出3.Location = New System.Drawing.Point(373, 238)
        Me.txt戻出3.MaxLength = 5
        Me.txt戻出3.Name = "txt戻出3"
        Me.txt戻出3.Size = New System.Drawing.Size(92, 22)
        Me.txt戻出3.TabIndex = 16
        '
        'txt戻出2
        '
        Me.txt戻出2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt戻出2.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txt戻出2.Location = New System.Drawing.Point(263, 238)
        Me.txt戻出2.MaxLength = 5
        Me.txt戻出2.Name = "txt戻出2"
        Me.txt戻出2.Size = New System.Drawing.Size(92, 22)
        Me.txt戻出2.TabIndex = 15
        '
        'txt戻出1
        '
        Me.txt戻出1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt戻出1.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txt戻出1.Location = New System.Drawing.Point(153, 238)
        Me.txt戻出1.MaxLength = 5
        Me.txt戻出1.Name = "txt戻出1"
        Me.txt戻出1.Size = New System.Drawing.Size(92, 22)
        Me.txt戻出1.TabIndex = 14
        '
        'txt支出7
        '
        Me.txt支出7.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt支出7.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txt支出7.Location = New System.Drawing.Point(813, 158)
        Me.txt支出7.MaxLength = 5
        Me.txt支出7.Name = "txt支出7"
        Me.txt支出7.Size = New System.Drawing.Size(92, 22)
        Me.txt支出7.TabIndex = 13
        '
        'txt支出6
        '
        Me.txt支出6.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt支出6.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txt支出6.Location = New System.Drawing.Point(703, 158)
        Me.txt支出6.MaxLength = 5
        Me.txt支出6.Name = "txt支出6"
        Me.txt支出6.Size = New System.Drawing.Size(92, 22)
        Me.txt支出6.TabIndex = 12
        '
        'txt支出5
        '
        Me.txt支出5.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt支出5.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txt支出5.Location = New System.Drawing.Point(593, 158)
        Me.txt支出5.MaxLength = 5
        Me.txt支出5.Name = "txt支出5"
        Me.txt支出5.Size = New System.Drawing.Size(92, 22)
        Me.txt支出5.TabIndex = 11
        '
        'txt支出4
        '
        Me.txt支出4.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt支出4.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txt支出4.Location = New System.Drawing.Point(483, 158)
        Me.txt支出4.MaxLength = 5
        Me.txt支出4.Name = "txt支出4"
        Me.txt支出4.Size = New System.Drawing.Size(92, 22)
        Me.txt支出4.TabIndex = 10
        '
        'txt支出3
        '
        Me.txt支出3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt支出3.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txt支出3.Location = New System.Drawing.Point(373, 158)
        Me.txt支出3.MaxLength = 5
        Me.txt支出3.Name = "txt支出3"
        Me.txt支出3.Size = New System.Drawing.Size(92, 22)
        Me.txt支出3.TabIndex = 9
        '
        'txt支出2
        '
        Me.txt支出2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt支出2.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txt支出2.Location = New System.Drawing.Point(263, 158)
        Me.txt支出2.MaxLength = 5
        Me.txt支出2.Name = "txt支出2"
        Me.txt支出2.Size = New System.Drawing.Size(92, 22)
        Me.txt支出2.TabIndex = 8
        '
        'txt支出1
        '
        Me.txt支出1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt支出1.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txt支出1.Location = New System.Drawing.Point(153, 158)
        Me.txt支出1.MaxLength = 5
        Me.txt支出1.Name = "txt支出1"
        Me.txt支出1.Size = New System.Drawing.Size(92, 22)
        Me.txt支出1.TabIndex = 7
        '
        'txt収入7
        '
        Me.txt収入7.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt収入7.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txt収入7.Location = New System.Drawing.Point(813, 98)
        Me.txt収入7.MaxLength = 5
        Me.txt収入7.Name = "txt収入7"
        Me.txt収入7.Size = New System.Drawing.Size(92, 22)
        Me.txt収入7.TabIndex = 6
        '
        'txt収入6
        '
        Me.txt収入6.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt収入6.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txt収入6.Location = New System.Drawing.Point(703, 98)
        Me.txt収入6.MaxLength = 5
        Me.txt収入6.Name = "txt収入6"
        Me.txt収入6.Size = New System.Drawing.Size(92, 22)
        Me.txt収入6.TabIndex = 5
        '
        'txt収入5
        '
        Me.txt収入5.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt収入5.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txt収入5.Location = New System.Drawing.Point(593, 98)
        Me.txt収入5.MaxLength = 5
        Me.txt収入5.Name = "txt収入5"
        Me.txt収入5.Size = New System.Drawing.Size(92, 22)
        Me.txt収入5.TabIndex = 4
        '
        'txt収入4
        '
        Me.txt収入4.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt収入4.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txt収入4.Location = New System.Drawing.Point(483, 98)
        Me.txt収入4.MaxLength = 5
        Me.txt収入4.Name = "txt収入4"
        Me.txt収入4.Size = New System.Drawing.Size(92, 22)
        Me.txt収入4.TabIndex = 3
        '
        'txt収入3
        '
        Me.txt収入3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt収入3.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txt収入3.Location = New System.Drawing.Point(373, 98)
        Me.txt収入3.MaxLength = 5
        Me.txt収入3.Name = "txt収入3"
        Me.txt収入3.Size = New System.Drawing.Size(92, 22)
        Me.txt収入3.TabIndex = 2
        '
        'txt収入2
        '
        Me.txt収入2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt収入2.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txt収入2.Location = New System.Drawing.Point(263, 98)
        Me.txt収入2.MaxLength = 5
        Me.txt収入2.Name = "txt収入2"
        Me.txt収入2.Size = New System.Drawing.Size(92, 22)
        Me.txt収入2.TabIndex = 1
        '
        'txt収入1
        '
        Me.txt収入1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt収入1.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txt収入1.Location = New System.Drawing.Point(153, 98)
        Me.txt収入1.MaxLength = 5
        Me.txt収入1.Name = "txt収入1"
        Me.txt収入1.Size = New System.Drawing.Size(92, 22)
        Me.txt収入1.TabIndex = 0
        '
        'frmKessaisha
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 666)
        Me.Controls.Add(Me.chkKinto)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txt支出裁決3)
        Me.Controls.Add(Me.txt支出裁決2)
        Me.Controls.Add(Me.txt支出裁決1)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txt収入裁決3)
        Me.Controls.Add(Me.txt収入裁決2)
        Me.Controls.Add(Me.txt収入裁決1)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txt戻入7)
        Me.Controls.Add(Me.txt戻入6)
        Me.Controls.Add(Me.txt戻入5)
        Me.Controls.Add(Me.txt戻入4)
        Me.Controls.Add(Me.txt戻入3)
        Me.Controls.Add(Me.txt戻入2)
        Me.Controls.Add(Me.txt戻入1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txt戻出7)
        Me.Controls.Add(Me.txt戻出6)
        Me.Controls.Add(Me.txt戻出5)
        Me.Controls.Add(Me.txt戻出4)
        Me.Controls.Add(Me.txt戻出3)
        Me.Controls.Add(Me.txt戻出2)
        Me.Controls.Add(Me.txt戻出1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txt支出7)
        Me.Controls.Add(Me.txt支出6)
        Me.Controls.Add(Me.txt支出5)
        Me.Controls.Add(Me.txt支出4)
        Me.Controls.Add(Me.txt支出3)
        Me.Controls.Add(Me.txt支出2)
        Me.Controls.Add(Me.txt支出1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txt収入7)
        Me.Controls.Add(Me.txt収入6)
        Me.Controls.Add(Me.txt収入5)
        Me.Controls.Add(Me.txt収入4)
        Me.Controls.Add(Me.txt収入3)
        Me.Controls.Add(Me.txt収入2)
        Me.Controls.Add(Me.txt収入1)
        Me.Controls.Add(Me.Label1)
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
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.KeyPreview = True
        Me.Name = "frmKessaisha"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "決裁者登録"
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
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txt収入1 As Melnezo.TextBoxEx
    Friend WithEvents txt収入2 As Melnezo.TextBoxEx
    Friend WithEvents txt収入3 As Melnezo.TextBoxEx
    Friend WithEvents txt収入4 As Melnezo.TextBoxEx
    Friend WithEvents txt収入5 As Melnezo.TextBoxEx
    Friend WithEvents txt収入6 As Melnezo.TextBoxEx
    Friend WithEvents txt収入7 As Melnezo.TextBoxEx
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txt支出1 As Melnezo.TextBoxEx
    Friend WithEvents txt支出2 As Melnezo.TextBoxEx
    Friend WithEvents txt支出3 As Melnezo.TextBoxEx
    Friend WithEvents txt支出4 As Melnezo.TextBoxEx
    Friend WithEvents txt支出5 As Melnezo.TextBoxEx
    Friend WithEvents txt支出6 As Melnezo.TextBoxEx
    Friend WithEvents txt支出7 As Melnezo.TextBoxEx
    Friend WithEvents txt戻出7 As Melnezo.TextBoxEx
    Friend WithEvents txt戻出6 As Melnezo.TextBoxEx
    Friend WithEvents txt戻出5 As Melnezo.TextBoxEx
    Friend WithEvents txt戻出4 As Melnezo.TextBoxEx
    Friend WithEvents txt戻出3 As Melnezo.TextBoxEx
    Friend WithEvents txt戻出2 As Melnezo.TextBoxEx
    Friend WithEvents txt戻出1 As Melnezo.TextBoxEx
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txt戻入7 As Melnezo.TextBoxEx
    Friend WithEvents txt戻入6 As Melnezo.TextBoxEx
    Friend WithEvents txt戻入5 As Melnezo.TextBoxEx
    Friend WithEvents txt戻入4 As Melnezo.TextBoxEx
    Friend WithEvents txt戻入3 As Melnezo.TextBoxEx
    Friend WithEvents txt戻入2 As Melnezo.TextBoxEx
    Friend WithEvents txt戻入1 As Melnezo.TextBoxEx
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txt支出裁決3 As Melnezo.TextBoxEx
    Friend WithEvents txt支出裁決2 As Melnezo.TextBoxEx
    Friend WithEvents txt支出裁決1 As Melnezo.TextBoxEx
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txt収入裁決3 As Melnezo.TextBoxEx
    Friend WithEvents txt収入裁決2 As Melnezo.TextBoxEx
    Friend WithEvents txt収入裁決1 As Melnezo.TextBoxEx
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents chkKinto As System.Windows.Forms.CheckBox
End Class
