Partial Class PersonalData
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PersonalData))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.tr_t = New System.Windows.Forms.TextBox
        Me.hr_t = New System.Windows.Forms.TextBox
        Me.rb_t = New System.Windows.Forms.TextBox
        Me.sb_t = New System.Windows.Forms.TextBox
        Me.cs_t = New System.Windows.Forms.TextBox
        Me.bb_t = New System.Windows.Forms.TextBox
        Me.so_t = New System.Windows.Forms.TextBox
        Me.ba_t = New System.Windows.Forms.TextBox
        Me.ob_t = New System.Windows.Forms.TextBox
        Me.sl_t = New System.Windows.Forms.TextBox
        Me.op_t = New System.Windows.Forms.TextBox
        Me.do_t = New System.Windows.Forms.TextBox
        Me.ab_t = New System.Windows.Forms.TextBox
        Me.r_t = New System.Windows.Forms.TextBox
        Me.h_t = New System.Windows.Forms.TextBox
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.ac_t = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Button17 = New System.Windows.Forms.Button
        Me.Button16 = New System.Windows.Forms.Button
        Me.Label61 = New System.Windows.Forms.Label
        Me.Panel10 = New System.Windows.Forms.Panel
        Me.lpa_t = New System.Windows.Forms.TextBox
        Me.rpa_t = New System.Windows.Forms.TextBox
        Me.Label68 = New System.Windows.Forms.Label
        Me.Label69 = New System.Windows.Forms.Label
        Me.Label60 = New System.Windows.Forms.Label
        Me.Panel9 = New System.Windows.Forms.Panel
        Me.Label62 = New System.Windows.Forms.Label
        Me.hri_t = New System.Windows.Forms.TextBox
        Me.hrc_t = New System.Windows.Forms.TextBox
        Me.hle_t = New System.Windows.Forms.TextBox
        Me.hlc_t = New System.Windows.Forms.TextBox
        Me.hce_t = New System.Windows.Forms.TextBox
        Me.hin_t = New System.Windows.Forms.TextBox
        Me.Label63 = New System.Windows.Forms.Label
        Me.Label64 = New System.Windows.Forms.Label
        Me.Label65 = New System.Windows.Forms.Label
        Me.Label66 = New System.Windows.Forms.Label
        Me.Label67 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.Label52 = New System.Windows.Forms.Label
        Me.pkr_t = New System.Windows.Forms.TextBox
        Me.pkt_t = New System.Windows.Forms.TextBox
        Me.Label53 = New System.Windows.Forms.Label
        Me.Label54 = New System.Windows.Forms.Label
        Me.pkp_t = New System.Windows.Forms.TextBox
        Me.pkc_t = New System.Windows.Forms.TextBox
        Me.pk2_t = New System.Windows.Forms.TextBox
        Me.pks_t = New System.Windows.Forms.TextBox
        Me.pk3_t = New System.Windows.Forms.TextBox
        Me.TextBox59 = New System.Windows.Forms.TextBox
        Me.pk1_t = New System.Windows.Forms.TextBox
        Me.Label55 = New System.Windows.Forms.Label
        Me.Label56 = New System.Windows.Forms.Label
        Me.Label57 = New System.Windows.Forms.Label
        Me.Label58 = New System.Windows.Forms.Label
        Me.Label59 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.TextBox42 = New System.Windows.Forms.TextBox
        Me.lok_t = New System.Windows.Forms.TextBox
        Me.lob_t = New System.Windows.Forms.TextBox
        Me.sw_t = New System.Windows.Forms.TextBox
        Me.Label49 = New System.Windows.Forms.Label
        Me.Label50 = New System.Windows.Forms.Label
        Me.Label51 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.Label40 = New System.Windows.Forms.Label
        Me.fkra_t = New System.Windows.Forms.TextBox
        Me.fkt_t = New System.Windows.Forms.TextBox
        Me.Label41 = New System.Windows.Forms.Label
        Me.fkc_t = New System.Windows.Forms.TextBox
        Me.fkr_t = New System.Windows.Forms.TextBox
        Me.fkl_t = New System.Windows.Forms.TextBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.Label35 = New System.Windows.Forms.Label
        Me.gkr_t = New System.Windows.Forms.TextBox
        Me.gkt_t = New System.Windows.Forms.TextBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label75 = New System.Windows.Forms.Label
        Me.gkp_t = New System.Windows.Forms.TextBox
        Me.gkc_t = New System.Windows.Forms.TextBox
        Me.gk2_t = New System.Windows.Forms.TextBox
        Me.gks_t = New System.Windows.Forms.TextBox
        Me.gk3_t = New System.Windows.Forms.TextBox
        Me.TextBox84 = New System.Windows.Forms.TextBox
        Me.gk1_t = New System.Windows.Forms.TextBox
        Me.Label76 = New System.Windows.Forms.Label
        Me.Label77 = New System.Windows.Forms.Label
        Me.Label78 = New System.Windows.Forms.Label
        Me.Label79 = New System.Windows.Forms.Label
        Me.Label80 = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Label70 = New System.Windows.Forms.Label
        Me.Grocessary = New System.Windows.Forms.TextBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.pak_t = New System.Windows.Forms.TextBox
        Me.ps_t = New System.Windows.Forms.TextBox
        Me.noi_t = New System.Windows.Forms.TextBox
        Me.gpa_t = New System.Windows.Forms.TextBox
        Me.TextBox50 = New System.Windows.Forms.TextBox
        Me.isod_t = New System.Windows.Forms.TextBox
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label48 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.ib_t = New System.Windows.Forms.TextBox
        Me.br_t = New System.Windows.Forms.TextBox
        Me.sg_t = New System.Windows.Forms.TextBox
        Me.sf_t = New System.Windows.Forms.TextBox
        Me.go_t = New System.Windows.Forms.TextBox
        Me.fl_t = New System.Windows.Forms.TextBox
        Me.gf_t = New System.Windows.Forms.TextBox
        Me.iso_t = New System.Windows.Forms.TextBox
        Me.sec_t = New System.Windows.Forms.TextBox
        Me.rc_t = New System.Windows.Forms.TextBox
        Me.rc27_t = New System.Windows.Forms.TextBox
        Me.fb_t = New System.Windows.Forms.TextBox
        Me.dp_t = New System.Windows.Forms.TextBox
        Me.lh_t = New System.Windows.Forms.TextBox
        Me.hp_t = New System.Windows.Forms.TextBox
        Me.TextBox33 = New System.Windows.Forms.TextBox
        Me.tb_t = New System.Windows.Forms.TextBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.TurgetName_t = New System.Windows.Forms.TextBox
        Me.Label71 = New System.Windows.Forms.Label
        Me.Team_t = New System.Windows.Forms.TextBox
        Me.Label72 = New System.Windows.Forms.Label
        Me.Defens_t = New System.Windows.Forms.TextBox
        Me.Throws_t = New System.Windows.Forms.TextBox
        Me.Batters_t = New System.Windows.Forms.TextBox
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.Label73 = New System.Windows.Forms.Label
        Me.BackNo_t = New System.Windows.Forms.TextBox
        Me.Label74 = New System.Windows.Forms.Label
        Me.daritu_t = New System.Windows.Forms.TextBox
        Me.Label81 = New System.Windows.Forms.Label
        Me.honrui_t = New System.Windows.Forms.TextBox
        Me.Label82 = New System.Windows.Forms.Label
        Me.Label83 = New System.Windows.Forms.Label
        Me.Label84 = New System.Windows.Forms.Label
        Me.RBI_t = New System.Windows.Forms.TextBox
        Me.slg_t = New System.Windows.Forms.TextBox
        Me.obp_t = New System.Windows.Forms.TextBox
        Me.Label85 = New System.Windows.Forms.Label
        Me.DataGridView2 = New System.Windows.Forms.DataGridView
        Me.AddDataTitle = New System.Windows.Forms.Label
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.Panel11 = New System.Windows.Forms.Panel
        Me.Button15 = New System.Windows.Forms.Button
        Me.Button14 = New System.Windows.Forms.Button
        Me.Button13 = New System.Windows.Forms.Button
        Me.Button11 = New System.Windows.Forms.Button
        Me.Button10 = New System.Windows.Forms.Button
        Me.Button9 = New System.Windows.Forms.Button
        Me.Button8 = New System.Windows.Forms.Button
        Me.Button7 = New System.Windows.Forms.Button
        Me.Button6 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button12 = New System.Windows.Forms.Button
        Me.Label86 = New System.Windows.Forms.Label
        Me.Button18 = New System.Windows.Forms.Button
        Me.Button19 = New System.Windows.Forms.Button
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel11.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.SpringGreen
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.tr_t)
        Me.Panel1.Controls.Add(Me.hr_t)
        Me.Panel1.Controls.Add(Me.rb_t)
        Me.Panel1.Controls.Add(Me.sb_t)
        Me.Panel1.Controls.Add(Me.cs_t)
        Me.Panel1.Controls.Add(Me.bb_t)
        Me.Panel1.Controls.Add(Me.so_t)
        Me.Panel1.Controls.Add(Me.ba_t)
        Me.Panel1.Controls.Add(Me.ob_t)
        Me.Panel1.Controls.Add(Me.sl_t)
        Me.Panel1.Controls.Add(Me.op_t)
        Me.Panel1.Controls.Add(Me.do_t)
        Me.Panel1.Controls.Add(Me.ab_t)
        Me.Panel1.Controls.Add(Me.r_t)
        Me.Panel1.Controls.Add(Me.h_t)
        Me.Panel1.Controls.Add(Me.TextBox1)
        Me.Panel1.Controls.Add(Me.ac_t)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(3, 5)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(697, 50)
        Me.Panel1.TabIndex = 1
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(247, 10)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(41, 12)
        Me.Label16.TabIndex = 36
        Me.Label16.Text = "本塁打"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(291, 10)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(29, 12)
        Me.Label15.TabIndex = 35
        Me.Label15.Text = "打点"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(331, 10)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(29, 12)
        Me.Label14.TabIndex = 34
        Me.Label14.Text = "盗塁"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(363, 10)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(41, 12)
        Me.Label13.TabIndex = 33
        Me.Label13.Text = "盗塁死"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(406, 10)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(29, 12)
        Me.Label12.TabIndex = 32
        Me.Label12.Text = "四球"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(446, 10)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(29, 12)
        Me.Label11.TabIndex = 31
        Me.Label11.Text = "三振"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(487, 10)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(29, 12)
        Me.Label10.TabIndex = 30
        Me.Label10.Text = "打率"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(522, 10)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(41, 12)
        Me.Label9.TabIndex = 29
        Me.Label9.Text = "出塁率"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(561, 10)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(41, 12)
        Me.Label8.TabIndex = 28
        Me.Label8.Text = "長打率"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(605, 10)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(33, 12)
        Me.Label7.TabIndex = 27
        Me.Label7.Text = "ＯＰＳ"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(207, 10)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(37, 12)
        Me.Label6.TabIndex = 26
        Me.Label6.Text = "３塁打"
        '
        'tr_t
        '
        Me.tr_t.BackColor = System.Drawing.SystemColors.ControlLight
        Me.tr_t.Location = New System.Drawing.Point(203, 23)
        Me.tr_t.Margin = New System.Windows.Forms.Padding(1)
        Me.tr_t.Name = "tr_t"
        Me.tr_t.ReadOnly = True
        Me.tr_t.Size = New System.Drawing.Size(40, 19)
        Me.tr_t.TabIndex = 25
        Me.tr_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'hr_t
        '
        Me.hr_t.BackColor = System.Drawing.SystemColors.ControlLight
        Me.hr_t.Location = New System.Drawing.Point(243, 23)
        Me.hr_t.Margin = New System.Windows.Forms.Padding(1)
        Me.hr_t.Name = "hr_t"
        Me.hr_t.ReadOnly = True
        Me.hr_t.Size = New System.Drawing.Size(40, 19)
        Me.hr_t.TabIndex = 24
        Me.hr_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'rb_t
        '
        Me.rb_t.BackColor = System.Drawing.SystemColors.ControlLight
        Me.rb_t.Location = New System.Drawing.Point(283, 23)
        Me.rb_t.Margin = New System.Windows.Forms.Padding(1)
        Me.rb_t.Name = "rb_t"
        Me.rb_t.ReadOnly = True
        Me.rb_t.Size = New System.Drawing.Size(40, 19)
        Me.rb_t.TabIndex = 23
        Me.rb_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'sb_t
        '
        Me.sb_t.BackColor = System.Drawing.SystemColors.ControlLight
        Me.sb_t.Location = New System.Drawing.Point(323, 23)
        Me.sb_t.Margin = New System.Windows.Forms.Padding(1)
        Me.sb_t.Name = "sb_t"
        Me.sb_t.ReadOnly = True
        Me.sb_t.Size = New System.Drawing.Size(40, 19)
        Me.sb_t.TabIndex = 22
        Me.sb_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cs_t
        '
        Me.cs_t.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cs_t.Location = New System.Drawing.Point(363, 23)
        Me.cs_t.Margin = New System.Windows.Forms.Padding(1)
        Me.cs_t.Name = "cs_t"
        Me.cs_t.ReadOnly = True
        Me.cs_t.Size = New System.Drawing.Size(40, 19)
        Me.cs_t.TabIndex = 21
        Me.cs_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'bb_t
        '
        Me.bb_t.BackColor = System.Drawing.SystemColors.ControlLight
        Me.bb_t.Location = New System.Drawing.Point(403, 23)
        Me.bb_t.Margin = New System.Windows.Forms.Padding(1)
        Me.bb_t.Name = "bb_t"
        Me.bb_t.ReadOnly = True
        Me.bb_t.Size = New System.Drawing.Size(40, 19)
        Me.bb_t.TabIndex = 20
        Me.bb_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'so_t
        '
        Me.so_t.BackColor = System.Drawing.SystemColors.ControlLight
        Me.so_t.Location = New System.Drawing.Point(443, 23)
        Me.so_t.Margin = New System.Windows.Forms.Padding(1)
        Me.so_t.Name = "so_t"
        Me.so_t.ReadOnly = True
        Me.so_t.Size = New System.Drawing.Size(40, 19)
        Me.so_t.TabIndex = 19
        Me.so_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ba_t
        '
        Me.ba_t.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ba_t.Location = New System.Drawing.Point(483, 23)
        Me.ba_t.Margin = New System.Windows.Forms.Padding(1)
        Me.ba_t.Name = "ba_t"
        Me.ba_t.ReadOnly = True
        Me.ba_t.Size = New System.Drawing.Size(40, 19)
        Me.ba_t.TabIndex = 18
        Me.ba_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ob_t
        '
        Me.ob_t.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ob_t.Location = New System.Drawing.Point(523, 23)
        Me.ob_t.Margin = New System.Windows.Forms.Padding(1)
        Me.ob_t.Name = "ob_t"
        Me.ob_t.ReadOnly = True
        Me.ob_t.Size = New System.Drawing.Size(40, 19)
        Me.ob_t.TabIndex = 17
        Me.ob_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'sl_t
        '
        Me.sl_t.BackColor = System.Drawing.SystemColors.ControlLight
        Me.sl_t.Location = New System.Drawing.Point(563, 23)
        Me.sl_t.Margin = New System.Windows.Forms.Padding(1)
        Me.sl_t.Name = "sl_t"
        Me.sl_t.ReadOnly = True
        Me.sl_t.Size = New System.Drawing.Size(40, 19)
        Me.sl_t.TabIndex = 16
        Me.sl_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'op_t
        '
        Me.op_t.BackColor = System.Drawing.SystemColors.ControlLight
        Me.op_t.Location = New System.Drawing.Point(603, 23)
        Me.op_t.Margin = New System.Windows.Forms.Padding(1)
        Me.op_t.Name = "op_t"
        Me.op_t.ReadOnly = True
        Me.op_t.Size = New System.Drawing.Size(40, 19)
        Me.op_t.TabIndex = 15
        Me.op_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'do_t
        '
        Me.do_t.BackColor = System.Drawing.SystemColors.ControlLight
        Me.do_t.Location = New System.Drawing.Point(163, 23)
        Me.do_t.Margin = New System.Windows.Forms.Padding(1)
        Me.do_t.Name = "do_t"
        Me.do_t.ReadOnly = True
        Me.do_t.Size = New System.Drawing.Size(40, 19)
        Me.do_t.TabIndex = 14
        Me.do_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ab_t
        '
        Me.ab_t.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ab_t.Location = New System.Drawing.Point(43, 23)
        Me.ab_t.Margin = New System.Windows.Forms.Padding(1)
        Me.ab_t.Name = "ab_t"
        Me.ab_t.ReadOnly = True
        Me.ab_t.Size = New System.Drawing.Size(40, 19)
        Me.ab_t.TabIndex = 13
        Me.ab_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'r_t
        '
        Me.r_t.BackColor = System.Drawing.SystemColors.ControlLight
        Me.r_t.Location = New System.Drawing.Point(83, 23)
        Me.r_t.Margin = New System.Windows.Forms.Padding(1)
        Me.r_t.Name = "r_t"
        Me.r_t.ReadOnly = True
        Me.r_t.Size = New System.Drawing.Size(40, 19)
        Me.r_t.TabIndex = 12
        Me.r_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'h_t
        '
        Me.h_t.BackColor = System.Drawing.SystemColors.ControlLight
        Me.h_t.Location = New System.Drawing.Point(123, 23)
        Me.h_t.Margin = New System.Windows.Forms.Padding(1)
        Me.h_t.Name = "h_t"
        Me.h_t.ReadOnly = True
        Me.h_t.Size = New System.Drawing.Size(40, 19)
        Me.h_t.TabIndex = 11
        Me.h_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.TextBox1.Location = New System.Drawing.Point(102, 23)
        Me.TextBox1.Margin = New System.Windows.Forms.Padding(1)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(40, 19)
        Me.TextBox1.TabIndex = 10
        '
        'ac_t
        '
        Me.ac_t.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ac_t.Location = New System.Drawing.Point(3, 23)
        Me.ac_t.Margin = New System.Windows.Forms.Padding(1)
        Me.ac_t.Name = "ac_t"
        Me.ac_t.ReadOnly = True
        Me.ac_t.Size = New System.Drawing.Size(40, 19)
        Me.ac_t.TabIndex = 9
        Me.ac_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(163, 10)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(37, 12)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "２塁打"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(128, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 12)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "安打"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(88, 10)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 12)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "得点"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(48, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 12)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "打数"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 12)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "打席"
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.Panel4)
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Controls.Add(Me.Panel1)
        Me.Panel2.Location = New System.Drawing.Point(5, 59)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(705, 288)
        Me.Panel2.TabIndex = 2
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.SpringGreen
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel4.Controls.Add(Me.Button17)
        Me.Panel4.Controls.Add(Me.Button16)
        Me.Panel4.Controls.Add(Me.Label61)
        Me.Panel4.Controls.Add(Me.Panel10)
        Me.Panel4.Controls.Add(Me.Label60)
        Me.Panel4.Controls.Add(Me.Panel9)
        Me.Panel4.Controls.Add(Me.Label44)
        Me.Panel4.Controls.Add(Me.Panel8)
        Me.Panel4.Controls.Add(Me.Label43)
        Me.Panel4.Controls.Add(Me.Panel7)
        Me.Panel4.Controls.Add(Me.Label34)
        Me.Panel4.Controls.Add(Me.Panel6)
        Me.Panel4.Controls.Add(Me.Label33)
        Me.Panel4.Controls.Add(Me.Panel5)
        Me.Panel4.Location = New System.Drawing.Point(3, 151)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(697, 130)
        Me.Panel4.TabIndex = 3
        '
        'Button17
        '
        Me.Button17.BackColor = System.Drawing.Color.LightGreen
        Me.Button17.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button17.Location = New System.Drawing.Point(493, 63)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(40, 16)
        Me.Button17.TabIndex = 83
        Me.Button17.Text = "Graph"
        Me.Button17.UseVisualStyleBackColor = False
        '
        'Button16
        '
        Me.Button16.BackColor = System.Drawing.Color.LightGreen
        Me.Button16.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button16.Location = New System.Drawing.Point(312, 1)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(40, 16)
        Me.Button16.TabIndex = 82
        Me.Button16.Text = "Graph"
        Me.Button16.UseVisualStyleBackColor = False
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(624, 65)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(29, 12)
        Me.Label61.TabIndex = 81
        Me.Label61.Text = "打率"
        '
        'Panel10
        '
        Me.Panel10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel10.Controls.Add(Me.lpa_t)
        Me.Panel10.Controls.Add(Me.rpa_t)
        Me.Panel10.Controls.Add(Me.Label68)
        Me.Panel10.Controls.Add(Me.Label69)
        Me.Panel10.Location = New System.Drawing.Point(591, 80)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(93, 43)
        Me.Panel10.TabIndex = 80
        '
        'lpa_t
        '
        Me.lpa_t.BackColor = System.Drawing.SystemColors.ControlLight
        Me.lpa_t.Location = New System.Drawing.Point(44, 16)
        Me.lpa_t.Margin = New System.Windows.Forms.Padding(1)
        Me.lpa_t.Name = "lpa_t"
        Me.lpa_t.ReadOnly = True
        Me.lpa_t.Size = New System.Drawing.Size(40, 19)
        Me.lpa_t.TabIndex = 36
        Me.lpa_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'rpa_t
        '
        Me.rpa_t.BackColor = System.Drawing.SystemColors.ControlLight
        Me.rpa_t.Location = New System.Drawing.Point(4, 16)
        Me.rpa_t.Margin = New System.Windows.Forms.Padding(1)
        Me.rpa_t.Name = "rpa_t"
        Me.rpa_t.ReadOnly = True
        Me.rpa_t.Size = New System.Drawing.Size(40, 19)
        Me.rpa_t.TabIndex = 32
        Me.rpa_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(42, 3)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(41, 12)
        Me.Label68.TabIndex = 28
        Me.Label68.Text = "左投手"
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(3, 3)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(41, 12)
        Me.Label69.TabIndex = 27
        Me.Label69.Text = "右投手"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(401, 65)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(86, 12)
        Me.Label60.TabIndex = 79
        Me.Label60.Text = "ヒットの打球方向"
        '
        'Panel9
        '
        Me.Panel9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel9.Controls.Add(Me.Label62)
        Me.Panel9.Controls.Add(Me.hri_t)
        Me.Panel9.Controls.Add(Me.hrc_t)
        Me.Panel9.Controls.Add(Me.hle_t)
        Me.Panel9.Controls.Add(Me.hlc_t)
        Me.Panel9.Controls.Add(Me.hce_t)
        Me.Panel9.Controls.Add(Me.hin_t)
        Me.Panel9.Controls.Add(Me.Label63)
        Me.Panel9.Controls.Add(Me.Label64)
        Me.Panel9.Controls.Add(Me.Label65)
        Me.Panel9.Controls.Add(Me.Label66)
        Me.Panel9.Controls.Add(Me.Label67)
        Me.Panel9.Location = New System.Drawing.Point(336, 80)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(251, 43)
        Me.Panel9.TabIndex = 78
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(51, 3)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(29, 12)
        Me.Label62.TabIndex = 39
        Me.Label62.Text = "右翼"
        '
        'hri_t
        '
        Me.hri_t.BackColor = System.Drawing.SystemColors.ControlLight
        Me.hri_t.Location = New System.Drawing.Point(43, 16)
        Me.hri_t.Margin = New System.Windows.Forms.Padding(1)
        Me.hri_t.Name = "hri_t"
        Me.hri_t.ReadOnly = True
        Me.hri_t.Size = New System.Drawing.Size(40, 19)
        Me.hri_t.TabIndex = 38
        Me.hri_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'hrc_t
        '
        Me.hrc_t.BackColor = System.Drawing.SystemColors.ControlLight
        Me.hrc_t.Location = New System.Drawing.Point(83, 16)
        Me.hrc_t.Margin = New System.Windows.Forms.Padding(1)
        Me.hrc_t.Name = "hrc_t"
        Me.hrc_t.ReadOnly = True
        Me.hrc_t.Size = New System.Drawing.Size(40, 19)
        Me.hrc_t.TabIndex = 37
        Me.hrc_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'hle_t
        '
        Me.hle_t.BackColor = System.Drawing.SystemColors.ControlLight
        Me.hle_t.Location = New System.Drawing.Point(203, 16)
        Me.hle_t.Margin = New System.Windows.Forms.Padding(1)
        Me.hle_t.Name = "hle_t"
        Me.hle_t.ReadOnly = True
        Me.hle_t.Size = New System.Drawing.Size(40, 19)
        Me.hle_t.TabIndex = 36
        Me.hle_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'hlc_t
        '
        Me.hlc_t.BackColor = System.Drawing.SystemColors.ControlLight
        Me.hlc_t.Location = New System.Drawing.Point(163, 16)
        Me.hlc_t.Margin = New System.Windows.Forms.Padding(1)
        Me.hlc_t.Name = "hlc_t"
        Me.hlc_t.ReadOnly = True
        Me.hlc_t.Size = New System.Drawing.Size(40, 19)
        Me.hlc_t.TabIndex = 35
        Me.hlc_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'hce_t
        '
        Me.hce_t.BackColor = System.Drawing.SystemColors.ControlLight
        Me.hce_t.Location = New System.Drawing.Point(123, 16)
        Me.hce_t.Margin = New System.Windows.Forms.Padding(1)
        Me.hce_t.Name = "hce_t"
        Me.hce_t.ReadOnly = True
        Me.hce_t.Size = New System.Drawing.Size(40, 19)
        Me.hce_t.TabIndex = 34
        Me.hce_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'hin_t
        '
        Me.hin_t.BackColor = System.Drawing.SystemColors.ControlLight
        Me.hin_t.Location = New System.Drawing.Point(3, 16)
        Me.hin_t.Margin = New System.Windows.Forms.Padding(1)
        Me.hin_t.Name = "hin_t"
        Me.hin_t.ReadOnly = True
        Me.hin_t.Size = New System.Drawing.Size(40, 19)
        Me.hin_t.TabIndex = 32
        Me.hin_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(83, 3)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(41, 12)
        Me.Label63.TabIndex = 31
        Me.Label63.Text = "右中間"
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(129, 3)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(29, 12)
        Me.Label64.TabIndex = 30
        Me.Label64.Text = "中堅"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(162, 3)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(41, 12)
        Me.Label65.TabIndex = 29
        Me.Label65.Text = "左中間"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(209, 3)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(29, 12)
        Me.Label66.TabIndex = 28
        Me.Label66.Text = "左翼"
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(15, 3)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(29, 12)
        Me.Label67.TabIndex = 27
        Me.Label67.Text = "内野"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(103, 65)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(140, 12)
        Me.Label44.TabIndex = 77
        Me.Label44.Text = "ポップフライアウトの打球方向"
        '
        'Panel8
        '
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel8.Controls.Add(Me.Label52)
        Me.Panel8.Controls.Add(Me.pkr_t)
        Me.Panel8.Controls.Add(Me.pkt_t)
        Me.Panel8.Controls.Add(Me.Label53)
        Me.Panel8.Controls.Add(Me.Label54)
        Me.Panel8.Controls.Add(Me.pkp_t)
        Me.Panel8.Controls.Add(Me.pkc_t)
        Me.Panel8.Controls.Add(Me.pk2_t)
        Me.Panel8.Controls.Add(Me.pks_t)
        Me.Panel8.Controls.Add(Me.pk3_t)
        Me.Panel8.Controls.Add(Me.TextBox59)
        Me.Panel8.Controls.Add(Me.pk1_t)
        Me.Panel8.Controls.Add(Me.Label55)
        Me.Panel8.Controls.Add(Me.Label56)
        Me.Panel8.Controls.Add(Me.Label57)
        Me.Panel8.Controls.Add(Me.Label58)
        Me.Panel8.Controls.Add(Me.Label59)
        Me.Panel8.Location = New System.Drawing.Point(3, 80)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(333, 43)
        Me.Panel8.TabIndex = 76
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(284, 3)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(41, 12)
        Me.Label52.TabIndex = 43
        Me.Label52.Text = "／打数"
        '
        'pkr_t
        '
        Me.pkr_t.BackColor = System.Drawing.SystemColors.ControlLight
        Me.pkr_t.Location = New System.Drawing.Point(283, 16)
        Me.pkr_t.Margin = New System.Windows.Forms.Padding(1)
        Me.pkr_t.Name = "pkr_t"
        Me.pkr_t.ReadOnly = True
        Me.pkr_t.Size = New System.Drawing.Size(40, 19)
        Me.pkr_t.TabIndex = 42
        Me.pkr_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'pkt_t
        '
        Me.pkt_t.BackColor = System.Drawing.SystemColors.ControlLight
        Me.pkt_t.Location = New System.Drawing.Point(243, 16)
        Me.pkt_t.Margin = New System.Windows.Forms.Padding(1)
        Me.pkt_t.Name = "pkt_t"
        Me.pkt_t.ReadOnly = True
        Me.pkt_t.Size = New System.Drawing.Size(40, 19)
        Me.pkt_t.TabIndex = 41
        Me.pkt_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(252, 3)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(29, 12)
        Me.Label53.TabIndex = 40
        Me.Label53.Text = "合計"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(208, 3)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(29, 12)
        Me.Label54.TabIndex = 39
        Me.Label54.Text = "投手"
        '
        'pkp_t
        '
        Me.pkp_t.BackColor = System.Drawing.SystemColors.ControlLight
        Me.pkp_t.Location = New System.Drawing.Point(203, 16)
        Me.pkp_t.Margin = New System.Windows.Forms.Padding(1)
        Me.pkp_t.Name = "pkp_t"
        Me.pkp_t.ReadOnly = True
        Me.pkp_t.Size = New System.Drawing.Size(40, 19)
        Me.pkp_t.TabIndex = 38
        Me.pkp_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'pkc_t
        '
        Me.pkc_t.BackColor = System.Drawing.SystemColors.ControlLight
        Me.pkc_t.Location = New System.Drawing.Point(163, 16)
        Me.pkc_t.Margin = New System.Windows.Forms.Padding(1)
        Me.pkc_t.Name = "pkc_t"
        Me.pkc_t.ReadOnly = True
        Me.pkc_t.Size = New System.Drawing.Size(40, 19)
        Me.pkc_t.TabIndex = 37
        Me.pkc_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'pk2_t
        '
        Me.pk2_t.BackColor = System.Drawing.SystemColors.ControlLight
        Me.pk2_t.Location = New System.Drawing.Point(43, 16)
        Me.pk2_t.Margin = New System.Windows.Forms.Padding(1)
        Me.pk2_t.Name = "pk2_t"
        Me.pk2_t.ReadOnly = True
        Me.pk2_t.Size = New System.Drawing.Size(40, 19)
        Me.pk2_t.TabIndex = 36
        Me.pk2_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'pks_t
        '
        Me.pks_t.BackColor = System.Drawing.SystemColors.ControlLight
        Me.pks_t.Location = New System.Drawing.Point(83, 16)
        Me.pks_t.Margin = New System.Windows.Forms.Padding(1)
        Me.pks_t.Name = "pks_t"
        Me.pks_t.ReadOnly = True
        Me.pks_t.Size = New System.Drawing.Size(40, 19)
        Me.pks_t.TabIndex = 35
        Me.pks_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'pk3_t
        '
        Me.pk3_t.BackColor = System.Drawing.SystemColors.ControlLight
        Me.pk3_t.Location = New System.Drawing.Point(123, 16)
        Me.pk3_t.Margin = New System.Windows.Forms.Padding(1)
        Me.pk3_t.Name = "pk3_t"
        Me.pk3_t.ReadOnly = True
        Me.pk3_t.Size = New System.Drawing.Size(40, 19)
        Me.pk3_t.TabIndex = 34
        Me.pk3_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox59
        '
        Me.TextBox59.BackColor = System.Drawing.SystemColors.ControlLight
        Me.TextBox59.Location = New System.Drawing.Point(103, 16)
        Me.TextBox59.Margin = New System.Windows.Forms.Padding(1)
        Me.TextBox59.Name = "TextBox59"
        Me.TextBox59.ReadOnly = True
        Me.TextBox59.Size = New System.Drawing.Size(40, 19)
        Me.TextBox59.TabIndex = 33
        '
        'pk1_t
        '
        Me.pk1_t.BackColor = System.Drawing.SystemColors.ControlLight
        Me.pk1_t.Location = New System.Drawing.Point(3, 16)
        Me.pk1_t.Margin = New System.Windows.Forms.Padding(1)
        Me.pk1_t.Name = "pk1_t"
        Me.pk1_t.ReadOnly = True
        Me.pk1_t.Size = New System.Drawing.Size(40, 19)
        Me.pk1_t.TabIndex = 32
        Me.pk1_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(172, 3)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(29, 12)
        Me.Label55.TabIndex = 31
        Me.Label55.Text = "捕手"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(129, 3)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(25, 12)
        Me.Label56.TabIndex = 30
        Me.Label56.Text = "３塁"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(89, 3)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(29, 12)
        Me.Label57.TabIndex = 29
        Me.Label57.Text = "遊撃"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(49, 3)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(25, 12)
        Me.Label58.TabIndex = 28
        Me.Label58.Text = "２塁"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(15, 3)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(25, 12)
        Me.Label59.TabIndex = 27
        Me.Label59.Text = "１塁"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(581, 3)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(94, 12)
        Me.Label43.TabIndex = 75
        Me.Label43.Text = "三振および残塁数"
        '
        'Panel7
        '
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel7.Controls.Add(Me.TextBox42)
        Me.Panel7.Controls.Add(Me.lok_t)
        Me.Panel7.Controls.Add(Me.lob_t)
        Me.Panel7.Controls.Add(Me.sw_t)
        Me.Panel7.Controls.Add(Me.Label49)
        Me.Panel7.Controls.Add(Me.Label50)
        Me.Panel7.Controls.Add(Me.Label51)
        Me.Panel7.Location = New System.Drawing.Point(549, 18)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(140, 43)
        Me.Panel7.TabIndex = 74
        '
        'TextBox42
        '
        Me.TextBox42.BackColor = System.Drawing.SystemColors.ControlLight
        Me.TextBox42.Location = New System.Drawing.Point(164, 16)
        Me.TextBox42.Margin = New System.Windows.Forms.Padding(1)
        Me.TextBox42.Name = "TextBox42"
        Me.TextBox42.ReadOnly = True
        Me.TextBox42.Size = New System.Drawing.Size(0, 19)
        Me.TextBox42.TabIndex = 46
        Me.TextBox42.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lok_t
        '
        Me.lok_t.BackColor = System.Drawing.SystemColors.ControlLight
        Me.lok_t.Location = New System.Drawing.Point(44, 16)
        Me.lok_t.Margin = New System.Windows.Forms.Padding(1)
        Me.lok_t.Name = "lok_t"
        Me.lok_t.ReadOnly = True
        Me.lok_t.Size = New System.Drawing.Size(40, 19)
        Me.lok_t.TabIndex = 36
        Me.lok_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lob_t
        '
        Me.lob_t.BackColor = System.Drawing.SystemColors.ControlLight
        Me.lob_t.Location = New System.Drawing.Point(91, 16)
        Me.lob_t.Margin = New System.Windows.Forms.Padding(1)
        Me.lob_t.Name = "lob_t"
        Me.lob_t.ReadOnly = True
        Me.lob_t.Size = New System.Drawing.Size(40, 19)
        Me.lob_t.TabIndex = 35
        Me.lob_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'sw_t
        '
        Me.sw_t.BackColor = System.Drawing.SystemColors.ControlLight
        Me.sw_t.Location = New System.Drawing.Point(4, 16)
        Me.sw_t.Margin = New System.Windows.Forms.Padding(1)
        Me.sw_t.Name = "sw_t"
        Me.sw_t.ReadOnly = True
        Me.sw_t.Size = New System.Drawing.Size(40, 19)
        Me.sw_t.TabIndex = 32
        Me.sw_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(95, 3)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(29, 12)
        Me.Label49.TabIndex = 29
        Me.Label49.Text = "残塁"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(42, 3)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(38, 12)
        Me.Label50.TabIndex = 28
        Me.Label50.Text = "見逃し"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(6, 3)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(37, 12)
        Me.Label51.TabIndex = 27
        Me.Label51.Text = "空振り"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(387, 3)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(114, 12)
        Me.Label34.TabIndex = 73
        Me.Label34.Text = "フライアウトの打球方向"
        '
        'Panel6
        '
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel6.Controls.Add(Me.Label40)
        Me.Panel6.Controls.Add(Me.fkra_t)
        Me.Panel6.Controls.Add(Me.fkt_t)
        Me.Panel6.Controls.Add(Me.Label41)
        Me.Panel6.Controls.Add(Me.fkc_t)
        Me.Panel6.Controls.Add(Me.fkr_t)
        Me.Panel6.Controls.Add(Me.fkl_t)
        Me.Panel6.Controls.Add(Me.Label37)
        Me.Panel6.Controls.Add(Me.Label38)
        Me.Panel6.Controls.Add(Me.Label39)
        Me.Panel6.Location = New System.Drawing.Point(336, 18)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(212, 43)
        Me.Panel6.TabIndex = 72
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(166, 3)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(41, 12)
        Me.Label40.TabIndex = 47
        Me.Label40.Text = "／打数"
        '
        'fkra_t
        '
        Me.fkra_t.BackColor = System.Drawing.SystemColors.ControlLight
        Me.fkra_t.Location = New System.Drawing.Point(164, 16)
        Me.fkra_t.Margin = New System.Windows.Forms.Padding(1)
        Me.fkra_t.Name = "fkra_t"
        Me.fkra_t.ReadOnly = True
        Me.fkra_t.Size = New System.Drawing.Size(40, 19)
        Me.fkra_t.TabIndex = 46
        Me.fkra_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'fkt_t
        '
        Me.fkt_t.BackColor = System.Drawing.SystemColors.ControlLight
        Me.fkt_t.Location = New System.Drawing.Point(124, 16)
        Me.fkt_t.Margin = New System.Windows.Forms.Padding(1)
        Me.fkt_t.Name = "fkt_t"
        Me.fkt_t.ReadOnly = True
        Me.fkt_t.Size = New System.Drawing.Size(40, 19)
        Me.fkt_t.TabIndex = 45
        Me.fkt_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(134, 3)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(29, 12)
        Me.Label41.TabIndex = 44
        Me.Label41.Text = "合計"
        '
        'fkc_t
        '
        Me.fkc_t.BackColor = System.Drawing.SystemColors.ControlLight
        Me.fkc_t.Location = New System.Drawing.Point(44, 16)
        Me.fkc_t.Margin = New System.Windows.Forms.Padding(1)
        Me.fkc_t.Name = "fkc_t"
        Me.fkc_t.ReadOnly = True
        Me.fkc_t.Size = New System.Drawing.Size(40, 19)
        Me.fkc_t.TabIndex = 36
        Me.fkc_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'fkr_t
        '
        Me.fkr_t.BackColor = System.Drawing.SystemColors.ControlLight
        Me.fkr_t.Location = New System.Drawing.Point(4, 16)
        Me.fkr_t.Margin = New System.Windows.Forms.Padding(1)
        Me.fkr_t.Name = "fkr_t"
        Me.fkr_t.ReadOnly = True
        Me.fkr_t.Size = New System.Drawing.Size(40, 19)
        Me.fkr_t.TabIndex = 35
        Me.fkr_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'fkl_t
        '
        Me.fkl_t.BackColor = System.Drawing.SystemColors.ControlLight
        Me.fkl_t.Location = New System.Drawing.Point(84, 16)
        Me.fkl_t.Margin = New System.Windows.Forms.Padding(1)
        Me.fkl_t.Name = "fkl_t"
        Me.fkl_t.ReadOnly = True
        Me.fkl_t.Size = New System.Drawing.Size(40, 19)
        Me.fkl_t.TabIndex = 32
        Me.fkl_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(14, 3)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(29, 12)
        Me.Label37.TabIndex = 29
        Me.Label37.Text = "右翼"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(49, 3)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(29, 12)
        Me.Label38.TabIndex = 28
        Me.Label38.Text = "中堅"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(89, 3)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(29, 12)
        Me.Label39.TabIndex = 27
        Me.Label39.Text = "左翼"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(121, 3)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(107, 12)
        Me.Label33.TabIndex = 71
        Me.Label33.Text = "ゴロアウトの打球方向"
        '
        'Panel5
        '
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel5.Controls.Add(Me.Label35)
        Me.Panel5.Controls.Add(Me.gkr_t)
        Me.Panel5.Controls.Add(Me.gkt_t)
        Me.Panel5.Controls.Add(Me.Label36)
        Me.Panel5.Controls.Add(Me.Label75)
        Me.Panel5.Controls.Add(Me.gkp_t)
        Me.Panel5.Controls.Add(Me.gkc_t)
        Me.Panel5.Controls.Add(Me.gk2_t)
        Me.Panel5.Controls.Add(Me.gks_t)
        Me.Panel5.Controls.Add(Me.gk3_t)
        Me.Panel5.Controls.Add(Me.TextBox84)
        Me.Panel5.Controls.Add(Me.gk1_t)
        Me.Panel5.Controls.Add(Me.Label76)
        Me.Panel5.Controls.Add(Me.Label77)
        Me.Panel5.Controls.Add(Me.Label78)
        Me.Panel5.Controls.Add(Me.Label79)
        Me.Panel5.Controls.Add(Me.Label80)
        Me.Panel5.Location = New System.Drawing.Point(3, 18)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(333, 43)
        Me.Panel5.TabIndex = 70
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(284, 3)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(41, 12)
        Me.Label35.TabIndex = 43
        Me.Label35.Text = "／打数"
        '
        'gkr_t
        '
        Me.gkr_t.BackColor = System.Drawing.SystemColors.ControlLight
        Me.gkr_t.Location = New System.Drawing.Point(283, 16)
        Me.gkr_t.Margin = New System.Windows.Forms.Padding(1)
        Me.gkr_t.Name = "gkr_t"
        Me.gkr_t.ReadOnly = True
        Me.gkr_t.Size = New System.Drawing.Size(40, 19)
        Me.gkr_t.TabIndex = 42
        Me.gkr_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'gkt_t
        '
        Me.gkt_t.BackColor = System.Drawing.SystemColors.ControlLight
        Me.gkt_t.Location = New System.Drawing.Point(243, 16)
        Me.gkt_t.Margin = New System.Windows.Forms.Padding(1)
        Me.gkt_t.Name = "gkt_t"
        Me.gkt_t.ReadOnly = True
        Me.gkt_t.Size = New System.Drawing.Size(40, 19)
        Me.gkt_t.TabIndex = 41
        Me.gkt_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(252, 3)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(29, 12)
        Me.Label36.TabIndex = 40
        Me.Label36.Text = "合計"
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(208, 3)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(29, 12)
        Me.Label75.TabIndex = 39
        Me.Label75.Text = "投手"
        '
        'gkp_t
        '
        Me.gkp_t.BackColor = System.Drawing.SystemColors.ControlLight
        Me.gkp_t.Location = New System.Drawing.Point(203, 16)
        Me.gkp_t.Margin = New System.Windows.Forms.Padding(1)
        Me.gkp_t.Name = "gkp_t"
        Me.gkp_t.ReadOnly = True
        Me.gkp_t.Size = New System.Drawing.Size(40, 19)
        Me.gkp_t.TabIndex = 38
        Me.gkp_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'gkc_t
        '
        Me.gkc_t.BackColor = System.Drawing.SystemColors.ControlLight
        Me.gkc_t.Location = New System.Drawing.Point(163, 16)
        Me.gkc_t.Margin = New System.Windows.Forms.Padding(1)
        Me.gkc_t.Name = "gkc_t"
        Me.gkc_t.ReadOnly = True
        Me.gkc_t.Size = New System.Drawing.Size(40, 19)
        Me.gkc_t.TabIndex = 37
        Me.gkc_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'gk2_t
        '
        Me.gk2_t.BackColor = System.Drawing.SystemColors.ControlLight
        Me.gk2_t.Location = New System.Drawing.Point(43, 16)
        Me.gk2_t.Margin = New System.Windows.Forms.Padding(1)
        Me.gk2_t.Name = "gk2_t"
        Me.gk2_t.ReadOnly = True
        Me.gk2_t.Size = New System.Drawing.Size(40, 19)
        Me.gk2_t.TabIndex = 36
        Me.gk2_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'gks_t
        '
        Me.gks_t.BackColor = System.Drawing.SystemColors.ControlLight
        Me.gks_t.Location = New System.Drawing.Point(83, 16)
        Me.gks_t.Margin = New System.Windows.Forms.Padding(1)
        Me.gks_t.Name = "gks_t"
        Me.gks_t.ReadOnly = True
        Me.gks_t.Size = New System.Drawing.Size(40, 19)
        Me.gks_t.TabIndex = 35
        Me.gks_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'gk3_t
        '
        Me.gk3_t.BackColor = System.Drawing.SystemColors.ControlLight
        Me.gk3_t.Location = New System.Drawing.Point(123, 16)
        Me.gk3_t.Margin = New System.Windows.Forms.Padding(1)
        Me.gk3_t.Name = "gk3_t"
        Me.gk3_t.ReadOnly = True
        Me.gk3_t.Size = New System.Drawing.Size(40, 19)
        Me.gk3_t.TabIndex = 34
        Me.gk3_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox84
        '
        Me.TextBox84.BackColor = System.Drawing.SystemColors.ControlLight
        Me.TextBox84.Location = New System.Drawing.Point(103, 16)
        Me.TextBox84.Margin = New System.Windows.Forms.Padding(1)
        Me.TextBox84.Name = "TextBox84"
        Me.TextBox84.ReadOnly = True
        Me.TextBox84.Size = New System.Drawing.Size(40, 19)
        Me.TextBox84.TabIndex = 33
        '
        'gk1_t
        '
        Me.gk1_t.BackColor = System.Drawing.SystemColors.ControlLight
        Me.gk1_t.Location = New System.Drawing.Point(3, 16)
        Me.gk1_t.Margin = New System.Windows.Forms.Padding(1)
        Me.gk1_t.Name = "gk1_t"
        Me.gk1_t.ReadOnly = True
        Me.gk1_t.Size = New System.Drawing.Size(40, 19)
        Me.gk1_t.TabIndex = 32
        Me.gk1_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Location = New System.Drawing.Point(172, 3)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(29, 12)
        Me.Label76.TabIndex = 31
        Me.Label76.Text = "捕手"
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Location = New System.Drawing.Point(129, 3)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(25, 12)
        Me.Label77.TabIndex = 30
        Me.Label77.Text = "３塁"
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Location = New System.Drawing.Point(89, 3)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(29, 12)
        Me.Label78.TabIndex = 29
        Me.Label78.Text = "遊撃"
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Location = New System.Drawing.Point(49, 3)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(25, 12)
        Me.Label79.TabIndex = 28
        Me.Label79.Text = "２塁"
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Location = New System.Drawing.Point(15, 3)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(25, 12)
        Me.Label80.TabIndex = 27
        Me.Label80.Text = "１塁"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.SpringGreen
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel3.Controls.Add(Me.Label70)
        Me.Panel3.Controls.Add(Me.Grocessary)
        Me.Panel3.Controls.Add(Me.Label42)
        Me.Panel3.Controls.Add(Me.pak_t)
        Me.Panel3.Controls.Add(Me.ps_t)
        Me.Panel3.Controls.Add(Me.noi_t)
        Me.Panel3.Controls.Add(Me.gpa_t)
        Me.Panel3.Controls.Add(Me.TextBox50)
        Me.Panel3.Controls.Add(Me.isod_t)
        Me.Panel3.Controls.Add(Me.Label45)
        Me.Panel3.Controls.Add(Me.Label46)
        Me.Panel3.Controls.Add(Me.Label47)
        Me.Panel3.Controls.Add(Me.Label48)
        Me.Panel3.Controls.Add(Me.Label17)
        Me.Panel3.Controls.Add(Me.Label18)
        Me.Panel3.Controls.Add(Me.Label19)
        Me.Panel3.Controls.Add(Me.Label20)
        Me.Panel3.Controls.Add(Me.Label21)
        Me.Panel3.Controls.Add(Me.Label22)
        Me.Panel3.Controls.Add(Me.Label23)
        Me.Panel3.Controls.Add(Me.Label24)
        Me.Panel3.Controls.Add(Me.Label25)
        Me.Panel3.Controls.Add(Me.Label26)
        Me.Panel3.Controls.Add(Me.Label27)
        Me.Panel3.Controls.Add(Me.ib_t)
        Me.Panel3.Controls.Add(Me.br_t)
        Me.Panel3.Controls.Add(Me.sg_t)
        Me.Panel3.Controls.Add(Me.sf_t)
        Me.Panel3.Controls.Add(Me.go_t)
        Me.Panel3.Controls.Add(Me.fl_t)
        Me.Panel3.Controls.Add(Me.gf_t)
        Me.Panel3.Controls.Add(Me.iso_t)
        Me.Panel3.Controls.Add(Me.sec_t)
        Me.Panel3.Controls.Add(Me.rc_t)
        Me.Panel3.Controls.Add(Me.rc27_t)
        Me.Panel3.Controls.Add(Me.fb_t)
        Me.Panel3.Controls.Add(Me.dp_t)
        Me.Panel3.Controls.Add(Me.lh_t)
        Me.Panel3.Controls.Add(Me.hp_t)
        Me.Panel3.Controls.Add(Me.TextBox33)
        Me.Panel3.Controls.Add(Me.tb_t)
        Me.Panel3.Controls.Add(Me.Label28)
        Me.Panel3.Controls.Add(Me.Label29)
        Me.Panel3.Controls.Add(Me.Label30)
        Me.Panel3.Controls.Add(Me.Label31)
        Me.Panel3.Controls.Add(Me.Label32)
        Me.Panel3.Location = New System.Drawing.Point(3, 58)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(697, 90)
        Me.Panel3.TabIndex = 2
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label70.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label70.Location = New System.Drawing.Point(180, 50)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(16, 11)
        Me.Label70.TabIndex = 62
        Me.Label70.Text = "注"
        '
        'Grocessary
        '
        Me.Grocessary.BackColor = System.Drawing.SystemColors.Info
        Me.Grocessary.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Grocessary.Location = New System.Drawing.Point(197, 46)
        Me.Grocessary.Multiline = True
        Me.Grocessary.Name = "Grocessary"
        Me.Grocessary.ReadOnly = True
        Me.Grocessary.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Grocessary.Size = New System.Drawing.Size(492, 36)
        Me.Grocessary.TabIndex = 61
        Me.Grocessary.Text = resources.GetString("Grocessary.Text")
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(647, 10)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(33, 12)
        Me.Label42.TabIndex = 60
        Me.Label42.Text = "PA/K"
        '
        'pak_t
        '
        Me.pak_t.BackColor = System.Drawing.SystemColors.ControlLight
        Me.pak_t.Location = New System.Drawing.Point(643, 23)
        Me.pak_t.Margin = New System.Windows.Forms.Padding(1)
        Me.pak_t.Name = "pak_t"
        Me.pak_t.ReadOnly = True
        Me.pak_t.Size = New System.Drawing.Size(40, 19)
        Me.pak_t.TabIndex = 48
        Me.pak_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ps_t
        '
        Me.ps_t.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ps_t.Location = New System.Drawing.Point(43, 63)
        Me.ps_t.Margin = New System.Windows.Forms.Padding(1)
        Me.ps_t.Name = "ps_t"
        Me.ps_t.ReadOnly = True
        Me.ps_t.Size = New System.Drawing.Size(40, 19)
        Me.ps_t.TabIndex = 46
        Me.ps_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'noi_t
        '
        Me.noi_t.BackColor = System.Drawing.SystemColors.ControlLight
        Me.noi_t.Location = New System.Drawing.Point(83, 63)
        Me.noi_t.Margin = New System.Windows.Forms.Padding(1)
        Me.noi_t.Name = "noi_t"
        Me.noi_t.ReadOnly = True
        Me.noi_t.Size = New System.Drawing.Size(40, 19)
        Me.noi_t.TabIndex = 45
        Me.noi_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'gpa_t
        '
        Me.gpa_t.BackColor = System.Drawing.SystemColors.ControlLight
        Me.gpa_t.Location = New System.Drawing.Point(123, 63)
        Me.gpa_t.Margin = New System.Windows.Forms.Padding(1)
        Me.gpa_t.Name = "gpa_t"
        Me.gpa_t.ReadOnly = True
        Me.gpa_t.Size = New System.Drawing.Size(40, 19)
        Me.gpa_t.TabIndex = 44
        Me.gpa_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox50
        '
        Me.TextBox50.BackColor = System.Drawing.SystemColors.ControlLight
        Me.TextBox50.Location = New System.Drawing.Point(102, 63)
        Me.TextBox50.Margin = New System.Windows.Forms.Padding(1)
        Me.TextBox50.Name = "TextBox50"
        Me.TextBox50.ReadOnly = True
        Me.TextBox50.Size = New System.Drawing.Size(40, 19)
        Me.TextBox50.TabIndex = 43
        '
        'isod_t
        '
        Me.isod_t.BackColor = System.Drawing.SystemColors.ControlLight
        Me.isod_t.Location = New System.Drawing.Point(3, 63)
        Me.isod_t.Margin = New System.Windows.Forms.Padding(1)
        Me.isod_t.Name = "isod_t"
        Me.isod_t.ReadOnly = True
        Me.isod_t.Size = New System.Drawing.Size(40, 19)
        Me.isod_t.TabIndex = 42
        Me.isod_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(128, 50)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(28, 12)
        Me.Label45.TabIndex = 40
        Me.Label45.Text = "GPA"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(88, 50)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(24, 12)
        Me.Label46.TabIndex = 39
        Me.Label46.Text = "NOI"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(48, 50)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(25, 12)
        Me.Label47.TabIndex = 38
        Me.Label47.Text = "P-S"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(6, 50)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(28, 12)
        Me.Label48.TabIndex = 37
        Me.Label48.Text = "IsoD"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(247, 10)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(41, 12)
        Me.Label17.TabIndex = 36
        Me.Label17.Text = "四球率"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(291, 10)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(29, 12)
        Me.Label18.TabIndex = 35
        Me.Label18.Text = "犠打"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(328, 10)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(29, 12)
        Me.Label19.TabIndex = 34
        Me.Label19.Text = "犠飛"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(373, 10)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(23, 12)
        Me.Label20.TabIndex = 33
        Me.Label20.Text = "ゴロ"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(406, 10)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(30, 12)
        Me.Label21.TabIndex = 32
        Me.Label21.Text = "フライ"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(446, 10)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(35, 12)
        Me.Label22.TabIndex = 31
        Me.Label22.Text = "ゴロ比"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(487, 10)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(30, 12)
        Me.Label23.TabIndex = 30
        Me.Label23.Text = "ISOP"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(522, 10)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(32, 12)
        Me.Label24.TabIndex = 29
        Me.Label24.Text = "SecA"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(566, 10)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(21, 12)
        Me.Label25.TabIndex = 28
        Me.Label25.Text = "RC"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(605, 10)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(33, 12)
        Me.Label26.TabIndex = 27
        Me.Label26.Text = "RC27"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(207, 10)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(29, 12)
        Me.Label27.TabIndex = 26
        Me.Label27.Text = "敬遠"
        '
        'ib_t
        '
        Me.ib_t.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ib_t.Location = New System.Drawing.Point(203, 23)
        Me.ib_t.Margin = New System.Windows.Forms.Padding(1)
        Me.ib_t.Name = "ib_t"
        Me.ib_t.ReadOnly = True
        Me.ib_t.Size = New System.Drawing.Size(40, 19)
        Me.ib_t.TabIndex = 25
        Me.ib_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'br_t
        '
        Me.br_t.BackColor = System.Drawing.SystemColors.ControlLight
        Me.br_t.Location = New System.Drawing.Point(243, 23)
        Me.br_t.Margin = New System.Windows.Forms.Padding(1)
        Me.br_t.Name = "br_t"
        Me.br_t.ReadOnly = True
        Me.br_t.Size = New System.Drawing.Size(40, 19)
        Me.br_t.TabIndex = 24
        Me.br_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'sg_t
        '
        Me.sg_t.BackColor = System.Drawing.SystemColors.ControlLight
        Me.sg_t.Location = New System.Drawing.Point(283, 23)
        Me.sg_t.Margin = New System.Windows.Forms.Padding(1)
        Me.sg_t.Name = "sg_t"
        Me.sg_t.ReadOnly = True
        Me.sg_t.Size = New System.Drawing.Size(40, 19)
        Me.sg_t.TabIndex = 23
        Me.sg_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'sf_t
        '
        Me.sf_t.BackColor = System.Drawing.SystemColors.ControlLight
        Me.sf_t.Location = New System.Drawing.Point(323, 23)
        Me.sf_t.Margin = New System.Windows.Forms.Padding(1)
        Me.sf_t.Name = "sf_t"
        Me.sf_t.ReadOnly = True
        Me.sf_t.Size = New System.Drawing.Size(40, 19)
        Me.sf_t.TabIndex = 22
        Me.sf_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'go_t
        '
        Me.go_t.BackColor = System.Drawing.SystemColors.ControlLight
        Me.go_t.Location = New System.Drawing.Point(363, 23)
        Me.go_t.Margin = New System.Windows.Forms.Padding(1)
        Me.go_t.Name = "go_t"
        Me.go_t.ReadOnly = True
        Me.go_t.Size = New System.Drawing.Size(40, 19)
        Me.go_t.TabIndex = 21
        Me.go_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'fl_t
        '
        Me.fl_t.BackColor = System.Drawing.SystemColors.ControlLight
        Me.fl_t.Location = New System.Drawing.Point(403, 23)
        Me.fl_t.Margin = New System.Windows.Forms.Padding(1)
        Me.fl_t.Name = "fl_t"
        Me.fl_t.ReadOnly = True
        Me.fl_t.Size = New System.Drawing.Size(40, 19)
        Me.fl_t.TabIndex = 20
        Me.fl_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'gf_t
        '
        Me.gf_t.BackColor = System.Drawing.SystemColors.ControlLight
        Me.gf_t.Location = New System.Drawing.Point(443, 23)
        Me.gf_t.Margin = New System.Windows.Forms.Padding(1)
        Me.gf_t.Name = "gf_t"
        Me.gf_t.ReadOnly = True
        Me.gf_t.Size = New System.Drawing.Size(40, 19)
        Me.gf_t.TabIndex = 19
        Me.gf_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'iso_t
        '
        Me.iso_t.BackColor = System.Drawing.SystemColors.ControlLight
        Me.iso_t.Location = New System.Drawing.Point(483, 23)
        Me.iso_t.Margin = New System.Windows.Forms.Padding(1)
        Me.iso_t.Name = "iso_t"
        Me.iso_t.ReadOnly = True
        Me.iso_t.Size = New System.Drawing.Size(40, 19)
        Me.iso_t.TabIndex = 18
        Me.iso_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'sec_t
        '
        Me.sec_t.BackColor = System.Drawing.SystemColors.ControlLight
        Me.sec_t.Location = New System.Drawing.Point(523, 23)
        Me.sec_t.Margin = New System.Windows.Forms.Padding(1)
        Me.sec_t.Name = "sec_t"
        Me.sec_t.ReadOnly = True
        Me.sec_t.Size = New System.Drawing.Size(40, 19)
        Me.sec_t.TabIndex = 17
        Me.sec_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'rc_t
        '
        Me.rc_t.BackColor = System.Drawing.SystemColors.ControlLight
        Me.rc_t.Location = New System.Drawing.Point(563, 23)
        Me.rc_t.Margin = New System.Windows.Forms.Padding(1)
        Me.rc_t.Name = "rc_t"
        Me.rc_t.ReadOnly = True
        Me.rc_t.Size = New System.Drawing.Size(40, 19)
        Me.rc_t.TabIndex = 16
        Me.rc_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'rc27_t
        '
        Me.rc27_t.BackColor = System.Drawing.SystemColors.ControlLight
        Me.rc27_t.Location = New System.Drawing.Point(603, 23)
        Me.rc27_t.Margin = New System.Windows.Forms.Padding(1)
        Me.rc27_t.Name = "rc27_t"
        Me.rc27_t.ReadOnly = True
        Me.rc27_t.Size = New System.Drawing.Size(40, 19)
        Me.rc27_t.TabIndex = 15
        Me.rc27_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'fb_t
        '
        Me.fb_t.BackColor = System.Drawing.SystemColors.ControlLight
        Me.fb_t.Location = New System.Drawing.Point(163, 23)
        Me.fb_t.Margin = New System.Windows.Forms.Padding(1)
        Me.fb_t.Name = "fb_t"
        Me.fb_t.ReadOnly = True
        Me.fb_t.Size = New System.Drawing.Size(40, 19)
        Me.fb_t.TabIndex = 14
        Me.fb_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'dp_t
        '
        Me.dp_t.BackColor = System.Drawing.SystemColors.ControlLight
        Me.dp_t.Location = New System.Drawing.Point(43, 23)
        Me.dp_t.Margin = New System.Windows.Forms.Padding(1)
        Me.dp_t.Name = "dp_t"
        Me.dp_t.ReadOnly = True
        Me.dp_t.Size = New System.Drawing.Size(40, 19)
        Me.dp_t.TabIndex = 13
        Me.dp_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lh_t
        '
        Me.lh_t.BackColor = System.Drawing.SystemColors.ControlLight
        Me.lh_t.Location = New System.Drawing.Point(83, 23)
        Me.lh_t.Margin = New System.Windows.Forms.Padding(1)
        Me.lh_t.Name = "lh_t"
        Me.lh_t.ReadOnly = True
        Me.lh_t.Size = New System.Drawing.Size(40, 19)
        Me.lh_t.TabIndex = 12
        Me.lh_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'hp_t
        '
        Me.hp_t.BackColor = System.Drawing.SystemColors.ControlLight
        Me.hp_t.Location = New System.Drawing.Point(123, 23)
        Me.hp_t.Margin = New System.Windows.Forms.Padding(1)
        Me.hp_t.Name = "hp_t"
        Me.hp_t.ReadOnly = True
        Me.hp_t.Size = New System.Drawing.Size(40, 19)
        Me.hp_t.TabIndex = 11
        Me.hp_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox33
        '
        Me.TextBox33.BackColor = System.Drawing.SystemColors.ControlLight
        Me.TextBox33.Location = New System.Drawing.Point(102, 23)
        Me.TextBox33.Margin = New System.Windows.Forms.Padding(1)
        Me.TextBox33.Name = "TextBox33"
        Me.TextBox33.ReadOnly = True
        Me.TextBox33.Size = New System.Drawing.Size(40, 19)
        Me.TextBox33.TabIndex = 10
        '
        'tb_t
        '
        Me.tb_t.BackColor = System.Drawing.SystemColors.ControlLight
        Me.tb_t.Location = New System.Drawing.Point(3, 23)
        Me.tb_t.Margin = New System.Windows.Forms.Padding(1)
        Me.tb_t.Name = "tb_t"
        Me.tb_t.ReadOnly = True
        Me.tb_t.Size = New System.Drawing.Size(40, 19)
        Me.tb_t.TabIndex = 9
        Me.tb_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(171, 10)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(29, 12)
        Me.Label28.TabIndex = 8
        Me.Label28.Text = "四球"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(128, 10)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(29, 12)
        Me.Label29.TabIndex = 7
        Me.Label29.Text = "死球"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(88, 10)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(29, 12)
        Me.Label30.TabIndex = 6
        Me.Label30.Text = "長打"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(48, 10)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(29, 12)
        Me.Label31.TabIndex = 3
        Me.Label31.Text = "併殺"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(14, 10)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(21, 12)
        Me.Label32.TabIndex = 2
        Me.Label32.Text = "ＴＢ"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(650, 33)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(60, 19)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "閉じる"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TurgetName_t
        '
        Me.TurgetName_t.BackColor = System.Drawing.SystemColors.ControlLight
        Me.TurgetName_t.Font = New System.Drawing.Font("MS UI Gothic", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TurgetName_t.Location = New System.Drawing.Point(10, 3)
        Me.TurgetName_t.Name = "TurgetName_t"
        Me.TurgetName_t.ReadOnly = True
        Me.TurgetName_t.Size = New System.Drawing.Size(202, 26)
        Me.TurgetName_t.TabIndex = 4
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(225, 12)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(34, 12)
        Me.Label71.TabIndex = 6
        Me.Label71.Text = "チーム"
        '
        'Team_t
        '
        Me.Team_t.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Team_t.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Team_t.Location = New System.Drawing.Point(260, 6)
        Me.Team_t.Name = "Team_t"
        Me.Team_t.ReadOnly = True
        Me.Team_t.Size = New System.Drawing.Size(170, 22)
        Me.Team_t.TabIndex = 7
        Me.Team_t.Text = "Seattle Mariners"
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(435, 12)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(29, 12)
        Me.Label72.TabIndex = 8
        Me.Label72.Text = "守備"
        '
        'Defens_t
        '
        Me.Defens_t.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Defens_t.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Defens_t.Location = New System.Drawing.Point(465, 9)
        Me.Defens_t.Name = "Defens_t"
        Me.Defens_t.ReadOnly = True
        Me.Defens_t.Size = New System.Drawing.Size(55, 19)
        Me.Defens_t.TabIndex = 9
        Me.Defens_t.Text = "左翼"
        '
        'Throws_t
        '
        Me.Throws_t.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Throws_t.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Throws_t.Location = New System.Drawing.Point(526, 9)
        Me.Throws_t.Name = "Throws_t"
        Me.Throws_t.ReadOnly = True
        Me.Throws_t.Size = New System.Drawing.Size(55, 19)
        Me.Throws_t.TabIndex = 10
        Me.Throws_t.Text = "右投げ"
        Me.Throws_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Batters_t
        '
        Me.Batters_t.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Batters_t.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Batters_t.Location = New System.Drawing.Point(580, 9)
        Me.Batters_t.Name = "Batters_t"
        Me.Batters_t.ReadOnly = True
        Me.Batters_t.Size = New System.Drawing.Size(55, 19)
        Me.Batters_t.TabIndex = 12
        Me.Batters_t.Text = "左打ち"
        Me.Batters_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'DataGridView1
        '
        Me.DataGridView1.BackgroundColor = System.Drawing.SystemColors.ControlLight
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.ColumnHeadersVisible = False
        Me.DataGridView1.Location = New System.Drawing.Point(5, 365)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.RowTemplate.Height = 21
        Me.DataGridView1.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.DataGridView1.Size = New System.Drawing.Size(702, 45)
        Me.DataGridView1.TabIndex = 14
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(8, 40)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(41, 12)
        Me.Label73.TabIndex = 15
        Me.Label73.Text = "背番号"
        '
        'BackNo_t
        '
        Me.BackNo_t.BackColor = System.Drawing.SystemColors.ControlLight
        Me.BackNo_t.Font = New System.Drawing.Font("MS UI Gothic", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BackNo_t.Location = New System.Drawing.Point(50, 34)
        Me.BackNo_t.Name = "BackNo_t"
        Me.BackNo_t.ReadOnly = True
        Me.BackNo_t.Size = New System.Drawing.Size(25, 21)
        Me.BackNo_t.TabIndex = 16
        Me.BackNo_t.Text = "51"
        Me.BackNo_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Location = New System.Drawing.Point(100, 40)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(29, 12)
        Me.Label74.TabIndex = 17
        Me.Label74.Text = "打率"
        '
        'daritu_t
        '
        Me.daritu_t.BackColor = System.Drawing.SystemColors.ControlLight
        Me.daritu_t.Font = New System.Drawing.Font("MS UI Gothic", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.daritu_t.Location = New System.Drawing.Point(131, 34)
        Me.daritu_t.Name = "daritu_t"
        Me.daritu_t.ReadOnly = True
        Me.daritu_t.Size = New System.Drawing.Size(50, 21)
        Me.daritu_t.TabIndex = 18
        Me.daritu_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Location = New System.Drawing.Point(199, 40)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(41, 12)
        Me.Label81.TabIndex = 19
        Me.Label81.Text = "本塁打"
        '
        'honrui_t
        '
        Me.honrui_t.BackColor = System.Drawing.SystemColors.ControlLight
        Me.honrui_t.Font = New System.Drawing.Font("MS UI Gothic", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.honrui_t.Location = New System.Drawing.Point(242, 34)
        Me.honrui_t.Name = "honrui_t"
        Me.honrui_t.ReadOnly = True
        Me.honrui_t.Size = New System.Drawing.Size(31, 21)
        Me.honrui_t.TabIndex = 20
        Me.honrui_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Location = New System.Drawing.Point(291, 40)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(29, 12)
        Me.Label82.TabIndex = 21
        Me.Label82.Text = "打点"
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Location = New System.Drawing.Point(487, 40)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(41, 12)
        Me.Label83.TabIndex = 22
        Me.Label83.Text = "長打率"
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Location = New System.Drawing.Point(375, 40)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(41, 12)
        Me.Label84.TabIndex = 23
        Me.Label84.Text = "出塁率"
        '
        'RBI_t
        '
        Me.RBI_t.BackColor = System.Drawing.SystemColors.ControlLight
        Me.RBI_t.Font = New System.Drawing.Font("MS UI Gothic", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RBI_t.Location = New System.Drawing.Point(324, 34)
        Me.RBI_t.Name = "RBI_t"
        Me.RBI_t.ReadOnly = True
        Me.RBI_t.Size = New System.Drawing.Size(31, 21)
        Me.RBI_t.TabIndex = 24
        Me.RBI_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'slg_t
        '
        Me.slg_t.BackColor = System.Drawing.SystemColors.ControlLight
        Me.slg_t.Font = New System.Drawing.Font("MS UI Gothic", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.slg_t.Location = New System.Drawing.Point(529, 34)
        Me.slg_t.Name = "slg_t"
        Me.slg_t.ReadOnly = True
        Me.slg_t.Size = New System.Drawing.Size(50, 21)
        Me.slg_t.TabIndex = 25
        Me.slg_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'obp_t
        '
        Me.obp_t.BackColor = System.Drawing.SystemColors.ControlLight
        Me.obp_t.Font = New System.Drawing.Font("MS UI Gothic", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.obp_t.Location = New System.Drawing.Point(418, 34)
        Me.obp_t.Name = "obp_t"
        Me.obp_t.ReadOnly = True
        Me.obp_t.Size = New System.Drawing.Size(50, 21)
        Me.obp_t.TabIndex = 26
        Me.obp_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Location = New System.Drawing.Point(8, 350)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(65, 12)
        Me.Label85.TabIndex = 27
        Me.Label85.Text = "得点圏打率"
        '
        'DataGridView2
        '
        Me.DataGridView2.BackgroundColor = System.Drawing.SystemColors.ControlLight
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.ColumnHeadersVisible = False
        Me.DataGridView2.Location = New System.Drawing.Point(5, 443)
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.ReadOnly = True
        Me.DataGridView2.RowHeadersVisible = False
        Me.DataGridView2.RowTemplate.Height = 21
        Me.DataGridView2.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.DataGridView2.Size = New System.Drawing.Size(702, 253)
        Me.DataGridView2.TabIndex = 28
        '
        'AddDataTitle
        '
        Me.AddDataTitle.AutoSize = True
        Me.AddDataTitle.Location = New System.Drawing.Point(8, 425)
        Me.AddDataTitle.Name = "AddDataTitle"
        Me.AddDataTitle.Size = New System.Drawing.Size(99, 12)
        Me.AddDataTitle.TabIndex = 29
        Me.AddDataTitle.Text = "過去１０ゲーム成績"
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TextBox2.Location = New System.Drawing.Point(647, 712)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.Size = New System.Drawing.Size(60, 19)
        Me.TextBox2.TabIndex = 30
        Me.TextBox2.Text = "閉じる"
        Me.TextBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(635, 419)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(69, 19)
        Me.Button2.TabIndex = 31
        Me.Button2.Text = "表示切替"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Panel11
        '
        Me.Panel11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel11.Controls.Add(Me.Button15)
        Me.Panel11.Controls.Add(Me.Button14)
        Me.Panel11.Controls.Add(Me.Button13)
        Me.Panel11.Controls.Add(Me.Button11)
        Me.Panel11.Controls.Add(Me.Button10)
        Me.Panel11.Controls.Add(Me.Button9)
        Me.Panel11.Controls.Add(Me.Button8)
        Me.Panel11.Controls.Add(Me.Button7)
        Me.Panel11.Controls.Add(Me.Button6)
        Me.Panel11.Controls.Add(Me.Button5)
        Me.Panel11.Controls.Add(Me.Button4)
        Me.Panel11.Controls.Add(Me.Button3)
        Me.Panel11.Location = New System.Drawing.Point(261, 416)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(355, 23)
        Me.Panel11.TabIndex = 32
        '
        'Button15
        '
        Me.Button15.ForeColor = System.Drawing.Color.Red
        Me.Button15.Location = New System.Drawing.Point(153, 3)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(15, 15)
        Me.Button15.TabIndex = 35
        Me.Button15.Text = "*"
        Me.Button15.UseVisualStyleBackColor = True
        '
        'Button14
        '
        Me.Button14.Location = New System.Drawing.Point(124, 1)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(26, 19)
        Me.Button14.TabIndex = 35
        Me.Button14.Text = "50"
        Me.Button14.UseVisualStyleBackColor = True
        '
        'Button13
        '
        Me.Button13.Location = New System.Drawing.Point(94, 1)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(26, 19)
        Me.Button13.TabIndex = 34
        Me.Button13.Text = "40"
        Me.Button13.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(64, 1)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(26, 19)
        Me.Button11.TabIndex = 33
        Me.Button11.Text = "30"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(34, 1)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(26, 19)
        Me.Button10.TabIndex = 33
        Me.Button10.Text = "20"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(322, 1)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(26, 19)
        Me.Button9.TabIndex = 6
        Me.Button9.Text = "投"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(292, 1)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(26, 19)
        Me.Button8.TabIndex = 5
        Me.Button8.Text = "投"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(262, 1)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(26, 19)
        Me.Button7.TabIndex = 4
        Me.Button7.Text = "順"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(232, 1)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(26, 19)
        Me.Button6.TabIndex = 3
        Me.Button6.Text = "守"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(202, 1)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(26, 19)
        Me.Button5.TabIndex = 2
        Me.Button5.Text = "回"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(172, 1)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(26, 19)
        Me.Button4.TabIndex = 1
        Me.Button4.Text = "塁"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(4, 1)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(26, 19)
        Me.Button3.TabIndex = 0
        Me.Button3.Text = "10"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(5, 702)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(80, 19)
        Me.Button12.TabIndex = 33
        Me.Button12.Text = "Excelに出力"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label86.Location = New System.Drawing.Point(664, 9)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(28, 12)
        Me.Label86.TabIndex = 34
        Me.Label86.Text = "Help"
        '
        'Button18
        '
        Me.Button18.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Button18.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button18.Location = New System.Drawing.Point(114, 703)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(31, 16)
        Me.Button18.TabIndex = 84
        Me.Button18.Text = "100"
        Me.Button18.UseVisualStyleBackColor = False
        '
        'Button19
        '
        Me.Button19.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Button19.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button19.Location = New System.Drawing.Point(151, 703)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(31, 16)
        Me.Button19.TabIndex = 85
        Me.Button19.Text = "150"
        Me.Button19.UseVisualStyleBackColor = False
        '
        'PersonalData
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(730, 556)
        Me.Controls.Add(Me.Button19)
        Me.Controls.Add(Me.Button18)
        Me.Controls.Add(Me.Label86)
        Me.Controls.Add(Me.Button12)
        Me.Controls.Add(Me.Panel11)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.AddDataTitle)
        Me.Controls.Add(Me.DataGridView2)
        Me.Controls.Add(Me.Label85)
        Me.Controls.Add(Me.obp_t)
        Me.Controls.Add(Me.slg_t)
        Me.Controls.Add(Me.RBI_t)
        Me.Controls.Add(Me.Label84)
        Me.Controls.Add(Me.Label83)
        Me.Controls.Add(Me.Label82)
        Me.Controls.Add(Me.honrui_t)
        Me.Controls.Add(Me.Label81)
        Me.Controls.Add(Me.daritu_t)
        Me.Controls.Add(Me.Label74)
        Me.Controls.Add(Me.BackNo_t)
        Me.Controls.Add(Me.Label73)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.Batters_t)
        Me.Controls.Add(Me.Throws_t)
        Me.Controls.Add(Me.Defens_t)
        Me.Controls.Add(Me.Label72)
        Me.Controls.Add(Me.Team_t)
        Me.Controls.Add(Me.Label71)
        Me.Controls.Add(Me.TurgetName_t)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Panel2)
        Me.MaximumSize = New System.Drawing.Size(740, 900)
        Me.Name = "PersonalData"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PersonalData"
        Me.TopMost = True
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel11.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
