<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DaisouSet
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
        Me.components = New System.ComponentModel.Container()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.FirstBox = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.FirstButton = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.clear3 = New System.Windows.Forms.Button()
        Me.clear2 = New System.Windows.Forms.Button()
        Me.clear1 = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ThirdButton = New System.Windows.Forms.Button()
        Me.ThirdBox = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SecondButton = New System.Windows.Forms.Button()
        Me.SecondBox = New System.Windows.Forms.TextBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.BindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.Def1 = New System.Windows.Forms.TextBox()
        Me.Def2 = New System.Windows.Forms.TextBox()
        Me.Def3 = New System.Windows.Forms.TextBox()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(2, 6)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowTemplate.Height = 21
        Me.DataGridView1.Size = New System.Drawing.Size(345, 283)
        Me.DataGridView1.TabIndex = 5
        '
        'FirstBox
        '
        Me.FirstBox.Location = New System.Drawing.Point(41, 5)
        Me.FirstBox.Name = "FirstBox"
        Me.FirstBox.ReadOnly = True
        Me.FirstBox.Size = New System.Drawing.Size(159, 19)
        Me.FirstBox.TabIndex = 6
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(25, 12)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "１塁"
        '
        'FirstButton
        '
        Me.FirstButton.Location = New System.Drawing.Point(206, 5)
        Me.FirstButton.Name = "FirstButton"
        Me.FirstButton.Size = New System.Drawing.Size(54, 20)
        Me.FirstButton.TabIndex = 8
        Me.FirstButton.Text = "追加"
        Me.FirstButton.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.clear3)
        Me.Panel1.Controls.Add(Me.clear2)
        Me.Panel1.Controls.Add(Me.clear1)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.ThirdButton)
        Me.Panel1.Controls.Add(Me.ThirdBox)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.SecondButton)
        Me.Panel1.Controls.Add(Me.SecondBox)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.FirstButton)
        Me.Panel1.Controls.Add(Me.FirstBox)
        Me.Panel1.Location = New System.Drawing.Point(2, 295)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(344, 91)
        Me.Panel1.TabIndex = 9
        '
        'clear3
        '
        Me.clear3.Location = New System.Drawing.Point(280, 56)
        Me.clear3.Name = "clear3"
        Me.clear3.Size = New System.Drawing.Size(54, 20)
        Me.clear3.TabIndex = 17
        Me.clear3.Text = "クリア"
        Me.clear3.UseVisualStyleBackColor = True
        '
        'clear2
        '
        Me.clear2.Location = New System.Drawing.Point(280, 30)
        Me.clear2.Name = "clear2"
        Me.clear2.Size = New System.Drawing.Size(54, 20)
        Me.clear2.TabIndex = 16
        Me.clear2.Text = "クリア"
        Me.clear2.UseVisualStyleBackColor = True
        '
        'clear1
        '
        Me.clear1.Location = New System.Drawing.Point(280, 4)
        Me.clear1.Name = "clear1"
        Me.clear1.Size = New System.Drawing.Size(54, 20)
        Me.clear1.TabIndex = 15
        Me.clear1.Text = "クリア"
        Me.clear1.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(10, 59)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(25, 12)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "３塁"
        '
        'ThirdButton
        '
        Me.ThirdButton.Location = New System.Drawing.Point(206, 56)
        Me.ThirdButton.Name = "ThirdButton"
        Me.ThirdButton.Size = New System.Drawing.Size(54, 20)
        Me.ThirdButton.TabIndex = 14
        Me.ThirdButton.Text = "追加"
        Me.ThirdButton.UseVisualStyleBackColor = True
        '
        'ThirdBox
        '
        Me.ThirdBox.Location = New System.Drawing.Point(41, 56)
        Me.ThirdBox.Name = "ThirdBox"
        Me.ThirdBox.ReadOnly = True
        Me.ThirdBox.Size = New System.Drawing.Size(159, 19)
        Me.ThirdBox.TabIndex = 12
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 34)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(25, 12)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "２塁"
        '
        'SecondButton
        '
        Me.SecondButton.Location = New System.Drawing.Point(206, 31)
        Me.SecondButton.Name = "SecondButton"
        Me.SecondButton.Size = New System.Drawing.Size(54, 20)
        Me.SecondButton.TabIndex = 11
        Me.SecondButton.Text = "追加"
        Me.SecondButton.UseVisualStyleBackColor = True
        '
        'SecondBox
        '
        Me.SecondBox.Location = New System.Drawing.Point(41, 31)
        Me.SecondBox.Name = "SecondBox"
        Me.SecondBox.ReadOnly = True
        Me.SecondBox.Size = New System.Drawing.Size(159, 19)
        Me.SecondBox.TabIndex = 9
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(12, 396)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(71, 20)
        Me.Button4.TabIndex = 10
        Me.Button4.Text = "中止"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(267, 396)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(71, 20)
        Me.Button5.TabIndex = 11
        Me.Button5.Text = "決定"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Def1
        '
        Me.Def1.Location = New System.Drawing.Point(107, 396)
        Me.Def1.Name = "Def1"
        Me.Def1.Size = New System.Drawing.Size(32, 19)
        Me.Def1.TabIndex = 12
        Me.Def1.Visible = False
        '
        'Def2
        '
        Me.Def2.Location = New System.Drawing.Point(145, 397)
        Me.Def2.Name = "Def2"
        Me.Def2.Size = New System.Drawing.Size(32, 19)
        Me.Def2.TabIndex = 13
        Me.Def2.Visible = False
        '
        'Def3
        '
        Me.Def3.Location = New System.Drawing.Point(183, 397)
        Me.Def3.Name = "Def3"
        Me.Def3.Size = New System.Drawing.Size(32, 19)
        Me.Def3.TabIndex = 14
        Me.Def3.Visible = False
        '
        'DaisouSet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(350, 428)
        Me.Controls.Add(Me.Def3)
        Me.Controls.Add(Me.Def2)
        Me.Controls.Add(Me.Def1)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.DataGridView1)
        Me.MaximizeBox = False
        Me.Name = "DaisouSet"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "DaisouSet"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents FirstBox As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents FirstButton As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ThirdButton As System.Windows.Forms.Button
    Friend WithEvents ThirdBox As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents SecondButton As System.Windows.Forms.Button
    Friend WithEvents SecondBox As System.Windows.Forms.TextBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents BindingSource1 As System.Windows.Forms.BindingSource
    Friend WithEvents clear2 As System.Windows.Forms.Button
    Friend WithEvents clear1 As System.Windows.Forms.Button
    Friend WithEvents clear3 As System.Windows.Forms.Button
    Friend WithEvents Def1 As System.Windows.Forms.TextBox
    Friend WithEvents Def2 As System.Windows.Forms.TextBox
    Friend WithEvents Def3 As System.Windows.Forms.TextBox
End Class
