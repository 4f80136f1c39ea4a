Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Threading

''' <summary>
''' Help, ReadMe and the web-reading screens, on pages the tests write and serve from 127.0.0.1.
''' </summary>
Public Class WebTests

    ''' <summary>Waits (pumping messages) until the browser has loaded its page.</summary>
    Friend Shared Sub WaitPage(ByVal b As Object)
        ' The browser loads on the UI thread, so the loop pumps messages with DoEvents, and the 5
        ' ms sleep keeps it from spinning. The parameter is Object, so ReadyState is looked up at
        ' run time on whichever browser control is passed.
        Dim limit = Date.Now.AddSeconds(20)
        Do Until b.ReadyState = WebBrowserReadyState.Complete OrElse Date.Now > limit
            Application.DoEvents()
            Thread.Sleep(5)
        Loop
        ' This assertion is also reached on timeout, where it fails the test with the last state
        ' instead of letting the test hang.
        Assert.Equal(WebBrowserReadyState.Complete, b.ReadyState)
    End Sub

    ''' <summary>Serves the given pages (by path and query) from 127.0.0.1 and points the site at them.</summary>
    Friend Shared Function Serve(ByVal pages As Dictionary(Of String, String)) As HttpListener
        ' Binding a TCP listener to port 0 lets the system pick a free loopback port. The probe is
        ' stopped at once so that HttpListener can bind that same port.
        Dim probe As New Sockets.TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Dim port = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        Dim site As New HttpListener
        site.Prefixes.Add("http://127.0.0.1:" & port & "/")
        site.Start()
        ' Requests are served one at a time on a background thread, which does not keep the test
        ' process alive after the run.
        Dim t As New Thread(Sub()
                                Do While site.IsListening
                                    Try
                                        ' GetContext blocks until a request arrives. Once the
                                        ' listener is stopped it throws, and the Catch leaves the
                                        ' loop, which ends the thread.
                                        Dim c = site.GetContext()
                                        Dim page As String = Nothing
                                        ' Pages are keyed by path and query, e.g.
                                        ' "/mlb/boxscore?gameId=1". A request for anything else
                                        ' leaves page as Nothing, so it gets a 404 status and a
                                        ' short Not Found body.
                                        If Not pages.TryGetValue(c.Request.Url.PathAndQuery, page) Then c.Response.StatusCode = 404
                                        Dim b = Encoding.UTF8.GetBytes(If(page, "<HTML><BODY>Not Found</BODY></HTML>"))
                                        ' The content type declares UTF-8 to match the bytes
                                        ' written below.
                                        c.Response.ContentType = "text/html; charset=utf-8"
                                        c.Response.OutputStream.Write(b, 0, b.Length)
                                        c.Response.Close()
                                    Catch
                                        Exit Do
                                    End Try
                                Loop
                            End Sub) With {.IsBackground = True}
        t.Start()
        ' The base address includes the port chosen for this call, so every Serve sets the
        ' variable afresh for its own listener.
        Environment.SetEnvironmentVariable("MLBDATAEDIT_WEB", "http://127.0.0.1:" & port & "/")
        ' Callers stop the returned listener in a Finally block, which also ends the serving
        ' thread.
        Return site
    End Function

    ''' <summary>
    ''' Wraps a body in a page whose TITLE the tests read back through the browser's Document.Title.
    ''' </summary>
    Private Shared Function Page(ByVal title As String, ByVal body As String) As String
        Return "<HTML><HEAD><TITLE>" & title & "</TITLE></HEAD><BODY>" & vbLf & body & vbLf & "</BODY></HTML>"
    End Function

    ''' <summary>A scoreboard, a game per entry: away, home, away runs, home runs, game id, a note before it.</summary>
    Private Shared Function Scoreboard(ByVal ParamArray games()() As String) As String
        ' The script's g_date is the page's date, 20080402, which the collection test expects in
        ' TsukiHi. Each game is a DIV with two team lines, a runs table, and box score and
        ' play-by-play links.
        Dim sb As New StringBuilder("<SCRIPT>var g_date = 20080402;</SCRIPT>" & vbLf & "<DIV id=""gameContainer"">" & vbLf)
        For Each g In games
            ' g(5) is text placed inside the game DIV before the team lines, such as "Postponed ".
            ' The two team links use fixed placeholder addresses.
            sb.Append("<DIV class=""game"">" & g(5) & "<DIV class=""teamLine""><A href=""/mlb/clubhouse?team=a"">" & g(0) & "</A></DIV>" & vbLf)
            sb.Append("<DIV class=""teamLine""><A href=""/mlb/clubhouse?team=h"">" & g(1) & "</A></DIV>" & vbLf)
            ' Run totals sit in cells with fixed ids; a postponed game passes empty strings here.
            sb.Append("<TABLE><TR><TD id=""awayRunsTotal"">" & g(2) & "</TD><TD id=""homeRunsTotal"">" & g(3) & "</TD></TR></TABLE>" & vbLf)
            ' Both links carry g(4) as the gameId, so only ids with entries in the page dictionary
            ' resolve; the rest get the 404 page.
            sb.Append("<A href=""/mlb/boxscore?gameId=" & g(4) & """>Box Score</A> <A href=""/mlb/playbyplay?gameId=" & g(4) & """>Play-By-Play</A></DIV>" & vbLf)
        Next
        Return Page("MLB Scoreboard", sb.ToString() & "</DIV>")
    End Function

    ''' <summary>
    ''' A box score: per team a Hitters table (name link and position; a-/b- substitutes indented by
    ''' two non-breaking spaces) with its Totals row (AB R H RBI BB SO LOB) and a Pitchers table, then
    ''' the Game Information with the stadium link.
    ''' </summary>
    Private Shared Function BoxScore(ByVal away() As String, ByVal awayTotals As String, ByVal home() As String, ByVal homeTotals As String, ByVal pitchers() As String) As String
        Dim sb As New StringBuilder("<DIV class=""gp-body"">" & vbLf)
        ' Hitter ids start at 101 and run across both teams, and the pitchers get 200 and 201, so
        ' no two profile links share an id.
        Dim id As Integer = 100
        ' The first pass (t = 0) writes the away team and the second (t = 1) the home team; each
        ' pass writes hitters, then totals, then pitchers.
        For t As Integer = 0 To 1
            sb.Append("<TABLE><TR><TH>Hitters</TH><TH>AB</TH><TH>R</TH><TH>H</TH><TH>RBI</TH><TH>BB</TH><TH>SO</TH><TH>LOB</TH></TR>" & vbLf)
            For Each h In If(t = 0, away, home)
                ' The last space splits a spec into link text and position: "a-<name> PH" gives
                ' the link "a-<name>" and the position "PH". Any spec containing a hyphen is
                ' indented by two non-breaking spaces. A spec without a space makes Substring
                ' fail.
                Dim sp = h.LastIndexOf(" "c)
                id += 1
                sb.Append("<TR class=""row""><TD>" & If(h.Contains("-"), "&nbsp;&nbsp;", "") & "<A href=""/mlb/players/profile?playerId=" & id & """>" &
                          h.Substring(0, sp) & "</A> " & h.Substring(sp + 1) & "</TD><TD>0</TD><TD>0</TD><TD>0</TD><TD>0</TD><TD>0</TD><TD>0</TD><TD>0</TD></TR>" & vbLf)
            Next
            ' The totals string is split on spaces into cells: "9 3 3 3 1 2 5" becomes AB 9, R 3,
            ' H 3, RBI 3, BB 1, SO 2 and LOB 5. An empty string gives one empty cell.
            sb.Append("<TR><TD>Totals</TD><TD>" & If(t = 0, awayTotals, homeTotals).Replace(" ", "</TD><TD>") & "</TD></TR></TABLE>" & vbLf)
            ' Each team gets one pitcher, pitchers(t), with a fixed 2.0 innings and its own Totals
            ' row.
            sb.Append("<TABLE><TR><TH>Pitchers</TH><TH>IP</TH></TR><TR><TD><A href=""/mlb/players/profile?playerId=" & (200 + t) & """>" & pitchers(t) &
                      "</A></TD><TD>2.0</TD></TR><TR><TD>Totals</TD><TD>2.0</TD></TR></TABLE>" & vbLf)
        Next
        ' The stadium link follows the Game Information text; the collection test expects its link
        ' text in the Stadium box.
        sb.Append("<DIV>Game Information</DIV><A href=""/mlb/stadium/index?id=1"">Yankee Stadium</A>" & vbLf & "</DIV>")
        Return Page("Box Score", sb.ToString())
    End Function

    ''' <summary>The play-by-play: a caption, then one cell per line, inning headers in bold.</summary>
    Private Shared Function PlayByPlay(ByVal ParamArray lines() As String) As String
        Dim sb As New StringBuilder("<DIV class=""gp-body"">" & vbLf & "<TABLE><TR><TD>Boston vs. NY Yankees</TD></TR>" & vbLf)
        For Each l In lines
            ' Any line containing " of " is bolded, which makes lines like "Top of 1st" into
            ' inning headers.
            sb.Append("<TR><TD>" & If(l.Contains(" of "), "<B>" & l & "</B>", l) & "</TD></TR>" & vbLf)
        Next
        Return Page("Play-By-Play", sb.ToString() & "</TABLE></DIV>")
    End Function

    ''' <summary>
    ''' Each spec is a name, then the position after the last space. The away list ends with an a-
    ''' pinch hitter, while the home list has nine starters and no substitute.
    ''' </summary>
    Private Shared ReadOnly Boston() As String = {"Adam Arnold 2B", "Ben Brown SS", "Cal Clark 1B", "Dave Dunn DH", "Ed Evans 3B", "Fred Ford CF", "Gus Grant LF", "Hank Hart C", "Ike Irons RF", "a-Zed Zane PH"}
    Private Shared ReadOnly Yankees() As String = {"Jim Jett CF", "Ken King SS", "Lou Lane 1B", "Max Moss DH", "Ned Nash 3B", "Otis Orr RF", "Pat Page LF", "Quin Quade C", "Rob Reed 2B"}

    ''' <summary>
    ''' The second game is postponed with no runs, and only game 1 has box score and play-by-play
    ''' pages. The play-by-play holds 19 plate appearances, 6, 4, 4 and 5 per half-inning; the "hit
    ''' for" line is not one of them.
    ''' </summary>
    Private Shared Function GamePages() As Dictionary(Of String, String)
        Return New Dictionary(Of String, String) From {
            {"/mlb/scoreboard?date=20080402", Scoreboard({"Boston", "NY Yankees", "3", "0", "1", ""}, {"Chi Cubs", "St. Louis", "", "", "2", "Postponed "})},
            {"/mlb/boxscore?gameId=1", BoxScore(Boston, "9 3 3 3 1 2 5", Yankees, "8 0 2 0 1 2 7", {"Sam Stone", "Carl Pitts"})},
            {"/mlb/playbyplay?gameId=1", PlayByPlay(
                "Top of 1st", "Carl Pitts pitching for NY Yankees",
                "Adam Arnold singled to left.", "Ben Brown walked, Adam Arnold to second.", "Cal Clark struck out swinging.",
                "Dave Dunn homered to right, Adam Arnold scored, Ben Brown scored.", "Ed Evans grounded out to shortstop.", "Fred Ford flied out to center.",
                "Bottom of 1st", "Sam Stone pitching for Boston",
                "Jim Jett lined out to second.", "Ken King doubled to left center.", "Lou Lane struck out looking.", "Max Moss grounded out to first.",
                "Top of 2nd", "Carl Pitts pitching for NY Yankees", "Gus Grant singled to right.", "Hank Hart popped out to third.", "Zed Zane hit for Ike Irons.",
                "Zed Zane struck out swinging.", "Adam Arnold grounded out to pitcher.",
                "Bottom of 2nd", "Sam Stone pitching for Boston", "Ned Nash walked.", "Otis Orr fouled out to catcher.", "Pat Page singled to center, Ned Nash to second.",
                "Quin Quade struck out swinging.", "Rob Reed flied out to left.")}}
    End Function

    ''' <summary>A team's roster table as the program makes it, with the lineup's players.</summary>
    Private Shared Sub Roster(ByVal db As String, ByVal table As String, ByVal players() As String)
        ' The table gets the same columns as the team roster table, but only NAME is filled, and
        ' that is all the collection tests need from a roster.
        Using cn As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & db)
            cn.Open()
            Dim cmd As New Mono.Data.Sqlite.SqliteCommand("CREATE TABLE " & table & " (NO int, NAME varchar(30), Position varchar(30), Batting varchar(10), Throw varchar(50), 移籍 int)", cn)
            cmd.ExecuteNonQuery()
            For Each p In players
                cmd = New Mono.Data.Sqlite.SqliteCommand("INSERT INTO " & table & " (NAME) VALUES (@n)", cn)
                ' The stored name is the spec up to its last space, with "a-" removed, so a
                ' pinch-hitter spec stores the plain name.
                cmd.Parameters.AddWithValue("@n", p.Substring(0, p.LastIndexOf(" "c)).Replace("a-", ""))
                cmd.ExecuteNonQuery()
            Next
        End Using
    End Sub

    <Fact>
    Public Sub HelpFromMenuAndScreensAndReadMe()
        Gui.Run(Sub()
                    Dim titles As New List(Of String)
                    Dim readMe As String = ""
                    Dim menu As New MainMenu
                    menu.Show()
                    ' The handler is registered before the click that opens help, so it runs when
                    ' that window appears. It waits for the page, records the title and closes the
                    ' window.
                    Gui.OnShown(Of ShowHelp)(Sub(d)
                                                 WaitPage(d.WebBrowser1)
                                                 titles.Add(d.WebBrowser1.Document.Title)
                                                 d.Close()
                                             End Sub)
                    Gui.Click(menu, "Label1_Click")
                    Dim reg As New DBSetting
                    reg.Show()
                    Gui.OnShown(Of ShowHelp)(Sub(d)
                                                 WaitPage(d.WebBrowser1)
                                                 titles.Add(d.WebBrowser1.Document.Title)
                                                 d.Close()
                                             End Sub)
                    Gui.Click(reg, "Label11_Click")
                    Gui.OnShown(Of ReadMeShow)(Sub(d)
                                                   readMe = d.RichTextBox1.Text
                                                   d.Close()
                                               End Sub)
                    Gui.Click(menu, "ReadMe_b_Click")
                    ' The titles come in click order: the main menu's help first, then the
                    ' settings screen's.
                    Assert.Equal({"メインメニュー", "DB設定と登録"}, titles)
                    Assert.Contains("MLBDataEdit", readMe)
                    Assert.Contains("DB設定", readMe)
                    ' every screen's help code names a page that ships beside the program
                    For Each code In {"CALC", "STATS", "PERSON", "GEDIT", "PLAYER", "INPUT", "LINE", "TEAMEDIT", "MENU", "TOUROKU"}
                        Dim h As New ShowHelp With {.WORK = code}
                        h.Show()
                        WaitPage(h.WebBrowser1)
                        Assert.Contains("<H3>" & h.WebBrowser1.Document.Title & "</H3>", h.WebBrowser1.Document.Body.InnerHtml)
                        h.Close()
                    Next
                End Sub)
    End Sub

    <Fact>
    Public Sub AutoCollectionLoadsChecksAndSavesAGame()
        Dim site = Serve(GamePages())
        Try
            Gui.Run(Sub()
                        Dim db = TestDb.Fresh()
                        ' Both team tables are filled from the served lineups, so every batter has
                        ' a roster entry and no warning is expected.
                        Roster(db, "BOSMaster", Boston)
                        Roster(db, "NYYMaster", Yankees)
                        Dim f As New AutoCollection
                        f.Show()
                        WaitPage(f.WebBrowser1)
                        ' Button3 reads the scoreboard into the game list; the second press checks
                        ' that the list is not doubled.
                        Gui.Click(f, "Button3_Click")
                        Gui.Click(f, "Button3_Click")                 'a second press while busy keeps the games
                        ' the postponed game is not listed
                        Assert.Equal(2, f.DataGridView1.Rows.Count)
                        ' Column 0 holds the selection box, so columns 1 to 4 are the away team,
                        ' the home team and their runs.
                        Assert.Equal({"Boston", "NY Yankees", "3", "0"}, Enumerable.Range(1, 4).Select(Function(c) CStr(f.DataGridView1(c, 0).Value)))
                        Assert.Equal("20080402", f.TsukiHi.Text)
                        ' Ticking the first game and pressing Button4 loads its box score and
                        ' play-by-play. MsgAnswer No answers any prompt shown while loading.
                        f.DataGridView1(0, 0).Value = True
                        Gui.MsgAnswer = DialogResult.No
                        Gui.Click(f, "Button4_Click")
                        Dim g = f.DataGridView2
                        ' The row function joins columns 1 to 18 of a play row with "|", so a
                        ' whole row can be compared as one string.
                        Dim row = Function(i As Integer) String.Join("|", Enumerable.Range(1, 18).Select(Function(c) CStr(g(c, i).Value)))
                        Assert.Equal("Yankee Stadium", f.Stadium.Text)
                        ' There are 19 plate appearances (6+4+4+5 over the four half-innings) plus
                        ' six more rows, one of which is the LOB line at index 23.
                        Assert.Equal(19 + 6, g.Rows.Count)
                        ' batting order, results, direction, runs on the scorer's row, RBIs, runners, outs, position, pitcher
                        Assert.Equal("Boston Red Sox|1|1|Adam Arnold|不明|安打|左翼|0|0|0|1|0|0|0|0|0|２塁|Carl Pitts", row(0))
                        Assert.Equal("Boston Red Sox|1|3|Cal Clark|空振り|三振||0|0|0|0|1|1|0|2|0|１塁|Carl Pitts", row(2))
                        ' The home run line names two runners who scored, so the batter gets 3
                        ' RBIs: himself plus both runners.
                        Assert.Equal("Boston Red Sox|1|4|Dave Dunn|フライ|本塁打|右翼|0|0|3|1|1|1|0|0|1|指名|Carl Pitts", row(3))
                        Assert.Equal("New York Yankees|1|2|Ken King|不明|２塁打|左中間|0|0|0|0|0|0|0|0|1|遊撃|Sam Stone", row(7))
                        ' Row 12 is the pinch hitter: the "hit for" line adds no row and only
                        ' changes who bats in the ninth slot of inning 2.
                        Assert.Equal("Boston Red Sox|2|9|Zed Zane|空振り|三振||0|0|0|0|1|0|0|1|1|代打|Carl Pitts", row(12))
                        Assert.Equal("New York Yankees|2|7|Pat Page|不明|安打|中堅|0|0|0|0|1|0|0|0|1|左翼|Sam Stone", row(16))
                        ' The LOB figures are the last cells of the two Totals rows, 5 and 7.
                        Assert.Equal("|||LOB|5|7|5|7||||||||||", row(23))
                        ' every batter is on his team's roster: no roster warning
                        Assert.DoesNotContain(Gui.Messages, Function(m) m.Contains("未整備"))
                        Gui.Messages.Clear()
                        ' Single fails unless Button1 shows exactly one message.
                        Gui.Click(f, "Button1_Click")
                        Assert.DoesNotContain("×", Gui.Messages.Single())
                        ' insert a row above the second play and delete it again
                        Dim plays = g.Rows.Count
                        ' Button9 inserts a blank row at the current row, which pushes the second
                        ' play down and leaves row 1 empty. Button10 then deletes the current row,
                        ' bringing the second batter back to index 1.
                        g.CurrentCell = g(1, 1)
                        Gui.Click(f, "Button9_Click")
                        Assert.Equal(plays + 1, g.Rows.Count)
                        Assert.Null(g(4, 1).Value)
                        g.CurrentCell = g(1, 1)
                        Gui.Click(f, "Button10_Click")
                        Assert.Equal("Ben Brown", CStr(g(4, 1).Value))
                        Gui.MsgAnswer = DialogResult.Yes
                        Gui.Click(f, "Button7_Click")
                        ' The page date 20080402 is stored as 2008/04/02. The end and start IDs
                        ' differ by 18, which spans the 19 saved results.
                        Dim saved = TestDb.Rows("SELECT 日付, 球場, 先攻Team, 後攻Team, 先攻得点, 後攻得点, 終了ＩＤ - 開始ＩＤ FROM 試合日程")
                        Assert.Equal({"2008/04/02", "Yankee Stadium", "Boston Red Sox", "New York Yankees", "3", "0", "18"}, saved.Rows(0).ItemArray.Select(Function(v) CStr(v)))
                        Assert.Equal(19L, TestDb.Scalar("SELECT COUNT(*) FROM 試合結果"))
                        ' The away team's RBIs sum to the 3 from the home run, with the team name
                        ' bound to @p0.
                        Assert.Equal(3L, TestDb.Scalar("SELECT SUM(打点) FROM 試合結果 WHERE チーム = @p0", "Boston Red Sox"))
                        ' search the games' play-by-play for a word
                        Gui.Messages.Clear()
                        f.TextBox1.Text = "homered"
                        Gui.Click(f, "Kensaku_Click")
                        Assert.Equal({"Dave Dunn homered to right, Adam Arnold scored, Ben Brown scored."}, Gui.Messages)
                        WaitPage(f.WebBrowser1)
                        ' Label2 opens the play-by-play page and Label1 returns to the scoreboard;
                        ' each is checked by its URL after loading.
                        Gui.Click(f, "Label2_Click")
                        WaitPage(f.WebBrowser1)
                        Assert.Contains("playbyplay", f.WebBrowser1.Url.ToString())
                        Gui.Click(f, "Label1_Click")
                        WaitPage(f.WebBrowser1)
                        Assert.Contains("scoreboard", f.WebBrowser1.Url.ToString())
                        ' the game list starts a month before today: a game played today is listed, the 2008 game is not
                        Dim today = Format(Now, "yyyy/MM/dd")
                        ' Copies every saved game row under today's date and leaves the 2008 row
                        ' in place, so the list can be checked against both dates.
                        TestDb.Scalar("INSERT INTO 試合日程 (日付,試合ＩＤ,球場,先攻Team,後攻Team,先攻得点,後攻得点,開始ＩＤ,終了ＩＤ)" &
                                      " SELECT @p0,試合ＩＤ,球場,先攻Team,後攻Team,先攻得点,後攻得点,開始ＩＤ,終了ＩＤ FROM 試合日程", today)
                        Dim listed As String() = Nothing
                        Gui.OnShown(Of DejaInputCheck)(Sub(d)
                                                           ' Cell 1 holds the date, and the grid's new-row
                                                           ' placeholder is skipped.
                                                           listed = (From r As DataGridViewRow In d.DataGridView1.Rows Where Not r.IsNewRow Select CStr(r.Cells(1).Value)).ToArray()
                                                           d.Close()
                                                       End Sub)
                        Gui.Click(f, "Button11_Click")
                        Assert.Equal({today}, listed)
                        f.Close()
                    End Sub)
        Finally
            site.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub AutoCollectionReadsADoublePlayAndWarnsOfABatterOnNoRoster()
        Dim pages = GamePages()
        ' Starts from the same pages and changes two of them: one play becomes a double play, and
        ' the away box score loses its first two hitters.
        pages("/mlb/playbyplay?gameId=1") = pages("/mlb/playbyplay?gameId=1").Replace("Otis Orr fouled out to catcher.", "Otis Orr grounded into double play, second to shortstop to first, Ned Nash out at second.")
        ' Boston's box score lacks its first two hitters
        pages("/mlb/boxscore?gameId=1") = BoxScore(Boston.Skip(2).ToArray(), "9 3 3 3 1 2 5", Yankees, "8 0 2 0 1 2 7", {"Sam Stone", "Carl Pitts"})
        Dim site = Serve(pages)
        Try
            Gui.Run(Sub()
                        Dim db = TestDb.Fresh()
                        ' A one-word entry is placed first; Roster stores it as the text before
                        ' its position.
                        Roster(db, "BOSMaster", {"Ichiro RF"}.Concat(Boston).ToArray()) 'a roster name without a space
                        ' Take(8) leaves the ninth home hitter off the roster, which must produce
                        ' the roster warning asserted below.
                        Roster(db, "NYYMaster", Yankees.Take(8).ToArray()) 'Rob Reed is on neither roster
                        Dim f As New AutoCollection
                        f.Show()
                        WaitPage(f.WebBrowser1)
                        Gui.Click(f, "Button3_Click")
                        f.DataGridView1(0, 0).Value = True
                        Gui.MsgAnswer = DialogResult.No
                        Gui.Click(f, "Button4_Click")
                        Dim g = f.DataGridView2
                        ' the second batter, in no lineup, takes slot 1 after the first
                        Assert.Equal("1|Ben Brown", g(3, 1).Value & "|" & g(4, 1).Value)
                        ' The double play is found by batter name, not by a fixed index, because
                        ' the earlier rows depend on how the changed lineup is read.
                        Dim dp = Enumerable.Range(0, g.Rows.Count).First(Function(i) CStr(g(4, i).Value) = "Otis Orr")
                        ' Columns 5 to 7 hold the kind of contact, the result and the direction,
                        ' here a grounder turned into a double play at second.
                        Assert.Equal("ゴロ|併殺|２ｎｄ", String.Join("|", g(5, dp).Value, g(6, dp).Value, g(7, dp).Value))
                        Assert.Contains(Gui.Messages, Function(m) m.Contains("未整備"))
                        f.Close()
                    End Sub)
        Finally
            site.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub WebSearcherHandsTheBoxScoreLineupsToPlayersMaster()
        Dim pages = GamePages()
        ' Game 3's box score has only hitter names and positions, empty totals, and an a-
        ' substitute in the away lineup after the second hitter.
        pages.Add("/mlb/boxscore?gameId=3", BoxScore({"A Arnold 2B", "B Brown SS", "a-Z Zane PH"}, "", {"J Jett CF", "K King SS"}, "", {"S Stone", "C Pitts"}))
        Dim site = Serve(pages)
        Try
            Gui.Run(Sub()
                        Dim w As New WebSearcher
                        w.Show()
                        WaitPage(w.WebBrowser1)
                        ' the user goes from the scoreboard to a box score
                        w.WebBrowser1.Navigate("http://sports.espn.go.com/mlb/boxscore?gameId=3")
                        WaitPage(w.WebBrowser1)
                        ' Button1 passes the shown box score's lineups to PlayersMaster, which is
                        ' then read back from its default instance.
                        Gui.Click(w, "Button1_Click")
                        Dim pm = MLBDataEdit.My.MyProject.Forms.PlayersMaster
                        ' The lineups are indexed by batting slot, then by entry within the slot.
                        ' The indented substitute becomes the second entry of slot 1, after the
                        ' hitter above it, with "a-" stripped.
                        Assert.Equal({"A Arnold", "B Brown", "Z Zane"}, {pm.sakiLine(0, 0), pm.sakiLine(1, 0), pm.sakiLine(1, 1)})
                        Assert.Equal(1, pm.sakiBatIndex(1))
                        Assert.Equal({"J Jett", "K King"}, {pm.atoLine(0, 0), pm.atoLine(1, 0)})
                        Assert.Equal(6, pm.GetNumber)
                    End Sub)
        Finally
            site.Stop()
        End Try
    End Sub

End Class
