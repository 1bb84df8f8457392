<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelect処理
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
        Me.picGazo = New System.Windows.Forms.PictureBox()
        Me.GB選択 = New System.Windows.Forms.GroupBox()
        Me.Rb予算整理簿 = New System.Windows.Forms.RadioButton()
        Me.Rb金銭出納簿 = New System.Windows.Forms.RadioButton()
        CType(Me.picGazo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GB選択.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button1.Location = New System.Drawing.Point(152, 133)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(92, 37)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "選　択"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button2.Location = New System.Drawing.Point(250, 133)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(92, 37)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "キャンセル"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'picGazo
        '
        Me.picGazo.Location = New System.Drawing.Point(0, 12)
        Me.picGazo.Name = "picGazo"
        Me.picGazo.Size = New System.Drawing.Size(354, 97)
        Me.picGazo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picGazo.TabIndex = 3
        Me.picGazo.TabStop = False
        '
        'GB選択
        '
        Me.GB選択.Controls.Add(Me.Rb予算整理簿)
        Me.GB選択.Controls.Add(Me.Rb金銭出納簿)
        Me.GB選択.Location = New System.Drawing.Point(46, 35)
        Me.GB選択.Name = "GB選択"
        Me.GB選択.Size = New System.Drawing.Size(296, 52)
        Me.GB選択.TabIndex = 4
        Me.GB選択.TabStop = False
        '
        'Rb予算整理簿
        '
        Me.Rb予算整理簿.AutoSize = True
        Me.Rb予算整理簿.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Rb予算整理簿.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Rb予算整理簿.Location = New System.Drawing.Point(169, 18)
        Me.Rb予算整理簿.Name = "Rb予算整理簿"
        Me.Rb予算整理簿.Size = New System.Drawing.Size(106, 20)
        Me.Rb予算整理簿.TabIndex = 2
        Me.Rb予算整理簿.TabStop = True
        Me.Rb予算整理簿.Text = "予算整理簿"
        Me.Rb予算整理簿.UseVisualStyleBackColor = True
        '
        'Rb金銭出納簿
        '
        Me.Rb金銭出納簿.AutoSize = True
        Me.Rb金銭出納簿.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Rb金銭出納簿.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Rb金銭出納簿.Location = New System.Drawing.Point(44, 18)
        Me.Rb金銭出納簿.Name = "Rb金銭出納簿"
        Me.Rb金銭出納簿.Size = New System.Drawing.Size(106, 20)
        Me.Rb金銭出納簿.TabIndex = 1
        Me.Rb金銭出納簿.TabStop = True
        Me.Rb金銭出納簿.Text = "金銭出納簿"
        Me.Rb金銭出納簿.UseVisualStyleBackColor = True
        '
        'frmSelect処理
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(365, 185)
        Me.Controls.Add(Me.GB選択)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.picGazo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "frmSelect処理"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "データ確認"
        CType(Me.picGazo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GB選択.ResumeLayout(False)
        Me.GB選択.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents picGazo As System.Windows.Forms.PictureBox
    Friend WithEvents GB選択 As System.Windows.Forms.GroupBox
    Friend WithEvents Rb予算整理簿 As System.Windows.Forms.RadioButton
    Friend WithEvents Rb金銭出納簿 As System.Windows.Forms.RadioButton
End Class
