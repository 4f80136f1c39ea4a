<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TeamMasterEdit
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LineAdd = New System.Windows.Forms.Button()
        Me.LineDell = New System.Windows.Forms.Button()
        Me.Registr = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.登録数 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LineAdd
        '
        Me.LineAdd.Location = New System.Drawing.Point(2, 3)
        Me.LineAdd.Name = "LineAdd"
        Me.LineAdd.Size = New System.Drawing.Size(68, 20)
        Me.LineAdd.TabIndex = 0
        Me.LineAdd.Text = "行追加"
        Me.LineAdd.UseVisualStyleBackColor = True
        '
        'LineDell
        '
        Me.LineDell.Location = New System.Drawing.Point(76, 3)
        Me.LineDell.Name = "LineDell"
        Me.LineDell.Size = New System.Drawing.Size(68, 20)
        Me.LineDell.TabIndex = 1
        Me.LineDell.Text = "行削除"
        Me.LineDell.UseVisualStyleBackColor = True
        '
        'Registr
        '
        Me.Registr.BackColor = System.Drawing.Color.Red
        Me.Registr.Location = New System.Drawing.Point(318, 3)
        Me.Registr.Name = "Registr"
        Me.Registr.Size = New System.Drawing.Size(68, 20)
        Me.Registr.TabIndex = 2
        Me.Registr.Text = "登録終了"
        Me.Registr.UseVisualStyleBackColor = False
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(392, 3)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(52, 20)
        Me.Button4.TabIndex = 3
        Me.Button4.Text = "中止"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(2, 29)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowTemplate.Height = 21
        Me.DataGridView1.Size = New System.Drawing.Size(442, 410)
        Me.DataGridView1.TabIndex = 4
        '
        '登録数
        '
        Me.登録数.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.登録数.ForeColor = System.Drawing.SystemColors.Info
        Me.登録数.Location = New System.Drawing.Point(2, 445)
        Me.登録数.Name = "登録数"
        Me.登録数.ReadOnly = True
        Me.登録数.Size = New System.Drawing.Size(46, 19)
        Me.登録数.TabIndex = 5
        Me.登録数.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(206, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(33, 12)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "       "
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(162, 7)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(0, 12)
        Me.Label2.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label3.Location = New System.Drawing.Point(284, 7)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(28, 12)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Help"
        '
        'TeamMasterEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(447, 466)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.登録数)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Registr)
        Me.Controls.Add(Me.LineDell)
        Me.Controls.Add(Me.LineAdd)
        Me.MaximizeBox = False
        Me.Name = "TeamMasterEdit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "TeamMasterEdit"
        Me.TopMost = True
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LineAdd As System.Windows.Forms.Button
    Friend WithEvents LineDell As System.Windows.Forms.Button
    Friend WithEvents Registr As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents 登録数 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
