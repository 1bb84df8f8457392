<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMstKihon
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
        Me.Txt01Gakko = New SpNounyukin.TextBoxEx()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Txt02Daihyo = New SpNounyukin.TextBoxEx()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Txt03PostNo = New SpNounyukin.TextBoxEx()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Txt04Addr = New SpNounyukin.TextBoxEx()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Txt05Tel = New SpNounyukin.TextBoxEx()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Txt06Fax = New SpNounyukin.TextBoxEx()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Txt10KikanCD = New SpNounyukin.TextBoxEx()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Txt11SitenCD = New SpNounyukin.TextBoxEx()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Txt12KigyoCD = New SpNounyukin.TextBoxEx()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Txt13KouzaNo = New SpNounyukin.TextBoxEx()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Txt14Meigimei = New SpNounyukin.TextBoxEx()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Txt15Shubetu = New SpNounyukin.TextBoxEx()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Txt16Tesuuryo = New SpNounyukin.TextBoxEx()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Txt17Path = New SpNounyukin.TextBoxEx()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.BtnPath = New System.Windows.Forms.Button()
        Me.Txt02PTA = New SpNounyukin.TextBoxEx()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Txt02MaxGa = New SpNounyukin.TextBoxEx()
        Me.Ckb口座で = New System.Windows.Forms.CheckBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.CkbPtaKbn = New System.Windows.Forms.CheckBox()
        Me.Txt02ChouseiMonth = New SpNounyukin.TextBoxEx()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Ckb児童生徒表示 = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'Button4
        '
        Me.Button4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button4.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button4.Location = New System.Drawing.Point(877, 23)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(95, 32)
        Me.Button4.TabIndex = 61
        Me.Button4.Text = "終　了"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button5.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button5.Location = New System.Drawing.Point(762, 23)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(95, 32)
        Me.Button5.TabIndex = 60
        Me.Button5.Text = "更　新"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Txt01Gakko
        '
        Me.Txt01Gakko.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt01Gakko.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Txt01Gakko.Location = New System.Drawing.Point(178, 84)
        Me.Txt01Gakko.MaxLength = 50
        Me.Txt01Gakko.Name = "Txt01Gakko"
        Me.Txt01Gakko.Size = New System.Drawing.Size(476, 22)
        Me.Txt01Gakko.TabIndex = 29
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Blue
        Me.Label1.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(59, 84)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(113, 22)
        Me.Label1.TabIndex = 30
        Me.Label1.Text = "学校名称"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Txt02Daihyo
        '
        Me.Txt02Daihyo.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt02Daihyo.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Txt02Daihyo.Location = New System.Drawing.Point(178, 115)
        Me.Txt02Daihyo.MaxLength = 50
        Me.Txt02Daihyo.Name = "Txt02Daihyo"
        Me.Txt02Daihyo.Size = New System.Drawing.Size(476, 22)
        Me.Txt02Daihyo.TabIndex = 30
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Blue
        Me.Label2.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(59, 115)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(113, 22)
        Me.Label2.TabIndex = 32
        Me.Label2.Text = "校長"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Txt03PostNo
        '
        Me.Txt03PostNo.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt03PostNo.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Txt03PostNo.Location = New System.Drawing.Point(178, 199)
        Me.Txt03PostNo.MaxLength = 8
        Me.Txt03PostNo.Name = "Txt03PostNo"
        Me.Txt03PostNo.Size = New System.Drawing.Size(72, 22)
        Me.Txt03PostNo.TabIndex = 34
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Blue
        Me.Label3.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(59, 199)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(113, 22)
        Me.Label3.TabIndex = 34
        Me.Label3.Text = "郵便番号"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Txt04Addr
        '
        Me.Txt04Addr.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt04Addr.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Txt04Addr.Location = New System.Drawing.Point(178, 228)
        Me.Txt04Addr.MaxLength = 50
        Me.Txt04Addr.Name = "Txt04Addr"
        Me.Txt04Addr.Size = New System.Drawing.Size(476, 22)
        Me.Txt04Addr.TabIndex = 35
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Blue
        Me.Label4.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(59, 228)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(113, 22)
        Me.Label4.TabIndex = 36
        Me.Label4.Text = "住所"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Txt05Tel
        '
        Me.Txt05Tel.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt05Tel.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Txt05Tel.Location = New System.Drawing.Point(178, 256)
        Me.Txt05Tel.MaxLength = 20
        Me.Txt05Tel.Name = "Txt05Tel"
        Me.Txt05Tel.Size = New System.Drawing.Size(217, 22)
        Me.Txt05Tel.TabIndex = 37
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Blue
        Me.Label5.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(59, 256)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(113, 22)
        Me.Label5.TabIndex = 38
        Me.Label5.Text = "電話番号"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Txt06Fax
        '
        Me.Txt06Fax.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt06Fax.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Txt06Fax.Location = New System.Drawing.Point(546, 256)
        Me.Txt06Fax.MaxLength = 20
        Me.Txt06Fax.Name = "Txt06Fax"
        Me.Txt06Fax.Size = New System.Drawing.Size(217, 22)
        Me.Txt06Fax.TabIndex = 39
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Blue
        Me.Label6.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(427, 256)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(113, 22)
        Me.Label6.TabIndex = 40
        Me.Label6.Text = "FAX"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Txt10KikanCD
        '
        Me.Txt10KikanCD.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt10KikanCD.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Txt10KikanCD.Location = New System.Drawing.Point(34, 376)
        Me.Txt10KikanCD.MaxLength = 4
        Me.Txt10KikanCD.Name = "Txt10KikanCD"
        Me.Txt10KikanCD.Size = New System.Drawing.Size(118, 22)
        Me.Txt10KikanCD.TabIndex = 41
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Blue
        Me.Label7.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(34, 351)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(118, 22)
        Me.Label7.TabIndex = 42
        Me.Label7.Text = "金融機関CD(4)"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Txt11SitenCD
        '
        Me.Txt11SitenCD.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt11SitenCD.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Txt11SitenCD.Location = New System.Drawing.Point(158, 376)
        Me.Txt11SitenCD.MaxLength = 3
        Me.Txt11SitenCD.Name = "Txt11SitenCD"
        Me.Txt11SitenCD.Size = New System.Drawing.Size(84, 22)
        Me.Txt11SitenCD.TabIndex = 44
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Blue
        Me.Label8.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(158, 351)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(84, 22)
        Me.Label8.TabIndex = 45
        Me.Label8.Text = "支店CD(3)"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Txt12KigyoCD
        '
        Me.Txt12KigyoCD.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt12KigyoCD.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Txt12KigyoCD.Location = New System.Drawing.Point(261, 376)
        Me.Txt12KigyoCD.MaxLength = 10
        Me.Txt12KigyoCD.Name = "Txt12KigyoCD"
        Me.Txt12KigyoCD.Size = New System.Drawing.Size(126, 22)
        Me.Txt12KigyoCD.TabIndex = 47
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Blue
        Me.Label9.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(261, 351)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(126, 22)
        Me.Label9.TabIndex = 48
        Me.Label9.Text = "企業コード(10)"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Txt13KouzaNo
        '
        Me.Txt13KouzaNo.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt13KouzaNo.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Txt13KouzaNo.Location = New System.Drawing.Point(393, 376)
        Me.Txt13KouzaNo.MaxLength = 7
        Me.Txt13KouzaNo.Name = "Txt13KouzaNo"
        Me.Txt13KouzaNo.Size = New System.Drawing.Size(99, 22)
        Me.Txt13KouzaNo.TabIndex = 49
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Blue
        Me.Label10.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(393, 351)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(99, 22)
        Me.Label10.TabIndex = 50
        Me.Label10.Text = "口座番号(7)"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Txt14Meigimei
        '
        Me.Txt14Meigimei.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt14Meigimei.ImeMode = System.Windows.Forms.ImeMode.KatakanaHalf
        Me.Txt14Meigimei.Location = New System.Drawing.Point(498, 376)
        Me.Txt14Meigimei.MaxLength = 40
        Me.Txt14Meigimei.Name = "Txt14Meigimei"
        Me.Txt14Meigimei.Size = New System.Drawing.Size(245, 22)
        Me.Txt14Meigimei.TabIndex = 51
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Blue
        Me.Label11.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(498, 351)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(245, 22)
        Me.Label11.TabIndex = 52
        Me.Label11.Text = "口座名義名(40)"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Txt15Shubetu
        '
        Me.Txt15Shubetu.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt15Shubetu.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Txt15Shubetu.Location = New System.Drawing.Point(749, 376)
        Me.Txt15Shubetu.MaxLength = 1
        Me.Txt15Shubetu.Name = "Txt15Shubetu"
        Me.Txt15Shubetu.Size = New System.Drawing.Size(97, 22)
        Me.Txt15Shubetu.TabIndex = 53
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Blue
        Me.Label12.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Location = New System.Drawing.Point(749, 351)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(97, 22)
        Me.Label12.TabIndex = 54
        Me.Label12.Text = "預金種別(1)"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Txt16Tesuuryo
        '
        Me.Txt16Tesuuryo.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt16Tesuuryo.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Txt16Tesuuryo.Location = New System.Drawing.Point(852, 376)
        Me.Txt16Tesuuryo.MaxLength = 4
        Me.Txt16Tesuuryo.Name = "Txt16Tesuuryo"
        Me.Txt16Tesuuryo.Size = New System.Drawing.Size(100, 22)
        Me.Txt16Tesuuryo.TabIndex = 55
        Me.Txt16Tesuuryo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Blue
        Me.Label13.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Location = New System.Drawing.Point(852, 351)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(100, 22)
        Me.Label13.TabIndex = 56
        Me.Label13.Text = "引落手数料"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Blue
        Me.Label14.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.White
        Me.Label14.Location = New System.Drawing.Point(34, 314)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(921, 22)
        Me.Label14.TabIndex = 57
        Me.Label14.Text = "引落し金融機関関連"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Txt17Path
        '
        Me.Txt17Path.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt17Path.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Txt17Path.Location = New System.Drawing.Point(241, 413)
        Me.Txt17Path.MaxLength = 100
        Me.Txt17Path.Name = "Txt17Path"
        Me.Txt17Path.Size = New System.Drawing.Size(577, 22)
        Me.Txt17Path.TabIndex = 58
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Blue
        Me.Label15.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.White
        Me.Label15.Location = New System.Drawing.Point(34, 413)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(201, 22)
        Me.Label15.TabIndex = 59
        Me.Label15.Text = "口座データ保存フォルダ"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BtnPath
        '
        Me.BtnPath.Location = New System.Drawing.Point(824, 413)
        Me.BtnPath.Name = "BtnPath"
        Me.BtnPath.Size = New System.Drawing.Size(22, 21)
        Me.BtnPath.TabIndex = 60
        Me.BtnPath.Text = "..."
        Me.BtnPath.UseVisualStyleBackColor = True
        '
        'Txt02PTA
        '
        Me.Txt02PTA.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt02PTA.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Txt02PTA.Location = New System.Drawing.Point(178, 154)
        Me.Txt02PTA.MaxLength = 50
        Me.Txt02PTA.Name = "Txt02PTA"
        Me.Txt02PTA.Size = New System.Drawing.Size(476, 22)
        Me.Txt02PTA.TabIndex = 32
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Blue
        Me.Label16.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.White
        Me.Label16.Location = New System.Drawing.Point(59, 154)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(113, 22)
        Me.Label16.TabIndex = 62
        Me.Label16.Text = "ＰＴＡ会長"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Blue
        Me.Label17.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Location = New System.Drawing.Point(726, 115)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(97, 22)
        Me.Label17.TabIndex = 63
        Me.Label17.Text = "最高学年"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Txt02MaxGa
        '
        Me.Txt02MaxGa.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt02MaxGa.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Txt02MaxGa.Location = New System.Drawing.Point(829, 115)
        Me.Txt02MaxGa.MaxLength = 4
        Me.Txt02MaxGa.Name = "Txt02MaxGa"
        Me.Txt02MaxGa.Size = New System.Drawing.Size(30, 22)
        Me.Txt02MaxGa.TabIndex = 31
        Me.Txt02MaxGa.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Ckb口座で
        '
        Me.Ckb口座で.AutoSize = True
        Me.Ckb口座で.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Ckb口座で.Location = New System.Drawing.Point(144, 460)
        Me.Ckb口座で.Name = "Ckb口座で"
        Me.Ckb口座で.Size = New System.Drawing.Size(102, 20)
        Me.Ckb口座で.TabIndex = 64
        Me.Ckb口座で.Text = "CheckBox1"
        Me.Ckb口座で.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Blue
        Me.Label18.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.White
        Me.Label18.Location = New System.Drawing.Point(34, 458)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(101, 22)
        Me.Label18.TabIndex = 65
        Me.Label18.Text = "口座で集計"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Blue
        Me.Label19.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.White
        Me.Label19.Location = New System.Drawing.Point(34, 489)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(101, 22)
        Me.Label19.TabIndex = 67
        Me.Label19.Text = "PTA会費区分"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CkbPtaKbn
        '
        Me.CkbPtaKbn.AutoSize = True
        Me.CkbPtaKbn.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CkbPtaKbn.Location = New System.Drawing.Point(144, 491)
        Me.CkbPtaKbn.Name = "CkbPtaKbn"
        Me.CkbPtaKbn.Size = New System.Drawing.Size(102, 20)
        Me.CkbPtaKbn.TabIndex = 66
        Me.CkbPtaKbn.Text = "CheckBox1"
        Me.CkbPtaKbn.UseVisualStyleBackColor = True
        '
        'Txt02ChouseiMonth
        '
        Me.Txt02ChouseiMonth.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt02ChouseiMonth.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Txt02ChouseiMonth.Location = New System.Drawing.Point(829, 154)
        Me.Txt02ChouseiMonth.MaxLength = 4
        Me.Txt02ChouseiMonth.Name = "Txt02ChouseiMonth"
        Me.Txt02ChouseiMonth.Size = New System.Drawing.Size(30, 22)
        Me.Txt02ChouseiMonth.TabIndex = 33
        Me.Txt02ChouseiMonth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Blue
        Me.Label20.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.White
        Me.Label20.Location = New System.Drawing.Point(726, 154)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(97, 22)
        Me.Label20.TabIndex = 69
        Me.Label20.Text = "徴収調整月"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Blue
        Me.Label21.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.White
        Me.Label21.Location = New System.Drawing.Point(34, 522)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(138, 22)
        Me.Label21.TabIndex = 71
        Me.Label21.Text = "帳票項目名の表示"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Ckb児童生徒表示
        '
        Me.Ckb児童生徒表示.AutoSize = True
        Me.Ckb児童生徒表示.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Ckb児童生徒表示.Location = New System.Drawing.Point(178, 524)
        Me.Ckb児童生徒表示.Name = "Ckb児童生徒表示"
        Me.Ckb児童生徒表示.Size = New System.Drawing.Size(102, 20)
        Me.Ckb児童生徒表示.TabIndex = 70
        Me.Ckb児童生徒表示.Text = "CheckBox1"
        Me.Ckb児童生徒表示.UseVisualStyleBackColor = True
        '
        'frmMstKihon
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 562)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Ckb児童生徒表示)
        Me.Controls.Add(Me.Txt02ChouseiMonth)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.CkbPtaKbn)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Ckb口座で)
        Me.Controls.Add(Me.Txt02MaxGa)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Txt02PTA)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.BtnPath)
        Me.Controls.Add(Me.Txt17Path)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Txt16Tesuuryo)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Txt15Shubetu)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Txt14Meigimei)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Txt13KouzaNo)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Txt12KigyoCD)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Txt11SitenCD)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Txt10KikanCD)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Txt06Fax)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Txt05Tel)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Txt04Addr)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Txt03PostNo)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Txt02Daihyo)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Txt01Gakko)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button4)
        Me.Name = "frmMstKihon"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "生徒台帳(保護者)"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Txt01Gakko As SpNounyukin.TextBoxEx
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Txt02Daihyo As SpNounyukin.TextBoxEx
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Txt03PostNo As SpNounyukin.TextBoxEx
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Txt04Addr As SpNounyukin.TextBoxEx
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Txt05Tel As SpNounyukin.TextBoxEx
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Txt06Fax As SpNounyukin.TextBoxEx
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Txt10KikanCD As SpNounyukin.TextBoxEx
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Txt11SitenCD As SpNounyukin.TextBoxEx
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Txt12KigyoCD As SpNounyukin.TextBoxEx
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Txt13KouzaNo As SpNounyukin.TextBoxEx
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Txt14Meigimei As SpNounyukin.TextBoxEx
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Txt15Shubetu As SpNounyukin.TextBoxEx
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Txt16Tesuuryo As SpNounyukin.TextBoxEx
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Txt17Path As SpNounyukin.TextBoxEx
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents BtnPath As System.Windows.Forms.Button
    Friend WithEvents Txt02PTA As SpNounyukin.TextBoxEx
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Txt02MaxGa As SpNounyukin.TextBoxEx
    Friend WithEvents Ckb口座で As System.Windows.Forms.CheckBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents CkbPtaKbn As System.Windows.Forms.CheckBox
    Friend WithEvents Txt02ChouseiMonth As SpNounyukin.TextBoxEx
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Ckb児童生徒表示 As System.Windows.Forms.CheckBox
End Class
