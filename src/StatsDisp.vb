<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class StatsDisp
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every control field stays Nothing until InitializeComponent runs, so any setup that touches
    ''' controls must come after this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False the call comes from the finalizer, and managed objects such as
        ' the component container must not be touched then.
        If disposing AndAlso components IsNot Nothing Then
            ' The container holds ToolTip1, because InitializeComponent builds that tooltip with
            ' Me.components, so disposing the container here also releases the tooltip.
            components.Dispose()
        End If
        ' The base call runs on both paths so the form's own handle and child controls are still
        ' released.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(StatsDisp))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.pBar1 = New System.Windows.Forms.ProgressBar()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Explain = New System.Windows.Forms.Label()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Defens_cmb = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Team_cmb = New System.Windows.Forms.ComboBox()
        Me.RegBatCount = New System.Windows.Forms.RadioButton()
        Me.League_cmb = New System.Windows.Forms.ComboBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Daseki_n = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label7 = New System.Windows.Forms.Label()
        Me.DataGridView1 = New MLBDataEdit.ExDataGridView()
        Me.Panel1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Button6)
        Me.Panel1.Controls.Add(Me.pBar1)
        Me.Panel1.Controls.Add(Me.TextBox1)
        Me.Panel1.Controls.Add(Me.Explain)
        Me.Panel1.Controls.Add(Me.Button5)
        Me.Panel1.Controls.Add(Me.Button4)
        Me.Panel1.Controls.Add(Me.Button3)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Defens_cmb)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Team_cmb)
        Me.Panel1.Controls.Add(Me.RegBatCount)
        Me.Panel1.Controls.Add(Me.League_cmb)
        Me.Panel1.Controls.Add(Me.Button2)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Daseki_n)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(687, 55)
        Me.Panel1.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Red
        Me.Label6.Location = New System.Drawing.Point(103, 33)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(41, 12)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "集計中"
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(392, 30)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(75, 19)
        Me.Button6.TabIndex = 17
        Me.Button6.Text = "Excelに出力"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'pBar1
        '
        Me.pBar1.ForeColor = System.Drawing.Color.Lime
        Me.pBar1.Location = New System.Drawing.Point(156, 35)
        Me.pBar1.Name = "pBar1"
        Me.pBar1.Size = New System.Drawing.Size(221, 10)
        Me.pBar1.TabIndex = 16
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox1.Location = New System.Drawing.Point(473, 33)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(40, 12)
        Me.TextBox1.TabIndex = 15
        '
        'Explain
        '
        Me.Explain.AutoSize = True
        Me.Explain.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Explain.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Explain.Location = New System.Drawing.Point(551, 3)
        Me.Explain.Name = "Explain"
        Me.Explain.Size = New System.Drawing.Size(129, 22)
        Me.Explain.TabIndex = 14
        Me.Explain.Text = "打者を選択すると個人データ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "が見られます。"
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(519, 30)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(49, 19)
        Me.Button5.TabIndex = 13
        Me.Button5.Text = "表示１"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(629, 30)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(49, 19)
        Me.Button4.TabIndex = 12
        Me.Button4.Text = "表示３"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(574, 30)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(49, 19)
        Me.Button3.TabIndex = 11
        Me.Button3.Text = "表示２"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(329, 9)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(28, 12)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "ﾁｰﾑ"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(445, 9)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(31, 12)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "リーグ"
        '
        'Defens_cmb
        '
        Me.Defens_cmb.FormattingEnabled = True
        Me.Defens_cmb.Items.AddRange(New Object() {"", "１塁", "２塁", "３塁", "遊撃", "右翼", "中堅", "左翼", "捕手", "指名", "投手", "内野", "外野"})
        Me.Defens_cmb.Location = New System.Drawing.Point(240, 5)
        Me.Defens_cmb.Name = "Defens_cmb"
        Me.Defens_cmb.Size = New System.Drawing.Size(65, 20)
        Me.Defens_cmb.TabIndex = 8
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(205, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 12)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "守備"
        '
        'Team_cmb
        '
        Me.Team_cmb.DropDownHeight = 250
        Me.Team_cmb.FormattingEnabled = True
        Me.Team_cmb.IntegralHeight = False
        Me.Team_cmb.Location = New System.Drawing.Point(363, 6)
        Me.Team_cmb.Name = "Team_cmb"
        Me.Team_cmb.Size = New System.Drawing.Size(63, 20)
        Me.Team_cmb.TabIndex = 6
        '
        'RegBatCount
        '
        Me.RegBatCount.AutoCheck = False
        Me.RegBatCount.AutoSize = True
        Me.RegBatCount.Location = New System.Drawing.Point(9, 31)
        Me.RegBatCount.Name = "RegBatCount"
        Me.RegBatCount.Size = New System.Drawing.Size(71, 16)
        Me.RegBatCount.TabIndex = 5
        Me.RegBatCount.TabStop = True
        Me.RegBatCount.Text = "規定打席"
        Me.RegBatCount.UseVisualStyleBackColor = True
        '
        'League_cmb
        '
        Me.League_cmb.FormattingEnabled = True
        Me.League_cmb.Items.AddRange(New Object() {"MLB", "AL", "NL", ""})
        Me.League_cmb.Location = New System.Drawing.Point(482, 6)
        Me.League_cmb.Name = "League_cmb"
        Me.League_cmb.Size = New System.Drawing.Size(63, 20)
        Me.League_cmb.TabIndex = 4
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(128, 5)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(50, 20)
        Me.Button2.TabIndex = 3
        Me.Button2.Text = "表示"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(93, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 12)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "以上"
        '
        'Daseki_n
        '
        Me.Daseki_n.Location = New System.Drawing.Point(50, 6)
        Me.Daseki_n.Name = "Daseki_n"
        Me.Daseki_n.Size = New System.Drawing.Size(37, 19)
        Me.Daseki_n.TabIndex = 1
        Me.Daseki_n.Text = "0"
        Me.Daseki_n.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "打席数"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(697, 30)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(55, 20)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "終了"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label7.Location = New System.Drawing.Point(705, 7)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(28, 12)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "Help"
        '
        'DataGridView1
        '
        Me.DataGridView1.AccessibleRole = System.Windows.Forms.AccessibleRole.TitleBar
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView1.BorderColor = System.Drawing.SystemColors.AppWorkspace
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.FullHedTxt = Nothing
        Me.DataGridView1.HeaderBackColor = System.Drawing.Color.AliceBlue
        Me.DataGridView1.HeaderTextAlignCenter = True
        Me.DataGridView1.Location = New System.Drawing.Point(3, 64)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.RowTemplate.Height = 21
        Me.DataGridView1.Size = New System.Drawing.Size(749, 487)
        Me.DataGridView1.TabIndex = 0
        Me.DataGridView1.ドッキングセル = CType(resources.GetObject("DataGridView1.ドッキングセル"), System.Collections.Generic.List(Of Integer))
        '
        'StatsDisp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(755, 555)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.DataGridView1)
        Me.Name = "StatsDisp"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "StatsDisp"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    ''' <summary>
    ''' The grid is anchored to bottom, left and right but not top, so resizing the form keeps its
    ''' bottom edge fixed and moves its top. It is read-only with row deletion off, so its cells
    ''' change only through code.
    ''' </summary>
    Friend WithEvents DataGridView1 As MLBDataEdit.ExDataGridView
    ''' <summary>
    ''' Most controls sit inside this panel, so their Location values are measured from the panel's
    ''' corner at (3, 3) and not from the form.
    ''' </summary>
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    ''' <summary>
    ''' No numeric limit is set on this box, so it holds whatever text is typed, starting from "0".
    ''' </summary>
    Friend WithEvents Daseki_n As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    ''' <summary>
    ''' The last item is an empty string, so the list can show a blank entry next to the three
    ''' league names.
    ''' </summary>
    Friend WithEvents League_cmb As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' AutoCheck is False, so a click does not change Checked by itself and code must set it.
    ''' </summary>
    Friend WithEvents RegBatCount As System.Windows.Forms.RadioButton
    Friend WithEvents Team_cmb As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Index 0 is an empty string, and the named positions start at index 1, giving thirteen items
    ''' in all.
    ''' </summary>
    Friend WithEvents Defens_cmb As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    ''' <summary>
    ''' The tooltip is created inside the components container and is disposed along with it.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Explain As System.Windows.Forms.Label
    ''' <summary>
    ''' This box has no border and uses the control back color, so it looks like a label, but
    ''' ReadOnly is never set and it still accepts typing.
    ''' </summary>
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' No Minimum or Maximum is set, so the progress bar keeps the default range of 0 to 100.
    ''' </summary>
    Friend WithEvents pBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    ''' <summary>
    ''' Label7 and Button1 are added to the form itself, not to Panel1, so they are placed in form
    ''' coordinates.
    ''' </summary>
    Friend WithEvents Label7 As System.Windows.Forms.Label

    Dim Data3LoadSumi As Boolean = False
    'DispMode;1,2,3表示タイプ
    Dim DispMode As Integer = 1

    ''' <summary>
    ''' These start as 0, 0 and Nothing until assigned, so any read of LatestDate before assignment
    ''' gets Nothing.
    ''' </summary>
    Dim MaxID As Integer
    Dim LatestDate As String
    Dim LatestID As Integer

    Dim PlayerID As Integer

    Dim UpdateFlag1 As Boolean = False
    Dim UpdateFlag2 As Boolean = False

    ''' <summary>
    ''' A VB array bound is the last index, so these hold 17 entries, 0 to 16. The team ID arrays
    ''' hold 31.
    ''' </summary>
    Dim alGameCount(16) As Integer
    Dim nlGameCount(16) As Integer
    Dim DasekiLimitFlag As Boolean = False

    'ｵｰﾙMLB:MLB
    'AL:AL
    'NL:NL
    Dim TeamFilter As String = "Le"

    Dim alTeam(16) As String
    Dim nlTeam(16) As String
    Dim alTeamID(30) As String
    Dim nlTeamID(30) As String

    ''' <summary>
    ''' Bound 2000 gives 2001 slots, 0 to 2000. The per-player arrays below use the same bound, and
    ''' an index past it throws IndexOutOfRangeException.
    ''' </summary>
    Dim Player(2000) As String
    ''' <summary>
    ''' These are jagged arrays. Each inner array is Nothing until assigned, so reading Team(i)(j)
    ''' before then throws NullReferenceException.
    ''' </summary>
    Dim Team(2000)() As String
    Dim TeamID(2000)() As Integer

    ''' <summary>
    ''' The second dimension runs 0 to 9, which is ten entries per player.
    ''' </summary>
    Dim Dasuu(2000, 9) As Integer
    Dim Gida(2000, 9) As Integer
    Dim Gihi(2000, 9) As Integer
    Dim Tokuten(2000, 9) As Integer
    Dim RBI(2000, 9) As Integer
    Dim Hits(2000, 9) As Integer
    Dim Niruida(2000, 9) As Integer
    Dim Sanruida(2000, 9) As Integer
    Dim Honruida(2000, 9) As Integer
    Dim Sansin(2000, 9) As Integer
    Dim Tourui(2000, 9) As Integer
    Dim TouruiSi(2000, 9) As Integer
    Dim Sikyuu(2000, 9) As Integer

    Dim GameSu(2000) As Integer
    ''' <summary>
    ''' Grounded through Keien use the same (2000, 9) shape as the earlier stat arrays. GameSu holds
    ''' only one value per player.
    ''' </summary>
    Dim Grounded(2000, 9) As Integer
    Dim Flied(2000, 9) As Integer
    Dim DoubleP(2000, 9) As Integer
    Dim HitByP(2000, 9) As Integer
    Dim Keien(2000, 9) As Integer

    Dim PROCESS As String = "BUSY"
    Dim offsetX As Integer
    Dim offsetXold As Integer

    ''' <summary>
    ''' Each array from here to LHit, and also RPBA and LPBA, keeps one value per player with the
    ''' same bound as Player.
    ''' </summary>
    Dim GK1(2000) As Integer
    Dim GK2(2000) As Integer
    Dim GKS(2000) As Integer
    Dim GK3(2000) As Integer
    Dim GKC(2000) As Integer
    Dim GKP(2000) As Integer

    Dim FKR(2000) As Integer
    Dim FKC(2000) As Integer
    Dim FKL(2000) As Integer

    Dim PKC(2000) As Integer
    Dim PKP(2000) As Integer

    Dim PK1(2000) As Integer
    Dim PK2(2000) As Integer
    Dim PKS(2000) As Integer
    Dim PK3(2000) As Integer

    Dim SWI(2000) As Integer
    Dim LOK(2000) As Integer
    Dim LOB(2000) As Integer
    Dim INF(2000) As Integer

    Dim RHit(2000) As Integer
    Dim RCHit(2000) As Integer
    Dim CHit(2000) As Integer
    Dim LCHit(2000) As Integer
    Dim LHit(2000) As Integer

    Dim RPBA(2000) As Integer
    Dim LPBA(2000) As Integer

    ''' <summary>
    ''' Bound 1000 is half the player bound, so an index above 1000 that is valid for the player
    ''' arrays throws here.
    ''' </summary>
    Dim Pitcher(1000) As String
    ''' <summary>
    ''' Throwing uses the same 1001 slots as Pitcher, so it follows the pitcher index and not the
    ''' player index.
    ''' </summary>
    Dim Throwing(1000) As String
    ''' <summary>
    ''' R_AB and L_AB return to bound 2000, so they follow the player index.
    ''' </summary>
    Dim R_AB(2000) As Integer
    Dim L_AB(2000) As Integer
    Dim P_dataMax As Integer

End Class
