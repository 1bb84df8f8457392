<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMstTokusoku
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
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Txt25Naiyo = New TextBoxEx()
        Me.Txt24Houhou = New TextBoxEx()
        Me.Txt23Renraku = New TextBoxEx()
        Me.Txt22Biko = New TextBoxEx()
        Me.Txt22Msg = New TextBoxEx()
        Me.Txt21Hyodai = New TextBoxEx()
        Me.Txt03Renraku = New TextBoxEx()
        Me.Txt02Biko = New TextBoxEx()
        Me.Txt02Msg = New TextBoxEx()
        Me.Txt01Hyodai = New TextBoxEx()
        Me.SuspendLayout()
        '
        'Button4
        '
        Me.Button4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button4.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button4.Location = New System.Drawing.Point(1094, 23)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(78, 32)
        Me.Button4.TabIndex = 11
        Me.Button4.Text = "終　了"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button5.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button5.Location = New System.Drawing.Point(1011, 23)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(77, 32)
        Me.Button5.TabIndex = 10
        Me.Button5.Text = "更　新"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Blue
        Me.Label1.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(182, 23)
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
        Me.Label2.Location = New System.Drawing.Point(182, 57)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(113, 22)
        Me.Label2.TabIndex = 32
        Me.Label2.Text = "メッセージ *"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Blue
        Me.Label16.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.White
        Me.Label16.Location = New System.Drawing.Point(182, 133)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(113, 22)
        Me.Label16.TabIndex = 62
        Me.Label16.Text = "備考 *"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Blue
        Me.Label3.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(182, 209)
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
        Me.Label4.Location = New System.Drawing.Point(638, 613)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(324, 15)
        Me.Label4.TabIndex = 64
        Me.Label4.Text = "＊　改行は、CTRLキーとENTERキーで出来ます。"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Blue
        Me.Label5.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(182, 582)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(113, 22)
        Me.Label5.TabIndex = 72
        Me.Label5.Text = "連絡先"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Blue
        Me.Label6.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(182, 460)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(113, 22)
        Me.Label6.TabIndex = 71
        Me.Label6.Text = "備考 *"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Blue
        Me.Label7.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(182, 283)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(113, 22)
        Me.Label7.TabIndex = 70
        Me.Label7.Text = "メッセージ *"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Blue
        Me.Label8.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(182, 255)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(113, 22)
        Me.Label8.TabIndex = 69
        Me.Label8.Text = "表題"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Blue
        Me.Label9.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(37, 23)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(122, 208)
        Me.Label9.TabIndex = 73
        Me.Label9.Text = "口座振替(再)"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Blue
        Me.Label10.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(37, 256)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(122, 362)
        Me.Label10.TabIndex = 74
        Me.Label10.Text = "督促状"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Blue
        Me.Label11.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(182, 396)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(113, 22)
        Me.Label11.TabIndex = 76
        Me.Label11.Text = "納入方法 *"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Blue
        Me.Label12.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Location = New System.Drawing.Point(182, 369)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(113, 22)
        Me.Label12.TabIndex = 78
        Me.Label12.Text = "未納内容"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Txt25Naiyo
        '
        Me.Txt25Naiyo.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt25Naiyo.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Txt25Naiyo.Location = New System.Drawing.Point(301, 369)
        Me.Txt25Naiyo.MaxLength = 100
        Me.Txt25Naiyo.Name = "Txt25Naiyo"
        Me.Txt25Naiyo.Size = New System.Drawing.Size(568, 23)
        Me.Txt25Naiyo.TabIndex = 77
        '
        'Txt24Houhou
        '
        Me.Txt24Houhou.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt24Houhou.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Txt24Houhou.Location = New System.Drawing.Point(301, 396)
        Me.Txt24Houhou.MaxLength = 100
        Me.Txt24Houhou.Multiline = True
        Me.Txt24Houhou.Name = "Txt24Houhou"
        Me.Txt24Houhou.Size = New System.Drawing.Size(568, 59)
        Me.Txt24Houhou.TabIndex = 75
        '
        'Txt23Renraku
        '
        Me.Txt23Renraku.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt23Renraku.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Txt23Renraku.Location = New System.Drawing.Point(301, 582)
        Me.Txt23Renraku.MaxLength = 70
        Me.Txt23Renraku.Name = "Txt23Renraku"
        Me.Txt23Renraku.Size = New System.Drawing.Size(568, 23)
        Me.Txt23Renraku.TabIndex = 7
        '
        'Txt22Biko
        '
        Me.Txt22Biko.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt22Biko.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Txt22Biko.Location = New System.Drawing.Point(301, 460)
        Me.Txt22Biko.MaxLength = 300
        Me.Txt22Biko.Multiline = True
        Me.Txt22Biko.Name = "Txt22Biko"
        Me.Txt22Biko.Size = New System.Drawing.Size(568, 118)
        Me.Txt22Biko.TabIndex = 6
        '
        'Txt22Msg
        '
        Me.Txt22Msg.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt22Msg.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Txt22Msg.Location = New System.Drawing.Point(301, 283)
        Me.Txt22Msg.MaxLength = 300
        Me.Txt22Msg.Multiline = True
        Me.Txt22Msg.Name = "Txt22Msg"
        Me.Txt22Msg.Size = New System.Drawing.Size(568, 82)
        Me.Txt22Msg.TabIndex = 5
        '
        'Txt21Hyodai
        '
        Me.Txt21Hyodai.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt21Hyodai.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Txt21Hyodai.Location = New System.Drawing.Point(301, 255)
        Me.Txt21Hyodai.MaxLength = 100
        Me.Txt21Hyodai.Name = "Txt21Hyodai"
        Me.Txt21Hyodai.Size = New System.Drawing.Size(568, 23)
        Me.Txt21Hyodai.TabIndex = 4
        '
        'Txt03Renraku
        '
        Me.Txt03Renraku.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt03Renraku.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Txt03Renraku.Location = New System.Drawing.Point(301, 209)
        Me.Txt03Renraku.MaxLength = 70
        Me.Txt03Renraku.Name = "Txt03Renraku"
        Me.Txt03Renraku.Size = New System.Drawing.Size(568, 23)
        Me.Txt03Renraku.TabIndex = 3
        '
        'Txt02Biko
        '
        Me.Txt02Biko.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt02Biko.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Txt02Biko.Location = New System.Drawing.Point(301, 133)
        Me.Txt02Biko.MaxLength = 300
        Me.Txt02Biko.Multiline = True
        Me.Txt02Biko.Name = "Txt02Biko"
        Me.Txt02Biko.Size = New System.Drawing.Size(568, 70)
        Me.Txt02Biko.TabIndex = 2
        '
        'Txt02Msg
        '
        Me.Txt02Msg.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt02Msg.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Txt02Msg.Location = New System.Drawing.Point(301, 57)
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
        Me.Txt01Hyodai.Location = New System.Drawing.Point(301, 23)
        Me.Txt01Hyodai.MaxLength = 100
        Me.Txt01Hyodai.Name = "Txt01Hyodai"
        Me.Txt01Hyodai.Size = New System.Drawing.Size(568, 23)
        Me.Txt01Hyodai.TabIndex = 0
        '
        'frmMstTokusoku
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1184, 633)
        Me.Controls.Add(Me.Txt25Naiyo)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Txt24Houhou)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Txt23Renraku)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Txt22Biko)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Txt22Msg)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Txt21Hyodai)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Txt03Renraku)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Txt02Biko)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Txt02Msg)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Txt01Hyodai)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button4)
        Me.Name = "frmMstTokusoku"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "督促状メッセージ"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Txt01Hyodai As TextBoxEx
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Txt02Msg As TextBoxEx
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Txt02Biko As TextBoxEx
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Txt03Renraku As TextBoxEx
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Txt23Renraku As TextBoxEx
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Txt22Biko As TextBoxEx
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Txt22Msg As TextBoxEx
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Txt21Hyodai As TextBoxEx
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Txt24Houhou As TextBoxEx
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Txt25Naiyo As TextBoxEx
    Friend WithEvents Label12 As System.Windows.Forms.Label
End Class
