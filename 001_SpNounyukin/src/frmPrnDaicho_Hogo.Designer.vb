<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrnDaicho_Hogo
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrnDaicho_Hogo))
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
        Me.LblKbn = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.CmbKbn = New System.Windows.Forms.ComboBox()
        Me.SuspendLayout()
        '
        'btnExec
        '
        Me.btnExec.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnExec.Location = New System.Drawing.Point(313, 185)
        Me.btnExec.Name = "btnExec"
        Me.btnExec.Size = New System.Drawing.Size(95, 32)
        Me.btnExec.TabIndex = 3
        Me.btnExec.Text = "印　刷"
        Me.btnExec.UseVisualStyleBackColor = True
        '
        'btnEnd
        '
        Me.btnEnd.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnEnd.Location = New System.Drawing.Point(414, 185)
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
        Me.Label3.Location = New System.Drawing.Point(123, 38)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(66, 22)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "学　年"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.Location = New System.Drawing.Point(69, 21)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(385, 157)
        Me.Label6.TabIndex = 15
        '
        'TxtGakunen
        '
        Me.TxtGakunen.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtGakunen.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtGakunen.Location = New System.Drawing.Point(195, 38)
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
        Me.Label1.Location = New System.Drawing.Point(123, 72)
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
        Me.TxtKumi.Location = New System.Drawing.Point(195, 72)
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
        Me.Label2.Location = New System.Drawing.Point(123, 105)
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
        Me.TxtBango.Location = New System.Drawing.Point(195, 105)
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
        Me.CBChoshu.Location = New System.Drawing.Point(313, 41)
        Me.CBChoshu.Name = "CBChoshu"
        Me.CBChoshu.Size = New System.Drawing.Size(126, 19)
        Me.CBChoshu.TabIndex = 20
        Me.CBChoshu.Text = "徴収額のみ印字"
        Me.CBChoshu.UseVisualStyleBackColor = True
        '
        'LblKbn
        '
        Me.LblKbn.AutoSize = True
        Me.LblKbn.Location = New System.Drawing.Point(289, 148)
        Me.LblKbn.Name = "LblKbn"
        Me.LblKbn.Size = New System.Drawing.Size(11, 12)
        Me.LblKbn.TabIndex = 74
        Me.LblKbn.Text = "0"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Blue
        Me.Label10.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(122, 142)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(66, 22)
        Me.Label10.TabIndex = 73
        Me.Label10.Text = "徴収区分"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CmbKbn
        '
        Me.CmbKbn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbKbn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmbKbn.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmbKbn.FormattingEnabled = True
        Me.CmbKbn.Location = New System.Drawing.Point(195, 142)
        Me.CmbKbn.Name = "CmbKbn"
        Me.CmbKbn.Size = New System.Drawing.Size(89, 23)
        Me.CmbKbn.TabIndex = 72
        '
        'frmPrnDaicho_Hogo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(521, 229)
        Me.Controls.Add(Me.LblKbn)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.CmbKbn)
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
        Me.Name = "frmPrnDaicho_Hogo"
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
    Friend WithEvents LblKbn As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents CmbKbn As System.Windows.Forms.ComboBox
End Class
