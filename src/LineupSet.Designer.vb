<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LineupSet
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.Player1 = New System.Windows.Forms.ComboBox
        Me.Defs1 = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Player2 = New System.Windows.Forms.ComboBox
        Me.Defs2 = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Player3 = New System.Windows.Forms.ComboBox
        Me.Defs3 = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Player4 = New System.Windows.Forms.ComboBox
        Me.Defs4 = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Player5 = New System.Windows.Forms.ComboBox
        Me.Defs5 = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Player6 = New System.Windows.Forms.ComboBox
        Me.Defs6 = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Player7 = New System.Windows.Forms.ComboBox
        Me.Defs7 = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Player8 = New System.Windows.Forms.ComboBox
        Me.Defs8 = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Player9 = New System.Windows.Forms.ComboBox
        Me.Defs9 = New System.Windows.Forms.ComboBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Label10 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "１番"
        '
        'Player1
        '
        Me.Player1.FormattingEnabled = True
        Me.Player1.Location = New System.Drawing.Point(47, 12)
        Me.Player1.Name = "Player1"
        Me.Player1.Size = New System.Drawing.Size(150, 20)
        Me.Player1.TabIndex = 1
        '
        'Defs1
        '
        Me.Defs1.FormattingEnabled = True
        Me.Defs1.Items.AddRange(New Object() {"投手", "捕手", "１塁", "２塁", "３塁", "遊撃", "左翼", "中堅", "右翼", "指名"})
        Me.Defs1.Location = New System.Drawing.Point(203, 12)
        Me.Defs1.Name = "Defs1"
        Me.Defs1.Size = New System.Drawing.Size(60, 20)
        Me.Defs1.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 44)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 12)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "２番"
        '
        'Player2
        '
        Me.Player2.FormattingEnabled = True
        Me.Player2.Location = New System.Drawing.Point(47, 40)
        Me.Player2.Name = "Player2"
        Me.Player2.Size = New System.Drawing.Size(150, 20)
        Me.Player2.TabIndex = 4
        '
        'Defs2
        '
        Me.Defs2.FormattingEnabled = True
        Me.Defs2.Items.AddRange(New Object() {"投手", "捕手", "１塁", "２塁", "３塁", "遊撃", "左翼", "中堅", "右翼", "指名"})
        Me.Defs2.Location = New System.Drawing.Point(203, 40)
        Me.Defs2.Name = "Defs2"
        Me.Defs2.Size = New System.Drawing.Size(60, 20)
        Me.Defs2.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 72)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 12)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "３番"
        '
        'Player3
        '
        Me.Player3.FormattingEnabled = True
        Me.Player3.Location = New System.Drawing.Point(47, 68)
        Me.Player3.Name = "Player3"
        Me.Player3.Size = New System.Drawing.Size(150, 20)
        Me.Player3.TabIndex = 7
        '
        'Defs3
        '
        Me.Defs3.FormattingEnabled = True
        Me.Defs3.Items.AddRange(New Object() {"投手", "捕手", "１塁", "２塁", "３塁", "遊撃", "左翼", "中堅", "右翼", "指名"})
        Me.Defs3.Location = New System.Drawing.Point(203, 68)
        Me.Defs3.Name = "Defs3"
        Me.Defs3.Size = New System.Drawing.Size(60, 20)
        Me.Defs3.TabIndex = 8
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 100)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 12)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "４番"
        '
        'Player4
        '
        Me.Player4.FormattingEnabled = True
        Me.Player4.Location = New System.Drawing.Point(47, 96)
        Me.Player4.Name = "Player4"
        Me.Player4.Size = New System.Drawing.Size(150, 20)
        Me.Player4.TabIndex = 10
        '
        'Defs4
        '
        Me.Defs4.FormattingEnabled = True
        Me.Defs4.Items.AddRange(New Object() {"投手", "捕手", "１塁", "２塁", "３塁", "遊撃", "左翼", "中堅", "右翼", "指名"})
        Me.Defs4.Location = New System.Drawing.Point(203, 96)
        Me.Defs4.Name = "Defs4"
        Me.Defs4.Size = New System.Drawing.Size(60, 20)
        Me.Defs4.TabIndex = 11
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 128)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(29, 12)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "５番"
        '
        'Player5
        '
        Me.Player5.FormattingEnabled = True
        Me.Player5.Location = New System.Drawing.Point(47, 124)
        Me.Player5.Name = "Player5"
        Me.Player5.Size = New System.Drawing.Size(150, 20)
        Me.Player5.TabIndex = 13
        '
        'Defs5
        '
        Me.Defs5.FormattingEnabled = True
        Me.Defs5.Items.AddRange(New Object() {"投手", "捕手", "１塁", "２塁", "３塁", "遊撃", "左翼", "中堅", "右翼", "指名"})
        Me.Defs5.Location = New System.Drawing.Point(203, 124)
        Me.Defs5.Name = "Defs5"
        Me.Defs5.Size = New System.Drawing.Size(60, 20)
        Me.Defs5.TabIndex = 14
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 156)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(29, 12)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "６番"
        '
        'Player6
        '
        Me.Player6.FormattingEnabled = True
        Me.Player6.Location = New System.Drawing.Point(47, 152)
        Me.Player6.Name = "Player6"
        Me.Player6.Size = New System.Drawing.Size(150, 20)
        Me.Player6.TabIndex = 16
        '
        'Defs6
        '
        Me.Defs6.FormattingEnabled = True
        Me.Defs6.Items.AddRange(New Object() {"投手", "捕手", "１塁", "２塁", "３塁", "遊撃", "左翼", "中堅", "右翼", "指名"})
        Me.Defs6.Location = New System.Drawing.Point(203, 152)
        Me.Defs6.Name = "Defs6"
        Me.Defs6.Size = New System.Drawing.Size(60, 20)
        Me.Defs6.TabIndex = 17
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 184)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(29, 12)
        Me.Label7.TabIndex = 18
        Me.Label7.Text = "７番"
        '
        'Player7
        '
        Me.Player7.FormattingEnabled = True
        Me.Player7.Location = New System.Drawing.Point(47, 180)
        Me.Player7.Name = "Player7"
        Me.Player7.Size = New System.Drawing.Size(150, 20)
        Me.Player7.TabIndex = 19
        '
        'Defs7
        '
        Me.Defs7.FormattingEnabled = True
        Me.Defs7.Items.AddRange(New Object() {"投手", "捕手", "１塁", "２塁", "３塁", "遊撃", "左翼", "中堅", "右翼", "指名"})
        Me.Defs7.Location = New System.Drawing.Point(203, 180)
        Me.Defs7.Name = "Defs7"
        Me.Defs7.Size = New System.Drawing.Size(60, 20)
        Me.Defs7.TabIndex = 20
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(12, 212)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(29, 12)
        Me.Label8.TabIndex = 21
        Me.Label8.Text = "８番"
        '
        'Player8
        '
        Me.Player8.FormattingEnabled = True
        Me.Player8.Location = New System.Drawing.Point(47, 208)
        Me.Player8.Name = "Player8"
        Me.Player8.Size = New System.Drawing.Size(150, 20)
        Me.Player8.TabIndex = 22
        '
        'Defs8
        '
        Me.Defs8.FormattingEnabled = True
        Me.Defs8.Items.AddRange(New Object() {"投手", "捕手", "１塁", "２塁", "３塁", "遊撃", "左翼", "中堅", "右翼", "指名"})
        Me.Defs8.Location = New System.Drawing.Point(203, 208)
        Me.Defs8.Name = "Defs8"
        Me.Defs8.Size = New System.Drawing.Size(60, 20)
        Me.Defs8.TabIndex = 23
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(12, 240)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(29, 12)
        Me.Label9.TabIndex = 24
        Me.Label9.Text = "９番"
        '
        'Player9
        '
        Me.Player9.FormattingEnabled = True
        Me.Player9.Location = New System.Drawing.Point(47, 236)
        Me.Player9.Name = "Player9"
        Me.Player9.Size = New System.Drawing.Size(150, 20)
        Me.Player9.TabIndex = 25
        '
        'Defs9
        '
        Me.Defs9.FormattingEnabled = True
        Me.Defs9.Items.AddRange(New Object() {"投手", "捕手", "１塁", "２塁", "３塁", "遊撃", "左翼", "中堅", "右翼", "指名"})
        Me.Defs9.Location = New System.Drawing.Point(203, 236)
        Me.Defs9.Name = "Defs9"
        Me.Defs9.Size = New System.Drawing.Size(60, 20)
        Me.Defs9.TabIndex = 26
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(201, 268)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(62, 20)
        Me.Button1.TabIndex = 27
        Me.Button1.Text = "設定"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(133, 268)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(62, 20)
        Me.Button2.TabIndex = 28
        Me.Button2.Text = "中止"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label10.ForeColor = System.Drawing.Color.Blue
        Me.Label10.Location = New System.Drawing.Point(12, 272)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(41, 12)
        Me.Label10.TabIndex = 29
        Me.Label10.Text = "ヘルプ"
        '
        'LineupSet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(275, 298)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Defs9)
        Me.Controls.Add(Me.Player9)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Defs8)
        Me.Controls.Add(Me.Player8)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Defs7)
        Me.Controls.Add(Me.Player7)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Defs6)
        Me.Controls.Add(Me.Player6)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Defs5)
        Me.Controls.Add(Me.Player5)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Defs4)
        Me.Controls.Add(Me.Player4)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Defs3)
        Me.Controls.Add(Me.Player3)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Defs2)
        Me.Controls.Add(Me.Player2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Defs1)
        Me.Controls.Add(Me.Player1)
        Me.Controls.Add(Me.Label1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "LineupSet"
        Me.Text = "ラインアップ設定"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Player1 As System.Windows.Forms.ComboBox
    Friend WithEvents Defs1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Player2 As System.Windows.Forms.ComboBox
    Friend WithEvents Defs2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Player3 As System.Windows.Forms.ComboBox
    Friend WithEvents Defs3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Player4 As System.Windows.Forms.ComboBox
    Friend WithEvents Defs4 As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Player5 As System.Windows.Forms.ComboBox
    Friend WithEvents Defs5 As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Player6 As System.Windows.Forms.ComboBox
    Friend WithEvents Defs6 As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Player7 As System.Windows.Forms.ComboBox
    Friend WithEvents Defs7 As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Player8 As System.Windows.Forms.ComboBox
    Friend WithEvents Defs8 As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Player9 As System.Windows.Forms.ComboBox
    Friend WithEvents Defs9 As System.Windows.Forms.ComboBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
End Class
