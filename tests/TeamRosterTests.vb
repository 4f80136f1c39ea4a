Imports System.Text

''' <summary>
''' A team's roster read from a roster page served from 127.0.0.1 (TeamMasterEdit → AutoTeamEdit).
''' </summary>
Public Class TeamRosterTests

    ''' <summary>
    ''' A roster page: per section a heading, rows of eight cells (photo, number, name link, position
    ''' with attributes, bats, throws, age, height) and a blank row closing the section.
    ''' </summary>
    Private Shared Function RosterPage(ByVal ParamArray sections()() As String) As String
        ' Each player row puts the number in the second cell, the name as a profile link in the
        ' third, then position, bats and throws, then a fixed age and height. A spec like
        ' "33|name|SP|R|R" splits into those five fields in that order.
        Dim sb As New StringBuilder("<HTML><HEAD><TITLE>Boston Red Sox Roster</TITLE></HEAD><BODY>" & vbLf & "<TABLE>" & vbLf)
        ' The id keeps counting across sections, so the seven players served by Site get profile
        ' ids 1 to 7 and no two links are the same.
        Dim id As Integer = 0
        For Each s In sections
            sb.Append("<TR CLASS=""stathead""><TD COLSPAN=""8"">" & s(0) & "</TD></TR>" & vbLf)
            For Each p In s.Skip(1)
                ' Each player spec must hold five "|"-separated fields; with fewer, c(4) throws
                ' before the row is built.
                Dim c = p.Split("|"c)
                id += 1
                sb.Append("<TR><TD>&nbsp;</TD><TD>" & c(0) & "</TD><TD><A HREF=""/mlb/players/profile?playerId=" & id & """>" & c(1) & "</A></TD><TD ALIGN=""center"">" &
                          c(2) & "</TD><TD>" & c(3) & "</TD><TD>" & c(4) & "</TD><TD>30</TD><TD>6-1</TD></TR>" & vbLf)
            Next
            sb.Append("<TR>" & String.Concat(Enumerable.Repeat("<TD>&nbsp;</TD>", 8)) & "</TR>" & vbLf)
        Next
        ' A second table follows the roster table, so the page ends with a teams line that belongs
        ' to no section.
        Return sb.ToString() & "</TABLE>" & vbLf & "<TABLE><TR><TD>MLB Teams</TD></TR></TABLE>" & vbLf & "</BODY></HTML>"
    End Function

    ''' <summary>
    ''' Two pages are served: the teams list, whose only content is a link to the roster, and the
    ''' roster with four sections and seven players in section order, not number order.
    ''' </summary>
    Private Shared Function Site() As Net.HttpListener
        Return WebTests.Serve(New Dictionary(Of String, String) From {
            {"/mlb/teams", "<HTML><HEAD><TITLE>MLB Teams</TITLE></HEAD><BODY><A HREF=""/mlb/teams/roster?team=bos"">Boston Red Sox</A></BODY></HTML>"},
            {"/mlb/teams/roster?team=bos", RosterPage({"Pitchers", "33|Sam Stone|SP|R|R", "48|Tom Tate|RP|L|L"}, {"Catchers", "12|Hank Hart|C|R|R"},
                                                      {"Infielders", "15|Adam Arnold|2B|R|R", "20|Cal Clark|1B|L|R"}, {"Outfielders", "7|Fred Ford|CF|L|L", "30|Ike Irons|RF|B|R"})}})
    End Function

    ''' <summary>Opens AutoTeamEdit from TeamMasterEdit's label and goes to the roster page.</summary>
    Private Shared Function OpenRoster(ByVal t As TeamMasterEdit) As AutoTeamEdit
        ' The click shows the form's default instance, so the next line reads that instance back
        ' from My.Forms instead of creating a new form.
        Gui.Click(t, "Label1_Click")
        Dim a = MLBDataEdit.My.MyProject.Forms.AutoTeamEdit
        ' Waiting for the start page before navigating keeps its load from overlapping the roster
        ' load that the second wait checks.
        WebTests.WaitPage(a.WebBrowser1)
        a.WebBrowser1.Navigate("http://sports.espn.go.com/mlb/teams/roster?team=bos")
        WebTests.WaitPage(a.WebBrowser1)
        Return a
    End Function

    Private Shared Function Table() As String()
        ' IFNULL turns an unset transfer column into 0, and joining ItemArray with "|" gives
        ' strings in the same shape as Expected. ORDER BY NO gives numeric order, not page order.
        Return TestDb.Rows("SELECT NO, NAME, Position, Batting, Throw, IFNULL(移籍, 0) FROM BOSMaster ORDER BY NO").Rows.Cast(Of DataRow) _
            .Select(Function(r) String.Join("|", r.ItemArray)).ToArray()
    End Function

    ''' <summary>The table as TeamMasterEdit reads it: number, name, position, bats, throws, no transfer mark.</summary>
    Private Shared ReadOnly Expected() As String = {"7|Fred Ford|CF|L|L|0", "12|Hank Hart|C|R|R|0", "15|Adam Arnold|2B|R|R|0", "20|Cal Clark|1B|L|R|0",
                                                    "30|Ike Irons|RF|B|R|0", "33|Sam Stone|SP|R|R|0", "48|Tom Tate|RP|L|L|0"}

    <Fact>
    Public Sub OnlyARosterPageIsReadAndAnExistingTableIsReplacedOnlyWhenConfirmed()
        ' The listener is started outside Gui.Run and stopped in Finally, so it shuts down even
        ' when an assertion throws.
        Dim web = Site()
        Try
            Gui.Run(Sub()
                        ' A fresh database guarantees that BOSMaster does not exist yet, which the
                        ' table check below relies on.
                        TestDb.Fresh()
                        Dim t As New TeamMasterEdit With {.MasterFN = "BOSMaster"}
                        t.Show()
                        Gui.Click(t, "Label1_Click")
                        Dim a = MLBDataEdit.My.MyProject.Forms.AutoTeamEdit
                        WebTests.WaitPage(a.WebBrowser1)
                        ' the teams page is no roster: nothing is read and no table is made
                        Gui.Click(a, "Button1_Click")
                        Gui.Click(a, "Button2_Click")
                        ' A single row means nothing was read: on the roster page, seven players
                        ' give eight rows.
                        Assert.Equal(1, a.DataGridView1.Rows.Count)
                        ' COUNT(*) comes back as a Long, hence 0L; an Integer 0 would not equal
                        ' the boxed value.
                        Assert.Equal(0L, TestDb.Scalar("SELECT COUNT(*) FROM sqlite_master WHERE name = 'BOSMaster'"))
                        a.Close()
                        a = OpenRoster(t)
                        Gui.Click(a, "Button1_Click")
                        Gui.Click(a, "Button1_Click")                 'read twice: listed once
                        ' Seven players plus the one extra row: the second read replaced the list
                        ' instead of appending a second copy.
                        Assert.Equal(8, a.DataGridView1.Rows.Count)
                        ' Row 0 is the first player in page order, a pitcher, not the lowest
                        ' number. The grid shows the page's letter codes, such as SP and R, as
                        ' Japanese text.
                        Assert.Equal({"33", "Sam Stone", "先発", "右打ち", "右投げ"}, Enumerable.Range(0, 5).Select(Function(c) CStr(a.DataGridView1(c, 0).Value)))
                        Assert.Equal({"30", "Ike Irons", "右翼手", "両打ち", "右投げ"}, Enumerable.Range(0, 5).Select(Function(c) CStr(a.DataGridView1(c, 6).Value)))
                        Gui.Click(a, "Button2_Click")
                        ' Changing one position to 'P' marks the saved table, so the test can tell
                        ' whether the next save overwrote it.
                        TestDb.Scalar("UPDATE BOSMaster SET Position = 'P' WHERE NO = 33")
                        ' the team's table exists: No keeps it, Yes replaces it
                        a = OpenRoster(t)
                        Gui.Click(a, "Button1_Click")
                        ' MsgAnswer is set before the click, so the overwrite prompt is answered
                        ' No without blocking.
                        Gui.MsgAnswer = DialogResult.No
                        Gui.Click(a, "Button2_Click")
                        Assert.Equal({"既にファイルは存在します。書き換えますか？"}, Gui.Messages)
                        Assert.Equal("P", TestDb.Scalar("SELECT Position FROM BOSMaster WHERE NO = 33"))
                        Gui.MsgAnswer = DialogResult.Yes
                        Gui.Click(a, "Button2_Click")
                        ' After Yes, the table matches the page again: the marked row is back to
                        ' SP and every column matches Expected.
                        Assert.Equal(Expected, Table())
                    End Sub)
        Finally
            ' Stopping the listener makes the serving thread's GetContext throw, which ends its
            ' loop.
            web.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub RowsAddedOrTypedBelowAreSavedOnceInThePlayerMaster()
        Gui.Run(Sub()
                    TestDb.Fresh()
                    TestDb.Scalar("CREATE TABLE BOSMaster (NO int, NAME varchar(30), Position varchar(30), Batting varchar(10), Throw varchar(50), 移籍 int)")
                    TestDb.Scalar("INSERT INTO BOSMaster VALUES (5, 'Adam Ace', 'SS', 'R', 'R', 0)")
                    For Each n In {"Adam Ace", "Ben Bell"}
                        ' Both names go into the player master with number 1. The player typed
                        ' into the added row is already in the master, and the player typed into
                        ' the bottom row is in neither table.
                        TestDb.Scalar("INSERT INTO 選手マスタ (フルネーム,守備,打撃,送球,背番号,所属球団) VALUES (@p0,'SS','R','R',1,'Boston Red Sox')", n)
                    Next
                    Dim t As New TeamMasterEdit With {.MasterFN = "BOSMaster"}
                    t.Show()
                    Dim g = t.DataGridView1
                    ' Ben Bell (in the master) on a row added with 行追加, Cal Cole typed into the blank bottom row
                    t.LineAdd.PerformClick()
                    For Each p In {({1, "7", "Ben Bell"}), ({2, "8", "Cal Cole"})}
                        Gui.TypeInto(g, 0, p(0), p(1))
                        Gui.TypeInto(g, 1, p(0), p(2))
                        For c = 2 To 4
                            ' The lookup array is indexed by c, so its first two entries are
                            ' padding. Columns 2 to 4 get the display text for position, bats and
                            ' throws, which the save stores as LF.
                            g(c, p(0)).Value = {"", "", "左翼手", "左打ち", "左投げ"}(c)
                        Next
                    Next
                    t.Registr.PerformClick()
                    Assert.Empty(Gui.Messages)
                    Assert.Equal({"5|Adam Ace|SS", "7|Ben Bell|LF", "8|Cal Cole|LF"}, TestDb.Rows("SELECT NO, NAME, Position FROM BOSMaster ORDER BY NO").Rows _
                                 .Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)))
                    ' The master holds three names in registration order: the name not yet in the
                    ' master is added once, and the two already there are not duplicated.
                    Assert.Equal({"Adam Ace", "Ben Bell", "Cal Cole"}, TestDb.Rows("SELECT フルネーム FROM 選手マスタ ORDER BY 登録番号").Rows.Cast(Of DataRow).Select(Function(r) r(0)))
                    ' The existing master entry with number 1 takes the number 7 typed in the
                    ' grid.
                    Assert.Equal(7L, TestDb.Scalar("SELECT 背番号 FROM 選手マスタ WHERE フルネーム = 'Ben Bell'"))
                End Sub)
    End Sub

End Class
