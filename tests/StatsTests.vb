Imports System.Drawing
Imports System.IO

''' <summary>
''' Builds a small database of saved games, opens the statistics form on it and checks the lists,
''' computed ratios, saved totals, player sheet, charts and export against numbers traced by hand
''' from the plays below.
''' </summary>
Public Class StatsTests

    ' Two games saved the way InputData's save writes them (InputData.ChangesAndSave.vb): play IDs from the next
    ' hundred block, numbers sent as Str() text, the schedule row with the first and last play ID.
    ' A play: team|batter|打種|結果|方向|盗塁|自死|打点|得点|二塁|三塁|守備
    Private Shared ReadOnly Game1 As String() = {
        "Texas Rangers|Michael Young|ゴロ|安打|三遊間|0|0|0|0|0|0|３塁",
        "Texas Rangers|Michael Young|ライナー|安打|中堅|0|-2|0|0|0|0|３塁",
        "Texas Rangers|Michael Young|フライ|アウト|左翼|0|0|0|0|0|0|３塁",
        "Seattle Mariners|Ichiro Suzuki|ゴロ|安打|三遊間|2|0|0|1|0|0|右翼",
        "Seattle Mariners|Justin Smoak|フライ|アウト|左翼|0|0|0|0|0|0|１塁",
        "Seattle Mariners|Ichiro Suzuki|四球|敬遠||0|0|0|0|1|0|右翼",
        "Seattle Mariners|Ichiro Suzuki|ライナー|２塁打|右中間|0|0|1|1|1|0|右翼",
        "Seattle Mariners|Justin Smoak|ポップ|アウト|２ｎｄ|0|0|0|0|0|0|１塁",
        "Seattle Mariners|Ichiro Suzuki|空振り|三振||0|0|0|0|0|0|右翼"}
    ''' <summary>
    ''' Game 2 gives Ichiro a home run, a hit by pitch, a groundout and a sacrifice fly, and gives
    ''' Chipper Jones his only three plate appearances.
    ''' </summary>
    Private Shared ReadOnly Game2 As String() = {
        "Seattle Mariners|Ichiro Suzuki|フライ|本塁打|右翼越え|0|0|1|1|0|0|右翼",
        "Seattle Mariners|Justin Smoak|ゴロ|安打|右翼|0|0|0|0|0|0|１塁",
        "Seattle Mariners|Ichiro Suzuki|死球|出塁||0|0|0|0|0|0|右翼",
        "Atlanta Braves|Chipper Jones|ライナー|３塁打|右中間|0|0|0|0|0|0|３塁",
        "Atlanta Braves|Chipper Jones|見逃し|三振||0|0|0|0|0|0|３塁",
        "Seattle Mariners|Ichiro Suzuki|ゴロ|アウト|２ｎｄ|0|0|0|0|0|0|右翼",
        "Atlanta Braves|Chipper Jones|ゴロ|併殺|３ｒｄ|0|0|0|0|0|0|３塁",
        "Seattle Mariners|Ichiro Suzuki|犠飛|アウト|中堅|0|0|1|0|0|1|右翼"}
    ' The Yankees: W walks (no at-bat, no out), H and J go 1 for 2, F 3 for 3 (no out), S only bunts
    Private Shared ReadOnly Game3 As String() = {
        "New York Yankees|W Walker|四球|出塁||0|0|0|0|0|0|左翼",
        "New York Yankees|H Half|ゴロ|安打|三遊間|0|0|0|0|0|0|２塁",
        "New York Yankees|J Half|ゴロ|安打|中堅|0|0|0|0|0|0|遊撃",
        "New York Yankees|F Full|ゴロ|安打|右翼|0|0|0|0|0|0|１塁",
        "New York Yankees|H Half|フライ|アウト|左翼|0|0|0|0|0|0|２塁",
        "New York Yankees|J Half|フライ|アウト|中堅|0|0|0|0|0|0|遊撃",
        "New York Yankees|F Full|ゴロ|安打|右翼|0|0|0|0|0|0|１塁",
        "New York Yankees|F Full|ライナー|安打|中堅|0|0|0|0|0|0|１塁",
        "New York Yankees|S Sac|犠打|アウト|投手|0|0|0|0|0|0|投手"}

    ' The program's own SqlClient (the stand-in), which the test project also sees from System.Data
    Private Shared Function Sql(ByVal name As String, ByVal ParamArray args() As Object) As Object
        ' The connection and command types are looked up by name in the assembly that holds
        ' StatsDisp, so rows go through the same classes and database the program reads; the
        ' result is an Object, so its members are bound late.
        Return Activator.CreateInstance(GetType(StatsDisp).Assembly.GetType("System.Data.SqlClient." & name), args)
    End Function

    ''' <summary>
    ''' Writes one game the way the save does: one 試合結果 row per play, then one 試合日程 row that names
    ''' the range of play IDs.
    ''' </summary>
    Private Shared Sub SaveGame(ByVal day As String, ByVal no As String, ByVal away As String, ByVal home As String,
                                ByVal awayRuns As Integer, ByVal homeRuns As Integer, ByVal plays As String())
        Dim cn = Sql("SqlConnection", gConnection)
        cn.Open()
        ' MAX is DBNull on an empty table, and gNVL turns that into 0.
        Dim gid As Integer = gNVL(Sql("SqlCommand", "SELECT MAX(ＩＤ) FROM 試合結果", cn).ExecuteScalar(), 0)
            ' Moves to the next hundred block: 0 gives 100, so game 1 takes play IDs 101-109; its
            ' maximum of 109 then gives 200 for game 2.
            gid = (Int(gid / 100) * 100) + 100
            For i = 0 To plays.Length - 1
                Dim p = plays(i).Split("|"c)
                Dim cmd = Sql("SqlCommand", "INSERT INTO 試合結果(ＩＤ,日付,球場,試合ＩＤ,チーム,回,打順,打者,打種,結果,方向,盗塁,自死 ,打点,得点,一塁,二塁,三塁,ＬＯＢ,ＯＵＴ数,守備,投手) " &
                    "VALUES (@ID,@Hiduke,@Kyujo,@ShiaiID,@Team,@Kai,@Dajun,@Dasha,@Dashu,@Kekka,@Houkou,@Tourui,@Jishi,@Daten,@Tokuten,@Ichirui,@Nirui,@Sanrui,@LOB,@OutSu,@Shubi,@Toshu)", cn)
                ' The values match the parameter names below one for one; 回 is i \ 3 + 1, so plays
                ' 0-2 fall in inning 1 and plays 3-5 in inning 2, while 一塁 and LOB are always 0.
                Dim v As Object() = {gid + i + 1, day, "Safeco Field", no, p(0), Str(i \ 3 + 1), Str(1), p(1), p(2), p(3), p(4),
                    Str(p(5)), Str(p(6)), Str(p(7)), Str(p(8)), Str(0), Str(p(9)), Str(p(10)), Str(0), "1", p(11), "Felix Hernandez"}
                For Each n In {"@ID", "@Hiduke", "@Kyujo", "@ShiaiID", "@Team", "@Kai", "@Dajun", "@Dasha", "@Dashu", "@Kekka", "@Houkou",
                               "@Tourui", "@Jishi", "@Daten", "@Tokuten", "@Ichirui", "@Nirui", "@Sanrui", "@LOB", "@OutSu", "@Shubi", "@Toshu"}
                    ' Before each add, Parameters.Count equals the index of the name being added,
                    ' which pairs v(k) with the k-th name; the two arrays must keep the same order
                    ' and length.
                    cmd.Parameters.AddWithValue(n, v(cmd.Parameters.Count))
                Next
                cmd.ExecuteNonQuery()
            Next
            Dim cmd1 = Sql("SqlCommand", "INSERT INTO 試合日程(日付,試合ＩＤ,球場,先攻Team,後攻Team,先攻得点,後攻得点,開始ＩＤ,終了ＩＤ) " &
                "VALUES (@Hiduke,@ShiaiID,@Kyujo,@SakiTeam,@AtoTeam,@SakiTen,@AtoTen,@StartID,@EndID)", cn)
            cmd1.Parameters.AddWithValue("@Hiduke", day)
            cmd1.Parameters.AddWithValue("@ShiaiID", no)
            cmd1.Parameters.AddWithValue("@Kyujo", "Safeco Field")
            cmd1.Parameters.AddWithValue("@SakiTeam", away)
            cmd1.Parameters.AddWithValue("@AtoTeam", home)
            cmd1.Parameters.AddWithValue("@SakiTen", awayRuns.ToString)
            cmd1.Parameters.AddWithValue("@AtoTen", homeRuns.ToString)
            ' The schedule row spans the first and last play ID just written, e.g. 101 and 109 for
            ' game 1.
            cmd1.Parameters.AddWithValue("@StartID", gid + 1)
            cmd1.Parameters.AddWithValue("@EndID", gid + plays.Length)
            cmd1.ExecuteNonQuery()
        cn.Close()
    End Sub

    ''' <summary>
    ''' Starts from an empty database, adds master rows for Ichiro and the pitcher only, then saves
    ''' games 1 and 2.
    ''' </summary>
    Private Shared Sub TwoGames()
        TestDb.Fresh()
        Dim cn = Sql("SqlConnection", gConnection)
        cn.Open()
            ' Each entry is name|守備|打撃|送球|背番号, split in the order of the INSERT columns.
            For Each m In {"Ichiro Suzuki|RF|L|R|51", "Felix Hernandez|SP|R|R|34"}
                Dim cmd = Sql("SqlCommand", "INSERT INTO 選手マスタ (フルネーム,守備,打撃,送球,背番号) VALUES (@n,@d,@b,@t,@no)", cn)
                Dim v = m.Split("|"c)
                cmd.Parameters.AddWithValue("@n", v(0))
                cmd.Parameters.AddWithValue("@d", v(1))
                cmd.Parameters.AddWithValue("@b", v(2))
                cmd.Parameters.AddWithValue("@t", v(3))
                cmd.Parameters.AddWithValue("@no", v(4))
                cmd.ExecuteNonQuery()
            Next
        cn.Close()
        ' Both games have game number 1 but different dates; the Mariners play in both, while the
        ' Rangers and Braves play in one each.
        SaveGame("2011/04/01", "1", "Texas Rangers", "Seattle Mariners", 1, 3, Game1)
        SaveGame("2011/04/02", "1", "Seattle Mariners", "Atlanta Braves", 2, 0, Game2)
    End Sub

    ''' <summary>
    ''' Adds game 3 to the two-game set, opens the list, makes the same floor-lifting click that
    ''' brings Smoak into the list in the first test, and narrows the list to NYY.
    ''' </summary>
    Private Shared Function OpenYankees() As StatsDisp
        TwoGames()
        SaveGame("2011/04/03", "1", "New York Yankees", "Seattle Mariners", 0, 0, Game3)
        Dim f = OpenStats()
        Gui.Click(f, "RegBatCount_Click")
        f.Team_cmb.SelectedIndex = f.Team_cmb.Items.IndexOf("NYY")
        Return f
    End Function

    ''' <summary>
    ''' DoEvents runs the messages left pending by Show before the test reads the form.
    ''' </summary>
    Private Shared Function OpenStats() As StatsDisp
        Dim f As New StatsDisp
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ' Grid rows as "cell|cell|..." (the new-row line left out)
    Private Shared Function Lines(ByVal g As DataGridView) As List(Of String)
        Dim r As New List(Of String)
        For Each row As DataGridViewRow In g.Rows
            If row.IsNewRow Then Continue For
            ' Convert.ToString turns an empty cell's Nothing into an empty string, so a blank
            ' ratio shows as an empty field between bars.
            r.Add(String.Join("|", row.Cells.Cast(Of DataGridViewCell).Select(Function(c) Convert.ToString(c.Value))))
        Next
        Return r
    End Function

    Private Shared Function Batters(ByVal f As StatsDisp) As String
        Return String.Join(",", Lines(f.DataGridView1).Select(Function(l) l.Split("|"c)(1)))
    End Function

    <Fact>
    Public Sub StatisticsListRanksFiltersAndKeepsTotals()
        Gui.Run(Sub()
                    TwoGames()
                    ' The list opens ranked by average: Young 2 for 3 (.667), Ichiro 3 for 5
                    ' (.600), Jones 1 for 3 (.333); Smoak is left out, with 3 plate appearances
                    ' against the Mariners' 6.
                    Dim f = OpenStats()
                    '規定打席: the team's games × 3.1 (Mariners 2 games → 6, Rangers and Braves 1 → 3)
                    Assert.Equal("Michael Young,Ichiro Suzuki,Chipper Jones", Batters(f))
                    ' After this click Smoak is listed too, which gives four rows.
                    Gui.Click(f, "RegBatCount_Click")
                    Assert.Equal(4, Lines(f.DataGridView1).Count)
                    ' A floor of 4 keeps only Ichiro, with 8 plate appearances; the others have 3
                    ' each.
                    f.Daseki_n.Text = "4"
                    Assert.Equal("Ichiro Suzuki", Batters(f))
                    f.Daseki_n.Text = "0"
                    ' Index 2 leaves only the Braves' batter, and index 1 the Rangers and
                    ' Mariners. Those names are compared sorted because their order is not under
                    ' test.
                    f.League_cmb.SelectedIndex = 2
                    Assert.Equal("Chipper Jones", Batters(f))
                    f.League_cmb.SelectedIndex = 1
                    Assert.Equal({"Ichiro Suzuki", "Justin Smoak", "Michael Young"}, Batters(f).Split(","c).OrderBy(Function(x) x))
                    f.Team_cmb.SelectedIndex = f.Team_cmb.Items.IndexOf("SEA")
                    Assert.Equal({"Ichiro Suzuki", "Justin Smoak"}, Batters(f).Split(","c).OrderBy(Function(x) x))
                    ' Label5_Click shows TeamSelect modally and blocks, so the answer is queued
                    ' first; the timer in Gui then clicks the Braves button on it.
                    Gui.OnShown(Of TeamSelect)(Sub(t) Gui.Click(t, "Braves_Click"))
                    Gui.Click(f, "Label5_Click")
                    Assert.Equal("Chipper Jones", Batters(f))
                    f.League_cmb.SelectedIndex = 0
                    ' Only Ichiro's plays carry 右翼 in 守備.
                    f.Defens_cmb.SelectedIndex = 5 '右翼
                    Assert.Equal("Ichiro Suzuki", Batters(f))
                    f.Defens_cmb.SelectedIndex = 0
                    Gui.Click(f, "Button3_Click")
                    Assert.Equal("TB", f.DataGridView1.Columns(3).Name)
                    Gui.Click(f, "Button4_Click")
                    Assert.Equal("RPBA", f.DataGridView1.Columns(27).Name)
                    Gui.Click(f, "Button5_Click")
                    Dim before = Lines(f.DataGridView1)
                    f.Close()
                    ' Once the form has closed, each totals table holds one row per batter: Young,
                    ' Ichiro, Smoak and Jones.
                    Assert.Equal(4, CInt(TestDb.Scalar("SELECT COUNT(*) FROM 成績集計マスタ")))
                    Assert.Equal(4, CInt(TestDb.Scalar("SELECT COUNT(*) FROM 打撃傾向集計")))
                    ' Reopened over the saved rows with the floor lifted, the grid must match the
                    ' one captured before closing.
                    Dim again = OpenStats()
                    Gui.Click(again, "RegBatCount_Click")
                    Assert.Equal(before, Lines(again.DataGridView1))
                    ' view 3 read back: Smoak's pop-out to 2nd under 一塁 二塁 遊撃 三塁 捕手 投手
                    Gui.Click(again, "Button4_Click")
                    Dim smoak = Lines(again.DataGridView1).First(Function(l) l.Contains("Smoak")).Split("|"c)
                    ' Skip(12).Take(6) picks the six fielder columns, so the single pop-up to the
                    ' second baseman shows as 1 in the second column.
                    Assert.Equal("0|1|0|0|0|0", String.Join("|", smoak.Skip(12).Take(6)))
                    again.Close()
                End Sub)
    End Sub

    <Fact>
    Public Sub BattingLineIsComputedFromThePlays()
        Gui.Run(Sub()
                    TwoGames()
                    Dim f = OpenStats()
                    Dim ichiro = Lines(f.DataGridView1).First(Function(l) l.Contains("Ichiro"))
                    ' 5 AB (sacrifice fly not counted), 3 H, BB + HBP 2, SF 1: PA 8, .600/.625/1.400
                    Assert.Equal("2|Ichiro Suzuki|SEA|8|5|3|3|1|0|1|3|1|0|2|1|0.600|0.625|1.400|2.025", ichiro)
                    ' The line above traces as OBP (3 H + 2 BB/HBP) / (5 AB + 2 + 1 SF) = 5/8 =
                    ' .625 and SLG (1 + 2 + 4 TB) / 5 = 1.400, with Ichiro ranked second behind
                    ' Young's .667.
                    Gui.Click(f, "Button3_Click")
                    ichiro = Lines(f.DataGridView1).First(Function(l) l.Contains("Ichiro"))
                    Dim c = ichiro.Split("|"c)
                    ' TB of 7 comes from the single, the double and the home run, and the double
                    ' and the home run are the two extra-base hits.
                    Assert.Equal({"7", "0", "2", "1", "1"}, {c(3), c(4), c(5), c(6), c(7)}) 'TB, DP, XBH, HBP, BB
                    Assert.Equal("0.800", c(15)) 'ISOP = SLG - BA
                    ' With TB 7, H 3, BB 1, SB 2 and AB 5, the SecA formula gives (7 - 3 + 1 + 2)
                    ' / 5 = 1.400.
                    Assert.Equal("1.400", c(16)) 'SecA = (TB - H + BB + SB - CS) / AB
                    ' RC: A = H + BB - CS - DP = 5, B = TB + 0.26 BB + 0.53 SF + 0.64 SB - 0.03 SO = 8.66 (BB holds the HBP)
                    Assert.Equal({"3.78", "34.00"}, {c(17), c(18)}) '(A + 2.4 PA)(B + 3 PA) / 9 PA - 0.9 PA; RC × 27 / 3 outs
                    ' The RC figures trace with PA 8 as (5 + 19.2)(8.66 + 24) / 72 - 7.2 ≈ 3.78,
                    ' then 3.78 × 27 / 3 ≈ 34.00; the three outs are the strikeout, the groundout
                    ' and the sacrifice fly.
                    f.Close()
                End Sub)
    End Sub

    <Fact>
    Public Sub PlayerSheetShowsLineScoringPositionAndGameLog()
        Gui.Run(Sub()
                    TwoGames()
                    Dim f = OpenStats()
                    Dim shown As New Dictionary(Of String, String)
                    Dim spRow As String = "", log As List(Of String) = Nothing
                    ' The cell click shows PersonalData modally, so this handler is queued first;
                    ' it reads the controls, the scoring-position row and the game log, then
                    ' closes the sheet.
                    Gui.OnShown(Of PersonalData)(Sub(p)
                                                     For Each b In {p.TurgetName_t, p.Team_t, p.Defens_t, p.Batters_t, p.BackNo_t, p.ac_t, p.ab_t, p.h_t, p.ba_t, p.ob_t, p.sl_t, p.iso_t, p.sec_t, p.hri_t, p.hrc_t, p.hin_t, p.gk2_t}
                                                         shown(b.Name) = b.Text
                                                     Next
                                                     spRow = Lines(p.DataGridView1)(1)
                                                     log = Lines(p.DataGridView2)
                                                     p.Close()
                                                 End Sub)
                    Gui.Click(f, "Button4_Click") 'view 3 first: its tendencies are then computed before the click
                    Dim row = Lines(f.DataGridView1).FindIndex(Function(l) l.Contains("Ichiro"))
                    Gui.Click(f, "DataGridView1_CellContentClick", New DataGridViewCellEventArgs(1, row))
                    Assert.Equal("Ichiro Suzuki|Seattle Mariners|右翼手|左打ち|51", String.Join("|", shown("TurgetName_t"), shown("Team_t"), shown("Defens_t"), shown("Batters_t"), shown("BackNo_t")))
                    Assert.Equal("8|5|3|0.600|0.625|1.400", String.Join("|", shown("ac_t"), shown("ab_t"), shown("h_t"), shown("ba_t"), shown("ob_t"), shown("sl_t")))
                    Assert.Equal("0.800|1.400", shown("iso_t") & "|" & shown("sec_t"))
                    Assert.Equal("1|1|1|1", String.Join("|", shown("hri_t"), shown("hrc_t"), shown("hin_t"), shown("gk2_t")))
                    ' runner on 2nd or 3rd: the intentional walk, the double and the sacrifice fly
                    Assert.Equal("1.000|1|1|1|0|2|1|1|0|1|0|0", spRow)
                    ' The scoring-position row holds one at-bat, the double, hence 1.000. The log
                    ' lists the newer game first: at Atlanta, 2 AB and 1 H (.500) in a 2-0 win;
                    ' against Texas, 3 AB and 2 H (.667) in a 3-1 win.
                    Assert.Equal("2011/04/02|ATL|勝|4|2|1|1|0|0|1|2|0|0|1|0|0.500", log(1))
                    Assert.Equal("2011/04/01|TEX|勝|4|3|2|2|1|0|0|1|1|0|1|1|0.667", log(2))
                    Assert.Equal("|合計||8|5|3|3|1|0|1|3|1|0|2|1|0.600", log(11))
                    f.Close()
                End Sub)
    End Sub

    <Fact>
    Public Sub ListsRankByTheRatios()
        Gui.Run(Sub()
                    ' F is 3 for 3 and H and J are 1 for 2 each; W's walk and S's bunt leave those
                    ' two without an at-bat, so they rank last.
                    Dim f = OpenYankees()
                    Assert.Equal("F Full,H Half,J Half,W Walker,S Sac", Batters(f)) '打率 1.000 .500 .500, none
                    Gui.Click(f, "Button4_Click")
                    Assert.Equal("F Full,H Half,J Half,W Walker,S Sac", Batters(f)) '右投
                    f.Close()
                End Sub)
    End Sub

    <Fact>
    Public Sub NoAtBatsOrOutsLeaveTheirRatiosBlank()
        Gui.Run(Sub()
                    Dim f = OpenYankees()
                    Gui.Click(f, "Button3_Click")
                    ' view 2: F's outs are 0, so RC/27 stays blank and the row fills
                    Dim full = Lines(f.DataGridView1).First(Function(l) l.Contains("F Full")).Split("|"c)
                    Assert.Equal({"", "0.700"}, {full(18), full(23)}) 'RC/27, GPA
                    ' S's one plate appearance is a sacrifice: his period row is saved and his sheet opens
                    Dim sac As String() = Nothing, log As List(Of String) = Nothing
                    Gui.OnShown(Of PersonalData)(Sub(d)
                                                     sac = (From b In {d.ac_t, d.ab_t, d.rc_t, d.ob_t, d.gkt_t, d.ba_t, d.rpa_t} Select b.Text).ToArray()
                                                     log = Lines(d.DataGridView2)
                                                     d.Close()
                                                 End Sub)
                    Gui.Click(f, "DataGridView1_CellContentClick", New DataGridViewCellEventArgs(1, Lines(f.DataGridView1).FindIndex(Function(l) l.Contains("S Sac")))) 'saves the totals
                    ' A lone sacrifice gives 1 PA and 0 AB, and with nothing to divide by, the
                    ' ratios stay blank.
                    Assert.Equal({"1", "0", "", "", "0", "", ""}, sac)
                    Assert.StartsWith("|合計||1|0|", log.Last())
                    ' A sheet can also be opened without the list: the name and the saved totals'
                    ' ID are set before Show, and the modeless sheet is read directly.
                    Dim p As New PersonalData
                    p.PersonalPlayerName = "W Walker"
                    p.PersonalPlayerID = TestDb.Scalar("SELECT ＩＤ FROM 成績集計マスタ WHERE Player = @p0", "W Walker").ToString
                    p.Show()
                    ' W has no at-bat: ISO, SecA and the ゴロ, フライ, ポップ rates stay blank, the rest fills
                    Assert.Equal("New York Yankees|1|1.000||||||0", String.Join("|", From b In {p.Team_t, p.ac_t, p.ob_t, p.iso_t, p.sec_t, p.gkr_t, p.fkra_t, p.pkr_t, p.hle_t} Select b.Text))
                    ' DrawToBitmap renders the chart, and each distinct pixel colour is kept so
                    ' the legend's colours can be looked for.
                    Dim painted As List(Of Integer) = Nothing
                    Gui.OnShown(Of DispEnGraph)(Sub(g)
                                                    Dim bmp As New Bitmap(g.Width, g.Height)
                                                    g.DrawToBitmap(bmp, New Rectangle(Point.Empty, bmp.Size))
                                                    painted = (From x In Enumerable.Range(0, bmp.Width), y In Enumerable.Range(0, bmp.Height) Select bmp.GetPixel(x, y).ToArgb()).Distinct().ToList()
                                                    g.Close()
                                                End Sub)
                    Gui.Click(p, "Button16_Click") 'no outs
                    Assert.All({Color.Red, Color.PaleGreen, Color.Yellow, Color.Lime}, Sub(c) Assert.Contains(c.ToArgb(), painted)) 'the legend's colour boxes
                    p.Close()
                    f.Close()
                End Sub)
    End Sub

    <Fact>
    Public Sub ChartsGetTheSheetsCounts()
        Gui.Run(Sub()
                    TwoGames()
                    Dim f = OpenStats()
                    ' This cell click serves only to save the totals, so the sheet it opens is
                    ' closed at once.
                    Gui.OnShown(Of PersonalData)(Sub(d) d.Close())
                    Dim row = Lines(f.DataGridView1).FindIndex(Function(l) l.Contains("Ichiro"))
                    Gui.Click(f, "DataGridView1_CellContentClick", New DataGridViewCellEventArgs(1, row)) 'saves the totals
                    ' Each sheet is opened modelessly from the ID in the saved totals that the
                    ' cell click wrote.
                    Dim sheet = Function(name As String)
                                    Dim d As New PersonalData With {.PersonalPlayerName = name}
                                    d.PersonalPlayerID = TestDb.Scalar("SELECT ＩＤ FROM 成績集計マスタ WHERE Player = @p0", name).ToString
                                    d.Show()
                                    Return d
                                End Function
                    Dim p = sheet("Ichiro Suzuki")
                    Dim hits, outs, trend As Decimal(), term As Integer
                    Gui.OnShown(Of DispEnGraph)(Sub(g)
                                                    hits = g.EnData
                                                    g.Close()
                                                End Sub)
                    Gui.Click(p, "Button17_Click")
                    Gui.OnShown(Of DispEnGraph)(Sub(g)
                                                    outs = g.EnData
                                                    g.Close()
                                                End Sub)
                    Gui.Click(p, "Button16_Click")
                    ' the trend chart's paint holds its values to .050-.400 in the array itself (its
                    ' first paint may come before the chart is read), so a player inside that range
                    p.Close()
                    ' Smoak is 1 for 3 over his two games (a fly out and a pop-out, then a
                    ' single), which gives the .333 checked below.
                    p = sheet("Justin Smoak")
                    Gui.OnShown(Of DispGraph)(Sub(g)
                                                  trend = g.Graphdata
                                                  term = g.Term
                                                  g.Close()
                                              End Sub)
                    Gui.Click(p, "Button18_Click")
                    ' Ichiro's hits are the home run under 右翼, the double under 右中間 and the 三遊間
                    ' single under 内野.
                    Assert.Equal({1D, 1D, 0D, 0D, 0D, 1D}, hits)   '右翼 右中間 中堅 左中間 左翼 内野
                    ' His outs are the groundout and the strikeout; the sacrifice fly is not
                    ' counted under フライ.
                    Assert.Equal({1D, 0D, 0D, 1D}, outs)           'ゴロ フライ ポップ 三振
                    Assert.Equal(10, term)
                    Assert.Equal(0.333D, Math.Round(trend(9), 3))  'the last ten games: 1 for 3
                    p.Close()
                    f.Close()
                End Sub)
    End Sub

    <Fact>
    Public Sub ExcelExportHoldsHeadersAndRows()
        Gui.Run(Sub()
                    TwoGames()
                    Dim f = OpenStats()
                    Dim dir = Path.GetDirectoryName(GetType(StatsDisp).Assembly.Location)
                    ' Old export files are deleted first, so Single finds exactly the one that
                    ' Button6 writes next to the assembly.
                    Array.ForEach(Directory.GetFiles(dir, "Book*_Sheet1.txt"), AddressOf File.Delete)
                    Gui.Click(f, "Button6_Click")
                    Dim sheet = Directory.GetFiles(dir, "Book*_Sheet1.txt").Single()
                    Dim text = File.ReadAllLines(sheet)
                    File.Delete(sheet)
                    Dim grid = Lines(f.DataGridView1)
                    ' The first line holds the header texts joined by tabs, and each later line is
                    ' a grid row with tabs in place of bars.
                    Assert.Equal(String.Join(vbTab, f.DataGridView1.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.HeaderText)), text(0))
                    Assert.Equal(grid.Select(Function(l) l.Replace("|", vbTab)), text.Skip(1))
                    f.Close()
                End Sub)
    End Sub

End Class
