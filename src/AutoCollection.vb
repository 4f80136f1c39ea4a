<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class AutoCollection
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Like every String field here without an initializer, these start as Nothing until something
    ''' assigns them, so any read before assignment must allow for Nothing.
    ''' </summary>
    Private MasterDB_s As String
    Private LineupDB_s As String

    Private MasterDB_a As String
    Private LineupDB_a As String


    ''' <summary>
    ''' Integer fields without an initializer start at 0.
    ''' </summary>
    Private MaxLn As Integer
    Private wHtml As String
    ''' <summary>
    ''' A bound of 50 gives 51 slots, indices 0 to 50.
    ''' </summary>
    Private Stadiums(50) As String

    ''' <summary>
    ''' The integer 0 converts implicitly to False, so auto-save starts switched off.
    ''' </summary>
    Private AutoSaveMode As Boolean = 0

    ''' <summary>
    ''' These per-game arrays run in parallel on one index: a bound of 21 gives 22 slots, indices 0
    ''' to 21.
    ''' </summary>
    Private sakiTeam(21) As String
    Private atoTeam(21) As String
    Private sakiTen(21) As String
    Private atoTen(21) As String
    Private BoxUrl(21) As String
    Private PlayUrl(21) As String
    ''' <summary>
    ''' Boolean slots default to False, so no game slot starts checked.
    ''' </summary>
    Private CheckValue(21) As Boolean
    ''' <summary>
    ''' The value -1 lies outside 0 to 21, so at start it matches no game slot.
    ''' </summary>
    Private SelectGameIndex As Integer = -1
    ''' <summary>
    ''' Starts at 0, matching the all-False start of CheckValue.
    ''' </summary>
    Private SelectGameCount As Integer = 0
    Private PROGRESS As String = "BUSY"

    Private Const HomeUrl As String = "http://sports.espn.go.com/mlb/scoreboard?date=20080402"

    Private Senkou As String
    Private Koukou As String

    ''' <summary>
    ''' A bound of 300 gives 301 slots, indices 0 to 300, and rLnID has the same size so both can
    ''' share one index.
    ''' </summary>
    Private rTest(300) As String
    Private rLnID(300) As String

    ' 保存データ項目
    Private sakiSumR As Integer
    ''' <summary>
    ''' Like the other sum fields, these start at 0 as Integer defaults.
    ''' </summary>
    Private sakiSumRBI As Integer
    Private sakiSumLOB As Integer
    Private sakiSumH As Integer

    Private atoSumR As Integer
    Private atoSumRBI As Integer
    Private atoSumLOB As Integer
    Private atoSumH As Integer

    ''' <summary>
    ''' Each grid is 9 by 16 (indices 0..8 and 0..15), and the first bound matches the 9 slots of
    ''' the BatIndex array below.
    ''' </summary>
    Private sakiLine(8, 15) As String
    Private sakiDefs(8, 15) As String
    ''' <summary>
    ''' The nine BatIndex slots start at 0.
    ''' </summary>
    Private sakiBatIndex(8) As Integer

    Private atoLine(8, 15) As String
    Private atoDefs(8, 15) As String
    Private atoBatIndex(8) As Integer

    ''' <summary>
    ''' Rounds starts at 1 rather than 0, as do AtoDaseki, SakiDaseki and GameID below, so these
    ''' counters begin from one while OutCounts begins from zero.
    ''' </summary>
    Private Rounds As Integer = 1       ' 試合ラウンド値
    Private OmoteUra As String = "表"
    Private OutCounts As Integer = 0
    Private AtoDaseki As Integer = 1
    Private SakiDaseki As Integer = 1
    Private GameID As Integer = 1

    ' 結果Gridﾃｰﾌﾞﾙにｾｯﾄされるﾃﾞｰﾀを収容する場所
    '      ｹﾞｰﾑID,ラウンド,攻撃,打者,結果,方向,盗塁,ｹﾞｯﾂｰ,得点,打点,一塁打,二塁打,三塁打,LOB,守備,投手
    Dim DataNo(200) As Integer
    ''' <summary>
    ''' Every result array declared with 200 holds 201 slots, 0 to 200, so any row index must stay
    ''' within that range.
    ''' </summary>
    Dim Attack(200) As String
    ''' <summary>
    ''' Each array here shares the 0 to 200 row index with DataNo and Attack, so one row index reads
    ''' one entry from every array.
    ''' </summary>
    Dim Round(200) As Integer
    Dim Dajun(200) As String
    Dim Batter(200) As String
    Dim Batting(200) As String
    Dim Result(200) As String
    Dim Direct(200) As String
    Dim Steal(200) As Integer
    Dim Death(200) As Integer
    Dim Daten(200) As Integer
    Dim Tokuten(200) As Integer
    Dim Ichirui(200) As Integer
    Dim Nirui(200) As Integer
    Dim Sanrui(200) As Integer
    Dim LOB(200) As Integer
    Dim OutCount(200) As Integer
    Dim Defens(200) As String
    Dim Pitcher(200) As String
    ''' <summary>
    ''' DataCounts starts at 0.
    ''' </summary>
    Dim DataCounts As Integer = 0


    ''' <summary>
    ''' These totals start at 0.
    ''' </summary>
    Dim sHit As Integer
    Dim sRBI As Integer
    Dim sTokuten As Integer
    Dim sLOB As Integer
    Dim aHit As Integer
    Dim aRBI As Integer
    Dim aTokuten As Integer
    Dim aLOB As Integer


    ''' <summary>
    ''' Both start as Nothing until assigned.
    ''' </summary>
    Dim nowPitcher As String
    Dim nowAtack As String

    ''' <summary>
    ''' A bound of 3 gives four slots, indices 0 to 3.
    ''' </summary>
    Dim BaseRunner(3) As Integer

    ''' <summary>
    ''' Field initializers run before this constructor body, so every array and start value above is
    ''' already set when InitializeComponent builds and places the controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components is Nothing when the designer added no components, so the check skips
        ' disposal, but the base class is always disposed.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AutoCollection))
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Button2 = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.TsukiHi = New System.Windows.Forms.Label
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button6 = New System.Windows.Forms.Button
        Me.PlayTeams = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Stadium = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.DataGridView2 = New System.Windows.Forms.DataGridView
        Me.Button7 = New System.Windows.Forms.Button
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Kensaku = New System.Windows.Forms.Button
        Me.Button8 = New System.Windows.Forms.Button
        Me.Button9 = New System.Windows.Forms.Button
        Me.Button10 = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.GameName = New System.Windows.Forms.TextBox
        Me.Button11 = New System.Windows.Forms.Button
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.WebBrowser1.Location = New System.Drawing.Point(283, 33)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(456, 278)
        Me.WebBrowser1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Image = CType(resources.GetObject("Label1.Image"), System.Drawing.Image)
        Me.Label1.Location = New System.Drawing.Point(39, 0)
        Me.Label1.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(33, 30)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "       "
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Image = CType(resources.GetObject("Label2.Image"), System.Drawing.Image)
        Me.Label2.Location = New System.Drawing.Point(0, 0)
        Me.Label2.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(33, 30)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "       "
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(664, 7)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(70, 20)
        Me.Button2.TabIndex = 5
        Me.Button2.Text = "終  了"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(2, 320)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(35, 12)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Date："
        '
        'TsukiHi
        '
        Me.TsukiHi.AutoSize = True
        Me.TsukiHi.Location = New System.Drawing.Point(34, 320)
        Me.TsukiHi.Name = "TsukiHi"
        Me.TsukiHi.Size = New System.Drawing.Size(53, 12)
        Me.TsukiHi.TabIndex = 7
        Me.TsukiHi.Text = "20080401"
        '
        'DataGridView1
        '
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(2, 33)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.RowTemplate.Height = 21
        Me.DataGridView1.Size = New System.Drawing.Size(275, 252)
        Me.DataGridView1.TabIndex = 8
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(2, 291)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(50, 20)
        Me.Button3.TabIndex = 9
        Me.Button3.Text = "表示"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(227, 291)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(50, 20)
        Me.Button4.TabIndex = 10
        Me.Button4.Text = "選択"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(58, 291)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(50, 20)
        Me.Button5.TabIndex = 11
        Me.Button5.Text = "全部"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(114, 291)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(50, 20)
        Me.Button6.TabIndex = 12
        Me.Button6.Text = "Clear"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'PlayTeams
        '
        Me.PlayTeams.AutoSize = True
        Me.PlayTeams.Location = New System.Drawing.Point(112, 320)
        Me.PlayTeams.Name = "PlayTeams"
        Me.PlayTeams.Size = New System.Drawing.Size(0, 12)
        Me.PlayTeams.TabIndex = 13
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(281, 320)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(35, 12)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "球場："
        '
        'Stadium
        '
        Me.Stadium.AutoSize = True
        Me.Stadium.Location = New System.Drawing.Point(320, 320)
        Me.Stadium.Name = "Stadium"
        Me.Stadium.Size = New System.Drawing.Size(0, 12)
        Me.Stadium.TabIndex = 15
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(654, 316)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(80, 20)
        Me.Button1.TabIndex = 16
        Me.Button1.Text = "Data Check"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowDrop = True
        Me.DataGridView2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.Location = New System.Drawing.Point(2, 340)
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.RowHeadersVisible = False
        Me.DataGridView2.RowTemplate.Height = 21
        Me.DataGridView2.Size = New System.Drawing.Size(732, 181)
        Me.DataGridView2.TabIndex = 17
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.Color.Red
        Me.Button7.Location = New System.Drawing.Point(588, 7)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(70, 20)
        Me.Button7.TabIndex = 18
        Me.Button7.Text = "保  存"
        Me.Button7.UseVisualStyleBackColor = False
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(78, 6)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(143, 19)
        Me.TextBox1.TabIndex = 19
        '
        'Kensaku
        '
        Me.Kensaku.Location = New System.Drawing.Point(231, 6)
        Me.Kensaku.Name = "Kensaku"
        Me.Kensaku.Size = New System.Drawing.Size(46, 20)
        Me.Kensaku.TabIndex = 20
        Me.Kensaku.Text = "検索"
        Me.Kensaku.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(171, 291)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(50, 20)
        Me.Button8.TabIndex = 21
        Me.Button8.Text = "復帰"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(530, 316)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(52, 20)
        Me.Button9.TabIndex = 22
        Me.Button9.Text = "行挿入"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(588, 316)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(52, 20)
        Me.Button10.TabIndex = 23
        Me.Button10.Text = "行削除"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(283, 10)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(46, 12)
        Me.Label5.TabIndex = 24
        Me.Label5.Text = "試合ID："
        '
        'GameName
        '
        Me.GameName.Location = New System.Drawing.Point(330, 6)
        Me.GameName.Name = "GameName"
        Me.GameName.Size = New System.Drawing.Size(67, 19)
        Me.GameName.TabIndex = 25
        Me.GameName.Text = "第１試合"
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(512, 7)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(70, 20)
        Me.Button11.TabIndex = 26
        Me.Button11.Text = "入済確認"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'AutoCollection
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(736, 523)
        Me.Controls.Add(Me.Button11)
        Me.Controls.Add(Me.GameName)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Button10)
        Me.Controls.Add(Me.Button9)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.Kensaku)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.DataGridView2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Stadium)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.PlayTeams)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.TsukiHi)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.WebBrowser1)
        Me.Name = "AutoCollection"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "AutoCollection"
        Me.TopMost = True
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    ''' <summary>
    ''' WithEvents lets handler methods bind to these controls with Handles clauses.
    ''' </summary>
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    ''' <summary>
    ''' Label1 and Label2 show images from the form's resources, and MinimumSize keeps each at least
    ''' 30 by 30 even though its text is only spaces.
    ''' </summary>
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TsukiHi As System.Windows.Forms.Label
    ''' <summary>
    ''' DataGridView1 hides row headers and uses 21-pixel rows, the same settings as DataGridView2.
    ''' </summary>
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents PlayTeams As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Stadium As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    ''' <summary>
    ''' DataGridView2 is anchored on all four sides, so it grows and shrinks with the form, and
    ''' AllowDrop is set on it.
    ''' </summary>
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' UseVisualStyleBackColor is False for Button7, which lets its red BackColor show instead of
    ''' the visual-style color.
    ''' </summary>
    Friend WithEvents Button7 As System.Windows.Forms.Button
    ''' <summary>
    ''' TextBox1 sits beside the Kensaku button at the top left.
    ''' </summary>
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Kensaku As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    ''' <summary>
    ''' GameName starts with the text 第１試合 and can be edited by the user.
    ''' </summary>
    Friend WithEvents GameName As System.Windows.Forms.TextBox
    Friend WithEvents Button11 As System.Windows.Forms.Button

End Class
