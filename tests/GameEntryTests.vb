Imports MLBDataEdit.My

''' <summary>
''' Game entry (InputData and its dialogs), driven through the forms' own handlers on a fresh database.
''' The visiting team's players are Red1..Red9 (batting order = roster order), RedP, RedPH, RedPR, RedUT;
''' the home team's are Blue...
''' </summary>
Public Class GameEntryTests
    Private Shared ReadOnly Suffix() As String = {"1", "2", "3", "4", "5", "6", "7", "8", "9", "P", "PH", "PR", "UT"}
    Private Shared ReadOnly Pos() As String = {"捕手", "１塁手", "２塁手", "３塁手", "遊撃手", "左翼手", "中堅手", "右翼手", "指名打者", "先発", "１塁手", "左翼手", "２塁手"}
    Private Shared ReadOnly Defs() As String = {"捕手", "１塁", "２塁", "３塁", "遊撃", "左翼", "中堅", "右翼", "指名"}

    Private Shared Function Entry() As InputData
        Return MyProject.Forms.InputData
    End Function

    ''' <summary>Picks a team without a roster table: the roster editor opens and saves the roster.</summary>
    Private Shared Sub PickTeam(ByVal cmb As ComboBox, ByVal index As Integer, ByVal p As String)
        Gui.OnShown(Of LineupSet)(Sub(d) Gui.Click(d, "Button2_Click"))   'empty roster: no lineup yet
        cmb.SelectedIndex = index
        Dim m = MyProject.Forms.TeamMasterEdit
        For k = 0 To Suffix.Length - 1
            If k > 0 Then Gui.Click(m, "LineAdd_Click")
            m.DataGridView1(0, k).Value = k + 1
            m.DataGridView1(1, k).Value = p & Suffix(k)
            m.DataGridView1(2, k).Value = Pos(k)
            m.DataGridView1(3, k).Value = "右打ち"
            m.DataGridView1(4, k).Value = "右投げ"
        Next
        Gui.Click(m, "Registr_Click")
    End Sub

    Private Shared Sub SetLineup(ByVal f As InputData, ByVal label As String, ByVal p As String)
        Gui.OnShown(Of LineupSet)(Sub(d)
                                      For k = 0 To 8
                                          d.Controls("Player" & (k + 1)).Text = p & Suffix(k)
                                          d.Controls("Defs" & (k + 1)).Text = Defs(k)
                                      Next
                                      Gui.Click(d, "Button1_Click")
                                  End Sub)
        Gui.Click(f, label & "_Click")
    End Sub

    ''' <summary>Fresh database, both teams with rosters and lineups, both pitchers chosen.</summary>
    Private Shared Function NewGame() As InputData
        TestDb.Fresh()
        Dim f = Entry()
        f.Show()
        PickTeam(f.SakiBat_cmb, 0, "Red")
        SetLineup(f, "Label3", "Red")
        PickTeam(f.AtoBat_cmb, 1, "Blue")
        SetLineup(f, "Label4", "Blue")
        f.AtoPitch_cmb.SelectedIndex = 0
        f.SakiPitch_cmb.SelectedIndex = 0
        f.GameNo.Text = "1"
        Return f
    End Function

    Private Shared Sub Play(ByVal f As InputData, ByVal batting As String, ByVal result As String, Optional ByVal dir As String = "左翼")
        f.Batting.Text = batting
        f.Result.Text = result
        f.Direct.Text = dir
        Gui.Click(f, "Button3_Click")
    End Sub

    Private Shared Function Cell(ByVal g As DataGridView, ByVal c As Integer, ByVal r As Integer) As String
        Return CStr(g(c, r).Value)
    End Function

    ''' <summary>The shown box score as "name AB R H RBI BB SO LOB" lines.</summary>
    Private Shared Function Box(ByVal f As InputData) As List(Of String)
        Dim l As New List(Of String)
        For r = 0 To f.DataGridView2.Rows.Count - 2
            l.Add(String.Join(" ", Enumerable.Range(0, 8).Select(Function(c) Cell(f.DataGridView2, c, r))))
        Next
        Return l
    End Function

    ' A pinch runner for the runner on first, picked in DaisouSet (side: Saki or Ato)
    Private Shared Sub PinchRun(ByVal f As InputData, ByVal side As String, ByVal runner As String)
        Dim cmb = If(side = "Saki", f.SakiPR_cmb, f.AtoPR_cmb)
        cmb.Text = "１塁"
        Gui.OnShown(Of DaisouSet)(Sub(d)
                                      PickRow(d.DataGridView1, 1, runner)
                                      Gui.Click(d, "FirstButton_Click")
                                      Gui.Click(d, "Button5_Click")
                                  End Sub)
        Gui.Click(f, side & "Pinch_Click")
    End Sub

    Private Shared Sub PickRow(ByVal g As DataGridView, ByVal col As Integer, ByVal name As String)
        For Each row As DataGridViewRow In g.Rows
            If CStr(row.Cells(col).Value) = name Then g.CurrentCell = row.Cells(col) : Return
        Next
        Throw New Exception(name & " is not listed")
    End Sub

    <Fact>
    Public Sub Job1_NewTeamsGetTablesAndRosterIsSaved()
        Gui.Run(Sub()
                    TestDb.Fresh()
                    Dim f = Entry()
                    f.Show()
                    Dim team = f.SakiBat_cmb.Items(0).ToString()
                    Dim tables = TestDb.Rows("SELECT MasterDB, LineupDB FROM 球団マスタ WHERE TeamName = @p0", team).Rows(0)
                    PickTeam(f.SakiBat_cmb, 0, "Red")
                    Assert.Equal(0L, CLng(TestDb.Scalar("SELECT COUNT(*) FROM [" & tables(1) & "]")))
                    Dim roster = TestDb.Rows("SELECT NO, NAME, Position, Batting, Throw, 移籍 FROM [" & tables(0) & "] ORDER BY NO")
                    Assert.Equal(13, roster.Rows.Count)
                    Assert.Equal({"1", "Red1", "C", "R", "R", "0"}, roster.Rows(0).ItemArray.Select(Function(v) CStr(v)).ToArray())
                    Assert.Equal("SP", roster.Rows(9)(2))
                    Dim master = TestDb.Rows("SELECT フルネーム, 守備, 背番号, 所属球団 FROM 選手マスタ ORDER BY 背番号")
                    Assert.Equal(13, master.Rows.Count)
                    Assert.Equal({"RedPH", "1B", "11", team}, master.Rows(10).ItemArray.Select(Function(v) CStr(v)).ToArray())
                End Sub)
    End Sub

    <Fact>
    Public Sub Job2_LineupIsStoredAndShownInBattingOrder()
        Gui.Run(Sub()
                    Dim f = NewGame()
                    Assert.Equal(Suffix.Take(9).Select(Function(s) "Red" & s), f.SakiLine_cmb.Items.Cast(Of String))
                    Assert.Equal("Red1", f.Batter.Text)
                    Assert.Equal("捕手", f.Defens.Text)
                    Assert.Equal("BlueP", f.Pitcher.Text)
                    Dim ldb = TestDb.Scalar("SELECT LineupDB FROM 球団マスタ WHERE TeamName = @p0", f.AtoBat_cmb.Text)
                    Dim rows = TestDb.Rows("SELECT BatNo, Player, DefensPos FROM [" & ldb & "] ORDER BY BatNo")
                    Assert.Equal(9, rows.Rows.Count)
                    Assert.Equal({"9", "Blue9", "DH"}, rows.Rows(8).ItemArray.Select(Function(v) CStr(v)).ToArray())
                End Sub)
    End Sub

    <Fact>
    Public Sub Job3_PlaysRunsStealsOutsAndBoxScores()
        Gui.Run(Sub()
                    Dim f = NewGame()
                    Dim g = f.DataGridView1
                    Play(f, "ゴロ", "安打")                   'Red1 on first
                    Play(f, "見逃し", "三振", "")              'Red2 out 1
                    f.Steal.Text = "２盗"
                    Gui.Click(f, "StealSet_Click")            'Red1 steals second
                    Play(f, "フライ", "２塁打", "右翼")        'Red3 doubles, Red1 scores
                    Play(f, "四球", "出塁", "")                'Red4 walks
                    f.BaseMan.Text = "１塁"
                    Gui.Click(f, "RunnerDeath_Click")         'Red4 out on the bases: out 2
                    Gui.OnShown(Of RunnerSet)(Sub(d)
                                                  d.ComboBox1.Text = "Red2"
                                                  Gui.Click(d, "Button1_Click")
                                              End Sub)
                    f.RadioButton1.PerformClick()             'Red2 put on first
                    Play(f, "ゴロ", "安打")                   'Red5 single: Red3 to third, Red2 to second
                    Assert.Equal({"Red5", "Red2", "Red3"}, {f.Firstman_l.Text, f.Secondman_l.Text, f.Thirdman_l.Text})
                    Play(f, "ゴロ", "アウト", "遊撃")          'Red6 out 3: sides change
                    Assert.Equal(f.AtoBat_cmb.Text, f.AtackNm.Text)
                    Assert.Equal("Blue1", f.Batter.Text)
                    Assert.Equal("", f.Firstman_l.Text)
                    Play(f, "フライ", "本塁打", "左翼")        'Blue1 homers
                    Play(f, "空振り", "三振", "")              'Blue2 out
                    Gui.Click(f, "RowDelete_Click")           '... and that row is deleted
                    Assert.Equal(7, g.Rows.Count)
                    Assert.Equal("2", f.LineNo.Text)
                    Assert.Equal({"1", "1"}, {f.sakiTen.Text, f.atoTen.Text})
                    Assert.Equal({"2", "0"}, {Cell(g, 8, 0), Cell(g, 9, 0)})           'Red1 stole
                    Assert.Equal({"1", "1"}, {Cell(g, 11, 0), Cell(g, 10, 2)})          'Red1 run, Red3 RBI
                    Assert.Equal({"-1", "3"}, {Cell(g, 9, 3), Cell(g, 15, 5)})         'Red4 out, LOB 3
                    Gui.Click(f, "Button4_Click")                                       'recalculate
                    Dim bs = Box(f)
                    Assert.Equal("Red1 1 1 1 0 0 0 0", bs(0))
                    Assert.Equal("Red4 0 0 0 0 1 0 0", bs(3))
                    Assert.Equal("TOTAL 5 1 3 1 1 1 4", bs(9))
                    Gui.Click(f, "Button5_Click")                                       'the other side
                    bs = Box(f)
                    Assert.Equal("Blue1 1 1 1 1 0 0 0", bs(0))
                    Gui.Click(f, "Button4_Click")
                    bs = Box(f)
                    Assert.Equal("TOTAL 1 1 1 1 0 0 0", bs(9))
                End Sub)
    End Sub

    <Fact>
    Public Sub Job4_PinchHitterPinchRunnersAndFieldingChange()
        Gui.Run(Sub()
                    Dim f = NewGame()
                    Play(f, "ゴロ", "安打")                                     'Red1 on first
                    Dim listed As List(Of String) = Nothing
                    Gui.OnShown(Of DaidaSet)(Sub(d)
                                                 listed = d.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(0).Value)).ToList()
                                                 PickRow(d.DataGridView1, 0, "RedPH")
                                                 Gui.Click(d, "Button1_Click")
                                             End Sub)
                    Gui.Click(f, "SakiDaida_Click")
                    Assert.Equal({"RedPH", "RedPR", "RedP", "RedUT"}.OrderBy(Function(s) s), listed.OrderBy(Function(s) s))
                    Assert.Equal("(代)RedPH", f.Batter.Text)
                    Assert.Equal("(代)RedPH", f.SakiLine_cmb.Items(1))

                    PinchRun(f, "Saki", "RedPR")
                    Assert.Equal("(代)RedPR", f.SakiLine_cmb.Items(0))
                    Assert.Equal("(代)RedPR", Cell(f.DataGridView1, 4, 1))

                    Play(f, "見逃し", "三振", "")
                    Play(f, "見逃し", "三振", "")
                    Play(f, "見逃し", "三振", "")                              'side change
                    Play(f, "ゴロ", "安打")                                     'Blue1 on first
                    PinchRun(f, "Ato", "BluePR")
                    Assert.Equal("(代)BluePR", f.AtoLine_cmb.Items(0))

                    Gui.OnShown(Of DefensChange)(Sub(d)
                                                     Gui.OnShown(Of DaidaSet)(Sub(s)
                                                                                  PickRow(s.DataGridView1, 0, "RedUT")
                                                                                  Gui.Click(s, "Button1_Click")
                                                                              End Sub)
                                                     d.BeginInvoke(Sub()                     'the nested dialog needs the next tick
                                                                       Try
                                                                           Gui.Click(d, "FirstMan_Click")
                                                                           Dim slot = d.TextBox1.Text
                                                                           d.TextBox1.Text = "x"           'refused, the dialog stays
                                                                           Gui.Click(d, "Button2_Click")
                                                                           d.TextBox1.Text = slot
                                                                           Gui.Click(d, "Button2_Click")
                                                                       Finally
                                                                           If d.Visible Then d.Close()
                                                                       End Try
                                                                   End Sub)
                                                 End Sub)
                    Gui.Click(f, "SakiShubiHen_Click")
                    Assert.Equal("選手・守備に重複があります。", Gui.Messages.Last())
                    Assert.Equal("(代)RedUT", f.SakiLine_cmb.Items(1))
                End Sub)
    End Sub

    <Fact>
    Public Sub Job5_SavedGameHasEveryPlayAndIsListed()
        Gui.Run(Sub()
                    Dim f = NewGame()
                    Dim saki = f.SakiBat_cmb.Text
                    Play(f, "ゴロ", "安打")
                    Play(f, "フライ", "本塁打", "中堅")
                    Gui.Click(f, "Button1_Click")
                    Dim plays = TestDb.Rows("SELECT ＩＤ, チーム, 打順, 打者, 結果, 打点, 得点 FROM 試合結果 ORDER BY ＩＤ")
                    Assert.Equal(2, plays.Rows.Count)
                    Assert.Equal({"102", saki, "2", "Red2", "本塁打", "2", "1"}, plays.Rows(1).ItemArray.Select(Function(v) CStr(v)).ToArray())
                    Dim game = TestDb.Rows("SELECT 先攻Team, 先攻得点, 後攻得点, 開始ＩＤ, 終了ＩＤ FROM 試合日程").Rows
                    Assert.Equal(1, game.Count)
                    Assert.Equal({saki, "2", "0", "101", "102"}, game(0).ItemArray.Select(Function(v) CStr(v)).ToArray())

                    Dim shown As String = Nothing
                    Gui.OnShown(Of DejaInputCheck)(Sub(d)
                                                       shown = Cell(d.DataGridView1, 2, 0) & " " & Cell(d.DataGridView1, 3, 0)
                                                       d.Close()
                                                   End Sub)
                    Dim f2 = Entry()
                    f2.Show()
                    Gui.Click(f2, "Button6_Click")
                    Assert.Equal(saki & " 2", shown)
                End Sub)
    End Sub

    <Fact>
    Public Sub Job6_SavedGameIsEditedAndStored()
        Gui.Run(Sub()
                    Dim f = NewGame()
                    Play(f, "ゴロ", "安打")
                    Play(f, "見逃し", "三振", "")
                    Gui.Click(f, "Button1_Click")
                    Dim ed = MyProject.Forms.GameDataEdit
                    ed.Show()
                    Gui.OnShown(Of DejaInputCheck)(Sub(d)
                                                       d.DataGridView1.CurrentCell = d.DataGridView1(1, 0)
                                                       Gui.Click(d, "Button1_Click")
                                                   End Sub)
                    Gui.Click(ed, "Button1_Click")
                    Assert.Equal(2, ed.DataGridView1.Rows.Count)
                    Assert.Equal("Red2", Cell(ed.DataGridView1, 7, 1))
                    ed.DataGridView1(10, 0).Value = "中堅"
                    Gui.Click(ed, "Button2_Click")
                    Assert.Equal("中堅", TestDb.Scalar("SELECT 方向 FROM 試合結果 WHERE ＩＤ = 101"))
                    Assert.Equal("", TestDb.Scalar("SELECT 方向 FROM 試合結果 WHERE ＩＤ = 102"))
                End Sub)
    End Sub
    <Fact>
    Public Sub Lineup_CancelLeavesTheLineupAsItWas()
        Gui.Run(Sub()
                    Dim f = NewGame()
                    Gui.OnShown(Of LineupSet)(Sub(d)
                                                  Assert.Equal("Red1", d.Player1.Text)     'opens with the stored lineup
                                                  Assert.Equal("捕手", d.Defs1.Text)
                                                  d.Player1.Text = "RedPH"
                                                  Gui.Click(d, "Button2_Click")
                                              End Sub)
                    Gui.Click(f, "Label3_Click")
                    Assert.Equal("Red1", f.SakiLine_cmb.Items(0))
                    Assert.Equal("Red1", f.Batter.Text)
                    Dim ldb = TestDb.Scalar("SELECT LineupDB FROM 球団マスタ WHERE TeamName = @p0", f.SakiBat_cmb.Text)
                    Assert.Equal("Red1", TestDb.Scalar("SELECT Player FROM [" & ldb & "] WHERE BatNo = 1"))
                End Sub)
    End Sub

    <Fact>
    Public Sub Roster_DuplicateOrBlankRowsAreRefused()
        Gui.Run(Sub()
                    TestDb.Fresh()
                    Dim f = Entry()
                    f.Show()
                    Gui.OnShown(Of LineupSet)(Sub(d) Gui.Click(d, "Button2_Click"))
                    f.SakiBat_cmb.SelectedIndex = 0
                    Dim m = MyProject.Forms.TeamMasterEdit
                    Gui.Click(m, "LineAdd_Click")
                    For k = 0 To 1
                        m.DataGridView1(0, k).Value = k + 1
                        m.DataGridView1(1, k).Value = "Same Name"
                        m.DataGridView1(2, k).Value = "捕手"
                        m.DataGridView1(3, k).Value = "右打ち"
                        m.DataGridView1(4, k).Value = "右投げ"
                    Next
                    Gui.Click(m, "Registr_Click")
                    m.DataGridView1(4, 1).Value = ""
                    Gui.Click(m, "Registr_Click")
                    Assert.Equal({"重複するデータがあります。", "未入力のセルがあります。"}, Gui.Messages)
                    Assert.Equal(0L, CLng(TestDb.Scalar("SELECT COUNT(*) FROM 選手マスタ")))
                End Sub)
    End Sub

    <Fact>
    Public Sub Play_MissingOrMismatchedInputRecordsNothing()
        Gui.Run(Sub()
                    Dim f = NewGame()
                    Play(f, "ゴロ", "")
                    Play(f, "四球", "アウト", "")
                    Play(f, "犠打", "安打")
                    Assert.Equal(0, f.DataGridView1.Rows.Count)
                    Assert.Contains("未入力があります。", Gui.Messages)
                    Assert.Equal("Red1", f.Batter.Text)
                End Sub)
    End Sub

    <Fact>
    Public Sub Runs_BasesLoadedWalkAndSacrificeFlyScoreWithRbi()
        Gui.Run(Sub()
                    Dim f = NewGame()
                    Dim g = f.DataGridView1
                    For k = 1 To 4
                        Play(f, "四球", "出塁", "")                       'Red1-Red4 walk: Red1 forced home
                    Next
                    Play(f, "犠飛", "アウト", "右翼")                     'Red5 sacrifice fly: Red2 scores
                    Assert.Equal("2", f.sakiTen.Text)
                    Assert.Equal({"1", "1", "0"}, {Cell(g, 11, 0), Cell(g, 11, 1), Cell(g, 11, 2)})
                    Assert.Equal({"0", "1", "1"}, {Cell(g, 10, 2), Cell(g, 10, 3), Cell(g, 10, 4)})
                    Assert.Equal({"", "Red4", "Red3"}, {f.Firstman_l.Text, f.Secondman_l.Text, f.Thirdman_l.Text})
                    Assert.Equal("1", f.OutCount.Text)
                End Sub)
    End Sub

    <Fact>
    Public Sub DroppedThirdStrike_BatterReachesFirstAndForcesTheRunner()
        Gui.Run(Sub()
                    Dim f = NewGame()
                    Play(f, "空振り", "振逃げ", "")                   'Red1 to first
                    Assert.Equal({"Red1", "", ""}, {f.Firstman_l.Text, f.Secondman_l.Text, f.Thirdman_l.Text})
                    Play(f, "空振り", "振逃げ", "")                   'Red2 to first, Red1 forced to second
                    Assert.Equal({"Red2", "Red1", ""}, {f.Firstman_l.Text, f.Secondman_l.Text, f.Thirdman_l.Text})
                End Sub)
    End Sub

    <Fact>
    Public Sub PinchRunner_RowHasOutsNoLobAndItsOwnId()
        Gui.Run(Sub()
                    Dim f = NewGame()
                    Play(f, "ゴロ", "安打")                                     'Red1 on first
                    Play(f, "見逃し", "三振", "")                               'Red2 out 1
                    PinchRun(f, "Saki", "RedPR")                            'runs for Red1, not the latest batter
                    Gui.Click(f, "Button4_Click")
                    Assert.Equal("(代)RedPR 0 0 0 0 0 0 0", Box(f)(1))
                    Gui.Click(f, "Button1_Click")
                    Dim rows = TestDb.Rows("SELECT ＩＤ, 打者, ＬＯＢ, ＯＵＴ数 FROM 試合結果 ORDER BY ＩＤ").Rows
                    Assert.Equal({"101 Red1 0 0", "102 RedPR 0 1", "103 Red2 1 0"},
                                 rows.Cast(Of DataRow).Select(Function(r) String.Join(" ", r.ItemArray.Select(Function(v) CStr(v).Trim()))))
                End Sub)
    End Sub

    <Fact>
    Public Sub Bases_MouseClickEmptiesAnOccupiedBaseAndFillsAnEmptyOne()
        Gui.Run(Sub()
                    Dim f = NewGame()
                    Play(f, "ゴロ", "安打")                                     'Red1 on first
                    Gui.OnShown(Of RunnerSet)(Sub(d)
                                                  d.ComboBox1.Text = "Red9"
                                                  Gui.Click(d, "Button1_Click")
                                              End Sub)
                    f.RadioButton1.PerformClick()                              'first emptied, no RunnerSet
                    Assert.Equal({"False", ""}, {CStr(f.RadioButton1.Checked), f.Firstman_l.Text})
                    f.RadioButton1.PerformClick()                              'RunnerSet puts Red9 there
                    Play(f, "ゴロ", "安打")                                     'Red2 single: Red9 to second
                    Assert.Equal({"Red2", "Red9"}, {f.Firstman_l.Text, f.Secondman_l.Text})
                End Sub)
    End Sub
End Class
