<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PrintOutShinseiForm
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

    'Windows フォーム デザイナに必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナに必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PrintOutShinseiForm))
        Me.DateTimePickerSuturyokuYmd = New System.Windows.Forms.DateTimePicker
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.tbSyozoku = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.tbShimei = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.tbFax = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.tbTel = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.TextBoxKeiriShimei = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.TextBoxKeiriSyozoku = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.tbGenka = New System.Windows.Forms.TextBox
        Me.cbGenka = New System.Windows.Forms.CheckBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.btnSave = New System.Windows.Forms.Button
        Me.Label18 = New System.Windows.Forms.Label
        Me.tbSyoshi = New System.Windows.Forms.TextBox
        Me.ButtonShinseisha = New System.Windows.Forms.Button
        Me.Label22 = New System.Windows.Forms.Label
        Me.tbShinseisya = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.CB国土交通省版 = New System.Windows.Forms.CheckBox
        Me.CB経営状況分析申請書枠 = New System.Windows.Forms.CheckBox
        Me.CB経営状況分析申請書 = New System.Windows.Forms.CheckBox
        Me.CB貸借対照表 = New System.Windows.Forms.CheckBox
        Me.CB完成工事原価報告書 = New System.Windows.Forms.CheckBox
        Me.CB損益計算書 = New System.Windows.Forms.CheckBox
        Me.CB兼業事業売上原価報告 = New System.Windows.Forms.CheckBox
        Me.CB委任状 = New System.Windows.Forms.CheckBox
        Me.CB株主資本等変動計算書 = New System.Windows.Forms.CheckBox
        Me.CB注記表 = New System.Windows.Forms.CheckBox
        Me.CB換算後の財務諸表 = New System.Windows.Forms.CheckBox
        Me.CB継続雇用制度の適用を受けている技術職員名簿 = New System.Windows.Forms.CheckBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.CB技能者名簿 = New System.Windows.Forms.CheckBox
        Me.CBCPD単位を取得した取得技術者名簿 = New System.Windows.Forms.CheckBox
        Me.CB工事経歴書EXCEL = New System.Windows.Forms.CheckBox
        Me.CB年号ローマ字表記 = New System.Windows.Forms.CheckBox
        Me.CB技術職員名簿詳細 = New System.Windows.Forms.CheckBox
        Me.CB代理人は下 = New System.Windows.Forms.CheckBox
        Me.CB関東地整仕様 = New System.Windows.Forms.CheckBox
        Me.CB通番にページ挿入 = New System.Windows.Forms.CheckBox
        Me.CB申請者その他の審査項目 = New System.Windows.Forms.CheckBox
        Me.CB申請者技術職員名簿 = New System.Windows.Forms.CheckBox
        Me.CB申請者工事種類別完工高 = New System.Windows.Forms.CheckBox
        Me.CB滋賀県仕様 = New System.Windows.Forms.CheckBox
        Me.CB内訳ゼロ = New System.Windows.Forms.CheckBox
        Me.CB内訳チェック = New System.Windows.Forms.CheckBox
        Me.CB経審申請無しの時 = New System.Windows.Forms.CheckBox
        Me.CB経営規模等評価申請書枠 = New System.Windows.Forms.CheckBox
        Me.CB経営規模等評価申請書 = New System.Windows.Forms.CheckBox
        Me.CB工事種類別完成工事高 = New System.Windows.Forms.CheckBox
        Me.CB技術者名簿 = New System.Windows.Forms.CheckBox
        Me.CB経理処理の適正 = New System.Windows.Forms.CheckBox
        Me.CB工事経歴書 = New System.Windows.Forms.CheckBox
        Me.CBその他の審査項目 = New System.Windows.Forms.CheckBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.CB総合評定値通知書 = New System.Windows.Forms.CheckBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.CB変更届出書枠 = New System.Windows.Forms.CheckBox
        Me.CB変更届出書 = New System.Windows.Forms.CheckBox
        Me.CB工事施工金額 = New System.Windows.Forms.CheckBox
        Me.btmPrint = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.CBDateNon = New System.Windows.Forms.CheckBox
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.SuspendLayout()
        '
        'DateTimePickerSuturyokuYmd
        '
        Me.DateTimePickerSuturyokuYmd.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.DateTimePickerSuturyokuYmd.Location = New System.Drawing.Point(107, 15)
        Me.DateTimePickerSuturyokuYmd.Name = "DateTimePickerSuturyokuYmd"
        Me.DateTimePickerSuturyokuYmd.Size = New System.Drawing.Size(135, 22)
        Me.DateTimePickerSuturyokuYmd.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(87, 15)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "出力年月日"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GroupBox7)
        Me.GroupBox1.Controls.Add(Me.GroupBox6)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.tbGenka)
        Me.GroupBox1.Controls.Add(Me.cbGenka)
        Me.GroupBox1.Controls.Add(Me.Label23)
        Me.GroupBox1.Controls.Add(Me.btnSave)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.tbSyoshi)
        Me.GroupBox1.Controls.Add(Me.ButtonShinseisha)
        Me.GroupBox1.Controls.Add(Me.Label22)
        Me.GroupBox1.Controls.Add(Me.tbShinseisya)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(9, 39)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(833, 250)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Label17)
        Me.GroupBox7.Controls.Add(Me.tbSyozoku)
        Me.GroupBox7.Controls.Add(Me.Label21)
        Me.GroupBox7.Controls.Add(Me.Label15)
        Me.GroupBox7.Controls.Add(Me.tbShimei)
        Me.GroupBox7.Controls.Add(Me.Label20)
        Me.GroupBox7.Controls.Add(Me.tbFax)
        Me.GroupBox7.Controls.Add(Me.Label16)
        Me.GroupBox7.Controls.Add(Me.tbTel)
        Me.GroupBox7.Controls.Add(Me.Label14)
        Me.GroupBox7.Location = New System.Drawing.Point(19, 121)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(468, 89)
        Me.GroupBox7.TabIndex = 5
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "申請書提出担当者"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(6, 28)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(55, 15)
        Me.Label17.TabIndex = 86
        Me.Label17.Text = "所属等"
        '
        'tbSyozoku
        '
        Me.tbSyozoku.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.tbSyozoku.Location = New System.Drawing.Point(62, 25)
        Me.tbSyozoku.MaxLength = 40
        Me.tbSyozoku.Name = "tbSyozoku"
        Me.tbSyozoku.Size = New System.Drawing.Size(148, 22)
        Me.tbSyozoku.TabIndex = 5
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("ＭＳ ゴシック", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label21.Location = New System.Drawing.Point(362, 57)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(101, 11)
        Me.Label21.TabIndex = 92
        Me.Label21.Text = "(局番からﾊｲﾌﾝ付)"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(18, 55)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(39, 15)
        Me.Label15.TabIndex = 87
        Me.Label15.Text = "氏名"
        '
        'tbShimei
        '
        Me.tbShimei.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.tbShimei.Location = New System.Drawing.Point(62, 52)
        Me.tbShimei.MaxLength = 20
        Me.tbShimei.Name = "tbShimei"
        Me.tbShimei.Size = New System.Drawing.Size(148, 22)
        Me.tbShimei.TabIndex = 7
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("ＭＳ ゴシック", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label20.Location = New System.Drawing.Point(362, 32)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(101, 11)
        Me.Label20.TabIndex = 91
        Me.Label20.Text = "(局番からﾊｲﾌﾝ付)"
        '
        'tbFax
        '
        Me.tbFax.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.tbFax.Location = New System.Drawing.Point(243, 52)
        Me.tbFax.MaxLength = 13
        Me.tbFax.Name = "tbFax"
        Me.tbFax.Size = New System.Drawing.Size(115, 22)
        Me.tbFax.TabIndex = 8
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(211, 28)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(31, 15)
        Me.Label16.TabIndex = 89
        Me.Label16.Text = "TEL"
        '
        'tbTel
        '
        Me.tbTel.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.tbTel.Location = New System.Drawing.Point(243, 25)
        Me.tbTel.MaxLength = 13
        Me.tbTel.Name = "tbTel"
        Me.tbTel.Size = New System.Drawing.Size(115, 22)
        Me.tbTel.TabIndex = 6
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(211, 56)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(31, 15)
        Me.Label14.TabIndex = 90
        Me.Label14.Text = "FAX"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.TextBoxKeiriShimei)
        Me.GroupBox6.Controls.Add(Me.Label3)
        Me.GroupBox6.Controls.Add(Me.Label2)
        Me.GroupBox6.Controls.Add(Me.TextBoxKeiriSyozoku)
        Me.GroupBox6.Location = New System.Drawing.Point(503, 121)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(308, 89)
        Me.GroupBox6.TabIndex = 6
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "経理処理の適正を確認した担当者"
        '
        'TextBoxKeiriShimei
        '
        Me.TextBoxKeiriShimei.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TextBoxKeiriShimei.Location = New System.Drawing.Point(90, 53)
        Me.TextBoxKeiriShimei.MaxLength = 20
        Me.TextBoxKeiriShimei.Name = "TextBoxKeiriShimei"
        Me.TextBoxKeiriShimei.Size = New System.Drawing.Size(148, 22)
        Me.TextBoxKeiriShimei.TabIndex = 96
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(45, 55)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(39, 15)
        Me.Label3.TabIndex = 95
        Me.Label3.Text = "氏名"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(5, 28)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(79, 15)
        Me.Label2.TabIndex = 93
        Me.Label2.Text = "所属･役職"
        '
        'TextBoxKeiriSyozoku
        '
        Me.TextBoxKeiriSyozoku.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TextBoxKeiriSyozoku.Location = New System.Drawing.Point(90, 25)
        Me.TextBoxKeiriSyozoku.MaxLength = 40
        Me.TextBoxKeiriSyozoku.Name = "TextBoxKeiriSyozoku"
        Me.TextBoxKeiriSyozoku.Size = New System.Drawing.Size(198, 22)
        Me.TextBoxKeiriSyozoku.TabIndex = 94
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(375, 222)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(39, 15)
        Me.Label19.TabIndex = 88
        Me.Label19.Text = "千円"
        '
        'tbGenka
        '
        Me.tbGenka.Enabled = False
        Me.tbGenka.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.tbGenka.Location = New System.Drawing.Point(244, 220)
        Me.tbGenka.MaxLength = 10
        Me.tbGenka.Name = "tbGenka"
        Me.tbGenka.Size = New System.Drawing.Size(125, 22)
        Me.tbGenka.TabIndex = 8
        Me.tbGenka.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cbGenka
        '
        Me.cbGenka.AutoSize = True
        Me.cbGenka.Location = New System.Drawing.Point(56, 222)
        Me.cbGenka.Name = "cbGenka"
        Me.cbGenka.Size = New System.Drawing.Size(186, 19)
        Me.cbGenka.TabIndex = 7
        Me.cbGenka.Text = "前々期減価償却実施額"
        Me.cbGenka.UseVisualStyleBackColor = True
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("ＭＳ ゴシック", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label23.Location = New System.Drawing.Point(384, 102)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(275, 11)
        Me.Label23.TabIndex = 79
        Me.Label23.Text = "(1行の長さはこの幅に収まるようにしてください)"
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(636, 42)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(68, 40)
        Me.btnSave.TabIndex = 4
        Me.btnSave.Text = "保存"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(385, 16)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(199, 15)
        Me.Label18.TabIndex = 77
        Me.Label18.Text = "代理人(改行はCtrl+Enter)"
        '
        'tbSyoshi
        '
        Me.tbSyoshi.AcceptsReturn = True
        Me.tbSyoshi.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.tbSyoshi.Location = New System.Drawing.Point(381, 32)
        Me.tbSyoshi.MaxLength = 160
        Me.tbSyoshi.Multiline = True
        Me.tbSyoshi.Name = "tbSyoshi"
        Me.tbSyoshi.Size = New System.Drawing.Size(236, 56)
        Me.tbSyoshi.TabIndex = 3
        Me.tbSyoshi.WordWrap = False
        '
        'ButtonShinseisha
        '
        Me.ButtonShinseisha.Location = New System.Drawing.Point(281, 42)
        Me.ButtonShinseisha.Name = "ButtonShinseisha"
        Me.ButtonShinseisha.Size = New System.Drawing.Size(68, 40)
        Me.ButtonShinseisha.TabIndex = 2
        Me.ButtonShinseisha.Text = "引用"
        Me.ButtonShinseisha.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("ＭＳ ゴシック", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label22.Location = New System.Drawing.Point(22, 103)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(275, 11)
        Me.Label22.TabIndex = 74
        Me.Label22.Text = "(1行の長さはこの幅に収まるようにしてください)"
        '
        'tbShinseisya
        '
        Me.tbShinseisya.AcceptsReturn = True
        Me.tbShinseisya.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.tbShinseisya.Location = New System.Drawing.Point(19, 32)
        Me.tbShinseisya.MaxLength = 160
        Me.tbShinseisya.Multiline = True
        Me.tbShinseisya.Name = "tbShinseisya"
        Me.tbShinseisya.Size = New System.Drawing.Size(235, 67)
        Me.tbShinseisya.TabIndex = 1
        Me.tbShinseisya.WordWrap = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(22, 15)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(199, 15)
        Me.Label13.TabIndex = 57
        Me.Label13.Text = "申請者(改行はCtrl+Enter)"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.CB国土交通省版)
        Me.GroupBox2.Controls.Add(Me.CB経営状況分析申請書枠)
        Me.GroupBox2.Controls.Add(Me.CB経営状況分析申請書)
        Me.GroupBox2.Controls.Add(Me.CB貸借対照表)
        Me.GroupBox2.Controls.Add(Me.CB完成工事原価報告書)
        Me.GroupBox2.Controls.Add(Me.CB損益計算書)
        Me.GroupBox2.Controls.Add(Me.CB兼業事業売上原価報告)
        Me.GroupBox2.Controls.Add(Me.CB委任状)
        Me.GroupBox2.Controls.Add(Me.CB株主資本等変動計算書)
        Me.GroupBox2.Controls.Add(Me.CB注記表)
        Me.GroupBox2.Controls.Add(Me.CB換算後の財務諸表)
        Me.GroupBox2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(9, 291)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(349, 267)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        '
        'CB国土交通省版
        '
        Me.CB国土交通省版.AutoSize = True
        Me.CB国土交通省版.Enabled = False
        Me.CB国土交通省版.Location = New System.Drawing.Point(31, 49)
        Me.CB国土交通省版.Name = "CB国土交通省版"
        Me.CB国土交通省版.Size = New System.Drawing.Size(202, 19)
        Me.CB国土交通省版.TabIndex = 13
        Me.CB国土交通省版.Text = "国土交通省版で印刷する"
        Me.CB国土交通省版.UseVisualStyleBackColor = True
        '
        'CB経営状況分析申請書枠
        '
        Me.CB経営状況分析申請書枠.AutoSize = True
        Me.CB経営状況分析申請書枠.Location = New System.Drawing.Point(6, 0)
        Me.CB経営状況分析申請書枠.Name = "CB経営状況分析申請書枠"
        Me.CB経営状況分析申請書枠.Size = New System.Drawing.Size(170, 19)
        Me.CB経営状況分析申請書枠.TabIndex = 11
        Me.CB経営状況分析申請書枠.Text = "経営状況分析申請書"
        Me.CB経営状況分析申請書枠.UseVisualStyleBackColor = True
        '
        'CB経営状況分析申請書
        '
        Me.CB経営状況分析申請書.AutoSize = True
        Me.CB経営状況分析申請書.Location = New System.Drawing.Point(19, 25)
        Me.CB経営状況分析申請書.Name = "CB経営状況分析申請書"
        Me.CB経営状況分析申請書.Size = New System.Drawing.Size(170, 19)
        Me.CB経営状況分析申請書.TabIndex = 12
        Me.CB経営状況分析申請書.Text = "経営状況分析申請書"
        Me.CB経営状況分析申請書.UseVisualStyleBackColor = True
        '
        'CB貸借対照表
        '
        Me.CB貸借対照表.AutoSize = True
        Me.CB貸借対照表.Location = New System.Drawing.Point(19, 74)
        Me.CB貸借対照表.Name = "CB貸借対照表"
        Me.CB貸借対照表.Size = New System.Drawing.Size(298, 19)
        Me.CB貸借対照表.TabIndex = 14
        Me.CB貸借対照表.Text = "貸借対照表　　　　　　(様式第15号)"
        Me.CB貸借対照表.UseVisualStyleBackColor = True
        '
        'CB完成工事原価報告書
        '
        Me.CB完成工事原価報告書.AutoSize = True
        Me.CB完成工事原価報告書.Location = New System.Drawing.Point(19, 123)
        Me.CB完成工事原価報告書.Name = "CB完成工事原価報告書"
        Me.CB完成工事原価報告書.Size = New System.Drawing.Size(298, 19)
        Me.CB完成工事原価報告書.TabIndex = 16
        Me.CB完成工事原価報告書.Text = "完成工事原価報告書　　(様式第16号)"
        Me.CB完成工事原価報告書.UseVisualStyleBackColor = True
        '
        'CB損益計算書
        '
        Me.CB損益計算書.AutoSize = True
        Me.CB損益計算書.Location = New System.Drawing.Point(19, 99)
        Me.CB損益計算書.Name = "CB損益計算書"
        Me.CB損益計算書.Size = New System.Drawing.Size(298, 19)
        Me.CB損益計算書.TabIndex = 15
        Me.CB損益計算書.Text = "損益計算書　　　　　　(様式第16号)"
        Me.CB損益計算書.UseVisualStyleBackColor = True
        '
        'CB兼業事業売上原価報告
        '
        Me.CB兼業事業売上原価報告.AutoSize = True
        Me.CB兼業事業売上原価報告.Location = New System.Drawing.Point(19, 195)
        Me.CB兼業事業売上原価報告.Name = "CB兼業事業売上原価報告"
        Me.CB兼業事業売上原価報告.Size = New System.Drawing.Size(322, 19)
        Me.CB兼業事業売上原価報告.TabIndex = 19
        Me.CB兼業事業売上原価報告.Text = "兼業事業売上原価報告書(様式第19号の4)"
        Me.CB兼業事業売上原価報告.UseVisualStyleBackColor = True
        '
        'CB委任状
        '
        Me.CB委任状.AutoSize = True
        Me.CB委任状.Location = New System.Drawing.Point(19, 242)
        Me.CB委任状.Name = "CB委任状"
        Me.CB委任状.Size = New System.Drawing.Size(74, 19)
        Me.CB委任状.TabIndex = 21
        Me.CB委任状.Text = "委任状"
        Me.CB委任状.UseVisualStyleBackColor = True
        '
        'CB株主資本等変動計算書
        '
        Me.CB株主資本等変動計算書.AutoSize = True
        Me.CB株主資本等変動計算書.Location = New System.Drawing.Point(19, 145)
        Me.CB株主資本等変動計算書.Name = "CB株主資本等変動計算書"
        Me.CB株主資本等変動計算書.Size = New System.Drawing.Size(186, 19)
        Me.CB株主資本等変動計算書.TabIndex = 17
        Me.CB株主資本等変動計算書.Text = "株主資本等変動計算書"
        Me.CB株主資本等変動計算書.UseVisualStyleBackColor = True
        '
        'CB注記表
        '
        Me.CB注記表.AutoSize = True
        Me.CB注記表.Location = New System.Drawing.Point(19, 170)
        Me.CB注記表.Name = "CB注記表"
        Me.CB注記表.Size = New System.Drawing.Size(74, 19)
        Me.CB注記表.TabIndex = 18
        Me.CB注記表.Text = "注記表"
        Me.CB注記表.UseVisualStyleBackColor = True
        '
        'CB換算後の財務諸表
        '
        Me.CB換算後の財務諸表.AutoSize = True
        Me.CB換算後の財務諸表.Enabled = False
        Me.CB換算後の財務諸表.Location = New System.Drawing.Point(19, 217)
        Me.CB換算後の財務諸表.Name = "CB換算後の財務諸表"
        Me.CB換算後の財務諸表.Size = New System.Drawing.Size(154, 19)
        Me.CB換算後の財務諸表.TabIndex = 20
        Me.CB換算後の財務諸表.Text = "換算後の財務諸表"
        Me.CB換算後の財務諸表.UseVisualStyleBackColor = True
        '
        'CB継続雇用制度の適用を受けている技術職員名簿
        '
        Me.CB継続雇用制度の適用を受けている技術職員名簿.AutoSize = True
        Me.CB継続雇用制度の適用を受けている技術職員名簿.Location = New System.Drawing.Point(22, 145)
        Me.CB継続雇用制度の適用を受けている技術職員名簿.Name = "CB継続雇用制度の適用を受けている技術職員名簿"
        Me.CB継続雇用制度の適用を受けている技術職員名簿.Size = New System.Drawing.Size(450, 19)
        Me.CB継続雇用制度の適用を受けている技術職員名簿.TabIndex = 11
        Me.CB継続雇用制度の適用を受けている技術職員名簿.Text = "継続雇用制度の適用を受けている技術職員名簿(様式第3号)"
        Me.CB継続雇用制度の適用を受けている技術職員名簿.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.CB技能者名簿)
        Me.GroupBox3.Controls.Add(Me.CBCPD単位を取得した取得技術者名簿)
        Me.GroupBox3.Controls.Add(Me.CB工事経歴書EXCEL)
        Me.GroupBox3.Controls.Add(Me.CB年号ローマ字表記)
        Me.GroupBox3.Controls.Add(Me.CB技術職員名簿詳細)
        Me.GroupBox3.Controls.Add(Me.CB代理人は下)
        Me.GroupBox3.Controls.Add(Me.CB関東地整仕様)
        Me.GroupBox3.Controls.Add(Me.CB通番にページ挿入)
        Me.GroupBox3.Controls.Add(Me.CB申請者その他の審査項目)
        Me.GroupBox3.Controls.Add(Me.CB申請者技術職員名簿)
        Me.GroupBox3.Controls.Add(Me.CB継続雇用制度の適用を受けている技術職員名簿)
        Me.GroupBox3.Controls.Add(Me.CB申請者工事種類別完工高)
        Me.GroupBox3.Controls.Add(Me.CB滋賀県仕様)
        Me.GroupBox3.Controls.Add(Me.CB内訳ゼロ)
        Me.GroupBox3.Controls.Add(Me.CB内訳チェック)
        Me.GroupBox3.Controls.Add(Me.CB経審申請無しの時)
        Me.GroupBox3.Controls.Add(Me.CB経営規模等評価申請書枠)
        Me.GroupBox3.Controls.Add(Me.CB経営規模等評価申請書)
        Me.GroupBox3.Controls.Add(Me.CB工事種類別完成工事高)
        Me.GroupBox3.Controls.Add(Me.CB技術者名簿)
        Me.GroupBox3.Controls.Add(Me.CB経理処理の適正)
        Me.GroupBox3.Controls.Add(Me.CB工事経歴書)
        Me.GroupBox3.Controls.Add(Me.CBその他の審査項目)
        Me.GroupBox3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(364, 291)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(478, 365)
        Me.GroupBox3.TabIndex = 4
        Me.GroupBox3.TabStop = False
        '
        'CB技能者名簿
        '
        Me.CB技能者名簿.AutoSize = True
        Me.CB技能者名簿.Enabled = False
        Me.CB技能者名簿.Location = New System.Drawing.Point(22, 214)
        Me.CB技能者名簿.Name = "CB技能者名簿"
        Me.CB技能者名簿.Size = New System.Drawing.Size(194, 19)
        Me.CB技能者名簿.TabIndex = 22
        Me.CB技能者名簿.Text = "技能者名簿(様式第5号)"
        Me.CB技能者名簿.UseVisualStyleBackColor = True
        '
        'CBCPD単位を取得した取得技術者名簿
        '
        Me.CBCPD単位を取得した取得技術者名簿.AutoSize = True
        Me.CBCPD単位を取得した取得技術者名簿.Enabled = False
        Me.CBCPD単位を取得した取得技術者名簿.Location = New System.Drawing.Point(22, 189)
        Me.CBCPD単位を取得した取得技術者名簿.Name = "CBCPD単位を取得した取得技術者名簿"
        Me.CBCPD単位を取得した取得技術者名簿.Size = New System.Drawing.Size(330, 19)
        Me.CBCPD単位を取得した取得技術者名簿.TabIndex = 21
        Me.CBCPD単位を取得した取得技術者名簿.Text = "CPD単位を取得した技術者名簿(様式第4号)"
        Me.CBCPD単位を取得した取得技術者名簿.UseVisualStyleBackColor = True
        '
        'CB工事経歴書EXCEL
        '
        Me.CB工事経歴書EXCEL.AutoSize = True
        Me.CB工事経歴書EXCEL.Location = New System.Drawing.Point(294, 289)
        Me.CB工事経歴書EXCEL.Name = "CB工事経歴書EXCEL"
        Me.CB工事経歴書EXCEL.Size = New System.Drawing.Size(130, 19)
        Me.CB工事経歴書EXCEL.TabIndex = 17
        Me.CB工事経歴書EXCEL.Text = "Excelにも出力"
        Me.CB工事経歴書EXCEL.UseVisualStyleBackColor = True
        '
        'CB年号ローマ字表記
        '
        Me.CB年号ローマ字表記.AutoSize = True
        Me.CB年号ローマ字表記.Enabled = False
        Me.CB年号ローマ字表記.Location = New System.Drawing.Point(294, 99)
        Me.CB年号ローマ字表記.Name = "CB年号ローマ字表記"
        Me.CB年号ローマ字表記.Size = New System.Drawing.Size(154, 19)
        Me.CB年号ローマ字表記.TabIndex = 9
        Me.CB年号ローマ字表記.Text = "年号ローマ字表記"
        Me.CB年号ローマ字表記.UseVisualStyleBackColor = True
        Me.CB年号ローマ字表記.Visible = False
        '
        'CB技術職員名簿詳細
        '
        Me.CB技術職員名簿詳細.AutoSize = True
        Me.CB技術職員名簿詳細.Location = New System.Drawing.Point(22, 120)
        Me.CB技術職員名簿詳細.Name = "CB技術職員名簿詳細"
        Me.CB技術職員名簿詳細.Size = New System.Drawing.Size(170, 19)
        Me.CB技術職員名簿詳細.TabIndex = 10
        Me.CB技術職員名簿詳細.Text = "技術職員名簿(詳細)"
        Me.CB技術職員名簿詳細.UseVisualStyleBackColor = True
        '
        'CB代理人は下
        '
        Me.CB代理人は下.AutoSize = True
        Me.CB代理人は下.Enabled = False
        Me.CB代理人は下.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CB代理人は下.Location = New System.Drawing.Point(310, 25)
        Me.CB代理人は下.Name = "CB代理人は下"
        Me.CB代理人は下.Size = New System.Drawing.Size(138, 19)
        Me.CB代理人は下.TabIndex = 2
        Me.CB代理人は下.Text = "代理人（下段）"
        Me.CB代理人は下.UseVisualStyleBackColor = True
        '
        'CB関東地整仕様
        '
        Me.CB関東地整仕様.AutoSize = True
        Me.CB関東地整仕様.Enabled = False
        Me.CB関東地整仕様.Location = New System.Drawing.Point(45, 99)
        Me.CB関東地整仕様.Name = "CB関東地整仕様"
        Me.CB関東地整仕様.Size = New System.Drawing.Size(106, 19)
        Me.CB関東地整仕様.TabIndex = 7
        Me.CB関東地整仕様.Text = "年齢順出力"
        Me.CB関東地整仕様.UseVisualStyleBackColor = True
        '
        'CB通番にページ挿入
        '
        Me.CB通番にページ挿入.AutoSize = True
        Me.CB通番にページ挿入.Enabled = False
        Me.CB通番にページ挿入.Location = New System.Drawing.Point(45, 167)
        Me.CB通番にページ挿入.Name = "CB通番にページ挿入"
        Me.CB通番にページ挿入.Size = New System.Drawing.Size(154, 19)
        Me.CB通番にページ挿入.TabIndex = 12
        Me.CB通番にページ挿入.Text = "通番にページ挿入"
        Me.CB通番にページ挿入.UseVisualStyleBackColor = True
        '
        'CB申請者その他の審査項目
        '
        Me.CB申請者その他の審査項目.AutoSize = True
        Me.CB申請者その他の審査項目.Enabled = False
        Me.CB申請者その他の審査項目.Location = New System.Drawing.Point(294, 242)
        Me.CB申請者その他の審査項目.Name = "CB申請者その他の審査項目"
        Me.CB申請者その他の審査項目.Size = New System.Drawing.Size(106, 19)
        Me.CB申請者その他の審査項目.TabIndex = 14
        Me.CB申請者その他の審査項目.Text = "申請者あり"
        Me.CB申請者その他の審査項目.UseVisualStyleBackColor = True
        '
        'CB申請者技術職員名簿
        '
        Me.CB申請者技術職員名簿.AutoSize = True
        Me.CB申請者技術職員名簿.Enabled = False
        Me.CB申請者技術職員名簿.Location = New System.Drawing.Point(294, 74)
        Me.CB申請者技術職員名簿.Name = "CB申請者技術職員名簿"
        Me.CB申請者技術職員名簿.Size = New System.Drawing.Size(106, 19)
        Me.CB申請者技術職員名簿.TabIndex = 6
        Me.CB申請者技術職員名簿.Text = "申請者あり"
        Me.CB申請者技術職員名簿.UseVisualStyleBackColor = True
        '
        'CB申請者工事種類別完工高
        '
        Me.CB申請者工事種類別完工高.AutoSize = True
        Me.CB申請者工事種類別完工高.Enabled = False
        Me.CB申請者工事種類別完工高.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CB申請者工事種類別完工高.Location = New System.Drawing.Point(294, 49)
        Me.CB申請者工事種類別完工高.Name = "CB申請者工事種類別完工高"
        Me.CB申請者工事種類別完工高.Size = New System.Drawing.Size(106, 19)
        Me.CB申請者工事種類別完工高.TabIndex = 4
        Me.CB申請者工事種類別完工高.Text = "申請者あり"
        Me.CB申請者工事種類別完工高.UseVisualStyleBackColor = True
        '
        'CB滋賀県仕様
        '
        Me.CB滋賀県仕様.AutoSize = True
        Me.CB滋賀県仕様.Enabled = False
        Me.CB滋賀県仕様.Location = New System.Drawing.Point(173, 99)
        Me.CB滋賀県仕様.Name = "CB滋賀県仕様"
        Me.CB滋賀県仕様.Size = New System.Drawing.Size(106, 19)
        Me.CB滋賀県仕様.TabIndex = 8
        Me.CB滋賀県仕様.Text = "滋賀県仕様"
        Me.CB滋賀県仕様.UseVisualStyleBackColor = True
        Me.CB滋賀県仕様.Visible = False
        '
        'CB内訳ゼロ
        '
        Me.CB内訳ゼロ.AutoSize = True
        Me.CB内訳ゼロ.Enabled = False
        Me.CB内訳ゼロ.Location = New System.Drawing.Point(209, 311)
        Me.CB内訳ゼロ.Name = "CB内訳ゼロ"
        Me.CB内訳ゼロ.Size = New System.Drawing.Size(130, 19)
        Me.CB内訳ゼロ.TabIndex = 19
        Me.CB内訳ゼロ.Text = "内訳「0」出力"
        Me.CB内訳ゼロ.UseVisualStyleBackColor = True
        '
        'CB内訳チェック
        '
        Me.CB内訳チェック.AutoSize = True
        Me.CB内訳チェック.Enabled = False
        Me.CB内訳チェック.Location = New System.Drawing.Point(45, 311)
        Me.CB内訳チェック.Name = "CB内訳チェック"
        Me.CB内訳チェック.Size = New System.Drawing.Size(154, 19)
        Me.CB内訳チェック.TabIndex = 18
        Me.CB内訳チェック.Text = "内訳○印チェック"
        Me.CB内訳チェック.UseVisualStyleBackColor = True
        '
        'CB経審申請無しの時
        '
        Me.CB経審申請無しの時.AutoSize = True
        Me.CB経審申請無しの時.Enabled = False
        Me.CB経審申請無しの時.Location = New System.Drawing.Point(45, 336)
        Me.CB経審申請無しの時.Name = "CB経審申請無しの時"
        Me.CB経審申請無しの時.Size = New System.Drawing.Size(154, 19)
        Me.CB経審申請無しの時.TabIndex = 20
        Me.CB経審申請無しの時.Text = "経審申請無しの時"
        Me.CB経審申請無しの時.UseVisualStyleBackColor = True
        '
        'CB経営規模等評価申請書枠
        '
        Me.CB経営規模等評価申請書枠.AutoSize = True
        Me.CB経営規模等評価申請書枠.Location = New System.Drawing.Point(6, 0)
        Me.CB経営規模等評価申請書枠.Name = "CB経営規模等評価申請書枠"
        Me.CB経営規模等評価申請書枠.Size = New System.Drawing.Size(186, 19)
        Me.CB経営規模等評価申請書枠.TabIndex = 0
        Me.CB経営規模等評価申請書枠.Text = "経営規模等評価申請書"
        Me.CB経営規模等評価申請書枠.UseVisualStyleBackColor = True
        '
        'CB経営規模等評価申請書
        '
        Me.CB経営規模等評価申請書.AutoSize = True
        Me.CB経営規模等評価申請書.Location = New System.Drawing.Point(22, 25)
        Me.CB経営規模等評価申請書.Name = "CB経営規模等評価申請書"
        Me.CB経営規模等評価申請書.Size = New System.Drawing.Size(282, 19)
        Me.CB経営規模等評価申請書.TabIndex = 1
        Me.CB経営規模等評価申請書.Text = "経営規模等評価申請書(様式第25号)"
        Me.CB経営規模等評価申請書.UseVisualStyleBackColor = True
        '
        'CB工事種類別完成工事高
        '
        Me.CB工事種類別完成工事高.AutoSize = True
        Me.CB工事種類別完成工事高.Location = New System.Drawing.Point(22, 49)
        Me.CB工事種類別完成工事高.Name = "CB工事種類別完成工事高"
        Me.CB工事種類別完成工事高.Size = New System.Drawing.Size(266, 19)
        Me.CB工事種類別完成工事高.TabIndex = 3
        Me.CB工事種類別完成工事高.Text = "工事種類別完成工事高　(別紙一)"
        Me.CB工事種類別完成工事高.UseVisualStyleBackColor = True
        '
        'CB技術者名簿
        '
        Me.CB技術者名簿.AutoSize = True
        Me.CB技術者名簿.Location = New System.Drawing.Point(22, 74)
        Me.CB技術者名簿.Name = "CB技術者名簿"
        Me.CB技術者名簿.Size = New System.Drawing.Size(266, 19)
        Me.CB技術者名簿.TabIndex = 5
        Me.CB技術者名簿.Text = "技術職員名簿　　　　　(別紙二)"
        Me.CB技術者名簿.UseVisualStyleBackColor = True
        '
        'CB経理処理の適正
        '
        Me.CB経理処理の適正.AutoSize = True
        Me.CB経理処理の適正.Location = New System.Drawing.Point(22, 264)
        Me.CB経理処理の適正.Name = "CB経理処理の適正"
        Me.CB経理処理の適正.Size = New System.Drawing.Size(386, 19)
        Me.CB経理処理の適正.TabIndex = 15
        Me.CB経理処理の適正.Text = "経理処理の適正を確認した旨の書類（様式第2号）"
        Me.CB経理処理の適正.UseVisualStyleBackColor = True
        '
        'CB工事経歴書
        '
        Me.CB工事経歴書.AutoSize = True
        Me.CB工事経歴書.Location = New System.Drawing.Point(22, 289)
        Me.CB工事経歴書.Name = "CB工事経歴書"
        Me.CB工事経歴書.Size = New System.Drawing.Size(202, 19)
        Me.CB工事経歴書.TabIndex = 16
        Me.CB工事経歴書.Text = "工事経歴書 (様式第2号)"
        Me.CB工事経歴書.UseVisualStyleBackColor = True
        '
        'CBその他の審査項目
        '
        Me.CBその他の審査項目.AutoSize = True
        Me.CBその他の審査項目.Location = New System.Drawing.Point(22, 239)
        Me.CBその他の審査項目.Name = "CBその他の審査項目"
        Me.CBその他の審査項目.Size = New System.Drawing.Size(154, 19)
        Me.CBその他の審査項目.TabIndex = 13
        Me.CBその他の審査項目.Text = "その他の審査項目"
        Me.CBその他の審査項目.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.CB総合評定値通知書)
        Me.GroupBox4.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(9, 563)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(177, 37)
        Me.GroupBox4.TabIndex = 5
        Me.GroupBox4.TabStop = False
        '
        'CB総合評定値通知書
        '
        Me.CB総合評定値通知書.AutoSize = True
        Me.CB総合評定値通知書.Location = New System.Drawing.Point(7, 13)
        Me.CB総合評定値通知書.Name = "CB総合評定値通知書"
        Me.CB総合評定値通知書.Size = New System.Drawing.Size(154, 19)
        Me.CB総合評定値通知書.TabIndex = 37
        Me.CB総合評定値通知書.Text = "総合評定値通知書"
        Me.CB総合評定値通知書.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.CB変更届出書枠)
        Me.GroupBox5.Controls.Add(Me.CB変更届出書)
        Me.GroupBox5.Controls.Add(Me.CB工事施工金額)
        Me.GroupBox5.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox5.Location = New System.Drawing.Point(192, 562)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(158, 72)
        Me.GroupBox5.TabIndex = 6
        Me.GroupBox5.TabStop = False
        '
        'CB変更届出書枠
        '
        Me.CB変更届出書枠.AutoSize = True
        Me.CB変更届出書枠.Location = New System.Drawing.Point(6, 0)
        Me.CB変更届出書枠.Name = "CB変更届出書枠"
        Me.CB変更届出書枠.Size = New System.Drawing.Size(106, 19)
        Me.CB変更届出書枠.TabIndex = 38
        Me.CB変更届出書枠.Text = "変更届出書"
        Me.CB変更届出書枠.UseVisualStyleBackColor = True
        '
        'CB変更届出書
        '
        Me.CB変更届出書.AutoSize = True
        Me.CB変更届出書.Location = New System.Drawing.Point(26, 25)
        Me.CB変更届出書.Name = "CB変更届出書"
        Me.CB変更届出書.Size = New System.Drawing.Size(106, 19)
        Me.CB変更届出書.TabIndex = 39
        Me.CB変更届出書.Text = "変更届出書"
        Me.CB変更届出書.UseVisualStyleBackColor = True
        '
        'CB工事施工金額
        '
        Me.CB工事施工金額.AutoSize = True
        Me.CB工事施工金額.Location = New System.Drawing.Point(26, 45)
        Me.CB工事施工金額.Name = "CB工事施工金額"
        Me.CB工事施工金額.Size = New System.Drawing.Size(122, 19)
        Me.CB工事施工金額.TabIndex = 40
        Me.CB工事施工金額.Text = "工事施工金額"
        Me.CB工事施工金額.UseVisualStyleBackColor = True
        '
        'btmPrint
        '
        Me.btmPrint.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btmPrint.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btmPrint.Location = New System.Drawing.Point(469, 662)
        Me.btmPrint.Name = "btmPrint"
        Me.btmPrint.Size = New System.Drawing.Size(96, 40)
        Me.btmPrint.TabIndex = 7
        Me.btmPrint.Text = "印刷画面"
        Me.btmPrint.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(589, 662)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(96, 40)
        Me.btnCancel.TabIndex = 8
        Me.btnCancel.Text = "閉じる"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(0, 710)
        Me.ProgressBar1.Maximum = 10
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(851, 11)
        Me.ProgressBar1.Step = 1
        Me.ProgressBar1.TabIndex = 82
        Me.ProgressBar1.Visible = False
        '
        'CBDateNon
        '
        Me.CBDateNon.AutoSize = True
        Me.CBDateNon.Location = New System.Drawing.Point(249, 17)
        Me.CBDateNon.Name = "CBDateNon"
        Me.CBDateNon.Size = New System.Drawing.Size(82, 18)
        Me.CBDateNon.TabIndex = 83
        Me.CBDateNon.Text = "日付空白"
        Me.CBDateNon.UseVisualStyleBackColor = True
        '
        'PrintOutShinseiForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(852, 731)
        Me.Controls.Add(Me.CBDateNon)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.btmPrint)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.DateTimePickerSuturyokuYmd)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PrintOutShinseiForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "申請出力"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DateTimePickerSuturyokuYmd As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents tbShinseisya As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents tbFax As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents tbSyozoku As System.Windows.Forms.TextBox
    Friend WithEvents tbShimei As System.Windows.Forms.TextBox
    Friend WithEvents tbTel As System.Windows.Forms.TextBox
    Friend WithEvents tbGenka As System.Windows.Forms.TextBox
    Friend WithEvents cbGenka As System.Windows.Forms.CheckBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents tbSyoshi As System.Windows.Forms.TextBox
    Friend WithEvents ButtonShinseisha As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents CB国土交通省版 As System.Windows.Forms.CheckBox
    Friend WithEvents CB経営状況分析申請書枠 As System.Windows.Forms.CheckBox
    Friend WithEvents CB経営状況分析申請書 As System.Windows.Forms.CheckBox
    Friend WithEvents CB貸借対照表 As System.Windows.Forms.CheckBox
    Friend WithEvents CB完成工事原価報告書 As System.Windows.Forms.CheckBox
    Friend WithEvents CB損益計算書 As System.Windows.Forms.CheckBox
    Friend WithEvents CB兼業事業売上原価報告 As System.Windows.Forms.CheckBox
    Friend WithEvents CB委任状 As System.Windows.Forms.CheckBox
    Friend WithEvents CB株主資本等変動計算書 As System.Windows.Forms.CheckBox
    Friend WithEvents CB注記表 As System.Windows.Forms.CheckBox
    Friend WithEvents CB換算後の財務諸表 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents CB滋賀県仕様 As System.Windows.Forms.CheckBox
    Friend WithEvents CB内訳ゼロ As System.Windows.Forms.CheckBox
    Friend WithEvents CB内訳チェック As System.Windows.Forms.CheckBox
    Friend WithEvents CB経審申請無しの時 As System.Windows.Forms.CheckBox
    Friend WithEvents CB経営規模等評価申請書枠 As System.Windows.Forms.CheckBox
    Friend WithEvents CB経営規模等評価申請書 As System.Windows.Forms.CheckBox
    Friend WithEvents CB工事種類別完成工事高 As System.Windows.Forms.CheckBox
    Friend WithEvents CB技術者名簿 As System.Windows.Forms.CheckBox
    Friend WithEvents CB工事経歴書 As System.Windows.Forms.CheckBox
    Friend WithEvents CBその他の審査項目 As System.Windows.Forms.CheckBox
    Friend WithEvents CB経理処理の適正 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents CB総合評定値通知書 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents CB変更届出書枠 As System.Windows.Forms.CheckBox
    Friend WithEvents CB変更届出書 As System.Windows.Forms.CheckBox
    Friend WithEvents CB工事施工金額 As System.Windows.Forms.CheckBox
    Friend WithEvents btmPrint As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents CB継続雇用制度の適用を受けている技術職員名簿 As System.Windows.Forms.CheckBox
    Friend WithEvents CB申請者工事種類別完工高 As System.Windows.Forms.CheckBox
    Friend WithEvents CB申請者その他の審査項目 As System.Windows.Forms.CheckBox
    Friend WithEvents CB申請者技術職員名簿 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBoxKeiriSyozoku As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBoxKeiriShimei As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents CB通番にページ挿入 As System.Windows.Forms.CheckBox
    Friend WithEvents CB関東地整仕様 As System.Windows.Forms.CheckBox
    Friend WithEvents CBDateNon As System.Windows.Forms.CheckBox
    Friend WithEvents CB代理人は下 As System.Windows.Forms.CheckBox
    Friend WithEvents CB年号ローマ字表記 As System.Windows.Forms.CheckBox
    Friend WithEvents CB技術職員名簿詳細 As System.Windows.Forms.CheckBox
    Friend WithEvents CB工事経歴書EXCEL As System.Windows.Forms.CheckBox
    Friend WithEvents CBCPD単位を取得した取得技術者名簿 As System.Windows.Forms.CheckBox
    Friend WithEvents CB技能者名簿 As System.Windows.Forms.CheckBox


End Class
