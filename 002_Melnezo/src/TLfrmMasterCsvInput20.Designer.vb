<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TLfrmMasterCsvInput20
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TxFilePath = New Melnezo.TextBoxEx()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxFileCpyMsg7 = New Melnezo.TextBoxEx()
        Me.TxFileCpyMsg6 = New Melnezo.TextBoxEx()
        Me.TxFileCpyMsg5 = New Melnezo.TextBoxEx()
        Me.TxFileCpyMsg4 = New Melnezo.TextBoxEx()
        Me.TxFileCpyMsg3 = New Melnezo.TextBoxEx()
        Me.TxFileCpyMsg1 = New Melnezo.TextBoxEx()
        Me.TxFileCpyMsg2 = New Melnezo.TextBoxEx()
        Me.TxFileCount7 = New Melnezo.TextBoxEx()
        Me.TxFileCount6 = New Melnezo.TextBoxEx()
        Me.TxFileCount5 = New Melnezo.TextBoxEx()
        Me.TxFileCount4 = New Melnezo.TextBoxEx()
        Me.TxFileCount3 = New Melnezo.TextBoxEx()
        Me.TxFileCount1 = New Melnezo.TextBoxEx()
        Me.TxFileCount2 = New Melnezo.TextBoxEx()
        Me.TxFileName7 = New Melnezo.TextBoxEx()
        Me.TxFileName6 = New Melnezo.TextBoxEx()
        Me.TxFileName5 = New Melnezo.TextBoxEx()
        Me.TxFileName4 = New Melnezo.TextBoxEx()
        Me.TxFileName3 = New Melnezo.TextBoxEx()
        Me.TxFileName2 = New Melnezo.TextBoxEx()
        Me.TxFileName1 = New Melnezo.TextBoxEx()
        Me.CheckBox7 = New System.Windows.Forms.CheckBox()
        Me.CheckBox6 = New System.Windows.Forms.CheckBox()
        Me.CheckBox5 = New System.Windows.Forms.CheckBox()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.txt年度 = New Melnezo.TextBoxEx()
        Me.Label1 = New System.Windows.Forms.Label()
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
        Me.GroupBox1.Size = New System.Drawing.Size(627, 60)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Csvデータ・ファイルパス"
        '
        'TxFilePath
        '
        Me.TxFilePath.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxFilePath.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxFilePath.Location = New System.Drawing.Point(20, 22)
        Me.TxFilePath.MaxLength = 50
        Me.TxFilePath.Name = "TxFilePath"
        Me.TxFilePath.Size = New System.Drawing.Size(495, 23)
        Me.TxFilePath.TabIndex = 6
        Me.TxFilePath.Text = "26"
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
        Me.GroupBox2.Location = New System.Drawing.Point(15, 91)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(954, 325)
        Me.GroupBox2.TabIndex = 7
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "受入マスタの選択"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label2.Location = New System.Drawing.Point(251, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(264, 20)
        Me.Label2.TabIndex = 29
        Me.Label2.Text = "Csvデータファイル名"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxFileCpyMsg7
        '
        Me.TxFileCpyMsg7.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TxFileCpyMsg7.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxFileCpyMsg7.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxFileCpyMsg7.HideSelection = False
        Me.TxFileCpyMsg7.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxFileCpyMsg7.Location = New System.Drawing.Point(626, 212)
        Me.TxFileCpyMsg7.MaxLength = 30
        Me.TxFileCpyMsg7.Name = "TxFileCpyMsg7"
        Me.TxFileCpyMsg7.Size = New System.Drawing.Size(197, 16)
        Me.TxFileCpyMsg7.TabIndex = 27
        Me.TxFileCpyMsg7.Text = "26"
        Me.TxFileCpyMsg7.Visible = False
        '
        'TxFileCpyMsg6
        '
        Me.TxFileCpyMsg6.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TxFileCpyMsg6.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxFileCpyMsg6.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxFileCpyMsg6.HideSelection = False
        Me.TxFileCpyMsg6.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxFileCpyMsg6.Location = New System.Drawing.Point(626, 187)
        Me.TxFileCpyMsg6.MaxLength = 30
        Me.TxFileCpyMsg6.Name = "TxFileCpyMsg6"
        Me.TxFileCpyMsg6.Size = New System.Drawing.Size(197, 16)
        Me.TxFileCpyMsg6.TabIndex = 26
        Me.TxFileCpyMsg6.Text = "26"
        Me.TxFileCpyMsg6.Visible = False
        '
        'TxFileCpyMsg5
        '
        Me.TxFileCpyMsg5.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TxFileCpyMsg5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxFileCpyMsg5.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxFileCpyMsg5.HideSelection = False
        Me.TxFileCpyMsg5.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxFileCpyMsg5.Location = New System.Drawing.Point(626, 158)
        Me.TxFileCpyMsg5.MaxLength = 30
        Me.TxFileCpyMsg5.Name = "TxFileCpyMsg5"
        Me.TxFileCpyMsg5.Size = New System.Drawing.Size(197, 16)
        Me.TxFileCpyMsg5.TabIndex = 25
        Me.TxFileCpyMsg5.Text = "26"
        Me.TxFileCpyMsg5.Visible = False
        '
        'TxFileCpyMsg4
        '
        Me.TxFileCpyMsg4.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TxFileCpyMsg4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxFileCpyMsg4.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxFileCpyMsg4.HideSelection = False
        Me.TxFileCpyMsg4.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxFileCpyMsg4.Location = New System.Drawing.Point(626, 129)
        Me.TxFileCpyMsg4.MaxLength = 30
        Me.TxFileCpyMsg4.Name = "TxFileCpyMsg4"
        Me.TxFileCpyMsg4.Size = New System.Drawing.Size(197, 16)
        Me.TxFileCpyMsg4.TabIndex = 24
        Me.TxFileCpyMsg4.Text = "26"
        Me.TxFileCpyMsg4.Visible = False
        '
        'TxFileCpyMsg3
        '
        Me.TxFileCpyMsg3.AcceptsReturn = True
        Me.TxFileCpyMsg3.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TxFileCpyMsg3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxFileCpyMsg3.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxFileCpyMsg3.HideSelection = False
        Me.TxFileCpyMsg3.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxFileCpyMsg3.Location = New System.Drawing.Point(626, 102)
        Me.TxFileCpyMsg3.MaxLength = 30
        Me.TxFileCpyMsg3.Name = "TxFileCpyMsg3"
        Me.TxFileCpyMsg3.Size = New System.Drawing.Size(197, 16)
        Me.TxFileCpyMsg3.TabIndex = 23
        Me.TxFileCpyMsg3.Text = "26"
        Me.TxFileCpyMsg3.Visible = False
        '
        'TxFileCpyMsg1
        '
        Me.TxFileCpyMsg1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TxFileCpyMsg1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxFileCpyMsg1.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxFileCpyMsg1.HideSelection = False
        Me.TxFileCpyMsg1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxFileCpyMsg1.Location = New System.Drawing.Point(626, 47)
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
        Me.TxFileCpyMsg2.Location = New System.Drawing.Point(626, 76)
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
        Me.TxFileCount7.Location = New System.Drawing.Point(521, 212)
        Me.TxFileCount7.MaxLength = 30
        Me.TxFileCount7.Name = "TxFileCount7"
        Me.TxFileCount7.Size = New System.Drawing.Size(100, 16)
        Me.TxFileCount7.TabIndex = 20
        Me.TxFileCount7.Text = "26"
        Me.TxFileCount7.Visible = False
        '
        'TxFileCount6
        '
        Me.TxFileCount6.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TxFileCount6.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxFileCount6.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxFileCount6.HideSelection = False
        Me.TxFileCount6.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxFileCount6.Location = New System.Drawing.Point(521, 187)
        Me.TxFileCount6.MaxLength = 30
        Me.TxFileCount6.Name = "TxFileCount6"
        Me.TxFileCount6.Size = New System.Drawing.Size(100, 16)
        Me.TxFileCount6.TabIndex = 19
        Me.TxFileCount6.Text = "26"
        Me.TxFileCount6.Visible = False
        '
        'TxFileCount5
        '
        Me.TxFileCount5.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TxFileCount5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxFileCount5.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxFileCount5.HideSelection = False
        Me.TxFileCount5.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxFileCount5.Location = New System.Drawing.Point(521, 158)
        Me.TxFileCount5.MaxLength = 30
        Me.TxFileCount5.Name = "TxFileCount5"
        Me.TxFileCount5.Size = New System.Drawing.Size(100, 16)
        Me.TxFileCount5.TabIndex = 18
        Me.TxFileCount5.Text = "26"
        Me.TxFileCount5.Visible = False
        '
        'TxFileCount4
        '
        Me.TxFileCount4.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TxFileCount4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxFileCount4.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxFileCount4.HideSelection = False
        Me.TxFileCount4.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxFileCount4.Location = New System.Drawing.Point(521, 129)
        Me.TxFileCount4.MaxLength = 30
        Me.TxFileCount4.Name = "TxFileCount4"
        Me.TxFileCount4.Size = New System.Drawing.Size(100, 16)
        Me.TxFileCount4.TabIndex = 17
        Me.TxFileCount4.Text = "26"
        Me.TxFileCount4.Visible = False
        '
        'TxFileCount3
        '
        Me.TxFileCount3.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TxFileCount3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxFileCount3.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxFileCount3.HideSelection = False
        Me.TxFileCount3.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxFileCount3.Location = New System.Drawing.Point(521, 102)
        Me.TxFileCount3.MaxLength = 30
        Me.TxFileCount3.Name = "TxFileCount3"
        Me.TxFileCount3.Size = New System.Drawing.Size(100, 16)
        Me.TxFileCount3.TabIndex = 16
        Me.TxFileCount3.Text = "26"
        Me.TxFileCount3.Visible = False
        '
        'TxFileCount1
        '
        Me.TxFileCount1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TxFileCount1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxFileCount1.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxFileCount1.HideSelection = False
        Me.TxFileCount1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxFileCount1.Location = New System.Drawing.Point(521, 47)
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
        Me.TxFileCount2.Location = New System.Drawing.Point(521, 76)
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
        Me.TxFileName7.Location = New System.Drawing.Point(254, 209)
        Me.TxFileName7.MaxLength = 30
        Me.TxFileName7.Name = "TxFileName7"
        Me.TxFileName7.Size = New System.Drawing.Size(261, 23)
        Me.TxFileName7.TabIndex = 13
        Me.TxFileName7.Text = "26"
        Me.TxFileName7.Visible = False
        '
        'TxFileName6
        '
        Me.TxFileName6.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxFileName6.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxFileName6.Location = New System.Drawing.Point(254, 183)
        Me.TxFileName6.MaxLength = 30
        Me.TxFileName6.Name = "TxFileName6"
        Me.TxFileName6.Size = New System.Drawing.Size(261, 23)
        Me.TxFileName6.TabIndex = 12
        Me.TxFileName6.Text = "26"
        Me.TxFileName6.Visible = False
        '
        'TxFileName5
        '
        Me.TxFileName5.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxFileName5.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxFileName5.Location = New System.Drawing.Point(254, 154)
        Me.TxFileName5.MaxLength = 30
        Me.TxFileName5.Name = "TxFileName5"
        Me.TxFileName5.Size = New System.Drawing.Size(261, 23)
        Me.TxFileName5.TabIndex = 11
        Me.TxFileName5.Text = "26"
        Me.TxFileName5.Visible = False
        '
        'TxFileName4
        '
        Me.TxFileName4.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxFileName4.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxFileName4.Location = New System.Drawing.Point(254, 126)
        Me.TxFileName4.MaxLength = 30
        Me.TxFileName4.Name = "TxFileName4"
        Me.TxFileName4.Size = New System.Drawing.Size(261, 23)
        Me.TxFileName4.TabIndex = 10
        Me.TxFileName4.Text = "26"
        Me.TxFileName4.Visible = False
        '
        'TxFileName3
        '
        Me.TxFileName3.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxFileName3.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxFileName3.Location = New System.Drawing.Point(254, 98)
        Me.TxFileName3.MaxLength = 30
        Me.TxFileName3.Name = "TxFileName3"
        Me.TxFileName3.Size = New System.Drawing.Size(261, 23)
        Me.TxFileName3.TabIndex = 9
        Me.TxFileName3.Text = "26"
        Me.TxFileName3.Visible = False
        '
        'TxFileName2
        '
        Me.TxFileName2.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxFileName2.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxFileName2.Location = New System.Drawing.Point(254, 72)
        Me.TxFileName2.MaxLength = 30
        Me.TxFileName2.Name = "TxFileName2"
        Me.TxFileName2.Size = New System.Drawing.Size(261, 23)
        Me.TxFileName2.TabIndex = 8
        Me.TxFileName2.Text = "26"
        '
        'TxFileName1
        '
        Me.TxFileName1.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxFileName1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxFileName1.Location = New System.Drawing.Point(254, 44)
        Me.TxFileName1.MaxLength = 30
        Me.TxFileName1.Name = "TxFileName1"
        Me.TxFileName1.Size = New System.Drawing.Size(261, 23)
        Me.TxFileName1.TabIndex = 7
        Me.TxFileName1.Text = "26"
        '
        'CheckBox7
        '
        Me.CheckBox7.AutoSize = True
        Me.CheckBox7.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckBox7.Location = New System.Drawing.Point(20, 212)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Size = New System.Drawing.Size(193, 20)
        Me.CheckBox7.TabIndex = 6
        Me.CheckBox7.Text = "ｘｘｘｘｘマスタ (ｘｘｘｘ500.tbl)"
        Me.CheckBox7.UseVisualStyleBackColor = True
        Me.CheckBox7.Visible = False
        '
        'CheckBox6
        '
        Me.CheckBox6.AutoSize = True
        Me.CheckBox6.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckBox6.Location = New System.Drawing.Point(20, 186)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(193, 20)
        Me.CheckBox6.TabIndex = 5
        Me.CheckBox6.Text = "ｘｘｘｘｘマスタ (ｘｘｘｘ500.tbl)"
        Me.CheckBox6.UseVisualStyleBackColor = True
        Me.CheckBox6.Visible = False
        '
        'CheckBox5
        '
        Me.CheckBox5.AutoSize = True
        Me.CheckBox5.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckBox5.Location = New System.Drawing.Point(20, 157)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(193, 20)
        Me.CheckBox5.TabIndex = 4
        Me.CheckBox5.Text = "ｘｘｘｘｘマスタ (ｘｘｘｘ500.tbl)"
        Me.CheckBox5.UseVisualStyleBackColor = True
        Me.CheckBox5.Visible = False
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckBox4.Location = New System.Drawing.Point(20, 128)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(193, 20)
        Me.CheckBox4.TabIndex = 3
        Me.CheckBox4.Text = "ｘｘｘｘｘマスタ (ｘｘｘｘ500.tbl)"
        Me.CheckBox4.UseVisualStyleBackColor = True
        Me.CheckBox4.Visible = False
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckBox3.Location = New System.Drawing.Point(20, 98)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(193, 20)
        Me.CheckBox3.TabIndex = 2
        Me.CheckBox3.Text = "ｘｘｘｘｘマスタ (ｘｘｘｘ500.tbl)"
        Me.CheckBox3.UseVisualStyleBackColor = True
        Me.CheckBox3.Visible = False
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckBox2.Location = New System.Drawing.Point(20, 72)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(219, 20)
        Me.CheckBox2.TabIndex = 1
        Me.CheckBox2.Text = "会計管理マスタ (KAIK500.tbl)"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckBox1.Location = New System.Drawing.Point(20, 45)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(228, 22)
        Me.CheckBox1.TabIndex = 0
        Me.CheckBox1.Text = "会計科目マスタ (HYBK500.tbl)"
        Me.CheckBox1.UseCompatibleTextRendering = True
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(916, 490)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(80, 40)
        Me.Button12.TabIndex = 62
        Me.Button12.TabStop = False
        Me.Button12.Text = "実　行"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.Enabled = False
        Me.Button11.Location = New System.Drawing.Point(837, 490)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(80, 40)
        Me.Button11.TabIndex = 61
        Me.Button11.TabStop = False
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.Enabled = False
        Me.Button10.Location = New System.Drawing.Point(758, 490)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(80, 40)
        Me.Button10.TabIndex = 60
        Me.Button10.TabStop = False
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Enabled = False
        Me.Button9.Location = New System.Drawing.Point(679, 490)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(80, 40)
        Me.Button9.TabIndex = 59
        Me.Button9.TabStop = False
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(579, 490)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(80, 40)
        Me.Button8.TabIndex = 58
        Me.Button8.TabStop = False
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Enabled = False
        Me.Button7.Location = New System.Drawing.Point(500, 490)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(80, 40)
        Me.Button7.TabIndex = 57
        Me.Button7.TabStop = False
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Enabled = False
        Me.Button6.Location = New System.Drawing.Point(421, 490)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(80, 40)
        Me.Button6.TabIndex = 56
        Me.Button6.TabStop = False
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Enabled = False
        Me.Button5.Location = New System.Drawing.Point(342, 490)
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
        Me.Button15.Location = New System.Drawing.Point(2, 490)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(80, 40)
        Me.Button15.TabIndex = 51
        Me.Button15.TabStop = False
        Me.Button15.Text = "終了"
        Me.Button15.UseVisualStyleBackColor = True
        '
        'txt年度
        '
        Me.txt年度.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt年度.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt年度.Location = New System.Drawing.Point(776, 62)
        Me.txt年度.MaxLength = 50
        Me.txt年度.Name = "txt年度"
        Me.txt年度.Size = New System.Drawing.Size(23, 23)
        Me.txt年度.TabIndex = 63
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(733, 66)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(37, 15)
        Me.Label1.TabIndex = 64
        Me.Label1.Text = "年度"
        '
        'TLfrmMasterCsvInput20
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(998, 532)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txt年度)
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
        Me.Name = "frmMasterCsvInput"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "会計選択"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents TxFilePath As Melnezo.TextBoxEx
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox7 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents TxFileName7 As Melnezo.TextBoxEx
    Friend WithEvents TxFileName6 As Melnezo.TextBoxEx
    Friend WithEvents TxFileName5 As Melnezo.TextBoxEx
    Friend WithEvents TxFileName4 As Melnezo.TextBoxEx
    Friend WithEvents TxFileName3 As Melnezo.TextBoxEx
    Friend WithEvents TxFileName2 As Melnezo.TextBoxEx
    Friend WithEvents TxFileName1 As Melnezo.TextBoxEx
    Friend WithEvents TxFileCount2 As Melnezo.TextBoxEx
    Friend WithEvents TxFileCount7 As Melnezo.TextBoxEx
    Friend WithEvents TxFileCount6 As Melnezo.TextBoxEx
    Friend WithEvents TxFileCount5 As Melnezo.TextBoxEx
    Friend WithEvents TxFileCount4 As Melnezo.TextBoxEx
    Friend WithEvents TxFileCount3 As Melnezo.TextBoxEx
    Friend WithEvents TxFileCount1 As Melnezo.TextBoxEx
    Friend WithEvents TxFileCpyMsg7 As Melnezo.TextBoxEx
    Friend WithEvents TxFileCpyMsg6 As Melnezo.TextBoxEx
    Friend WithEvents TxFileCpyMsg5 As Melnezo.TextBoxEx
    Friend WithEvents TxFileCpyMsg4 As Melnezo.TextBoxEx
    Friend WithEvents TxFileCpyMsg3 As Melnezo.TextBoxEx
    Friend WithEvents TxFileCpyMsg1 As Melnezo.TextBoxEx
    Friend WithEvents TxFileCpyMsg2 As Melnezo.TextBoxEx
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Protected WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txt年度 As Melnezo.TextBoxEx
    Friend WithEvents Label1 As System.Windows.Forms.Label

End Class
