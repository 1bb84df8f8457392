<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrnDaichoTiku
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrnDaichoTiku))
        Me.btnExec = New System.Windows.Forms.Button()
        Me.btnEnd = New System.Windows.Forms.Button()
        Me.PrintControl1 = New Musashi.RprtNET.PrintControl()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtGakunen = New SpNounyukin.TextBoxEx()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtKumi = New SpNounyukin.TextBoxEx()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtBango = New SpNounyukin.TextBoxEx()
        Me.CBChoshu = New System.Windows.Forms.CheckBox()
        Me.LblChikuMei = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtChikuCd = New SpNounyukin.TextBoxEx()
        Me.LblKbn = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.CmbKbn = New System.Windows.Forms.ComboBox()
        Me.SuspendLayout()
        '
        'btnExec
        '
        Me.btnExec.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnExec.Location = New System.Drawing.Point(313, 227)
        Me.btnExec.Name = "btnExec"
        Me.btnExec.Size = New System.Drawing.Size(95, 32)
        Me.btnExec.TabIndex = 3
        Me.btnExec.Text = "印　刷"
        Me.btnExec.UseVisualStyleBackColor = True
        '
        'btnEnd
        '
        Me.btnEnd.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnEnd.Location = New System.Drawing.Point(414, 227)
        Me.btnEnd.Name = "btnEnd"
        Me.btnEnd.Size = New System.Drawing.Size(95, 32)
        Me.btnEnd.TabIndex = 4
        Me.btnEnd.Text = "終　了"
        Me.btnEnd.UseVisualStyleBackColor = True
        '
        'PrintControl1
        '
        '
        'PrintDocument1
        '
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Document = Me.PrintDocument1
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.Visible = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Blue
        Me.Label3.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(123, 78)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(66, 22)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "学　年"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.Location = New System.Drawing.Point(69, 30)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(385, 190)
        Me.Label6.TabIndex = 15
        '
        'TxtGakunen
        '
        Me.TxtGakunen.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtGakunen.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtGakunen.Location = New System.Drawing.Point(196, 77)
        Me.TxtGakunen.MaxLength = 2
        Me.TxtGakunen.Name = "TxtGakunen"
        Me.TxtGakunen.Size = New System.Drawing.Size(41, 22)
        Me.TxtGakunen.TabIndex = 0
        Me.TxtGakunen.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Blue
        Me.Label1.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(123, 112)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(66, 22)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "組"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtKumi
        '
        Me.TxtKumi.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtKumi.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtKumi.Location = New System.Drawing.Point(196, 111)
        Me.TxtKumi.MaxLength = 2
        Me.TxtKumi.Name = "TxtKumi"
        Me.TxtKumi.Size = New System.Drawing.Size(41, 22)
        Me.TxtKumi.TabIndex = 1
        Me.TxtKumi.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Blue
        Me.Label2.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(123, 145)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(66, 22)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "番号"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtBango
        '
        Me.TxtBango.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtBango.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtBango.Location = New System.Drawing.Point(196, 144)
        Me.TxtBango.MaxLength = 2
        Me.TxtBango.Name = "TxtBango"
        Me.TxtBango.Size = New System.Drawing.Size(41, 22)
        Me.TxtBango.TabIndex = 2
        Me.TxtBango.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CBChoshu
        '
        Me.CBChoshu.AutoSize = True
        Me.CBChoshu.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CBChoshu.Location = New System.Drawing.Point(313, 88)
        Me.CBChoshu.Name = "CBChoshu"
        Me.CBChoshu.Size = New System.Drawing.Size(126, 19)
        Me.CBChoshu.TabIndex = 20
        Me.CBChoshu.Text = "徴収額のみ印字"
        Me.CBChoshu.UseVisualStyleBackColor = True
        '
        'LblChikuMei
        '
        Me.LblChikuMei.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LblChikuMei.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblChikuMei.Location = New System.Drawing.Point(241, 47)
        Me.LblChikuMei.Name = "LblChikuMei"
        Me.LblChikuMei.Size = New System.Drawing.Size(112, 22)
        Me.LblChikuMei.TabIndex = 64
        Me.LblChikuMei.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Blue
        Me.Label4.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(122, 47)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(66, 22)
        Me.Label4.TabIndex = 63
        Me.Label4.Text = "地　区"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtChikuCd
        '
        Me.TxtChikuCd.BackColor = System.Drawing.Color.Yellow
        Me.TxtChikuCd.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtChikuCd.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtChikuCd.Location = New System.Drawing.Point(196, 47)
        Me.TxtChikuCd.MaxLength = 3
        Me.TxtChikuCd.Name = "TxtChikuCd"
        Me.TxtChikuCd.Size = New System.Drawing.Size(41, 22)
        Me.TxtChikuCd.TabIndex = 62
        Me.TxtChikuCd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LblKbn
        '
        Me.LblKbn.AutoSize = True
        Me.LblKbn.Location = New System.Drawing.Point(289, 185)
        Me.LblKbn.Name = "LblKbn"
        Me.LblKbn.Size = New System.Drawing.Size(11, 12)
        Me.LblKbn.TabIndex = 77
        Me.LblKbn.Text = "0"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Blue
        Me.Label10.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(122, 179)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(66, 22)
        Me.Label10.TabIndex = 76
        Me.Label10.Text = "徴収区分"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CmbKbn
        '
        Me.CmbKbn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbKbn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmbKbn.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmbKbn.FormattingEnabled = True
        Me.CmbKbn.Location = New System.Drawing.Point(195, 179)
        Me.CmbKbn.Name = "CmbKbn"
        Me.CmbKbn.Size = New System.Drawing.Size(89, 23)
        Me.CmbKbn.TabIndex = 75
        '
        'frmPrnDaichoTiku
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(521, 267)
        Me.Controls.Add(Me.LblKbn)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.CmbKbn)
        Me.Controls.Add(Me.LblChikuMei)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TxtChikuCd)
        Me.Controls.Add(Me.CBChoshu)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtBango)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TxtKumi)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TxtGakunen)
        Me.Controls.Add(Me.btnEnd)
        Me.Controls.Add(Me.btnExec)
        Me.Controls.Add(Me.Label6)
        Me.Name = "frmPrnDaichoTiku"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "印刷条件"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnExec As System.Windows.Forms.Button
    Friend WithEvents btnEnd As System.Windows.Forms.Button
    Friend WithEvents PrintControl1 As Musashi.RprtNET.PrintControl
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtGakunen As SpNounyukin.TextBoxEx
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtKumi As SpNounyukin.TextBoxEx
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtBango As SpNounyukin.TextBoxEx
    Friend WithEvents CBChoshu As System.Windows.Forms.CheckBox
    Friend WithEvents LblChikuMei As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtChikuCd As SpNounyukin.TextBoxEx
    Friend WithEvents LblKbn As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents CmbKbn As System.Windows.Forms.ComboBox
End Class
