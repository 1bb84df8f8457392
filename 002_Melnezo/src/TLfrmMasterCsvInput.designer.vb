Partial Class TLfrmMasterCsvInput
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Button3 = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.CheckBox13 = New System.Windows.Forms.CheckBox
        Me.CheckBox12 = New System.Windows.Forms.CheckBox
        Me.CheckBox11 = New System.Windows.Forms.CheckBox
        Me.CheckBox10 = New System.Windows.Forms.CheckBox
        Me.CheckBox9 = New System.Windows.Forms.CheckBox
        Me.CheckBox8 = New System.Windows.Forms.CheckBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.CheckBox7 = New System.Windows.Forms.CheckBox
        Me.CheckBox6 = New System.Windows.Forms.CheckBox
        Me.CheckBox5 = New System.Windows.Forms.CheckBox
        Me.CheckBox4 = New System.Windows.Forms.CheckBox
        Me.CheckBox3 = New System.Windows.Forms.CheckBox
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.Button12 = New System.Windows.Forms.Button
        Me.Button11 = New System.Windows.Forms.Button
        Me.Button10 = New System.Windows.Forms.Button
        Me.Button9 = New System.Windows.Forms.Button
        Me.Button8 = New System.Windows.Forms.Button
        Me.Button7 = New System.Windows.Forms.Button
        Me.Button6 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button13 = New System.Windows.Forms.Button
        Me.Button14 = New System.Windows.Forms.Button
        Me.Button15 = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.chk摘要skip = New System.Windows.Forms.CheckBox
        Me.txt取込年度 = New Melnezo.TextBoxEx
        Me.TxFileCpyMsg13 = New Melnezo.TextBoxEx
        Me.TxFileCount13 = New Melnezo.TextBoxEx
        Me.TxFileName13 = New Melnezo.TextBoxEx
        Me.TxFileCpyMsg12 = New Melnezo.TextBoxEx
        Me.TxFileCount12 = New Melnezo.TextBoxEx
        Me.TxFileName12 = New Melnezo.TextBoxEx
        Me.TxFileCpyMsg11 = New Melnezo.TextBoxEx
        Me.TxFileCount11 = New Melnezo.TextBoxEx
        Me.TxFileName11 = New Melnezo.TextBoxEx
        Me.TxFileCpyMsg10 = New Melnezo.TextBoxEx
        Me.TxFileCount10 = New Melnezo.TextBoxEx
        Me.TxFileName10 = New Melnezo.TextBoxEx
        Me.TxFileCpyMsg9 = New Melnezo.TextBoxEx
        Me.TxFileCount9 = New Melnezo.TextBoxEx
        Me.TxFileName9 = New Melnezo.TextBoxEx
        Me.TxFileCpyMsg8 = New Melnezo.TextBoxEx
        Me.TxFileCount8 = New Melnezo.TextBoxEx
        Me.TxFileName8 = New Melnezo.TextBoxEx
        Me.TxFileCpyMsg7 = New Melnezo.TextBoxEx
        Me.TxFileCpyMsg6 = New Melnezo.TextBoxEx
        Me.TxFileCpyMsg5 = New Melnezo.TextBoxEx
        Me.TxFileCpyMsg4 = New Melnezo.TextBoxEx
        Me.TxFileCpyMsg3 = New Melnezo.TextBoxEx
        Me.TxFileCpyMsg1 = New Melnezo.TextBoxEx
        Me.TxFileCpyMsg2 = New Melnezo.TextBoxEx
        Me.TxFileCount7 = New Melnezo.TextBoxEx
        Me.TxFileCount6 = New Melnezo.TextBoxEx
        Me.TxFileCount5 = New Melnezo.TextBoxEx
        Me.TxFileCount4 = New Melnezo.TextBoxEx
        Me.TxFileCount3 = New Melnezo.TextBoxEx
        Me.TxFileCount1 = New Melnezo.TextBoxEx
        Me.TxFileCount2 = New Melnezo.TextBoxEx
        Me.TxFileName7 = New Melnezo.TextBoxEx
        Me.TxFileName6 = New Melnezo.TextBoxEx
        Me.TxFileName5 = New Melnezo.TextBoxEx
        Me.TxFileName4 = New Melnezo.TextBoxEx
        Me.TxFileName3 = New Melnezo.TextBoxEx
        Me.TxFileName2 = New Melnezo.TextBoxEx
        Me.TxFileName1 = New Melnezo.TextBoxEx
        Me.TxFilePath = New Melnezo.TextBoxEx
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TxFilePath)
        Me.GroupBox1.Controls.Add(Me.Button3)
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.GroupBox1.Location = New System.Drawing.Point(15, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(627, 49)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Csvデータ・ファイルパス"
        '
        'Button3
        '
        Me.Button3.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button3.ForeColor = System.Drawing.Color.DarkGreen
        Me.Button3.Location = New System.Drawing.Point(536, 23)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(66, 23)
        Me.Button3.TabIndex = 6
        Me.Button3.Text = "参　照"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.TxFileCpyMsg13)
        Me.GroupBox2.Controls.Add(Me.TxFileCount13)
        Me.GroupBox2.Controls.Add(Me.TxFileName13)
        Me.GroupBox2.Controls.Add(Me.CheckBox13)
        Me.GroupBox2.Controls.Add(Me.TxFileCpyMsg12)
        Me.GroupBox2.Controls.Add(Me.TxFileCount12)
        Me.GroupBox2.Controls.Add(Me.TxFileName12)
        Me.GroupBox2.Controls.Add(Me.CheckBox12)
        Me.GroupBox2.Controls.Add(Me.TxFileCpyMsg11)
        Me.GroupBox2.Controls.Add(Me.TxFileCount11)
        Me.GroupBox2.Controls.Add(Me.TxFileName11)
        Me.GroupBox2.Controls.Add(Me.CheckBox11)
        Me.GroupBox2.Controls.Add(Me.TxFileCpyMsg10)
        Me.GroupBox2.Controls.Add(Me.TxFileCount10)
        Me.GroupBox2.Controls.Add(Me.TxFileName10)
        Me.GroupBox2.Controls.Add(Me.CheckBox10)
        Me.GroupBox2.Controls.Add(Me.TxFileCpyMsg9)
        Me.GroupBox2.Controls.Add(Me.TxFileCount9)
        Me.GroupBox2.Controls.Add(Me.TxFileName9)
        Me.GroupBox2.Controls.Add(Me.CheckBox9)
        Me.GroupBox2.Controls.Add(Me.TxFileCpyMsg8)
        Me.GroupBox2.Controls.Add(Me.TxFileCount8)
        Me.GroupBox2.Controls.Add(Me.TxFileName8)
        Me.GroupBox2.Controls.Add(Me.CheckBox8)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.TxFileCpyMsg7)
        Me.GroupBox2.Controls.Add(Me.TxFileCpyMsg6)
        Me.GroupBox2.Controls.Add(Me.TxFileCpyMsg5)
        Me.GroupBox2.Controls.Add(Me.TxFileCpyMsg4)
        Me.GroupBox2.Controls.Add(Me.TxFileCpyMsg3)
        Me.GroupBox2.Controls.Add(Me.TxFileCpyMsg1)
        Me.GroupBox2.Controls.Add(Me.TxFileCpyMsg2)
        Me.GroupBox2.Controls.Add(Me.TxFileCount7)
        Me.GroupBox2.Controls.Add(Me.TxFileCount6)
        Me.GroupBox2.Controls.Add(Me.TxFileCount5)
        Me.GroupBox2.Controls.Add(Me.TxFileCount4)
        Me.GroupBox2.Controls.Add(Me.TxFileCount3)
        Me.GroupBox2.Controls.Add(Me.TxFileCount1)
        Me.GroupBox2.Controls.Add(Me.TxFileCount2)
        Me.GroupBox2.Controls.Add(Me.TxFileName7)
        Me.GroupBox2.Controls.Add(Me.TxFileName6)
        Me.GroupBox2.Controls.Add(Me.TxFileName5)
        Me.GroupBox2.Controls.Add(Me.TxFileName4)
        Me.GroupBox2.Controls.Add(Me.TxFileName3)
        Me.GroupBox2.Controls.Add(Me.TxFileName2)
        Me.GroupBox2.Controls.Add(Me.TxFileName1)
        Me.GroupBox2.Controls.Add(Me.CheckBox7)
        Me.GroupBox2.Controls.Add(Me.CheckBox6)
        Me.GroupBox2.Controls.Add(Me.CheckBox5)
        Me.GroupBox2.Controls.Add(Me.CheckBox4)
        Me.GroupBox2.Controls.Add(Me.CheckBox3)
        Me.GroupBox2.Controls.Add(Me.CheckBox2)
        Me.GroupBox2.Controls.Add(Me.CheckBox1)
        Me.GroupBox2.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.GroupBox2.Location = New System.Drawing.Point(15, 108)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(954, 370)
        Me.GroupBox2.TabIndex = 7
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "取込マスタの選択"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label1.Location = New System.Drawing.Point(592, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(264, 20)
        Me.Label1.TabIndex = 54
        Me.Label1.Text = "読込件数"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBox13
        '
        Me.CheckBox13.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckBox13.Location = New System.Drawing.Point(20, 339)
        Me.CheckBox13.Name = "CheckBox13"
        Me.CheckBox13.Size = New System.Drawing.Size(300, 20)
        Me.CheckBox13.TabIndex = 50
        Me.CheckBox13.Text = "ｘｘｘｘｘマスタ (ｘｘｘｘ500.tbl)"
        Me.CheckBox13.UseVisualStyleBackColor = True
        '
        'CheckBox12
        '
        Me.CheckBox12.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckBox12.Location = New System.Drawing.Point(20, 314)
        Me.CheckBox12.Name = "CheckBox12"
        Me.CheckBox12.Size = New System.Drawing.Size(300, 20)
        Me.CheckBox12.TabIndex = 46
        Me.CheckBox12.Text = "ｘｘｘｘｘマスタ (ｘｘｘｘ500.tbl)"
        Me.CheckBox12.UseVisualStyleBackColor = True
        '
        'CheckBox11
        '
        Me.CheckBox11.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckBox11.Location = New System.Drawing.Point(20, 289)
        Me.CheckBox11.Name = "CheckBox11"
        Me.CheckBox11.Size = New System.Drawing.Size(300, 20)
        Me.CheckBox11.TabIndex = 42
        Me.CheckBox11.Text = "ｘｘｘｘｘマスタ (ｘｘｘｘ500.tbl)"
        Me.CheckBox11.UseVisualStyleBackColor = True
        '
        'CheckBox10
        '
        Me.CheckBox10.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckBox10.Location = New System.Drawing.Point(20, 263)
        Me.CheckBox10.Name = "CheckBox10"
        Me.CheckBox10.Size = New System.Drawing.Size(300, 20)
        Me.CheckBox10.TabIndex = 38
        Me.CheckBox10.Text = "ｘｘｘｘｘマスタ (ｘｘｘｘ500.tbl)"
        Me.CheckBox10.UseVisualStyleBackColor = True
        '
        'CheckBox9
        '
        Me.CheckBox9.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckBox9.Location = New System.Drawing.Point(20, 237)
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.Size = New System.Drawing.Size(300, 20)
        Me.CheckBox9.TabIndex = 34
        Me.CheckBox9.Text = "ｘｘｘｘｘマスタ (ｘｘｘｘ500.tbl)"
        Me.CheckBox9.UseVisualStyleBackColor = True
        '
        'CheckBox8
        '
        Me.CheckBox8.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckBox8.Location = New System.Drawing.Point(20, 211)
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.Size = New System.Drawing.Size(300, 20)
        Me.CheckBox8.TabIndex = 30
        Me.CheckBox8.Text = "ｘｘｘｘｘマスタ (ｘｘｘｘ500.tbl)"
        Me.CheckBox8.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label2.Location = New System.Drawing.Point(325, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(264, 20)
        Me.Label2.TabIndex = 29
        Me.Label2.Text = "Csvデータファイル名"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBox7
        '
        Me.CheckBox7.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckBox7.Location = New System.Drawing.Point(20, 186)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Size = New System.Drawing.Size(300, 20)
        Me.CheckBox7.TabIndex = 6
        Me.CheckBox7.Text = "ｘｘｘｘｘマスタ (ｘｘｘｘ500.tbl)"
        Me.CheckBox7.UseVisualStyleBackColor = True
        '
        'CheckBox6
        '
        Me.CheckBox6.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckBox6.Location = New System.Drawing.Point(20, 161)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(300, 20)
        Me.CheckBox6.TabIndex = 5
        Me.CheckBox6.Text = "ｘｘｘｘｘマスタ (ｘｘｘｘ500.tbl)"
        Me.CheckBox6.UseVisualStyleBackColor = True
        '
        'CheckBox5
        '
        Me.CheckBox5.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckBox5.Location = New System.Drawing.Point(20, 136)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(300, 20)
        Me.CheckBox5.TabIndex = 4
        Me.CheckBox5.Text = "ｘｘｘｘｘマスタ (ｘｘｘｘ500.tbl)"
        Me.CheckBox5.UseVisualStyleBackColor = True
        '
        'CheckBox4
        '
        Me.CheckBox4.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckBox4.Location = New System.Drawing.Point(20, 110)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(300, 20)
        Me.CheckBox4.TabIndex = 3
        Me.CheckBox4.Text = "ｘｘｘｘｘマスタ (ｘｘｘｘ500.tbl)"
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'CheckBox3
        '
        Me.CheckBox3.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckBox3.Location = New System.Drawing.Point(20, 83)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(300, 20)
        Me.CheckBox3.TabIndex = 2
        Me.CheckBox3.Text = "ｘｘｘｘｘマスタ (ｘｘｘｘ500.tbl)"
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckBox2.Location = New System.Drawing.Point(20, 58)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(300, 20)
        Me.CheckBox2.TabIndex = 1
        Me.CheckBox2.Text = "ｘｘｘｘｘマスタ (ｘｘｘｘ500.tbl)"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckBox1.Location = New System.Drawing.Point(20, 34)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(300, 22)
        Me.CheckBox1.TabIndex = 0
        Me.CheckBox1.Text = "ｘｘｘｘｘマスタ (ｘｘｘｘ500.tbl)"
        Me.CheckBox1.UseCompatibleTextRendering = True
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Button12
        '
        Me.Button12.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button12.Location = New System.Drawing.Point(913, 490)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(80, 40)
        Me.Button12.TabIndex = 62
        Me.Button12.TabStop = False
        Me.Button12.Text = "実　行(F12)"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.Enabled = False
        Me.Button11.Location = New System.Drawing.Point(834, 490)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(80, 40)
        Me.Button11.TabIndex = 61
        Me.Button11.TabStop = False
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.Enabled = False
        Me.Button10.Location = New System.Drawing.Point(755, 490)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(80, 40)
        Me.Button10.TabIndex = 60
        Me.Button10.TabStop = False
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Enabled = False
        Me.Button9.Location = New System.Drawing.Point(676, 490)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(80, 40)
        Me.Button9.TabIndex = 59
        Me.Button9.TabStop = False
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Enabled = False
        Me.Button8.Location = New System.Drawing.Point(576, 490)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(80, 40)
        Me.Button8.TabIndex = 58
        Me.Button8.TabStop = False
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Enabled = False
        Me.Button7.Location = New System.Drawing.Point(497, 490)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(80, 40)
        Me.Button7.TabIndex = 57
        Me.Button7.TabStop = False
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Enabled = False
        Me.Button6.Location = New System.Drawing.Point(418, 490)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(80, 40)
        Me.Button6.TabIndex = 56
        Me.Button6.TabStop = False
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Enabled = False
        Me.Button5.Location = New System.Drawing.Point(339, 490)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(80, 40)
        Me.Button5.TabIndex = 55
        Me.Button5.TabStop = False
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Enabled = False
        Me.Button4.Location = New System.Drawing.Point(239, 490)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(80, 40)
        Me.Button4.TabIndex = 54
        Me.Button4.TabStop = False
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button13
        '
        Me.Button13.Enabled = False
        Me.Button13.Location = New System.Drawing.Point(160, 490)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(80, 40)
        Me.Button13.TabIndex = 53
        Me.Button13.TabStop = False
        Me.Button13.UseVisualStyleBackColor = True
        '
        'Button14
        '
        Me.Button14.Enabled = False
        Me.Button14.Location = New System.Drawing.Point(81, 490)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(80, 40)
        Me.Button14.TabIndex = 52
        Me.Button14.TabStop = False
        Me.Button14.UseVisualStyleBackColor = True
        '
        'Button15
        '
        Me.Button15.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button15.Location = New System.Drawing.Point(2, 490)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(80, 40)
        Me.Button15.TabIndex = 51
        Me.Button15.TabStop = False
        Me.Button15.Text = "終　了(F1)"
        Me.Button15.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(243, 77)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(49, 19)
        Me.Label3.TabIndex = 64
        Me.Label3.Text = "年度"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Blue
        Me.Label4.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(12, 77)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(169, 19)
        Me.Label4.TabIndex = 65
        Me.Label4.Text = "取込年度（平成）"
        '
        'chk摘要skip
        '
        Me.chk摘要skip.AutoSize = True
        Me.chk摘要skip.Location = New System.Drawing.Point(358, 79)
        Me.chk摘要skip.Name = "chk摘要skip"
        Me.chk摘要skip.Size = New System.Drawing.Size(153, 16)
        Me.chk摘要skip.TabIndex = 66
        Me.chk摘要skip.Text = "摘要が空白は取り込まない"
        Me.chk摘要skip.UseVisualStyleBackColor = True
        '
        'txt取込年度
        '
        Me.txt取込年度.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt取込年度.Location = New System.Drawing.Point(187, 73)
        Me.txt取込年度.MaxLength = 2
        Me.txt取込年度.Name = "txt取込年度"
        Me.txt取込年度.Size = New System.Drawing.Size(50, 26)
        Me.txt取込年度.TabIndex = 0
        '
        'TxFileCpyMsg13
        '
        Me.TxFileCpyMsg13.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TxFileCpyMsg13.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxFileCpyMsg13.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxFileCpyMsg13.HideSelection = False
        Me.TxFileCpyMsg13.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxFileCpyMsg13.Location = New System.Drawing.Point(699, 339)
        Me.TxFileCpyMsg13.MaxLength = 30
        Me.TxFileCpyMsg13.Name = "TxFileCpyMsg13"
        Me.TxFileCpyMsg13.Size = New System.Drawing.Size(197, 16)
        Me.TxFileCpyMsg13.TabIndex = 53
        Me.TxFileCpyMsg13.Text = "26"
        '
        'TxFileCount13
        '
        Me.TxFileCount13.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TxFileCount13.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxFileCount13.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxFileCount13.HideSelection = False
        Me.TxFileCount13.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxFileCount13.Location = New System.Drawing.Point(594, 339)
        Me.TxFileCount13.MaxLength = 30
        Me.TxFileCount13.Name = "TxFileCount13"
        Me.TxFileCount13.Size = New System.Drawing.Size(100, 16)
        Me.TxFileCount13.TabIndex = 52
        Me.TxFileCount13.Text = "26"
        '
        'TxFileName13
        '
        Me.TxFileName13.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxFileName13.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxFileName13.Location = New System.Drawing.Point(328, 336)
        Me.TxFileName13.MaxLength = 30
        Me.TxFileName13.Name = "TxFileName13"
        Me.TxFileName13.Size = New System.Drawing.Size(261, 23)
        Me.TxFileName13.TabIndex = 51
        Me.TxFileName13.Text = "13"
        '
        'TxFileCpyMsg12
        '
        Me.TxFileCpyMsg12.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TxFileCpyMsg12.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxFileCpyMsg12.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxFileCpyMsg12.HideSelection = False
        Me.TxFileCpyMsg12.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxFileCpyMsg12.Location = New System.Drawing.Point(700, 314)
        Me.TxFileCpyMsg12.MaxLength = 30
        Me.TxFileCpyMsg12.Name = "TxFileCpyMsg12"
        Me.TxFileCpyMsg12.Size = New System.Drawing.Size(197, 16)
        Me.TxFileCpyMsg12.TabIndex = 49
        Me.TxFileCpyMsg12.Text = "26"
        '
        'TxFileCount12
        '
        Me.TxFileCount12.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TxFileCount12.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxFileCount12.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxFileCount12.HideSelection = False
        Me.TxFileCount12.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxFileCount12.Location = New System.Drawing.Point(595, 314)
        Me.TxFileCount12.MaxLength = 30
        Me.TxFileCount12.Name = "TxFileCount12"
        Me.TxFileCount12.Size = New System.Drawing.Size(100, 16)
        Me.TxFileCount12.TabIndex = 48
        Me.TxFileCount12.Text = "26"
        '
        'TxFileName12
        '
        Me.TxFileName12.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxFileName12.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxFileName12.Location = New System.Drawing.Point(328, 311)
        Me.TxFileName12.MaxLength = 30
        Me.TxFileName12.Name = "TxFileName12"
        Me.TxFileName12.Size = New System.Drawing.Size(261, 23)
        Me.TxFileName12.TabIndex = 47
        Me.TxFileName12.Text = "12"
        '
        'TxFileCpyMsg11
        '
        Me.TxFileCpyMsg11.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TxFileCpyMsg11.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxFileCpyMsg11.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxFileCpyMsg11.HideSelection = False
        Me.TxFileCpyMsg11.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxFileCpyMsg11.Location = New System.Drawing.Point(700, 289)
        Me.TxFileCpyMsg11.MaxLength = 30
        Me.TxFileCpyMsg11.Name = "TxFileCpyMsg11"
        Me.TxFileCpyMsg11.Size = New System.Drawing.Size(197, 16)
        Me.TxFileCpyMsg11.TabIndex = 45
        Me.TxFileCpyMsg11.Text = "26"
        '
        'TxFileCount11
        '
        Me.TxFileCount11.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TxFileCount11.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxFileCount11.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxFileCount11.HideSelection = False
        Me.TxFileCount11.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxFileCount11.Location = New System.Drawing.Point(595, 289)
        Me.TxFileCount11.MaxLength = 30
        Me.TxFileCount11.Name = "TxFileCount11"
        Me.TxFileCount11.Size = New System.Drawing.Size(100, 16)
        Me.TxFileCount11.TabIndex = 44
        Me.TxFileCount11.Text = "26"
        '
        'TxFileName11
        '
        Me.TxFileName11.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxFileName11.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxFileName11.Location = New System.Drawing.Point(328, 286)
        Me.TxFileName11.MaxLength = 30
        Me.TxFileName11.Name = "TxFileName11"
        Me.TxFileName11.Size = New System.Drawing.Size(261, 23)
        Me.TxFileName11.TabIndex = 43
        Me.TxFileName11.Text = "11"
        '
        'TxFileCpyMsg10
        '
        Me.TxFileCpyMsg10.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TxFileCpyMsg10.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxFileCpyMsg10.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxFileCpyMsg10.HideSelection = False
        Me.TxFileCpyMsg10.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxFileCpyMsg10.Location = New System.Drawing.Point(699, 263)
        Me.TxFileCpyMsg10.MaxLength = 30
        Me.TxFileCpyMsg10.Name = "TxFileCpyMsg10"
        Me.TxFileCpyMsg10.Size = New System.Drawing.Size(197, 16)
        Me.TxFileCpyMsg10.TabIndex = 41
        Me.TxFileCpyMsg10.Text = "26"
        '
        'TxFileCount10
        '
        Me.TxFileCount10.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TxFileCount10.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxFileCount10.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxFileCount10.HideSelection = False
        Me.TxFileCount10.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxFileCount10.Location = New System.Drawing.Point(594, 263)
        Me.TxFileCount10.MaxLength = 30
        Me.TxFileCount10.Name = "TxFileCount10"
        Me.TxFileCount10.Size = New System.Drawing.Size(100, 16)
        Me.TxFileCount10.TabIndex = 40
        Me.TxFileCount10.Text = "26"
        '
        'TxFileName10
        '
        Me.TxFileName10.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxFileName10.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxFileName10.Location = New System.Drawing.Point(328, 260)
        Me.TxFileName10.MaxLength = 30
        Me.TxFileName10.Name = "TxFileName10"
        Me.TxFileName10.Size = New System.Drawing.Size(261, 23)
        Me.TxFileName10.TabIndex = 39
        Me.TxFileName10.Text = "10"
        '
        'TxFileCpyMsg9
        '
        Me.TxFileCpyMsg9.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TxFileCpyMsg9.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxFileCpyMsg9.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxFileCpyMsg9.HideSelection = False
        Me.TxFileCpyMsg9.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxFileCpyMsg9.Location = New System.Drawing.Point(699, 237)
        Me.TxFileCpyMsg9.MaxLength = 30
        Me.TxFileCpyMsg9.Name = "TxFileCpyMsg9"
        Me.TxFileCpyMsg9.Size = New System.Drawing.Size(197, 16)
        Me.TxFileCpyMsg9.TabIndex = 37
        Me.TxFileCpyMsg9.Text = "26"
        '
        'TxFileCount9
        '
        Me.TxFileCount9.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TxFileCount9.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxFileCount9.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxFileCount9.HideSelection = False
        Me.TxFileCount9.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxFileCount9.Location = New System.Drawing.Point(594, 237)
        Me.TxFileCount9.MaxLength = 30
        Me.TxFileCount9.Name = "TxFileCount9"
        Me.TxFileCount9.Size = New System.Drawing.Size(100, 16)
        Me.TxFileCount9.TabIndex = 36
        Me.TxFileCount9.Text = "26"
        '
        'TxFileName9
        '
        Me.TxFileName9.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxFileName9.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxFileName9.Location = New System.Drawing.Point(328, 234)
        Me.TxFileName9.MaxLength = 30
        Me.TxFileName9.Name = "TxFileName9"
        Me.TxFileName9.Size = New System.Drawing.Size(261, 23)
        Me.TxFileName9.TabIndex = 35
        Me.TxFileName9.Text = "9"
        '
        'TxFileCpyMsg8
        '
        Me.TxFileCpyMsg8.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TxFileCpyMsg8.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxFileCpyMsg8.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxFileCpyMsg8.HideSelection = False
        Me.TxFileCpyMsg8.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxFileCpyMsg8.Location = New System.Drawing.Point(700, 211)
        Me.TxFileCpyMsg8.MaxLength = 30
        Me.TxFileCpyMsg8.Name = "TxFileCpyMsg8"
        Me.TxFileCpyMsg8.Size = New System.Drawing.Size(197, 16)
        Me.TxFileCpyMsg8.TabIndex = 33
        Me.TxFileCpyMsg8.Text = "26"
        '
        'TxFileCount8
        '
        Me.TxFileCount8.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TxFileCount8.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxFileCount8.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxFileCount8.HideSelection = False
        Me.TxFileCount8.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxFileCount8.Location = New System.Drawing.Point(595, 211)
        Me.TxFileCount8.MaxLength = 30
        Me.TxFileCount8.Name = "TxFileCount8"
        Me.TxFileCount8.Size = New System.Drawing.Size(100, 16)
        Me.TxFileCount8.TabIndex = 32
        Me.TxFileCount8.Text = "26"
        '
        'TxFileName8
        '
        Me.TxFileName8.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxFileName8.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxFileName8.Location = New System.Drawing.Point(328, 208)
        Me.TxFileName8.MaxLength = 30
        Me.TxFileName8.Name = "TxFileName8"
        Me.TxFileName8.Size = New System.Drawing.Size(261, 23)
        Me.TxFileName8.TabIndex = 31
        Me.TxFileName8.Text = "8"
        '
        'TxFileCpyMsg7
        '
        Me.TxFileCpyMsg7.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TxFileCpyMsg7.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxFileCpyMsg7.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxFileCpyMsg7.HideSelection = False
        Me.TxFileCpyMsg7.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxFileCpyMsg7.Location = New System.Drawing.Point(700, 186)
        Me.TxFileCpyMsg7.MaxLength = 30
        Me.TxFileCpyMsg7.Name = "TxFileCpyMsg7"
        Me.TxFileCpyMsg7.Size = New System.Drawing.Size(197, 16)
        Me.TxFileCpyMsg7.TabIndex = 27
        Me.TxFileCpyMsg7.Text = "26"
        '
        'TxFileCpyMsg6
        '
        Me.TxFileCpyMsg6.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TxFileCpyMsg6.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxFileCpyMsg6.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxFileCpyMsg6.HideSelection = False
        Me.TxFileCpyMsg6.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxFileCpyMsg6.Location = New System.Drawing.Point(700, 162)
        Me.TxFileCpyMsg6.MaxLength = 30
        Me.TxFileCpyMsg6.Name = "TxFileCpyMsg6"
        Me.TxFileCpyMsg6.Size = New System.Drawing.Size(197, 16)
        Me.TxFileCpyMsg6.TabIndex = 26
        Me.TxFileCpyMsg6.Text = "26"
        '
        'TxFileCpyMsg5
        '
        Me.TxFileCpyMsg5.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TxFileCpyMsg5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxFileCpyMsg5.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxFileCpyMsg5.HideSelection = False
        Me.TxFileCpyMsg5.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxFileCpyMsg5.Location = New System.Drawing.Point(700, 137)
        Me.TxFileCpyMsg5.MaxLength = 30
        Me.TxFileCpyMsg5.Name = "TxFileCpyMsg5"
        Me.TxFileCpyMsg5.Size = New System.Drawing.Size(197, 16)
        Me.TxFileCpyMsg5.TabIndex = 25
        Me.TxFileCpyMsg5.Text = "26"
        '
        'TxFileCpyMsg4
        '
        Me.TxFileCpyMsg4.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TxFileCpyMsg4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxFileCpyMsg4.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxFileCpyMsg4.HideSelection = False
        Me.TxFileCpyMsg4.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxFileCpyMsg4.Location = New System.Drawing.Point(700, 111)
        Me.TxFileCpyMsg4.MaxLength = 30
        Me.TxFileCpyMsg4.Name = "TxFileCpyMsg4"
        Me.TxFileCpyMsg4.Size = New System.Drawing.Size(197, 16)
        Me.TxFileCpyMsg4.TabIndex = 24
        Me.TxFileCpyMsg4.Text = "26"
        '
        'TxFileCpyMsg3
        '
        Me.TxFileCpyMsg3.AcceptsReturn = True
        Me.TxFileCpyMsg3.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TxFileCpyMsg3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxFileCpyMsg3.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxFileCpyMsg3.HideSelection = False
        Me.TxFileCpyMsg3.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxFileCpyMsg3.Location = New System.Drawing.Point(700, 87)
        Me.TxFileCpyMsg3.MaxLength = 30
        Me.TxFileCpyMsg3.Name = "TxFileCpyMsg3"
        Me.TxFileCpyMsg3.Size = New System.Drawing.Size(197, 16)
        Me.TxFileCpyMsg3.TabIndex = 23
        Me.TxFileCpyMsg3.Text = "26"
        '
        'TxFileCpyMsg1
        '
        Me.TxFileCpyMsg1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TxFileCpyMsg1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxFileCpyMsg1.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxFileCpyMsg1.HideSelection = False
        Me.TxFileCpyMsg1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxFileCpyMsg1.Location = New System.Drawing.Point(700, 36)
        Me.TxFileCpyMsg1.MaxLength = 30
        Me.TxFileCpyMsg1.Multiline = True
        Me.TxFileCpyMsg1.Name = "TxFileCpyMsg1"
        Me.TxFileCpyMsg1.Size = New System.Drawing.Size(197, 19)
        Me.TxFileCpyMsg1.TabIndex = 22
        Me.TxFileCpyMsg1.Text = "26"
        '
        'TxFileCpyMsg2
        '
        Me.TxFileCpyMsg2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TxFileCpyMsg2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxFileCpyMsg2.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxFileCpyMsg2.HideSelection = False
        Me.TxFileCpyMsg2.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxFileCpyMsg2.Location = New System.Drawing.Point(700, 62)
        Me.TxFileCpyMsg2.MaxLength = 30
        Me.TxFileCpyMsg2.Name = "TxFileCpyMsg2"
        Me.TxFileCpyMsg2.Size = New System.Drawing.Size(197, 16)
        Me.TxFileCpyMsg2.TabIndex = 21
        Me.TxFileCpyMsg2.Text = "26"
        '
        'TxFileCount7
        '
        Me.TxFileCount7.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TxFileCount7.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxFileCount7.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxFileCount7.HideSelection = False
        Me.TxFileCount7.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxFileCount7.Location = New System.Drawing.Point(595, 186)
        Me.TxFileCount7.MaxLength = 30
        Me.TxFileCount7.Name = "TxFileCount7"
        Me.TxFileCount7.Size = New System.Drawing.Size(100, 16)
        Me.TxFileCount7.TabIndex = 20
        Me.TxFileCount7.Text = "26"
        '
        'TxFileCount6
        '
        Me.TxFileCount6.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TxFileCount6.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxFileCount6.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxFileCount6.HideSelection = False
        Me.TxFileCount6.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxFileCount6.Location = New System.Drawing.Point(595, 162)
        Me.TxFileCount6.MaxLength = 30
        Me.TxFileCount6.Name = "TxFileCount6"
        Me.TxFileCount6.Size = New System.Drawing.Size(100, 16)
        Me.TxFileCount6.TabIndex = 19
        Me.TxFileCount6.Text = "26"
        '
        'TxFileCount5
        '
        Me.TxFileCount5.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TxFileCount5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxFileCount5.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxFileCount5.HideSelection = False
        Me.TxFileCount5.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxFileCount5.Location = New System.Drawing.Point(595, 137)
        Me.TxFileCount5.MaxLength = 30
        Me.TxFileCount5.Name = "TxFileCount5"
        Me.TxFileCount5.Size = New System.Drawing.Size(100, 16)
        Me.TxFileCount5.TabIndex = 18
        Me.TxFileCount5.Text = "26"
        '
        'TxFileCount4
        '
        Me.TxFileCount4.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TxFileCount4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxFileCount4.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxFileCount4.HideSelection = False
        Me.TxFileCount4.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxFileCount4.Location = New System.Drawing.Point(595, 111)
        Me.TxFileCount4.MaxLength = 30
        Me.TxFileCount4.Name = "TxFileCount4"
        Me.TxFileCount4.Size = New System.Drawing.Size(100, 16)
        Me.TxFileCount4.TabIndex = 17
        Me.TxFileCount4.Text = "26"
        '
        'TxFileCount3
        '
        Me.TxFileCount3.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TxFileCount3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxFileCount3.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxFileCount3.HideSelection = False
        Me.TxFileCount3.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxFileCount3.Location = New System.Drawing.Point(595, 87)
        Me.TxFileCount3.MaxLength = 30
        Me.TxFileCount3.Name = "TxFileCount3"
        Me.TxFileCount3.Size = New System.Drawing.Size(100, 16)
        Me.TxFileCount3.TabIndex = 16
        Me.TxFileCount3.Text = "26"
        '
        'TxFileCount1
        '
        Me.TxFileCount1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TxFileCount1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxFileCount1.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxFileCount1.HideSelection = False
        Me.TxFileCount1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxFileCount1.Location = New System.Drawing.Point(595, 36)
        Me.TxFileCount1.MaxLength = 30
        Me.TxFileCount1.Name = "TxFileCount1"
        Me.TxFileCount1.Size = New System.Drawing.Size(100, 16)
        Me.TxFileCount1.TabIndex = 15
        Me.TxFileCount1.Text = "26"
        '
        'TxFileCount2
        '
        Me.TxFileCount2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TxFileCount2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxFileCount2.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxFileCount2.HideSelection = False
        Me.TxFileCount2.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxFileCount2.Location = New System.Drawing.Point(595, 62)
        Me.TxFileCount2.MaxLength = 30
        Me.TxFileCount2.Name = "TxFileCount2"
        Me.TxFileCount2.Size = New System.Drawing.Size(100, 16)
        Me.TxFileCount2.TabIndex = 14
        Me.TxFileCount2.Text = "26"
        '
        'TxFileName7
        '
        Me.TxFileName7.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxFileName7.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxFileName7.Location = New System.Drawing.Point(328, 183)
        Me.TxFileName7.MaxLength = 30
        Me.TxFileName7.Name = "TxFileName7"
        Me.TxFileName7.Size = New System.Drawing.Size(261, 23)
        Me.TxFileName7.TabIndex = 13
        Me.TxFileName7.Text = "7"
        '
        'TxFileName6
        '
        Me.TxFileName6.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxFileName6.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxFileName6.Location = New System.Drawing.Point(328, 158)
        Me.TxFileName6.MaxLength = 30
        Me.TxFileName6.Name = "TxFileName6"
        Me.TxFileName6.Size = New System.Drawing.Size(261, 23)
        Me.TxFileName6.TabIndex = 12
        Me.TxFileName6.Text = "6"
        '
        'TxFileName5
        '
        Me.TxFileName5.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxFileName5.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxFileName5.Location = New System.Drawing.Point(328, 133)
        Me.TxFileName5.MaxLength = 30
        Me.TxFileName5.Name = "TxFileName5"
        Me.TxFileName5.Size = New System.Drawing.Size(261, 23)
        Me.TxFileName5.TabIndex = 11
        Me.TxFileName5.Text = "5"
        '
        'TxFileName4
        '
        Me.TxFileName4.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxFileName4.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxFileName4.Location = New System.Drawing.Point(328, 108)
        Me.TxFileName4.MaxLength = 30
        Me.TxFileName4.Name = "TxFileName4"
        Me.TxFileName4.Size = New System.Drawing.Size(261, 23)
        Me.TxFileName4.TabIndex = 10
        Me.TxFileName4.Text = "4"
        '
        'TxFileName3
        '
        Me.TxFileName3.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxFileName3.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxFileName3.Location = New System.Drawing.Point(328, 83)
        Me.TxFileName3.MaxLength = 30
        Me.TxFileName3.Name = "TxFileName3"
        Me.TxFileName3.Size = New System.Drawing.Size(261, 23)
        Me.TxFileName3.TabIndex = 9
        Me.TxFileName3.Text = "3"
        '
        'TxFileName2
        '
        Me.TxFileName2.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxFileName2.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxFileName2.Location = New System.Drawing.Point(328, 58)
        Me.TxFileName2.MaxLength = 30
        Me.TxFileName2.Name = "TxFileName2"
        Me.TxFileName2.Size = New System.Drawing.Size(261, 23)
        Me.TxFileName2.TabIndex = 8
        Me.TxFileName2.Text = "2"
        '
        'TxFileName1
        '
        Me.TxFileName1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.TxFileName1.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxFileName1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxFileName1.Location = New System.Drawing.Point(328, 33)
        Me.TxFileName1.MaxLength = 30
        Me.TxFileName1.Name = "TxFileName1"
        Me.TxFileName1.Size = New System.Drawing.Size(261, 23)
        Me.TxFileName1.TabIndex = 7
        Me.TxFileName1.Text = "1"
        '
        'TxFilePath
        '
        Me.TxFilePath.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxFilePath.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxFilePath.Location = New System.Drawing.Point(20, 22)
        Me.TxFilePath.MaxLength = 50
        Me.TxFilePath.Name = "TxFilePath"
        Me.TxFilePath.Size = New System.Drawing.Size(495, 20)
        Me.TxFilePath.TabIndex = 6
        Me.TxFilePath.Text = "26"
        '
        'TLfrmMasterCsvInput
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(998, 532)
        Me.Controls.Add(Me.chk摘要skip)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txt取込年度)
        Me.Controls.Add(Me.Button12)
        Me.Controls.Add(Me.Button11)
        Me.Controls.Add(Me.Button10)
        Me.Controls.Add(Me.Button9)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button13)
        Me.Controls.Add(Me.Button14)
        Me.Controls.Add(Me.Button15)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.KeyPreview = True
        Me.Name = "TLfrmMasterCsvInput"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "会計選択"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
