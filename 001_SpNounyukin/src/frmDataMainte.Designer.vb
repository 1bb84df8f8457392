<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDataMainte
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
        Me.CmbTable = New System.Windows.Forms.ComboBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Lbl人数 = New System.Windows.Forms.Label()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.DDgvEx1 = New SpNounyukin.DDgvEx()
        CType(Me.DDgvEx1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CmbTable
        '
        Me.CmbTable.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbTable.Items.AddRange(New Object() {"生徒台帳", "入金", "納入計画", "納入計画パ", "費目", "納入パターン", "金融機関", "地区", "基本情報", "メッセージ", "ユーザー", "振替結果", "資金照合表", "W生徒抽出"})
        Me.CmbTable.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmbTable.Location = New System.Drawing.Point(12, 27)
        Me.CmbTable.Name = "CmbTable"
        Me.CmbTable.Size = New System.Drawing.Size(240, 23)
        Me.CmbTable.TabIndex = 0
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button1.Location = New System.Drawing.Point(270, 23)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(95, 32)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "表　示"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button4.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button4.Location = New System.Drawing.Point(877, 23)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(95, 32)
        Me.Button4.TabIndex = 26
        Me.Button4.Text = "終　了"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Lbl人数
        '
        Me.Lbl人数.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Lbl人数.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Lbl人数.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lbl人数.Location = New System.Drawing.Point(13, 534)
        Me.Lbl人数.Name = "Lbl人数"
        Me.Lbl人数.Size = New System.Drawing.Size(81, 18)
        Me.Lbl人数.TabIndex = 27
        Me.Lbl人数.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button5
        '
        Me.Button5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button5.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button5.Location = New System.Drawing.Point(762, 23)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(95, 32)
        Me.Button5.TabIndex = 28
        Me.Button5.Text = "更　新"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'DDgvEx1
        '
        Me.DDgvEx1.AllowUserToResizeRows = False
        Me.DDgvEx1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DDgvEx1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DDgvEx1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.DDgvEx1.Location = New System.Drawing.Point(12, 72)
        Me.DDgvEx1.MultiSelect = False
        Me.DDgvEx1.Name = "DDgvEx1"
        Me.DDgvEx1.RowTemplate.Height = 21
        Me.DDgvEx1.Size = New System.Drawing.Size(961, 438)
        Me.DDgvEx1.TabIndex = 16
        '
        'frmDataMainte
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 562)
        Me.Controls.Add(Me.CmbTable)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Lbl人数)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.DDgvEx1)
        Me.Name = "frmDataMainte"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "テーブルデータ修正"
        CType(Me.DDgvEx1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CmbTable As System.Windows.Forms.ComboBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents DDgvEx1 As SpNounyukin.DDgvEx
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Lbl人数 As System.Windows.Forms.Label
    Friend WithEvents Button5 As System.Windows.Forms.Button
End Class
