<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSeisan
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
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Lbl金額 = New System.Windows.Forms.Label()
        Me.DDgvEx1 = New DDgvEx()
        Me.Txt05Riyu = New TextBoxEx()
        Me.Txt04JIdo = New TextBoxEx()
        Me.Txt03Renraku = New TextBoxEx()
        Me.Txt02Msg = New TextBoxEx()
        Me.Txt01Hyodai = New TextBoxEx()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        CType(Me.DDgvEx1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button4
        '
        Me.Button4.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button4.Location = New System.Drawing.Point(953, 330)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(119, 32)
        Me.Button4.TabIndex = 11
        Me.Button4.Text = "終　了"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button5.Location = New System.Drawing.Point(953, 20)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(119, 32)
        Me.Button5.TabIndex = 10
        Me.Button5.Text = "メッセージ保存"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Blue
        Me.Label1.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(85, 39)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(113, 22)
        Me.Label1.TabIndex = 30
        Me.Label1.Text = "表題"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Blue
        Me.Label2.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(85, 73)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(113, 22)
        Me.Label2.TabIndex = 32
        Me.Label2.Text = "メッセージ *"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Blue
        Me.Label3.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(85, 173)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(113, 22)
        Me.Label3.TabIndex = 63
        Me.Label3.Text = "連絡先"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Red
        Me.Label4.Location = New System.Drawing.Point(448, 146)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(324, 15)
        Me.Label4.TabIndex = 64
        Me.Label4.Text = "＊　改行は、CTRLキーとENTERキーで出来ます。"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Green
        Me.Label5.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(205, 253)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(113, 22)
        Me.Label5.TabIndex = 65
        Me.Label5.Text = "児童"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.Location = New System.Drawing.Point(53, 20)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(839, 197)
        Me.Label6.TabIndex = 66
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Green
        Me.Label7.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(205, 286)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(113, 22)
        Me.Label7.TabIndex = 67
        Me.Label7.Text = "精算理由"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Green
        Me.Label8.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(205, 365)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(113, 22)
        Me.Label8.TabIndex = 70
        Me.Label8.Text = "内訳"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button1.Location = New System.Drawing.Point(953, 292)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(119, 32)
        Me.Button1.TabIndex = 72
        Me.Button1.Text = "印　刷"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Green
        Me.Label9.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(670, 559)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(86, 22)
        Me.Label9.TabIndex = 74
        Me.Label9.Text = "合計"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl金額
        '
        Me.Lbl金額.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Lbl金額.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lbl金額.ForeColor = System.Drawing.Color.Black
        Me.Lbl金額.Location = New System.Drawing.Point(772, 559)
        Me.Lbl金額.Name = "Lbl金額"
        Me.Lbl金額.Size = New System.Drawing.Size(120, 22)
        Me.Lbl金額.TabIndex = 75
        Me.Lbl金額.Text = "0"
        Me.Lbl金額.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DDgvEx1
        '
        Me.DDgvEx1.AllowUserToAddRows = False
        Me.DDgvEx1.AllowUserToDeleteRows = False
        Me.DDgvEx1.AllowUserToResizeColumns = False
        Me.DDgvEx1.AllowUserToResizeRows = False
        Me.DDgvEx1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DDgvEx1.Location = New System.Drawing.Point(324, 365)
        Me.DDgvEx1.Name = "DDgvEx1"
        Me.DDgvEx1.RowTemplate.Height = 21
        Me.DDgvEx1.Size = New System.Drawing.Size(568, 187)
        Me.DDgvEx1.TabIndex = 71
        '
        'Txt05Riyu
        '
        Me.Txt05Riyu.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt05Riyu.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Txt05Riyu.Location = New System.Drawing.Point(324, 285)
        Me.Txt05Riyu.MaxLength = 300
        Me.Txt05Riyu.Multiline = True
        Me.Txt05Riyu.Name = "Txt05Riyu"
        Me.Txt05Riyu.Size = New System.Drawing.Size(568, 59)
        Me.Txt05Riyu.TabIndex = 69
        '
        'Txt04JIdo
        '
        Me.Txt04JIdo.BackColor = System.Drawing.Color.Yellow
        Me.Txt04JIdo.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt04JIdo.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Txt04JIdo.Location = New System.Drawing.Point(324, 252)
        Me.Txt04JIdo.MaxLength = 100
        Me.Txt04JIdo.Name = "Txt04JIdo"
        Me.Txt04JIdo.Size = New System.Drawing.Size(179, 23)
        Me.Txt04JIdo.TabIndex = 68
        '
        'Txt03Renraku
        '
        Me.Txt03Renraku.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt03Renraku.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Txt03Renraku.Location = New System.Drawing.Point(204, 173)
        Me.Txt03Renraku.MaxLength = 70
        Me.Txt03Renraku.Name = "Txt03Renraku"
        Me.Txt03Renraku.Size = New System.Drawing.Size(568, 23)
        Me.Txt03Renraku.TabIndex = 3
        '
        'Txt02Msg
        '
        Me.Txt02Msg.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt02Msg.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Txt02Msg.Location = New System.Drawing.Point(204, 73)
        Me.Txt02Msg.MaxLength = 300
        Me.Txt02Msg.Multiline = True
        Me.Txt02Msg.Name = "Txt02Msg"
        Me.Txt02Msg.Size = New System.Drawing.Size(568, 70)
        Me.Txt02Msg.TabIndex = 1
        '
        'Txt01Hyodai
        '
        Me.Txt01Hyodai.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt01Hyodai.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Txt01Hyodai.Location = New System.Drawing.Point(204, 39)
        Me.Txt01Hyodai.MaxLength = 100
        Me.Txt01Hyodai.Name = "Txt01Hyodai"
        Me.Txt01Hyodai.Size = New System.Drawing.Size(568, 23)
        Me.Txt01Hyodai.TabIndex = 0
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Red
        Me.Label10.Location = New System.Drawing.Point(646, 347)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(184, 13)
        Me.Label10.TabIndex = 76
        Me.Label10.Text = "＊　必要額に入力してください。"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Red
        Me.Label11.Location = New System.Drawing.Point(518, 259)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(411, 13)
        Me.Label11.TabIndex = 77
        Me.Label11.Text = "←　ダブルクリックすると児童一覧を表示します。児童を選択してください。"
        '
        'frmSeisan
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1084, 592)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Lbl金額)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.DDgvEx1)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Txt05Riyu)
        Me.Controls.Add(Me.Txt04JIdo)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Txt03Renraku)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Txt02Msg)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Txt01Hyodai)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Label6)
        Me.Name = "frmSeisan"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "精算処理"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.DDgvEx1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Txt01Hyodai As SpNounyukin.TextBoxEx
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Txt02Msg As SpNounyukin.TextBoxEx
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Txt03Renraku As SpNounyukin.TextBoxEx
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Txt04JIdo As SpNounyukin.TextBoxEx
    Friend WithEvents Txt05Riyu As SpNounyukin.TextBoxEx
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents DDgvEx1 As SpNounyukin.DDgvEx
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Lbl金額 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
End Class
