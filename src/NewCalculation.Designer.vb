<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NewCalculation
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.RadioButton37 = New System.Windows.Forms.RadioButton
        Me.RadioButton36 = New System.Windows.Forms.RadioButton
        Me.RadioButton35 = New System.Windows.Forms.RadioButton
        Me.RadioButton34 = New System.Windows.Forms.RadioButton
        Me.RadioButton33 = New System.Windows.Forms.RadioButton
        Me.RadioButton32 = New System.Windows.Forms.RadioButton
        Me.RadioButton31 = New System.Windows.Forms.RadioButton
        Me.RadioButton30 = New System.Windows.Forms.RadioButton
        Me.RadioButton29 = New System.Windows.Forms.RadioButton
        Me.RadioButton28 = New System.Windows.Forms.RadioButton
        Me.RadioButton27 = New System.Windows.Forms.RadioButton
        Me.RadioButton26 = New System.Windows.Forms.RadioButton
        Me.RadioButton25 = New System.Windows.Forms.RadioButton
        Me.RadioButton24 = New System.Windows.Forms.RadioButton
        Me.RadioButton23 = New System.Windows.Forms.RadioButton
        Me.RadioButton22 = New System.Windows.Forms.RadioButton
        Me.RadioButton21 = New System.Windows.Forms.RadioButton
        Me.TextBox7 = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.RadioButton20 = New System.Windows.Forms.RadioButton
        Me.RadioButton19 = New System.Windows.Forms.RadioButton
        Me.RadioButton18 = New System.Windows.Forms.RadioButton
        Me.Button2 = New System.Windows.Forms.Button
        Me.RadioButton17 = New System.Windows.Forms.RadioButton
        Me.RadioButton16 = New System.Windows.Forms.RadioButton
        Me.RadioButton15 = New System.Windows.Forms.RadioButton
        Me.RadioButton14 = New System.Windows.Forms.RadioButton
        Me.RadioButton13 = New System.Windows.Forms.RadioButton
        Me.RadioButton12 = New System.Windows.Forms.RadioButton
        Me.RadioButton11 = New System.Windows.Forms.RadioButton
        Me.RadioButton10 = New System.Windows.Forms.RadioButton
        Me.RadioButton9 = New System.Windows.Forms.RadioButton
        Me.RadioButton8 = New System.Windows.Forms.RadioButton
        Me.RadioButton7 = New System.Windows.Forms.RadioButton
        Me.RadioButton6 = New System.Windows.Forms.RadioButton
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.RadioButton3 = New System.Windows.Forms.RadioButton
        Me.RadioButton5 = New System.Windows.Forms.RadioButton
        Me.RadioButton4 = New System.Windows.Forms.RadioButton
        Me.Button1 = New System.Windows.Forms.Button
        Me.ItemA_a = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.ItemA_s = New System.Windows.Forms.TextBox
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.ItemB_a = New System.Windows.Forms.TextBox
        Me.Button5 = New System.Windows.Forms.Button
        Me.Label8 = New System.Windows.Forms.Label
        Me.Button6 = New System.Windows.Forms.Button
        Me.Label9 = New System.Windows.Forms.Label
        Me.ItemB_s = New System.Windows.Forms.TextBox
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.ItemC_a = New System.Windows.Forms.TextBox
        Me.Button7 = New System.Windows.Forms.Button
        Me.Label10 = New System.Windows.Forms.Label
        Me.Button8 = New System.Windows.Forms.Button
        Me.Label11 = New System.Windows.Forms.Label
        Me.ItemC_s = New System.Windows.Forms.TextBox
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.Button9 = New System.Windows.Forms.Button
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.Ope2_cmb = New System.Windows.Forms.ComboBox
        Me.Ope1_cmb = New System.Windows.Forms.ComboBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Cal_b = New System.Windows.Forms.Button
        Me.RegBatCount = New System.Windows.Forms.CheckBox
        Me.Button10 = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.ItemD_a = New System.Windows.Forms.TextBox
        Me.Button11 = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.Button12 = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.ItemD_s = New System.Windows.Forms.TextBox
        Me.Ope3_cmb = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'DataGridView1
        '
        Me.DataGridView1.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(4, 4)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.RowTemplate.Height = 21
        Me.DataGridView1.Size = New System.Drawing.Size(240, 510)
        Me.DataGridView1.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.RadioButton37)
        Me.Panel1.Controls.Add(Me.RadioButton36)
        Me.Panel1.Controls.Add(Me.RadioButton35)
        Me.Panel1.Controls.Add(Me.RadioButton34)
        Me.Panel1.Controls.Add(Me.RadioButton33)
        Me.Panel1.Controls.Add(Me.RadioButton32)
        Me.Panel1.Controls.Add(Me.RadioButton31)
        Me.Panel1.Controls.Add(Me.RadioButton30)
        Me.Panel1.Controls.Add(Me.RadioButton29)
        Me.Panel1.Controls.Add(Me.RadioButton28)
        Me.Panel1.Controls.Add(Me.RadioButton27)
        Me.Panel1.Controls.Add(Me.RadioButton26)
        Me.Panel1.Controls.Add(Me.RadioButton25)
        Me.Panel1.Controls.Add(Me.RadioButton24)
        Me.Panel1.Controls.Add(Me.RadioButton23)
        Me.Panel1.Controls.Add(Me.RadioButton22)
        Me.Panel1.Controls.Add(Me.RadioButton21)
        Me.Panel1.Controls.Add(Me.TextBox7)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.RadioButton20)
        Me.Panel1.Controls.Add(Me.RadioButton19)
        Me.Panel1.Controls.Add(Me.RadioButton18)
        Me.Panel1.Controls.Add(Me.Button2)
        Me.Panel1.Controls.Add(Me.RadioButton17)
        Me.Panel1.Controls.Add(Me.RadioButton16)
        Me.Panel1.Controls.Add(Me.RadioButton15)
        Me.Panel1.Controls.Add(Me.RadioButton14)
        Me.Panel1.Controls.Add(Me.RadioButton13)
        Me.Panel1.Controls.Add(Me.RadioButton12)
        Me.Panel1.Controls.Add(Me.RadioButton11)
        Me.Panel1.Controls.Add(Me.RadioButton10)
        Me.Panel1.Controls.Add(Me.RadioButton9)
        Me.Panel1.Controls.Add(Me.RadioButton8)
        Me.Panel1.Controls.Add(Me.RadioButton7)
        Me.Panel1.Controls.Add(Me.RadioButton6)
        Me.Panel1.Controls.Add(Me.RadioButton1)
        Me.Panel1.Controls.Add(Me.RadioButton2)
        Me.Panel1.Controls.Add(Me.RadioButton3)
        Me.Panel1.Controls.Add(Me.RadioButton5)
        Me.Panel1.Controls.Add(Me.RadioButton4)
        Me.Panel1.Location = New System.Drawing.Point(250, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(409, 204)
        Me.Panel1.TabIndex = 1
        '
        'RadioButton37
        '
        Me.RadioButton37.AutoCheck = False
        Me.RadioButton37.AutoSize = True
        Me.RadioButton37.Location = New System.Drawing.Point(178, 180)
        Me.RadioButton37.Name = "RadioButton37"
        Me.RadioButton37.Size = New System.Drawing.Size(90, 16)
        Me.RadioButton37.TabIndex = 39
        Me.RadioButton37.TabStop = True
        Me.RadioButton37.Text = "出塁率(OBP)"
        Me.RadioButton37.UseVisualStyleBackColor = True
        '
        'RadioButton36
        '
        Me.RadioButton36.AutoCheck = False
        Me.RadioButton36.AutoSize = True
        Me.RadioButton36.Location = New System.Drawing.Point(92, 180)
        Me.RadioButton36.Name = "RadioButton36"
        Me.RadioButton36.Size = New System.Drawing.Size(88, 16)
        Me.RadioButton36.TabIndex = 38
        Me.RadioButton36.TabStop = True
        Me.RadioButton36.Text = "長打率(SLG)"
        Me.RadioButton36.UseVisualStyleBackColor = True
        '
        'RadioButton35
        '
        Me.RadioButton35.AutoCheck = False
        Me.RadioButton35.AutoSize = True
        Me.RadioButton35.Location = New System.Drawing.Point(4, 180)
        Me.RadioButton35.Name = "RadioButton35"
        Me.RadioButton35.Size = New System.Drawing.Size(71, 16)
        Me.RadioButton35.TabIndex = 37
        Me.RadioButton35.TabStop = True
        Me.RadioButton35.Text = "打率(BA)"
        Me.RadioButton35.UseVisualStyleBackColor = True
        '
        'RadioButton34
        '
        Me.RadioButton34.AutoCheck = False
        Me.RadioButton34.AutoSize = True
        Me.RadioButton34.Location = New System.Drawing.Point(270, 158)
        Me.RadioButton34.Name = "RadioButton34"
        Me.RadioButton34.Size = New System.Drawing.Size(84, 16)
        Me.RadioButton34.TabIndex = 36
        Me.RadioButton34.TabStop = True
        Me.RadioButton34.Text = "左ﾌﾗｲ(FKL)"
        Me.RadioButton34.UseVisualStyleBackColor = True
        '
        'RadioButton33
        '
        Me.RadioButton33.AutoCheck = False
        Me.RadioButton33.AutoSize = True
        Me.RadioButton33.Location = New System.Drawing.Point(178, 158)
        Me.RadioButton33.Name = "RadioButton33"
        Me.RadioButton33.Size = New System.Drawing.Size(86, 16)
        Me.RadioButton33.TabIndex = 35
        Me.RadioButton33.TabStop = True
        Me.RadioButton33.Text = "中ﾌﾗｲ(FKC)"
        Me.RadioButton33.UseVisualStyleBackColor = True
        '
        'RadioButton32
        '
        Me.RadioButton32.AutoCheck = False
        Me.RadioButton32.AutoSize = True
        Me.RadioButton32.Location = New System.Drawing.Point(92, 158)
        Me.RadioButton32.Name = "RadioButton32"
        Me.RadioButton32.Size = New System.Drawing.Size(86, 16)
        Me.RadioButton32.TabIndex = 34
        Me.RadioButton32.TabStop = True
        Me.RadioButton32.Text = "右ﾌﾗｲ(FKR)"
        Me.RadioButton32.UseVisualStyleBackColor = True
        '
        'RadioButton31
        '
        Me.RadioButton31.AutoCheck = False
        Me.RadioButton31.AutoSize = True
        Me.RadioButton31.Location = New System.Drawing.Point(4, 158)
        Me.RadioButton31.Name = "RadioButton31"
        Me.RadioButton31.Size = New System.Drawing.Size(83, 16)
        Me.RadioButton31.TabIndex = 33
        Me.RadioButton31.TabStop = True
        Me.RadioButton31.Text = "遊ゴロ(GKS)"
        Me.RadioButton31.UseVisualStyleBackColor = True
        '
        'RadioButton30
        '
        Me.RadioButton30.AutoCheck = False
        Me.RadioButton30.AutoSize = True
        Me.RadioButton30.Location = New System.Drawing.Point(318, 136)
        Me.RadioButton30.Name = "RadioButton30"
        Me.RadioButton30.Size = New System.Drawing.Size(76, 16)
        Me.RadioButton30.TabIndex = 32
        Me.RadioButton30.TabStop = True
        Me.RadioButton30.Text = "3ゴロ(GK3)"
        Me.RadioButton30.UseVisualStyleBackColor = True
        '
        'RadioButton29
        '
        Me.RadioButton29.AutoCheck = False
        Me.RadioButton29.AutoSize = True
        Me.RadioButton29.Location = New System.Drawing.Point(237, 136)
        Me.RadioButton29.Name = "RadioButton29"
        Me.RadioButton29.Size = New System.Drawing.Size(76, 16)
        Me.RadioButton29.TabIndex = 31
        Me.RadioButton29.TabStop = True
        Me.RadioButton29.Text = "2ゴロ(GK2)"
        Me.RadioButton29.UseVisualStyleBackColor = True
        '
        'RadioButton28
        '
        Me.RadioButton28.AutoCheck = False
        Me.RadioButton28.AutoSize = True
        Me.RadioButton28.Location = New System.Drawing.Point(169, 136)
        Me.RadioButton28.Name = "RadioButton28"
        Me.RadioButton28.Size = New System.Drawing.Size(76, 16)
        Me.RadioButton28.TabIndex = 30
        Me.RadioButton28.TabStop = True
        Me.RadioButton28.Text = "1ゴロ(GK1)"
        Me.RadioButton28.UseVisualStyleBackColor = True
        '
        'RadioButton27
        '
        Me.RadioButton27.AutoCheck = False
        Me.RadioButton27.AutoSize = True
        Me.RadioButton27.Location = New System.Drawing.Point(92, 136)
        Me.RadioButton27.Name = "RadioButton27"
        Me.RadioButton27.Size = New System.Drawing.Size(78, 16)
        Me.RadioButton27.TabIndex = 29
        Me.RadioButton27.TabStop = True
        Me.RadioButton27.Text = "見逃し(LO)"
        Me.RadioButton27.UseVisualStyleBackColor = True
        '
        'RadioButton26
        '
        Me.RadioButton26.AutoCheck = False
        Me.RadioButton26.AutoSize = True
        Me.RadioButton26.Location = New System.Drawing.Point(4, 136)
        Me.RadioButton26.Name = "RadioButton26"
        Me.RadioButton26.Size = New System.Drawing.Size(79, 16)
        Me.RadioButton26.TabIndex = 28
        Me.RadioButton26.TabStop = True
        Me.RadioButton26.Text = "空振り(SW)"
        Me.RadioButton26.UseVisualStyleBackColor = True
        '
        'RadioButton25
        '
        Me.RadioButton25.AutoCheck = False
        Me.RadioButton25.AutoSize = True
        Me.RadioButton25.Location = New System.Drawing.Point(318, 114)
        Me.RadioButton25.Name = "RadioButton25"
        Me.RadioButton25.Size = New System.Drawing.Size(87, 16)
        Me.RadioButton25.TabIndex = 27
        Me.RadioButton25.TabStop = True
        Me.RadioButton25.Text = "ﾌﾗｲｱｳﾄ(FK)"
        Me.RadioButton25.UseVisualStyleBackColor = True
        '
        'RadioButton24
        '
        Me.RadioButton24.AutoCheck = False
        Me.RadioButton24.AutoSize = True
        Me.RadioButton24.Location = New System.Drawing.Point(237, 114)
        Me.RadioButton24.Name = "RadioButton24"
        Me.RadioButton24.Size = New System.Drawing.Size(83, 16)
        Me.RadioButton24.TabIndex = 26
        Me.RadioButton24.TabStop = True
        Me.RadioButton24.Text = "ｺﾞﾛｱｳﾄ(GK)"
        Me.RadioButton24.UseVisualStyleBackColor = True
        '
        'RadioButton23
        '
        Me.RadioButton23.AutoCheck = False
        Me.RadioButton23.AutoSize = True
        Me.RadioButton23.Location = New System.Drawing.Point(169, 114)
        Me.RadioButton23.Name = "RadioButton23"
        Me.RadioButton23.Size = New System.Drawing.Size(69, 16)
        Me.RadioButton23.TabIndex = 25
        Me.RadioButton23.TabStop = True
        Me.RadioButton23.Text = "フライ(FL)"
        Me.RadioButton23.UseVisualStyleBackColor = True
        '
        'RadioButton22
        '
        Me.RadioButton22.AutoCheck = False
        Me.RadioButton22.AutoSize = True
        Me.RadioButton22.Location = New System.Drawing.Point(92, 114)
        Me.RadioButton22.Name = "RadioButton22"
        Me.RadioButton22.Size = New System.Drawing.Size(65, 16)
        Me.RadioButton22.TabIndex = 24
        Me.RadioButton22.TabStop = True
        Me.RadioButton22.Text = "ゴロ(GO)"
        Me.RadioButton22.UseVisualStyleBackColor = True
        '
        'RadioButton21
        '
        Me.RadioButton21.AutoCheck = False
        Me.RadioButton21.AutoSize = True
        Me.RadioButton21.Location = New System.Drawing.Point(4, 114)
        Me.RadioButton21.Name = "RadioButton21"
        Me.RadioButton21.Size = New System.Drawing.Size(69, 16)
        Me.RadioButton21.TabIndex = 23
        Me.RadioButton21.TabStop = True
        Me.RadioButton21.Text = "長打(LH)"
        Me.RadioButton21.UseVisualStyleBackColor = True
        '
        'TextBox7
        '
        Me.TextBox7.BackColor = System.Drawing.SystemColors.Menu
        Me.TextBox7.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox7.Location = New System.Drawing.Point(71, 3)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(21, 12)
        Me.TextBox7.TabIndex = 22
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label12.Location = New System.Drawing.Point(90, 6)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(193, 12)
        Me.Label12.TabIndex = 21
        Me.Label12.Text = "項目名を右クリックで値を設定できます。"
        Me.Label12.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(8, 7)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(57, 12)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "計算項目"
        '
        'RadioButton20
        '
        Me.RadioButton20.AutoCheck = False
        Me.RadioButton20.AutoSize = True
        Me.RadioButton20.Location = New System.Drawing.Point(318, 92)
        Me.RadioButton20.Name = "RadioButton20"
        Me.RadioButton20.Size = New System.Drawing.Size(90, 16)
        Me.RadioButton20.TabIndex = 19
        Me.RadioButton20.TabStop = True
        Me.RadioButton20.Text = "内野安打(IN)"
        Me.RadioButton20.UseVisualStyleBackColor = True
        '
        'RadioButton19
        '
        Me.RadioButton19.AutoCheck = False
        Me.RadioButton19.AutoSize = True
        Me.RadioButton19.Location = New System.Drawing.Point(237, 92)
        Me.RadioButton19.Name = "RadioButton19"
        Me.RadioButton19.Size = New System.Drawing.Size(77, 16)
        Me.RadioButton19.TabIndex = 18
        Me.RadioButton19.TabStop = True
        Me.RadioButton19.Text = "残塁(LOB)"
        Me.RadioButton19.UseVisualStyleBackColor = True
        '
        'RadioButton18
        '
        Me.RadioButton18.AutoCheck = False
        Me.RadioButton18.AutoSize = True
        Me.RadioButton18.Location = New System.Drawing.Point(169, 92)
        Me.RadioButton18.Name = "RadioButton18"
        Me.RadioButton18.Size = New System.Drawing.Size(62, 16)
        Me.RadioButton18.TabIndex = 17
        Me.RadioButton18.TabStop = True
        Me.RadioButton18.Text = "ＴＢ(TB)"
        Me.RadioButton18.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(355, 3)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(46, 19)
        Me.Button2.TabIndex = 16
        Me.Button2.Text = "Clear"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'RadioButton17
        '
        Me.RadioButton17.AutoCheck = False
        Me.RadioButton17.AutoSize = True
        Me.RadioButton17.Location = New System.Drawing.Point(92, 92)
        Me.RadioButton17.Name = "RadioButton17"
        Me.RadioButton17.Size = New System.Drawing.Size(74, 16)
        Me.RadioButton17.TabIndex = 15
        Me.RadioButton17.TabStop = True
        Me.RadioButton17.Text = "打点(RBI)"
        Me.RadioButton17.UseVisualStyleBackColor = True
        '
        'RadioButton16
        '
        Me.RadioButton16.AutoCheck = False
        Me.RadioButton16.AutoSize = True
        Me.RadioButton16.Location = New System.Drawing.Point(4, 92)
        Me.RadioButton16.Name = "RadioButton16"
        Me.RadioButton16.Size = New System.Drawing.Size(63, 16)
        Me.RadioButton16.TabIndex = 14
        Me.RadioButton16.TabStop = True
        Me.RadioButton16.Text = "得点(R)"
        Me.RadioButton16.UseVisualStyleBackColor = True
        '
        'RadioButton15
        '
        Me.RadioButton15.AutoCheck = False
        Me.RadioButton15.AutoSize = True
        Me.RadioButton15.Location = New System.Drawing.Point(318, 70)
        Me.RadioButton15.Name = "RadioButton15"
        Me.RadioButton15.Size = New System.Drawing.Size(69, 16)
        Me.RadioButton15.TabIndex = 13
        Me.RadioButton15.TabStop = True
        Me.RadioButton15.Text = "犠飛(SF)"
        Me.RadioButton15.UseVisualStyleBackColor = True
        '
        'RadioButton14
        '
        Me.RadioButton14.AutoCheck = False
        Me.RadioButton14.AutoSize = True
        Me.RadioButton14.Location = New System.Drawing.Point(237, 70)
        Me.RadioButton14.Name = "RadioButton14"
        Me.RadioButton14.Size = New System.Drawing.Size(70, 16)
        Me.RadioButton14.TabIndex = 12
        Me.RadioButton14.TabStop = True
        Me.RadioButton14.Text = "犠打(SH)"
        Me.RadioButton14.UseVisualStyleBackColor = True
        '
        'RadioButton13
        '
        Me.RadioButton13.AutoCheck = False
        Me.RadioButton13.AutoSize = True
        Me.RadioButton13.Location = New System.Drawing.Point(169, 70)
        Me.RadioButton13.Name = "RadioButton13"
        Me.RadioButton13.Size = New System.Drawing.Size(70, 16)
        Me.RadioButton13.TabIndex = 11
        Me.RadioButton13.TabStop = True
        Me.RadioButton13.Text = "併殺(DP)"
        Me.RadioButton13.UseVisualStyleBackColor = True
        '
        'RadioButton12
        '
        Me.RadioButton12.AutoCheck = False
        Me.RadioButton12.AutoSize = True
        Me.RadioButton12.Location = New System.Drawing.Point(92, 70)
        Me.RadioButton12.Name = "RadioButton12"
        Me.RadioButton12.Size = New System.Drawing.Size(78, 16)
        Me.RadioButton12.TabIndex = 10
        Me.RadioButton12.TabStop = True
        Me.RadioButton12.Text = "死球(HBP)"
        Me.RadioButton12.UseVisualStyleBackColor = True
        '
        'RadioButton11
        '
        Me.RadioButton11.AutoCheck = False
        Me.RadioButton11.AutoSize = True
        Me.RadioButton11.Location = New System.Drawing.Point(4, 70)
        Me.RadioButton11.Name = "RadioButton11"
        Me.RadioButton11.Size = New System.Drawing.Size(74, 16)
        Me.RadioButton11.TabIndex = 9
        Me.RadioButton11.TabStop = True
        Me.RadioButton11.Text = "敬遠(IBB)"
        Me.RadioButton11.UseVisualStyleBackColor = True
        '
        'RadioButton10
        '
        Me.RadioButton10.AutoCheck = False
        Me.RadioButton10.AutoSize = True
        Me.RadioButton10.Location = New System.Drawing.Point(318, 48)
        Me.RadioButton10.Name = "RadioButton10"
        Me.RadioButton10.Size = New System.Drawing.Size(71, 16)
        Me.RadioButton10.TabIndex = 8
        Me.RadioButton10.TabStop = True
        Me.RadioButton10.Text = "四球(BB)"
        Me.RadioButton10.UseVisualStyleBackColor = True
        '
        'RadioButton9
        '
        Me.RadioButton9.AutoCheck = False
        Me.RadioButton9.AutoSize = True
        Me.RadioButton9.Location = New System.Drawing.Point(237, 48)
        Me.RadioButton9.Name = "RadioButton9"
        Me.RadioButton9.Size = New System.Drawing.Size(82, 16)
        Me.RadioButton9.TabIndex = 7
        Me.RadioButton9.TabStop = True
        Me.RadioButton9.Text = "盗塁死(CS)"
        Me.RadioButton9.UseVisualStyleBackColor = True
        '
        'RadioButton8
        '
        Me.RadioButton8.AutoCheck = False
        Me.RadioButton8.AutoSize = True
        Me.RadioButton8.Location = New System.Drawing.Point(169, 48)
        Me.RadioButton8.Name = "RadioButton8"
        Me.RadioButton8.Size = New System.Drawing.Size(70, 16)
        Me.RadioButton8.TabIndex = 6
        Me.RadioButton8.TabStop = True
        Me.RadioButton8.Text = "盗塁(SB)"
        Me.RadioButton8.UseVisualStyleBackColor = True
        '
        'RadioButton7
        '
        Me.RadioButton7.AutoCheck = False
        Me.RadioButton7.AutoSize = True
        Me.RadioButton7.Location = New System.Drawing.Point(92, 48)
        Me.RadioButton7.Name = "RadioButton7"
        Me.RadioButton7.Size = New System.Drawing.Size(70, 16)
        Me.RadioButton7.TabIndex = 5
        Me.RadioButton7.TabStop = True
        Me.RadioButton7.Text = "三振(SO)"
        Me.RadioButton7.UseVisualStyleBackColor = True
        '
        'RadioButton6
        '
        Me.RadioButton6.AutoCheck = False
        Me.RadioButton6.AutoSize = True
        Me.RadioButton6.Location = New System.Drawing.Point(4, 48)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(83, 16)
        Me.RadioButton6.TabIndex = 2
        Me.RadioButton6.TabStop = True
        Me.RadioButton6.Text = "本塁打(HR)"
        Me.RadioButton6.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoCheck = False
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(4, 26)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(82, 16)
        Me.RadioButton1.TabIndex = 0
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "打席数(PA)"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoCheck = False
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(92, 26)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(71, 16)
        Me.RadioButton2.TabIndex = 1
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "打数(AB)"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoCheck = False
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Location = New System.Drawing.Point(169, 26)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(62, 16)
        Me.RadioButton3.TabIndex = 2
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "ヒット(H)"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'RadioButton5
        '
        Me.RadioButton5.AutoCheck = False
        Me.RadioButton5.AutoSize = True
        Me.RadioButton5.Location = New System.Drawing.Point(318, 26)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(75, 16)
        Me.RadioButton5.TabIndex = 4
        Me.RadioButton5.TabStop = True
        Me.RadioButton5.Text = "3塁打(3B)"
        Me.RadioButton5.UseVisualStyleBackColor = True
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoCheck = False
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Location = New System.Drawing.Point(237, 26)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(75, 16)
        Me.RadioButton4.TabIndex = 3
        Me.RadioButton4.TabStop = True
        Me.RadioButton4.Text = "2塁打(2B)"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(607, 512)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(53, 20)
        Me.Button1.TabIndex = 5
        Me.Button1.Text = "終了"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'ItemA_a
        '
        Me.ItemA_a.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ItemA_a.Location = New System.Drawing.Point(74, 3)
        Me.ItemA_a.Name = "ItemA_a"
        Me.ItemA_a.ReadOnly = True
        Me.ItemA_a.Size = New System.Drawing.Size(281, 19)
        Me.ItemA_a.TabIndex = 8
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(2, 6)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(70, 12)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "項目Ａ(加算)"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(2, 31)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(70, 12)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "項目Ａ(減算)"
        '
        'ItemA_s
        '
        Me.ItemA_s.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ItemA_s.Location = New System.Drawing.Point(74, 28)
        Me.ItemA_s.Name = "ItemA_s"
        Me.ItemA_s.ReadOnly = True
        Me.ItemA_s.Size = New System.Drawing.Size(281, 19)
        Me.ItemA_s.TabIndex = 11
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(361, 3)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(39, 19)
        Me.Button3.TabIndex = 12
        Me.Button3.Text = "追加"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(361, 28)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(39, 19)
        Me.Button4.TabIndex = 13
        Me.Button4.Text = "追加"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel4.Controls.Add(Me.ItemA_a)
        Me.Panel4.Controls.Add(Me.Button4)
        Me.Panel4.Controls.Add(Me.Label6)
        Me.Panel4.Controls.Add(Me.Button3)
        Me.Panel4.Controls.Add(Me.Label7)
        Me.Panel4.Controls.Add(Me.ItemA_s)
        Me.Panel4.Location = New System.Drawing.Point(250, 214)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(409, 56)
        Me.Panel4.TabIndex = 14
        '
        'Panel5
        '
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel5.Controls.Add(Me.ItemB_a)
        Me.Panel5.Controls.Add(Me.Button5)
        Me.Panel5.Controls.Add(Me.Label8)
        Me.Panel5.Controls.Add(Me.Button6)
        Me.Panel5.Controls.Add(Me.Label9)
        Me.Panel5.Controls.Add(Me.ItemB_s)
        Me.Panel5.Location = New System.Drawing.Point(250, 273)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(409, 56)
        Me.Panel5.TabIndex = 15
        '
        'ItemB_a
        '
        Me.ItemB_a.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ItemB_a.Location = New System.Drawing.Point(74, 3)
        Me.ItemB_a.Name = "ItemB_a"
        Me.ItemB_a.ReadOnly = True
        Me.ItemB_a.Size = New System.Drawing.Size(281, 19)
        Me.ItemB_a.TabIndex = 8
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(361, 28)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(39, 19)
        Me.Button5.TabIndex = 13
        Me.Button5.Text = "追加"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(2, 6)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(69, 12)
        Me.Label8.TabIndex = 9
        Me.Label8.Text = "項目B(加算)"
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(361, 3)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(39, 19)
        Me.Button6.TabIndex = 12
        Me.Button6.Text = "追加"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(2, 31)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(69, 12)
        Me.Label9.TabIndex = 10
        Me.Label9.Text = "項目B(減算)"
        '
        'ItemB_s
        '
        Me.ItemB_s.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ItemB_s.Location = New System.Drawing.Point(74, 28)
        Me.ItemB_s.Name = "ItemB_s"
        Me.ItemB_s.ReadOnly = True
        Me.ItemB_s.Size = New System.Drawing.Size(281, 19)
        Me.ItemB_s.TabIndex = 11
        '
        'Panel6
        '
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel6.Controls.Add(Me.ItemC_a)
        Me.Panel6.Controls.Add(Me.Button7)
        Me.Panel6.Controls.Add(Me.Label10)
        Me.Panel6.Controls.Add(Me.Button8)
        Me.Panel6.Controls.Add(Me.Label11)
        Me.Panel6.Controls.Add(Me.ItemC_s)
        Me.Panel6.Location = New System.Drawing.Point(250, 332)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(409, 56)
        Me.Panel6.TabIndex = 16
        '
        'ItemC_a
        '
        Me.ItemC_a.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ItemC_a.Location = New System.Drawing.Point(74, 3)
        Me.ItemC_a.Name = "ItemC_a"
        Me.ItemC_a.ReadOnly = True
        Me.ItemC_a.Size = New System.Drawing.Size(281, 19)
        Me.ItemC_a.TabIndex = 8
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(361, 28)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(39, 19)
        Me.Button7.TabIndex = 13
        Me.Button7.Text = "追加"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(2, 6)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(69, 12)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "項目C(加算)"
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(361, 3)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(39, 19)
        Me.Button8.TabIndex = 12
        Me.Button8.Text = "追加"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(2, 31)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(69, 12)
        Me.Label11.TabIndex = 10
        Me.Label11.Text = "項目C(減算)"
        '
        'ItemC_s
        '
        Me.ItemC_s.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ItemC_s.Location = New System.Drawing.Point(74, 28)
        Me.ItemC_s.Name = "ItemC_s"
        Me.ItemC_s.ReadOnly = True
        Me.ItemC_s.Size = New System.Drawing.Size(281, 19)
        Me.ItemC_s.TabIndex = 11
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(138, 26)
        Me.ContextMenuStrip1.Text = "ウェイトの入力"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(137, 22)
        Me.ToolStripMenuItem1.Text = "ウェイトの入力"
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(585, 450)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(74, 19)
        Me.Button9.TabIndex = 17
        Me.Button9.Text = "項目のクリア"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.LightGray
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel7.Controls.Add(Me.Ope3_cmb)
        Me.Panel7.Controls.Add(Me.Label5)
        Me.Panel7.Controls.Add(Me.Ope2_cmb)
        Me.Panel7.Controls.Add(Me.Ope1_cmb)
        Me.Panel7.Controls.Add(Me.Label15)
        Me.Panel7.Controls.Add(Me.Label14)
        Me.Panel7.Controls.Add(Me.Label13)
        Me.Panel7.Location = New System.Drawing.Point(250, 477)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(355, 36)
        Me.Panel7.TabIndex = 18
        '
        'Ope2_cmb
        '
        Me.Ope2_cmb.FormattingEnabled = True
        Me.Ope2_cmb.Items.AddRange(New Object() {"", "×", "÷", "＋", "－"})
        Me.Ope2_cmb.Location = New System.Drawing.Point(150, 7)
        Me.Ope2_cmb.Name = "Ope2_cmb"
        Me.Ope2_cmb.Size = New System.Drawing.Size(40, 20)
        Me.Ope2_cmb.TabIndex = 4
        '
        'Ope1_cmb
        '
        Me.Ope1_cmb.FormattingEnabled = True
        Me.Ope1_cmb.Items.AddRange(New Object() {"", "×", "÷", "＋", "－"})
        Me.Ope1_cmb.Location = New System.Drawing.Point(50, 7)
        Me.Ope1_cmb.Name = "Ope1_cmb"
        Me.Ope1_cmb.Size = New System.Drawing.Size(40, 20)
        Me.Ope1_cmb.TabIndex = 3
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(195, 11)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(46, 12)
        Me.Label15.TabIndex = 2
        Me.Label15.Text = "(項目Ｃ)"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(100, 11)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(46, 12)
        Me.Label14.TabIndex = 1
        Me.Label14.Text = "(項目Ｂ)"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(4, 11)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(46, 12)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "(項目Ａ)"
        '
        'Cal_b
        '
        Me.Cal_b.Location = New System.Drawing.Point(607, 486)
        Me.Cal_b.Name = "Cal_b"
        Me.Cal_b.Size = New System.Drawing.Size(53, 20)
        Me.Cal_b.TabIndex = 19
        Me.Cal_b.Text = "出力"
        Me.Cal_b.UseVisualStyleBackColor = True
        '
        'RegBatCount
        '
        Me.RegBatCount.AutoSize = True
        Me.RegBatCount.Location = New System.Drawing.Point(250, 456)
        Me.RegBatCount.Name = "RegBatCount"
        Me.RegBatCount.Size = New System.Drawing.Size(72, 16)
        Me.RegBatCount.TabIndex = 20
        Me.RegBatCount.Text = "規定打席"
        Me.RegBatCount.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(344, 453)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(113, 19)
        Me.Button10.TabIndex = 21
        Me.Button10.Text = "結果をExcelに出力"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label1.Location = New System.Drawing.Point(311, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(28, 12)
        Me.Label1.TabIndex = 40
        Me.Label1.Text = "Help"
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.ItemD_a)
        Me.Panel2.Controls.Add(Me.Button11)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.Button12)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.ItemD_s)
        Me.Panel2.Location = New System.Drawing.Point(250, 391)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(409, 56)
        Me.Panel2.TabIndex = 22
        '
        'ItemD_a
        '
        Me.ItemD_a.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ItemD_a.Location = New System.Drawing.Point(74, 3)
        Me.ItemD_a.Name = "ItemD_a"
        Me.ItemD_a.ReadOnly = True
        Me.ItemD_a.Size = New System.Drawing.Size(281, 19)
        Me.ItemD_a.TabIndex = 8
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(361, 28)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(39, 19)
        Me.Button11.TabIndex = 13
        Me.Button11.Text = "追加"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(2, 6)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(69, 12)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "項目D(加算)"
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(361, 3)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(39, 19)
        Me.Button12.TabIndex = 12
        Me.Button12.Text = "追加"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(2, 31)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(69, 12)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "項目D(減算)"
        '
        'ItemD_s
        '
        Me.ItemD_s.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ItemD_s.Location = New System.Drawing.Point(74, 28)
        Me.ItemD_s.Name = "ItemD_s"
        Me.ItemD_s.ReadOnly = True
        Me.ItemD_s.Size = New System.Drawing.Size(281, 19)
        Me.ItemD_s.TabIndex = 11
        '
        'Ope3_cmb
        '
        Me.Ope3_cmb.FormattingEnabled = True
        Me.Ope3_cmb.Items.AddRange(New Object() {"", "×", "÷", "＋", "－"})
        Me.Ope3_cmb.Location = New System.Drawing.Point(245, 7)
        Me.Ope3_cmb.Name = "Ope3_cmb"
        Me.Ope3_cmb.Size = New System.Drawing.Size(40, 20)
        Me.Ope3_cmb.TabIndex = 6
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(295, 10)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(45, 12)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "(項目D)"
        '
        'NewCalculation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(664, 538)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.RegBatCount)
        Me.Controls.Add(Me.Button10)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Cal_b)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button9)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel4)
        Me.MaximizeBox = False
        Me.Name = "NewCalculation"
        Me.Text = "NewCalculation"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents RadioButton20 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton19 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton18 As System.Windows.Forms.RadioButton
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents RadioButton17 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton16 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton15 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton14 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton13 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton12 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton11 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton10 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton9 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton8 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton7 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Label15 As System.Windows.Forms.Label
End Class

