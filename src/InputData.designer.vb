Partial Class InputData
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Stadium_cmb = New System.Windows.Forms.ComboBox
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
        Me.SakiBat_cmb = New System.Windows.Forms.ComboBox
        Me.AtoBat_cmb = New System.Windows.Forms.ComboBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label19 = New System.Windows.Forms.Label
        Me.GameNo = New System.Windows.Forms.TextBox
        Me.Button6 = New System.Windows.Forms.Button
        Me.Label18 = New System.Windows.Forms.Label
        Me.AtoShubiHen = New System.Windows.Forms.Button
        Me.SakiShubiHen = New System.Windows.Forms.Button
        Me.AtoPinch = New System.Windows.Forms.Button
        Me.AtoPR_cmb = New System.Windows.Forms.ComboBox
        Me.SakiPinch = New System.Windows.Forms.Button
        Me.SakiPR_cmb = New System.Windows.Forms.ComboBox
        Me.AtoDaida = New System.Windows.Forms.Button
        Me.SakiDaida = New System.Windows.Forms.Button
        Me.Play2 = New System.Windows.Forms.Button
        Me.Play1 = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Thirdman_l = New System.Windows.Forms.Label
        Me.Secondman_l = New System.Windows.Forms.Label
        Me.Firstman_l = New System.Windows.Forms.Label
        Me.RowDelete = New System.Windows.Forms.Button
        Me.OutCount = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.StealSet = New System.Windows.Forms.Button
        Me.Label27 = New System.Windows.Forms.Label
        Me.Steal = New System.Windows.Forms.ComboBox
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.RunnerDeath = New System.Windows.Forms.Button
        Me.Label26 = New System.Windows.Forms.Label
        Me.BaseMan = New System.Windows.Forms.ComboBox
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.atoTen = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.sakiTen = New System.Windows.Forms.TextBox
        Me.Defens = New System.Windows.Forms.ComboBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.LineNo = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Round = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Button3 = New System.Windows.Forms.Button
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.Label23 = New System.Windows.Forms.Label
        Me.RadioButton3 = New System.Windows.Forms.RadioButton
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Label22 = New System.Windows.Forms.Label
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.Run_ = New System.Windows.Forms.RadioButton
        Me.RBI = New System.Windows.Forms.ComboBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.Direct = New System.Windows.Forms.ComboBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Result = New System.Windows.Forms.ComboBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Batting = New System.Windows.Forms.ComboBox
        Me.Pitcher = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Batter = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.AtackNm = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Label21 = New System.Windows.Forms.Label
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.AtoPitch_cmb = New System.Windows.Forms.ComboBox
        Me.SakiPitch_cmb = New System.Windows.Forms.ComboBox
        Me.AtoLine_cmb = New System.Windows.Forms.ComboBox
        Me.SakiLine_cmb = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.DataGridView2 = New System.Windows.Forms.DataGridView
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.AutoCollect = New System.Windows.Forms.Label
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Stadium_cmb
        '
        Me.Stadium_cmb.DropDownHeight = 300
        Me.Stadium_cmb.FormattingEnabled = True
        Me.Stadium_cmb.IntegralHeight = False
        Me.Stadium_cmb.Location = New System.Drawing.Point(155, 2)
        Me.Stadium_cmb.Name = "Stadium_cmb"
        Me.Stadium_cmb.Size = New System.Drawing.Size(170, 20)
        Me.Stadium_cmb.TabIndex = 0
        Me.Stadium_cmb.TabStop = False
        Me.Stadium_cmb.ValueMember = "Stadium"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Location = New System.Drawing.Point(8, 3)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(107, 19)
        Me.DateTimePicker1.TabIndex = 1
        Me.DateTimePicker1.TabStop = False
        '
        'SakiBat_cmb
        '
        Me.SakiBat_cmb.DropDownHeight = 150
        Me.SakiBat_cmb.FormattingEnabled = True
        Me.SakiBat_cmb.IntegralHeight = False
        Me.SakiBat_cmb.Location = New System.Drawing.Point(56, 28)
        Me.SakiBat_cmb.Name = "SakiBat_cmb"
        Me.SakiBat_cmb.Size = New System.Drawing.Size(150, 20)
        Me.SakiBat_cmb.TabIndex = 2
        Me.SakiBat_cmb.TabStop = False
        Me.SakiBat_cmb.ValueMember = "TeamName"
        '
        'AtoBat_cmb
        '
        Me.AtoBat_cmb.DropDownHeight = 150
        Me.AtoBat_cmb.FormattingEnabled = True
        Me.AtoBat_cmb.IntegralHeight = False
        Me.AtoBat_cmb.Location = New System.Drawing.Point(382, 28)
        Me.AtoBat_cmb.Name = "AtoBat_cmb"
        Me.AtoBat_cmb.Size = New System.Drawing.Size(150, 20)
        Me.AtoBat_cmb.TabIndex = 3
        Me.AtoBat_cmb.TabStop = False
        Me.AtoBat_cmb.ValueMember = "TeamName"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.Label19)
        Me.Panel1.Controls.Add(Me.GameNo)
        Me.Panel1.Controls.Add(Me.Button6)
        Me.Panel1.Controls.Add(Me.Label18)
        Me.Panel1.Controls.Add(Me.AtoShubiHen)
        Me.Panel1.Controls.Add(Me.SakiShubiHen)
        Me.Panel1.Controls.Add(Me.AtoPinch)
        Me.Panel1.Controls.Add(Me.AtoPR_cmb)
        Me.Panel1.Controls.Add(Me.SakiPinch)
        Me.Panel1.Controls.Add(Me.SakiPR_cmb)
        Me.Panel1.Controls.Add(Me.AtoDaida)
        Me.Panel1.Controls.Add(Me.SakiDaida)
        Me.Panel1.Controls.Add(Me.Play2)
        Me.Panel1.Controls.Add(Me.Play1)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Button2)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.AtoPitch_cmb)
        Me.Panel1.Controls.Add(Me.SakiPitch_cmb)
        Me.Panel1.Controls.Add(Me.AtoLine_cmb)
        Me.Panel1.Controls.Add(Me.SakiLine_cmb)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.DateTimePicker1)
        Me.Panel1.Controls.Add(Me.AtoBat_cmb)
        Me.Panel1.Controls.Add(Me.Stadium_cmb)
        Me.Panel1.Controls.Add(Me.SakiBat_cmb)
        Me.Panel1.Location = New System.Drawing.Point(240, 6)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(663, 228)
        Me.Panel1.TabIndex = 4
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label19.Location = New System.Drawing.Point(493, 6)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(28, 12)
        Me.Label19.TabIndex = 30
        Me.Label19.Text = "Help"
        '
        'GameNo
        '
        Me.GameNo.Location = New System.Drawing.Point(385, 3)
        Me.GameNo.Name = "GameNo"
        Me.GameNo.Size = New System.Drawing.Size(61, 19)
        Me.GameNo.TabIndex = 29
        Me.GameNo.Text = "第１試合"
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(533, 2)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(55, 20)
        Me.Button6.TabIndex = 10
        Me.Button6.TabStop = False
        Me.Button6.Text = "済確認"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(335, 6)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(47, 12)
        Me.Label18.TabIndex = 28
        Me.Label18.Text = "試合ＩＤ："
        '
        'AtoShubiHen
        '
        Me.AtoShubiHen.Location = New System.Drawing.Point(593, 54)
        Me.AtoShubiHen.Name = "AtoShubiHen"
        Me.AtoShubiHen.Size = New System.Drawing.Size(62, 20)
        Me.AtoShubiHen.TabIndex = 27
        Me.AtoShubiHen.TabStop = False
        Me.AtoShubiHen.Text = "守備変更"
        Me.AtoShubiHen.UseVisualStyleBackColor = True
        '
        'SakiShubiHen
        '
        Me.SakiShubiHen.Location = New System.Drawing.Point(268, 54)
        Me.SakiShubiHen.Name = "SakiShubiHen"
        Me.SakiShubiHen.Size = New System.Drawing.Size(62, 20)
        Me.SakiShubiHen.TabIndex = 26
        Me.SakiShubiHen.TabStop = False
        Me.SakiShubiHen.Text = "守備変更"
        Me.SakiShubiHen.UseVisualStyleBackColor = True
        '
        'AtoPinch
        '
        Me.AtoPinch.Location = New System.Drawing.Point(592, 82)
        Me.AtoPinch.Name = "AtoPinch"
        Me.AtoPinch.Size = New System.Drawing.Size(40, 20)
        Me.AtoPinch.TabIndex = 25
        Me.AtoPinch.TabStop = False
        Me.AtoPinch.Text = "代走"
        Me.AtoPinch.UseVisualStyleBackColor = True
        '
        'AtoPR_cmb
        '
        Me.AtoPR_cmb.FormattingEnabled = True
        Me.AtoPR_cmb.Items.AddRange(New Object() {"", "１塁", "２塁", "３塁"})
        Me.AtoPR_cmb.Location = New System.Drawing.Point(539, 82)
        Me.AtoPR_cmb.Name = "AtoPR_cmb"
        Me.AtoPR_cmb.Size = New System.Drawing.Size(49, 20)
        Me.AtoPR_cmb.TabIndex = 24
        Me.AtoPR_cmb.TabStop = False
        '
        'SakiPinch
        '
        Me.SakiPinch.Location = New System.Drawing.Point(265, 82)
        Me.SakiPinch.Name = "SakiPinch"
        Me.SakiPinch.Size = New System.Drawing.Size(40, 20)
        Me.SakiPinch.TabIndex = 23
        Me.SakiPinch.TabStop = False
        Me.SakiPinch.Text = "代走"
        Me.SakiPinch.UseVisualStyleBackColor = True
        '
        'SakiPR_cmb
        '
        Me.SakiPR_cmb.FormattingEnabled = True
        Me.SakiPR_cmb.Items.AddRange(New Object() {"", "１塁", "２塁", "３塁"})
        Me.SakiPR_cmb.Location = New System.Drawing.Point(212, 82)
        Me.SakiPR_cmb.Name = "SakiPR_cmb"
        Me.SakiPR_cmb.Size = New System.Drawing.Size(49, 20)
        Me.SakiPR_cmb.TabIndex = 22
        Me.SakiPR_cmb.TabStop = False
        '
        'AtoDaida
        '
        Me.AtoDaida.Location = New System.Drawing.Point(538, 54)
        Me.AtoDaida.Name = "AtoDaida"
        Me.AtoDaida.Size = New System.Drawing.Size(50, 20)
        Me.AtoDaida.TabIndex = 21
        Me.AtoDaida.TabStop = False
        Me.AtoDaida.Text = "代打"
        Me.AtoDaida.UseVisualStyleBackColor = True
        '
        'SakiDaida
        '
        Me.SakiDaida.Location = New System.Drawing.Point(212, 54)
        Me.SakiDaida.Name = "SakiDaida"
        Me.SakiDaida.Size = New System.Drawing.Size(50, 20)
        Me.SakiDaida.TabIndex = 20
        Me.SakiDaida.TabStop = False
        Me.SakiDaida.Text = "代打"
        Me.SakiDaida.UseVisualStyleBackColor = True
        '
        'Play2
        '
        Me.Play2.Location = New System.Drawing.Point(538, 29)
        Me.Play2.Name = "Play2"
        Me.Play2.Size = New System.Drawing.Size(50, 20)
        Me.Play2.TabIndex = 19
        Me.Play2.TabStop = False
        Me.Play2.Text = "攻撃中"
        Me.Play2.UseVisualStyleBackColor = True
        '
        'Play1
        '
        Me.Play1.Location = New System.Drawing.Point(212, 29)
        Me.Play1.Name = "Play1"
        Me.Play1.Size = New System.Drawing.Size(50, 20)
        Me.Play1.TabIndex = 18
        Me.Play1.TabStop = False
        Me.Play1.Text = "攻撃中"
        Me.Play1.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(124, 6)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(29, 12)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "球場"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(347, 85)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(29, 12)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "投手"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(21, 58)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 12)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "打席"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(21, 85)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(29, 12)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "投手"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(347, 58)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 12)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "打席"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(600, 2)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(55, 20)
        Me.Button2.TabIndex = 12
        Me.Button2.TabStop = False
        Me.Button2.Text = "終了"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Red
        Me.Button1.Location = New System.Drawing.Point(600, 27)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(55, 20)
        Me.Button1.TabIndex = 11
        Me.Button1.TabStop = False
        Me.Button1.Text = "更新"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.Thirdman_l)
        Me.Panel2.Controls.Add(Me.Secondman_l)
        Me.Panel2.Controls.Add(Me.Firstman_l)
        Me.Panel2.Controls.Add(Me.RowDelete)
        Me.Panel2.Controls.Add(Me.OutCount)
        Me.Panel2.Controls.Add(Me.Label17)
        Me.Panel2.Controls.Add(Me.Panel8)
        Me.Panel2.Controls.Add(Me.Panel7)
        Me.Panel2.Controls.Add(Me.Panel6)
        Me.Panel2.Controls.Add(Me.Defens)
        Me.Panel2.Controls.Add(Me.Label24)
        Me.Panel2.Controls.Add(Me.Label11)
        Me.Panel2.Controls.Add(Me.LineNo)
        Me.Panel2.Controls.Add(Me.Label13)
        Me.Panel2.Controls.Add(Me.Round)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.Button3)
        Me.Panel2.Controls.Add(Me.Panel5)
        Me.Panel2.Controls.Add(Me.Panel4)
        Me.Panel2.Controls.Add(Me.Run_)
        Me.Panel2.Controls.Add(Me.RBI)
        Me.Panel2.Controls.Add(Me.Label20)
        Me.Panel2.Controls.Add(Me.Direct)
        Me.Panel2.Controls.Add(Me.Label16)
        Me.Panel2.Controls.Add(Me.Result)
        Me.Panel2.Controls.Add(Me.Label15)
        Me.Panel2.Controls.Add(Me.Label14)
        Me.Panel2.Controls.Add(Me.Batting)
        Me.Panel2.Controls.Add(Me.Pitcher)
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Controls.Add(Me.Batter)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Controls.Add(Me.AtackNm)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Location = New System.Drawing.Point(2, 108)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(656, 113)
        Me.Panel2.TabIndex = 10
        '
        'Thirdman_l
        '
        Me.Thirdman_l.AutoSize = True
        Me.Thirdman_l.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Thirdman_l.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Thirdman_l.Location = New System.Drawing.Point(55, 88)
        Me.Thirdman_l.Name = "Thirdman_l"
        Me.Thirdman_l.Size = New System.Drawing.Size(0, 11)
        Me.Thirdman_l.TabIndex = 46
        '
        'Secondman_l
        '
        Me.Secondman_l.AutoSize = True
        Me.Secondman_l.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Secondman_l.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Secondman_l.Location = New System.Drawing.Point(38, 54)
        Me.Secondman_l.Name = "Secondman_l"
        Me.Secondman_l.Size = New System.Drawing.Size(0, 11)
        Me.Secondman_l.TabIndex = 45
        '
        'Firstman_l
        '
        Me.Firstman_l.AutoSize = True
        Me.Firstman_l.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Firstman_l.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Firstman_l.Location = New System.Drawing.Point(144, 65)
        Me.Firstman_l.Name = "Firstman_l"
        Me.Firstman_l.Size = New System.Drawing.Size(0, 11)
        Me.Firstman_l.TabIndex = 44
        '
        'RowDelete
        '
        Me.RowDelete.Location = New System.Drawing.Point(589, 61)
        Me.RowDelete.Name = "RowDelete"
        Me.RowDelete.Size = New System.Drawing.Size(55, 20)
        Me.RowDelete.TabIndex = 43
        Me.RowDelete.TabStop = False
        Me.RowDelete.Text = "行削除"
        Me.RowDelete.UseVisualStyleBackColor = True
        '
        'OutCount
        '
        Me.OutCount.Location = New System.Drawing.Point(534, 42)
        Me.OutCount.Name = "OutCount"
        Me.OutCount.Size = New System.Drawing.Size(25, 19)
        Me.OutCount.TabIndex = 42
        Me.OutCount.TabStop = False
        Me.OutCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(412, 31)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(35, 12)
        Me.Label17.TabIndex = 41
        Me.Label17.Text = "打点："
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.SystemColors.Control
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel8.Controls.Add(Me.StealSet)
        Me.Panel8.Controls.Add(Me.Label27)
        Me.Panel8.Controls.Add(Me.Steal)
        Me.Panel8.Location = New System.Drawing.Point(371, 73)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(163, 30)
        Me.Panel8.TabIndex = 40
        '
        'StealSet
        '
        Me.StealSet.Location = New System.Drawing.Point(118, 4)
        Me.StealSet.Name = "StealSet"
        Me.StealSet.Size = New System.Drawing.Size(38, 20)
        Me.StealSet.TabIndex = 39
        Me.StealSet.TabStop = False
        Me.StealSet.Text = "設定"
        Me.StealSet.UseVisualStyleBackColor = True
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(4, 8)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(53, 12)
        Me.Label27.TabIndex = 37
        Me.Label27.Text = "盗塁進塁"
        '
        'Steal
        '
        Me.Steal.DropDownHeight = 200
        Me.Steal.FormattingEnabled = True
        Me.Steal.IntegralHeight = False
        Me.Steal.Items.AddRange(New Object() {"", "なし", "２盗", "３盗", "本盗", "２盗死", "３盗死", "本盗死", "２進塁", "３進塁", "本塁進塁"})
        Me.Steal.Location = New System.Drawing.Point(58, 4)
        Me.Steal.Name = "Steal"
        Me.Steal.Size = New System.Drawing.Size(56, 20)
        Me.Steal.TabIndex = 13
        Me.Steal.TabStop = False
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.SystemColors.Control
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel7.Controls.Add(Me.RunnerDeath)
        Me.Panel7.Controls.Add(Me.Label26)
        Me.Panel7.Controls.Add(Me.BaseMan)
        Me.Panel7.Location = New System.Drawing.Point(187, 73)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(178, 30)
        Me.Panel7.TabIndex = 39
        '
        'RunnerDeath
        '
        Me.RunnerDeath.Location = New System.Drawing.Point(133, 4)
        Me.RunnerDeath.Name = "RunnerDeath"
        Me.RunnerDeath.Size = New System.Drawing.Size(38, 20)
        Me.RunnerDeath.TabIndex = 39
        Me.RunnerDeath.TabStop = False
        Me.RunnerDeath.Text = "OUT"
        Me.RunnerDeath.UseVisualStyleBackColor = True
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(4, 8)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(65, 12)
        Me.Label26.TabIndex = 37
        Me.Label26.Text = "走塁死設定"
        '
        'BaseMan
        '
        Me.BaseMan.FormattingEnabled = True
        Me.BaseMan.Items.AddRange(New Object() {"", "１塁", "２塁", "３塁", "本塁死", ""})
        Me.BaseMan.Location = New System.Drawing.Point(71, 5)
        Me.BaseMan.Name = "BaseMan"
        Me.BaseMan.Size = New System.Drawing.Size(56, 20)
        Me.BaseMan.TabIndex = 38
        Me.BaseMan.TabStop = False
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel6.Controls.Add(Me.atoTen)
        Me.Panel6.Controls.Add(Me.Label25)
        Me.Panel6.Controls.Add(Me.sakiTen)
        Me.Panel6.Location = New System.Drawing.Point(568, 29)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(78, 30)
        Me.Panel6.TabIndex = 36
        '
        'atoTen
        '
        Me.atoTen.Location = New System.Drawing.Point(47, 3)
        Me.atoTen.Name = "atoTen"
        Me.atoTen.Size = New System.Drawing.Size(25, 19)
        Me.atoTen.TabIndex = 35
        Me.atoTen.TabStop = False
        Me.atoTen.Text = "99"
        Me.atoTen.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(33, 8)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(11, 12)
        Me.Label25.TabIndex = 34
        Me.Label25.Text = "-"
        '
        'sakiTen
        '
        Me.sakiTen.Location = New System.Drawing.Point(3, 3)
        Me.sakiTen.Name = "sakiTen"
        Me.sakiTen.Size = New System.Drawing.Size(25, 19)
        Me.sakiTen.TabIndex = 32
        Me.sakiTen.TabStop = False
        Me.sakiTen.Text = "99"
        Me.sakiTen.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Defens
        '
        Me.Defens.DropDownHeight = 150
        Me.Defens.FormattingEnabled = True
        Me.Defens.IntegralHeight = False
        Me.Defens.Items.AddRange(New Object() {"", "なし", "１塁", "２塁", "３塁", "遊撃", "捕手", "左翼", "中堅", "右翼", "指名", "代打", "代走", "投手", "先発", "救援"})
        Me.Defens.Location = New System.Drawing.Point(435, 1)
        Me.Defens.Name = "Defens"
        Me.Defens.Size = New System.Drawing.Size(55, 20)
        Me.Defens.TabIndex = 31
        Me.Defens.TabStop = False
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(399, 5)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(35, 12)
        Me.Label24.TabIndex = 30
        Me.Label24.Text = "守備："
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(523, 27)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(43, 12)
        Me.Label11.TabIndex = 28
        Me.Label11.Text = "アウト数"
        '
        'LineNo
        '
        Me.LineNo.AutoSize = True
        Me.LineNo.Location = New System.Drawing.Point(238, 5)
        Me.LineNo.Name = "LineNo"
        Me.LineNo.Size = New System.Drawing.Size(11, 12)
        Me.LineNo.TabIndex = 27
        Me.LineNo.Text = "9"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(205, 5)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(35, 12)
        Me.Label13.TabIndex = 26
        Me.Label13.Text = "打順："
        '
        'Round
        '
        Me.Round.AutoSize = True
        Me.Round.Location = New System.Drawing.Point(185, 5)
        Me.Round.Name = "Round"
        Me.Round.Size = New System.Drawing.Size(11, 12)
        Me.Round.TabIndex = 25
        Me.Round.Text = "9"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(165, 5)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(23, 12)
        Me.Label9.TabIndex = 24
        Me.Label9.Text = "回："
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(540, 86)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(106, 20)
        Me.Button3.TabIndex = 4
        Me.Button3.Text = "追加"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel5.Controls.Add(Me.Label23)
        Me.Panel5.Controls.Add(Me.RadioButton3)
        Me.Panel5.Location = New System.Drawing.Point(4, 78)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(53, 25)
        Me.Panel5.TabIndex = 22
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(25, 5)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(21, 12)
        Me.Label23.TabIndex = 30
        Me.Label23.Text = "3rd"
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoCheck = False
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Location = New System.Drawing.Point(9, 3)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(14, 13)
        Me.RadioButton3.TabIndex = 0
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel4.Controls.Add(Me.Label22)
        Me.Panel4.Controls.Add(Me.RadioButton2)
        Me.Panel4.Location = New System.Drawing.Point(62, 54)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(53, 25)
        Me.Panel4.TabIndex = 21
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(27, 5)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(23, 12)
        Me.Label22.TabIndex = 30
        Me.Label22.Text = "2nd"
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoCheck = False
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(9, 3)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(14, 13)
        Me.RadioButton2.TabIndex = 0
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'Run_
        '
        Me.Run_.AutoSize = True
        Me.Run_.Location = New System.Drawing.Point(383, 31)
        Me.Run_.Name = "Run_"
        Me.Run_.Size = New System.Drawing.Size(14, 13)
        Me.Run_.TabIndex = 20
        Me.Run_.UseVisualStyleBackColor = True
        '
        'RBI
        '
        Me.RBI.FormattingEnabled = True
        Me.RBI.Items.AddRange(New Object() {"0", "1", "2", "3", "4"})
        Me.RBI.Location = New System.Drawing.Point(448, 28)
        Me.RBI.Name = "RBI"
        Me.RBI.Size = New System.Drawing.Size(46, 20)
        Me.RBI.TabIndex = 19
        Me.RBI.TabStop = False
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(350, 31)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(35, 12)
        Me.Label20.TabIndex = 18
        Me.Label20.Text = "得点："
        '
        'Direct
        '
        Me.Direct.DropDownHeight = 200
        Me.Direct.FormattingEnabled = True
        Me.Direct.IntegralHeight = False
        Me.Direct.Items.AddRange(New Object() {"", "１ｓｔ", "２ｎｄ", "３ｒｄ", "遊撃", "左翼", "中堅", "右翼", "右中間", "左中間", "投手", "捕手", "左翼越え", "中堅越え", "右翼越え", "右中間越え", "左中間越え", "不明"})
        Me.Direct.Location = New System.Drawing.Point(261, 28)
        Me.Direct.Name = "Direct"
        Me.Direct.Size = New System.Drawing.Size(73, 20)
        Me.Direct.TabIndex = 3
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(225, 31)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(35, 12)
        Me.Label16.TabIndex = 11
        Me.Label16.Text = "方向："
        '
        'Result
        '
        Me.Result.DropDownHeight = 200
        Me.Result.FormattingEnabled = True
        Me.Result.IntegralHeight = False
        Me.Result.Items.AddRange(New Object() {"", "アウト", "三振", "出塁", "安打", "２塁打", "３塁打", "本塁打", "敵失出", "併殺", "振逃げ", "野選", "敬遠", "三重殺"})
        Me.Result.Location = New System.Drawing.Point(153, 28)
        Me.Result.Name = "Result"
        Me.Result.Size = New System.Drawing.Size(58, 20)
        Me.Result.TabIndex = 2
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(119, 31)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(35, 12)
        Me.Label15.TabIndex = 9
        Me.Label15.Text = "結果："
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(2, 31)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(35, 12)
        Me.Label14.TabIndex = 8
        Me.Label14.Text = "打種："
        '
        'Batting
        '
        Me.Batting.DropDownHeight = 200
        Me.Batting.FormattingEnabled = True
        Me.Batting.IntegralHeight = False
        Me.Batting.Items.AddRange(New Object() {"", "ゴロ", "フライ", "ライナー", "ポップ", "不明", "四球", "空振り", "見逃し", "ファール", "死球", "犠打", "犠飛", "敵失出", "打撃妨害"})
        Me.Batting.Location = New System.Drawing.Point(38, 28)
        Me.Batting.Name = "Batting"
        Me.Batting.Size = New System.Drawing.Size(70, 20)
        Me.Batting.TabIndex = 1
        '
        'Pitcher
        '
        Me.Pitcher.AutoSize = True
        Me.Pitcher.Location = New System.Drawing.Point(532, 5)
        Me.Pitcher.Name = "Pitcher"
        Me.Pitcher.Size = New System.Drawing.Size(98, 12)
        Me.Pitcher.TabIndex = 6
        Me.Pitcher.Text = "Daisuke Matuzaka"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(500, 5)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(35, 12)
        Me.Label12.TabIndex = 5
        Me.Label12.Text = "投手："
        '
        'Batter
        '
        Me.Batter.AutoSize = True
        Me.Batter.ForeColor = System.Drawing.Color.Red
        Me.Batter.Location = New System.Drawing.Point(290, 5)
        Me.Batter.Name = "Batter"
        Me.Batter.Size = New System.Drawing.Size(70, 12)
        Me.Batter.TabIndex = 4
        Me.Batter.Text = "Ichiro Suzuki"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(258, 5)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(35, 12)
        Me.Label10.TabIndex = 3
        Me.Label10.Text = "打者："
        '
        'AtackNm
        '
        Me.AtackNm.AutoSize = True
        Me.AtackNm.Location = New System.Drawing.Point(70, 5)
        Me.AtackNm.Name = "AtackNm"
        Me.AtackNm.Size = New System.Drawing.Size(79, 12)
        Me.AtackNm.TabIndex = 2
        Me.AtackNm.Text = "Seatl Mariners"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(5, 5)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(64, 12)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "攻撃チーム："
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel3.Controls.Add(Me.Label21)
        Me.Panel3.Controls.Add(Me.RadioButton1)
        Me.Panel3.Location = New System.Drawing.Point(121, 78)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(53, 25)
        Me.Panel3.TabIndex = 0
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label21.Location = New System.Drawing.Point(28, 5)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(21, 12)
        Me.Label21.TabIndex = 30
        Me.Label21.Text = "1st"
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoCheck = False
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.RadioButton1.Location = New System.Drawing.Point(9, 3)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(14, 13)
        Me.RadioButton1.TabIndex = 0
        Me.RadioButton1.UseVisualStyleBackColor = False
        '
        'AtoPitch_cmb
        '
        Me.AtoPitch_cmb.FormattingEnabled = True
        Me.AtoPitch_cmb.Location = New System.Drawing.Point(382, 82)
        Me.AtoPitch_cmb.Name = "AtoPitch_cmb"
        Me.AtoPitch_cmb.Size = New System.Drawing.Size(150, 20)
        Me.AtoPitch_cmb.TabIndex = 9
        Me.AtoPitch_cmb.TabStop = False
        '
        'SakiPitch_cmb
        '
        Me.SakiPitch_cmb.FormattingEnabled = True
        Me.SakiPitch_cmb.Location = New System.Drawing.Point(56, 81)
        Me.SakiPitch_cmb.Name = "SakiPitch_cmb"
        Me.SakiPitch_cmb.Size = New System.Drawing.Size(150, 20)
        Me.SakiPitch_cmb.TabIndex = 8
        Me.SakiPitch_cmb.TabStop = False
        '
        'AtoLine_cmb
        '
        Me.AtoLine_cmb.AllowDrop = True
        Me.AtoLine_cmb.DropDownHeight = 150
        Me.AtoLine_cmb.FormattingEnabled = True
        Me.AtoLine_cmb.IntegralHeight = False
        Me.AtoLine_cmb.Location = New System.Drawing.Point(382, 55)
        Me.AtoLine_cmb.Name = "AtoLine_cmb"
        Me.AtoLine_cmb.Size = New System.Drawing.Size(150, 20)
        Me.AtoLine_cmb.TabIndex = 7
        Me.AtoLine_cmb.TabStop = False
        '
        'SakiLine_cmb
        '
        Me.SakiLine_cmb.DropDownHeight = 150
        Me.SakiLine_cmb.FormattingEnabled = True
        Me.SakiLine_cmb.IntegralHeight = False
        Me.SakiLine_cmb.Location = New System.Drawing.Point(56, 55)
        Me.SakiLine_cmb.Name = "SakiLine_cmb"
        Me.SakiLine_cmb.Size = New System.Drawing.Size(150, 20)
        Me.SakiLine_cmb.TabIndex = 6
        Me.SakiLine_cmb.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(347, 31)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 12)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "後攻"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(21, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 12)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "先攻"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.DataGridView1.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(4, 240)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowTemplate.Height = 21
        Me.DataGridView1.Size = New System.Drawing.Size(903, 257)
        Me.DataGridView1.TabIndex = 5
        Me.DataGridView1.TabStop = False
        '
        'DataGridView2
        '
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.Location = New System.Drawing.Point(4, 28)
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.ReadOnly = True
        Me.DataGridView2.RowHeadersVisible = False
        Me.DataGridView2.RowTemplate.Height = 21
        Me.DataGridView2.Size = New System.Drawing.Size(232, 206)
        Me.DataGridView2.TabIndex = 6
        Me.DataGridView2.TabStop = False
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(4, 5)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(50, 20)
        Me.Button4.TabIndex = 7
        Me.Button4.TabStop = False
        Me.Button4.Text = "再計算"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(164, 5)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(70, 20)
        Me.Button5.TabIndex = 8
        Me.Button5.TabStop = False
        Me.Button5.Text = "チーム変更"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'AutoCollect
        '
        Me.AutoCollect.AutoSize = True
        Me.AutoCollect.Location = New System.Drawing.Point(60, 10)
        Me.AutoCollect.Name = "AutoCollect"
        Me.AutoCollect.Size = New System.Drawing.Size(17, 12)
        Me.AutoCollect.TabIndex = 9
        Me.AutoCollect.Text = "   "
        '
        'InputData
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(910, 499)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.AutoCollect)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.DataGridView2)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.Panel1)
        Me.MaximizeBox = False
        Me.Name = "InputData"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "試合データ入力"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
