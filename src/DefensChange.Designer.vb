<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DefensChange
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.FirstMan = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.FirstCombo = New System.Windows.Forms.ComboBox()
        Me.SecondCombo = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.SecondMan = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ThirdCombo = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ThirdMan = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ShortCombo = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.ShortMan = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.LeftCombo = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.LeftMan = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.CenterCombo = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.CenterMan = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.RightCombo = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.RightMan = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.CatcherCombo = New System.Windows.Forms.ComboBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.CatcherMan = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.PitcherCombo = New System.Windows.Forms.ComboBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.PitcherMan = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.DHCombo = New System.Windows.Forms.ComboBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.DHMan = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.TextBox9 = New System.Windows.Forms.TextBox()
        Me.TextBox10 = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(31, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "１塁："
        '
        'FirstMan
        '
        Me.FirstMan.AutoSize = True
        Me.FirstMan.Location = New System.Drawing.Point(51, 24)
        Me.FirstMan.Name = "FirstMan"
        Me.FirstMan.Size = New System.Drawing.Size(70, 12)
        Me.FirstMan.TabIndex = 1
        Me.FirstMan.Text = "Ichiro Suzuki"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(141, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(17, 12)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "→"
        '
        'FirstCombo
        '
        Me.FirstCombo.FormattingEnabled = True
        Me.FirstCombo.Items.AddRange(New Object() {"１塁", "２塁", "３塁", "遊撃", "左翼", "右翼", "中堅", "捕手", "指名", "救援", "先発"})
        Me.FirstCombo.Location = New System.Drawing.Point(164, 21)
        Me.FirstCombo.Name = "FirstCombo"
        Me.FirstCombo.Size = New System.Drawing.Size(62, 20)
        Me.FirstCombo.TabIndex = 3
        '
        'SecondCombo
        '
        Me.SecondCombo.FormattingEnabled = True
        Me.SecondCombo.Items.AddRange(New Object() {"１塁", "２塁", "３塁", "遊撃", "左翼", "右翼", "中堅", "捕手", "指名", "救援", "先発"})
        Me.SecondCombo.Location = New System.Drawing.Point(164, 46)
        Me.SecondCombo.Name = "SecondCombo"
        Me.SecondCombo.Size = New System.Drawing.Size(62, 20)
        Me.SecondCombo.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(141, 49)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(17, 12)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "→"
        '
        'SecondMan
        '
        Me.SecondMan.AutoSize = True
        Me.SecondMan.Location = New System.Drawing.Point(51, 49)
        Me.SecondMan.Name = "SecondMan"
        Me.SecondMan.Size = New System.Drawing.Size(70, 12)
        Me.SecondMan.TabIndex = 5
        Me.SecondMan.Text = "Ichiro Suzuki"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(10, 49)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(31, 12)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "２塁："
        '
        'ThirdCombo
        '
        Me.ThirdCombo.FormattingEnabled = True
        Me.ThirdCombo.Items.AddRange(New Object() {"１塁", "２塁", "３塁", "遊撃", "左翼", "右翼", "中堅", "捕手", "指名", "救援", "先発"})
        Me.ThirdCombo.Location = New System.Drawing.Point(164, 72)
        Me.ThirdCombo.Name = "ThirdCombo"
        Me.ThirdCombo.Size = New System.Drawing.Size(62, 20)
        Me.ThirdCombo.TabIndex = 11
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(141, 75)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(17, 12)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "→"
        '
        'ThirdMan
        '
        Me.ThirdMan.AutoSize = True
        Me.ThirdMan.Location = New System.Drawing.Point(51, 75)
        Me.ThirdMan.Name = "ThirdMan"
        Me.ThirdMan.Size = New System.Drawing.Size(70, 12)
        Me.ThirdMan.TabIndex = 9
        Me.ThirdMan.Text = "Ichiro Suzuki"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(10, 75)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(31, 12)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "３塁："
        '
        'ShortCombo
        '
        Me.ShortCombo.FormattingEnabled = True
        Me.ShortCombo.Items.AddRange(New Object() {"１塁", "２塁", "３塁", "遊撃", "左翼", "右翼", "中堅", "捕手", "指名", "救援", "先発"})
        Me.ShortCombo.Location = New System.Drawing.Point(164, 98)
        Me.ShortCombo.Name = "ShortCombo"
        Me.ShortCombo.Size = New System.Drawing.Size(62, 20)
        Me.ShortCombo.TabIndex = 15
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(141, 101)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(17, 12)
        Me.Label10.TabIndex = 14
        Me.Label10.Text = "→"
        '
        'ShortMan
        '
        Me.ShortMan.AutoSize = True
        Me.ShortMan.Location = New System.Drawing.Point(51, 101)
        Me.ShortMan.Name = "ShortMan"
        Me.ShortMan.Size = New System.Drawing.Size(70, 12)
        Me.ShortMan.TabIndex = 13
        Me.ShortMan.Text = "Ichiro Suzuki"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(10, 101)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(35, 12)
        Me.Label12.TabIndex = 12
        Me.Label12.Text = "遊撃："
        '
        'LeftCombo
        '
        Me.LeftCombo.FormattingEnabled = True
        Me.LeftCombo.Items.AddRange(New Object() {"１塁", "２塁", "３塁", "遊撃", "左翼", "右翼", "中堅", "捕手", "指名", "救援", "先発"})
        Me.LeftCombo.Location = New System.Drawing.Point(164, 124)
        Me.LeftCombo.Name = "LeftCombo"
        Me.LeftCombo.Size = New System.Drawing.Size(62, 20)
        Me.LeftCombo.TabIndex = 19
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(141, 127)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(17, 12)
        Me.Label13.TabIndex = 18
        Me.Label13.Text = "→"
        '
        'LeftMan
        '
        Me.LeftMan.AutoSize = True
        Me.LeftMan.Location = New System.Drawing.Point(51, 127)
        Me.LeftMan.Name = "LeftMan"
        Me.LeftMan.Size = New System.Drawing.Size(70, 12)
        Me.LeftMan.TabIndex = 17
        Me.LeftMan.Text = "Ichiro Suzuki"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(10, 127)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(35, 12)
        Me.Label15.TabIndex = 16
        Me.Label15.Text = "左翼："
        '
        'CenterCombo
        '
        Me.CenterCombo.FormattingEnabled = True
        Me.CenterCombo.Items.AddRange(New Object() {"１塁", "２塁", "３塁", "遊撃", "左翼", "右翼", "中堅", "捕手", "指名", "救援", "先発"})
        Me.CenterCombo.Location = New System.Drawing.Point(164, 150)
        Me.CenterCombo.Name = "CenterCombo"
        Me.CenterCombo.Size = New System.Drawing.Size(62, 20)
        Me.CenterCombo.TabIndex = 23
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(141, 153)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(17, 12)
        Me.Label16.TabIndex = 22
        Me.Label16.Text = "→"
        '
        'CenterMan
        '
        Me.CenterMan.AutoSize = True
        Me.CenterMan.Location = New System.Drawing.Point(51, 153)
        Me.CenterMan.Name = "CenterMan"
        Me.CenterMan.Size = New System.Drawing.Size(70, 12)
        Me.CenterMan.TabIndex = 21
        Me.CenterMan.Text = "Ichiro Suzuki"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(10, 153)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(35, 12)
        Me.Label18.TabIndex = 20
        Me.Label18.Text = "中堅："
        '
        'RightCombo
        '
        Me.RightCombo.FormattingEnabled = True
        Me.RightCombo.Items.AddRange(New Object() {"１塁", "２塁", "３塁", "遊撃", "左翼", "右翼", "中堅", "捕手", "指名", "救援", "先発"})
        Me.RightCombo.Location = New System.Drawing.Point(164, 175)
        Me.RightCombo.Name = "RightCombo"
        Me.RightCombo.Size = New System.Drawing.Size(62, 20)
        Me.RightCombo.TabIndex = 27
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(141, 178)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(17, 12)
        Me.Label19.TabIndex = 26
        Me.Label19.Text = "→"
        '
        'RightMan
        '
        Me.RightMan.AutoSize = True
        Me.RightMan.Location = New System.Drawing.Point(51, 178)
        Me.RightMan.Name = "RightMan"
        Me.RightMan.Size = New System.Drawing.Size(70, 12)
        Me.RightMan.TabIndex = 25
        Me.RightMan.Text = "Ichiro Suzuki"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(10, 178)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(35, 12)
        Me.Label21.TabIndex = 24
        Me.Label21.Text = "右翼："
        '
        'CatcherCombo
        '
        Me.CatcherCombo.FormattingEnabled = True
        Me.CatcherCombo.Items.AddRange(New Object() {"１塁", "２塁", "３塁", "遊撃", "左翼", "右翼", "中堅", "捕手", "指名", "救援", "先発"})
        Me.CatcherCombo.Location = New System.Drawing.Point(164, 200)
        Me.CatcherCombo.Name = "CatcherCombo"
        Me.CatcherCombo.Size = New System.Drawing.Size(62, 20)
        Me.CatcherCombo.TabIndex = 31
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(141, 203)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(17, 12)
        Me.Label22.TabIndex = 30
        Me.Label22.Text = "→"
        '
        'CatcherMan
        '
        Me.CatcherMan.AutoSize = True
        Me.CatcherMan.Location = New System.Drawing.Point(51, 203)
        Me.CatcherMan.Name = "CatcherMan"
        Me.CatcherMan.Size = New System.Drawing.Size(70, 12)
        Me.CatcherMan.TabIndex = 29
        Me.CatcherMan.Text = "Ichiro Suzuki"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(10, 203)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(35, 12)
        Me.Label24.TabIndex = 28
        Me.Label24.Text = "捕手："
        '
        'PitcherCombo
        '
        Me.PitcherCombo.FormattingEnabled = True
        Me.PitcherCombo.Items.AddRange(New Object() {"１塁", "２塁", "３塁", "遊撃", "左翼", "右翼", "中堅", "捕手", "指名", "救援", "先発"})
        Me.PitcherCombo.Location = New System.Drawing.Point(164, 225)
        Me.PitcherCombo.Name = "PitcherCombo"
        Me.PitcherCombo.Size = New System.Drawing.Size(62, 20)
        Me.PitcherCombo.TabIndex = 35
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(141, 228)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(17, 12)
        Me.Label25.TabIndex = 34
        Me.Label25.Text = "→"
        '
        'PitcherMan
        '
        Me.PitcherMan.AutoSize = True
        Me.PitcherMan.Location = New System.Drawing.Point(51, 228)
        Me.PitcherMan.Name = "PitcherMan"
        Me.PitcherMan.Size = New System.Drawing.Size(70, 12)
        Me.PitcherMan.TabIndex = 33
        Me.PitcherMan.Text = "Ichiro Suzuki"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(10, 228)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(35, 12)
        Me.Label27.TabIndex = 32
        Me.Label27.Text = "投手："
        '
        'DHCombo
        '
        Me.DHCombo.FormattingEnabled = True
        Me.DHCombo.Items.AddRange(New Object() {"１塁", "２塁", "３塁", "遊撃", "左翼", "右翼", "中堅", "捕手", "指名", "救援", "先発"})
        Me.DHCombo.Location = New System.Drawing.Point(164, 250)
        Me.DHCombo.Name = "DHCombo"
        Me.DHCombo.Size = New System.Drawing.Size(62, 20)
        Me.DHCombo.TabIndex = 39
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(141, 253)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(17, 12)
        Me.Label28.TabIndex = 38
        Me.Label28.Text = "→"
        '
        'DHMan
        '
        Me.DHMan.AutoSize = True
        Me.DHMan.Location = New System.Drawing.Point(51, 253)
        Me.DHMan.Name = "DHMan"
        Me.DHMan.Size = New System.Drawing.Size(70, 12)
        Me.DHMan.TabIndex = 37
        Me.DHMan.Text = "Ichiro Suzuki"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(10, 253)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(35, 12)
        Me.Label30.TabIndex = 36
        Me.Label30.Text = "指名："
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(12, 284)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(67, 21)
        Me.Button1.TabIndex = 40
        Me.Button1.Text = "中止"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(195, 284)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(67, 21)
        Me.Button2.TabIndex = 41
        Me.Button2.Text = "決定"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(50, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(68, 12)
        Me.Label2.TabIndex = 42
        Me.Label2.Text = "名前をクリック"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(162, 5)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 12)
        Me.Label5.TabIndex = 43
        Me.Label5.Text = "守備変更"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(237, 23)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(25, 19)
        Me.TextBox1.TabIndex = 44
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(235, 5)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(29, 12)
        Me.Label8.TabIndex = 45
        Me.Label8.Text = "打順"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(237, 46)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(25, 19)
        Me.TextBox2.TabIndex = 46
        Me.TextBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(237, 72)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(25, 19)
        Me.TextBox3.TabIndex = 47
        Me.TextBox3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(237, 98)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(25, 19)
        Me.TextBox4.TabIndex = 48
        Me.TextBox4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(237, 124)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(25, 19)
        Me.TextBox5.TabIndex = 49
        Me.TextBox5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox6
        '
        Me.TextBox6.Location = New System.Drawing.Point(237, 150)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(25, 19)
        Me.TextBox6.TabIndex = 50
        Me.TextBox6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox7
        '
        Me.TextBox7.Location = New System.Drawing.Point(237, 176)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(25, 19)
        Me.TextBox7.TabIndex = 51
        Me.TextBox7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox8
        '
        Me.TextBox8.Location = New System.Drawing.Point(237, 201)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(25, 19)
        Me.TextBox8.TabIndex = 52
        Me.TextBox8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox9
        '
        Me.TextBox9.Location = New System.Drawing.Point(237, 226)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New System.Drawing.Size(25, 19)
        Me.TextBox9.TabIndex = 53
        Me.TextBox9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox10
        '
        Me.TextBox10.Location = New System.Drawing.Point(237, 251)
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Size = New System.Drawing.Size(25, 19)
        Me.TextBox10.TabIndex = 54
        Me.TextBox10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'DefensChange
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(272, 310)
        Me.Controls.Add(Me.TextBox10)
        Me.Controls.Add(Me.TextBox9)
        Me.Controls.Add(Me.TextBox8)
        Me.Controls.Add(Me.TextBox7)
        Me.Controls.Add(Me.TextBox6)
        Me.Controls.Add(Me.TextBox5)
        Me.Controls.Add(Me.TextBox4)
        Me.Controls.Add(Me.TextBox3)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.DHCombo)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.DHMan)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.PitcherCombo)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.PitcherMan)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.CatcherCombo)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.CatcherMan)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.RightCombo)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.RightMan)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.CenterCombo)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.CenterMan)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.LeftCombo)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.LeftMan)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.ShortCombo)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.ShortMan)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.ThirdCombo)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.ThirdMan)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.SecondCombo)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.SecondMan)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.FirstCombo)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.FirstMan)
        Me.Controls.Add(Me.Label1)
        Me.MaximizeBox = False
        Me.Name = "DefensChange"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "DefensChange"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents FirstMan As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents FirstCombo As System.Windows.Forms.ComboBox
    Friend WithEvents SecondCombo As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents SecondMan As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ThirdCombo As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ThirdMan As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ShortCombo As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents ShortMan As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents LeftCombo As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents LeftMan As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents CenterCombo As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents CenterMan As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents RightCombo As System.Windows.Forms.ComboBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents RightMan As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents CatcherCombo As System.Windows.Forms.ComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents CatcherMan As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents PitcherCombo As System.Windows.Forms.ComboBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents PitcherMan As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents DHCombo As System.Windows.Forms.ComboBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents DHMan As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
End Class
