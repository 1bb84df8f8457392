<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCsvInput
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
        Me.chk金融 = New System.Windows.Forms.CheckBox
        Me.chk生徒 = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.lbl履歴 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblCsvFileK = New System.Windows.Forms.Label
        Me.BtnKensaku1 = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.lblCsvFileS = New System.Windows.Forms.Label
        Me.BtnKensaku2 = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.BtnCancel2 = New System.Windows.Forms.Button
        Me.BtnCancel1 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.TxtNendo = New SpNounyukin.TextBoxEx
        Me.SuspendLayout()
        '
        'chk金融
        '
        Me.chk金融.AutoSize = True
        Me.chk金融.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.chk金融.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk金融.ForeColor = System.Drawing.Color.Black
        Me.chk金融.Location = New System.Drawing.Point(125, 238)
        Me.chk金融.Name = "chk金融"
        Me.chk金融.Size = New System.Drawing.Size(127, 19)
        Me.chk金融.TabIndex = 0
        Me.chk金融.Text = "金融機関データ"
        Me.chk金融.UseVisualStyleBackColor = False
        '
        'chk生徒
        '
        Me.chk生徒.AutoSize = True
        Me.chk生徒.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.chk生徒.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk生徒.ForeColor = System.Drawing.Color.Black
        Me.chk生徒.Location = New System.Drawing.Point(125, 278)
        Me.chk生徒.Name = "chk生徒"
        Me.chk生徒.Size = New System.Drawing.Size(95, 19)
        Me.chk生徒.TabIndex = 1
        Me.chk生徒.Text = "生徒データ"
        Me.chk生徒.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(66, 193)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(252, 150)
        Me.Label1.TabIndex = 2
        '
        'lbl履歴
        '
        Me.lbl履歴.BackColor = System.Drawing.Color.White
        Me.lbl履歴.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl履歴.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl履歴.ForeColor = System.Drawing.Color.Black
        Me.lbl履歴.Location = New System.Drawing.Point(376, 181)
        Me.lbl履歴.Name = "lbl履歴"
        Me.lbl履歴.Size = New System.Drawing.Size(421, 291)
        Me.lbl履歴.TabIndex = 3
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(99, 374)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(95, 32)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "取込実行"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.Black
        Me.Button2.Location = New System.Drawing.Point(218, 374)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(95, 32)
        Me.Button2.TabIndex = 4
        Me.Button2.Text = "終　了"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(373, 157)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(67, 15)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "処理履歴"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Blue
        Me.Label4.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(64, 47)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(103, 27)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "②CSVファイル"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCsvFileK
        '
        Me.lblCsvFileK.BackColor = System.Drawing.Color.White
        Me.lblCsvFileK.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblCsvFileK.ForeColor = System.Drawing.Color.Black
        Me.lblCsvFileK.Location = New System.Drawing.Point(172, 77)
        Me.lblCsvFileK.Name = "lblCsvFileK"
        Me.lblCsvFileK.Size = New System.Drawing.Size(581, 25)
        Me.lblCsvFileK.TabIndex = 9
        Me.lblCsvFileK.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BtnKensaku1
        '
        Me.BtnKensaku1.ForeColor = System.Drawing.Color.Black
        Me.BtnKensaku1.Location = New System.Drawing.Point(759, 77)
        Me.BtnKensaku1.Name = "BtnKensaku1"
        Me.BtnKensaku1.Size = New System.Drawing.Size(49, 25)
        Me.BtnKensaku1.TabIndex = 1
        Me.BtnKensaku1.Text = "検索"
        Me.BtnKensaku1.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Blue
        Me.Label6.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(64, 161)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(102, 27)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "③データ選択"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(97, 83)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(67, 15)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "金融機関"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(99, 114)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(37, 15)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "生徒"
        '
        'lblCsvFileS
        '
        Me.lblCsvFileS.BackColor = System.Drawing.Color.White
        Me.lblCsvFileS.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblCsvFileS.ForeColor = System.Drawing.Color.Black
        Me.lblCsvFileS.Location = New System.Drawing.Point(172, 108)
        Me.lblCsvFileS.Name = "lblCsvFileS"
        Me.lblCsvFileS.Size = New System.Drawing.Size(581, 26)
        Me.lblCsvFileS.TabIndex = 14
        Me.lblCsvFileS.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BtnKensaku2
        '
        Me.BtnKensaku2.ForeColor = System.Drawing.Color.Black
        Me.BtnKensaku2.Location = New System.Drawing.Point(759, 108)
        Me.BtnKensaku2.Name = "BtnKensaku2"
        Me.BtnKensaku2.Size = New System.Drawing.Size(49, 25)
        Me.BtnKensaku2.TabIndex = 2
        Me.BtnKensaku2.Text = "検索"
        Me.BtnKensaku2.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Blue
        Me.Label7.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(65, 10)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(102, 26)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "①年度"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BtnCancel2
        '
        Me.BtnCancel2.ForeColor = System.Drawing.Color.Black
        Me.BtnCancel2.Location = New System.Drawing.Point(823, 108)
        Me.BtnCancel2.Name = "BtnCancel2"
        Me.BtnCancel2.Size = New System.Drawing.Size(49, 25)
        Me.BtnCancel2.TabIndex = 18
        Me.BtnCancel2.Text = "取消"
        Me.BtnCancel2.UseVisualStyleBackColor = True
        '
        'BtnCancel1
        '
        Me.BtnCancel1.ForeColor = System.Drawing.Color.Black
        Me.BtnCancel1.Location = New System.Drawing.Point(823, 77)
        Me.BtnCancel1.Name = "BtnCancel1"
        Me.BtnCancel1.Size = New System.Drawing.Size(49, 25)
        Me.BtnCancel1.TabIndex = 17
        Me.BtnCancel1.Text = "取消"
        Me.BtnCancel1.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button3.ForeColor = System.Drawing.Color.Black
        Me.Button3.Location = New System.Drawing.Point(12, 510)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(120, 32)
        Me.Button3.TabIndex = 19
        Me.Button3.Text = "生徒台帳削除"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'TxtNendo
        '
        Me.TxtNendo.Enabled = False
        Me.TxtNendo.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtNendo.Location = New System.Drawing.Point(175, 11)
        Me.TxtNendo.Name = "TxtNendo"
        Me.TxtNendo.Size = New System.Drawing.Size(55, 23)
        Me.TxtNendo.TabIndex = 0
        Me.TxtNendo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'frmCsvInput
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(884, 562)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.BtnCancel2)
        Me.Controls.Add(Me.BtnCancel1)
        Me.Controls.Add(Me.TxtNendo)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.BtnKensaku2)
        Me.Controls.Add(Me.lblCsvFileS)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.BtnKensaku1)
        Me.Controls.Add(Me.lblCsvFileK)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.lbl履歴)
        Me.Controls.Add(Me.chk生徒)
        Me.Controls.Add(Me.chk金融)
        Me.Controls.Add(Me.Label1)
        Me.ForeColor = System.Drawing.Color.Red
        Me.Name = "frmCsvInput"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmSelectvb"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chk金融 As System.Windows.Forms.CheckBox
    Friend WithEvents chk生徒 As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lbl履歴 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblCsvFileK As System.Windows.Forms.Label
    Friend WithEvents BtnKensaku1 As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblCsvFileS As System.Windows.Forms.Label
    Friend WithEvents BtnKensaku2 As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TxtNendo As SpNounyukin.TextBoxEx
    Friend WithEvents BtnCancel2 As System.Windows.Forms.Button
    Friend WithEvents BtnCancel1 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
End Class
