<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainMenu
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
        Me.Input_b = New System.Windows.Forms.Button()
        Me.Auto_b = New System.Windows.Forms.Button()
        Me.Stats_b = New System.Windows.Forms.Button()
        Me.Calc_b = New System.Windows.Forms.Button()
        Me.Players_b = New System.Windows.Forms.Button()
        Me.Stadium_b = New System.Windows.Forms.Button()
        Me.GameEdit_b = New System.Windows.Forms.Button()
        Me.DBSet_b = New System.Windows.Forms.Button()
        Me.ReadMe_b = New System.Windows.Forms.Button()
        Me.Close_b = New System.Windows.Forms.Button()
        Me.pBar1 = New System.Windows.Forms.ProgressBar()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Input_b
        '
        Me.Input_b.Location = New System.Drawing.Point(12, 12)
        Me.Input_b.Name = "Input_b"
        Me.Input_b.Size = New System.Drawing.Size(200, 26)
        Me.Input_b.TabIndex = 0
        Me.Input_b.Text = "試合データ入力"
        Me.Input_b.UseVisualStyleBackColor = True
        '
        'Auto_b
        '
        Me.Auto_b.Location = New System.Drawing.Point(12, 44)
        Me.Auto_b.Name = "Auto_b"
        Me.Auto_b.Size = New System.Drawing.Size(200, 26)
        Me.Auto_b.TabIndex = 1
        Me.Auto_b.Text = "自動収集"
        Me.Auto_b.UseVisualStyleBackColor = True
        '
        'Stats_b
        '
        Me.Stats_b.Location = New System.Drawing.Point(12, 76)
        Me.Stats_b.Name = "Stats_b"
        Me.Stats_b.Size = New System.Drawing.Size(200, 26)
        Me.Stats_b.TabIndex = 2
        Me.Stats_b.Text = "成績表示"
        Me.Stats_b.UseVisualStyleBackColor = True
        '
        'Calc_b
        '
        Me.Calc_b.Location = New System.Drawing.Point(12, 108)
        Me.Calc_b.Name = "Calc_b"
        Me.Calc_b.Size = New System.Drawing.Size(200, 26)
        Me.Calc_b.TabIndex = 3
        Me.Calc_b.Text = "独自計算式"
        Me.Calc_b.UseVisualStyleBackColor = True
        '
        'Players_b
        '
        Me.Players_b.Location = New System.Drawing.Point(12, 140)
        Me.Players_b.Name = "Players_b"
        Me.Players_b.Size = New System.Drawing.Size(200, 26)
        Me.Players_b.TabIndex = 4
        Me.Players_b.Text = "選手マスタ"
        Me.Players_b.UseVisualStyleBackColor = True
        '
        'Stadium_b
        '
        Me.Stadium_b.Location = New System.Drawing.Point(12, 172)
        Me.Stadium_b.Name = "Stadium_b"
        Me.Stadium_b.Size = New System.Drawing.Size(200, 26)
        Me.Stadium_b.TabIndex = 5
        Me.Stadium_b.Text = "球場マスタ"
        Me.Stadium_b.UseVisualStyleBackColor = True
        '
        'GameEdit_b
        '
        Me.GameEdit_b.Location = New System.Drawing.Point(12, 204)
        Me.GameEdit_b.Name = "GameEdit_b"
        Me.GameEdit_b.Size = New System.Drawing.Size(200, 26)
        Me.GameEdit_b.TabIndex = 6
        Me.GameEdit_b.Text = "試合データ修正"
        Me.GameEdit_b.UseVisualStyleBackColor = True
        '
        'DBSet_b
        '
        Me.DBSet_b.Location = New System.Drawing.Point(12, 236)
        Me.DBSet_b.Name = "DBSet_b"
        Me.DBSet_b.Size = New System.Drawing.Size(200, 26)
        Me.DBSet_b.TabIndex = 7
        Me.DBSet_b.Text = "DB設定・登録"
        Me.DBSet_b.UseVisualStyleBackColor = True
        '
        'ReadMe_b
        '
        Me.ReadMe_b.Location = New System.Drawing.Point(12, 268)
        Me.ReadMe_b.Name = "ReadMe_b"
        Me.ReadMe_b.Size = New System.Drawing.Size(200, 26)
        Me.ReadMe_b.TabIndex = 8
        Me.ReadMe_b.Text = "ReadMe"
        Me.ReadMe_b.UseVisualStyleBackColor = True
        '
        'Close_b
        '
        Me.Close_b.Location = New System.Drawing.Point(12, 300)
        Me.Close_b.Name = "Close_b"
        Me.Close_b.Size = New System.Drawing.Size(200, 26)
        Me.Close_b.TabIndex = 9
        Me.Close_b.Text = "終了"
        Me.Close_b.UseVisualStyleBackColor = True
        '
        'pBar1
        '
        Me.pBar1.Location = New System.Drawing.Point(12, 332)
        Me.pBar1.Name = "pBar1"
        Me.pBar1.Size = New System.Drawing.Size(200, 16)
        Me.pBar1.TabIndex = 10
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(12, 356)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 12)
        Me.Label1.Text = "ヘルプ"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Location = New System.Drawing.Point(70, 356)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(0, 12)
        '
        'MainMenu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(224, 380)
        Me.Controls.Add(Me.Input_b)
        Me.Controls.Add(Me.Auto_b)
        Me.Controls.Add(Me.Stats_b)
        Me.Controls.Add(Me.Calc_b)
        Me.Controls.Add(Me.Players_b)
        Me.Controls.Add(Me.Stadium_b)
        Me.Controls.Add(Me.GameEdit_b)
        Me.Controls.Add(Me.DBSet_b)
        Me.Controls.Add(Me.ReadMe_b)
        Me.Controls.Add(Me.Close_b)
        Me.Controls.Add(Me.pBar1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "MainMenu"
        Me.Text = "MLBDataEdit"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Input_b As System.Windows.Forms.Button
    Friend WithEvents Auto_b As System.Windows.Forms.Button
    Friend WithEvents Stats_b As System.Windows.Forms.Button
    Friend WithEvents Calc_b As System.Windows.Forms.Button
    Friend WithEvents Players_b As System.Windows.Forms.Button
    Friend WithEvents Stadium_b As System.Windows.Forms.Button
    Friend WithEvents GameEdit_b As System.Windows.Forms.Button
    Friend WithEvents DBSet_b As System.Windows.Forms.Button
    Friend WithEvents ReadMe_b As System.Windows.Forms.Button
    Friend WithEvents Close_b As System.Windows.Forms.Button
    Friend WithEvents pBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
