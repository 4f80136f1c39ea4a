' Loads and saves the stats screen's accumulated totals, moving them between form-level arrays and
' SQL Server tables through SQL statements built by string concatenation. DataLoad fills the
' player master arrays and the ten per-category result tables, then passes the schedule's team
' pairs to GameCountSum. Data2Load fills the batting-tendency arrays and sets Data3LoadSumi once
' they are complete. PreBattingKind loads the pitchers and compares the schedule's latest game
' with the last recorded index row to decide whether to set UpdateFlag2. When the form closes,
' each flagged set is written back: the save deletes its tables, reinserts rows for IDs 0 to
' MaxID, then records the latest game ID and date in an index table.
Option Strict Off
Option Explicit On

Partial Public Class StatsDisp
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each master row's column 0 is used directly as the array index, but MaxID comes from the row
    ''' count, so the save loops cover indexes 0 to count-1. The progress bar on MainMenu advances
    ''' once per master row and once per result row.
    ''' </summary>
    Private Sub DataLoad()
        Dim SQL As String
        Dim i, j As Integer
        Dim k As Integer
        Dim jj As Integer
        Dim s As String
        Dim n As Integer
        Dim cnn As System.Data.SqlClient.SqlConnection
        Dim cmd As System.Data.SqlClient.SqlCommand
        Dim dR As System.Data.SqlClient.SqlDataReader
        Dim cmd2 As System.Data.SqlClient.SqlCommand
        Dim dR2 As System.Data.SqlClient.SqlDataReader
        Dim Team1(), Team2() As String
        Dim max As Integer
        Dim w As String

        SQL = "SELECT * FROM 成績集計マスタ"
        Dim cnnStr As String = gConnection
        cnn = New System.Data.SqlClient.SqlConnection(cnnStr)
        cmd = New System.Data.SqlClient.SqlCommand(SQL, cnn)
        cnn.Open()
        dR = cmd.ExecuteReader()
        i = 0
        Do While dR.Read() = True
            k = dR.Item(0)
            Player(k) = dR.Item(1)
            GameSu(k) = dR.Item(2)
            ' Column 3 holds the highest team index, not a count. For a player with two teams, max
            ' is 1, so Team(k) and TeamID(k) get indexes 0 and 1. The names come from columns 4
            ' and 5 and the IDs from columns 9 and 10.
            max = dR.Item(3)
            ReDim Team(k)(0 To max)
            ReDim TeamID(k)(0 To max)
            For j = 0 To max
                Team(k)(j) = dR.Item(4 + j)
            Next
            ' After the For loop, j is max + 1, so this walks the remaining team-name columns up
            ' to 8; their values go into s only and are not kept.
            For jj = 4 + j To 8
                s = gNVL(dR.Item(jj), "")
            Next
            For j = 0 To max
                TeamID(k)(j) = gNVL(dR.Item(9 + j), 0)
            Next
            For jj = 9 + j To 13
                s = gNVL(dR.Item(jj), "")
            Next

            i = i + 1
            MainMenu.pBar1.PerformStep()

        Loop
        dR.Close()
        MaxID = i - 1

        For i = 0 To 9
            ' Str puts a leading space before a non-negative number, so Trim is needed: i = 3
            ' gives "3" and the table name 成績集計結果3.
            w = Trim(Str(i))
            SQL = "SELECT * FROM 成績集計結果" & w
            Dim cmd0 As New System.Data.SqlClient.SqlCommand(SQL, cnn)
            Dim dR0 As System.Data.SqlClient.SqlDataReader
            dR0 = cmd0.ExecuteReader()
            Do While dR0.Read() = True
                ' Column 0 is the player index and i is the table number, so each of the ten
                ' tables fills one column of the two-dimensional stat arrays. A player with no row
                ' in a table keeps whatever value the array already held.
                j = dR0.Item(0)
                Dasuu(j, i) = dR0.Item(1)
                Gida(j, i) = dR0.Item(2)
                Gihi(j, i) = dR0.Item(3)
                Tokuten(j, i) = dR0.Item(4)
                RBI(j, i) = dR0.Item(5)
                Hits(j, i) = dR0.Item(6)
                Niruida(j, i) = dR0.Item(7)
                Sanruida(j, i) = dR0.Item(8)
                Honruida(j, i) = dR0.Item(9)
                Sansin(j, i) = dR0.Item(10)
                Tourui(j, i) = dR0.Item(11)
                TouruiSi(j, i) = dR0.Item(12)
                Sikyuu(j, i) = dR0.Item(13)
                Grounded(j, i) = dR0.Item(14)
                Flied(j, i) = dR0.Item(15)
                DoubleP(j, i) = dR0.Item(16)
                HitByP(j, i) = dR0.Item(17)
                Keien(j, i) = dR0.Item(18)
                MainMenu.pBar1.PerformStep()
            Loop
            dR0.Close()
        Next
        cnn.Close()

        ' One entry per schedule row, with indexes 0 to 2600, so the arrays hold up to 2601 games.
        ReDim Team1(0 To 2600)
        ReDim Team2(0 To 2600)

        SQL = "SELECT 先攻Team,後攻Team FROM 試合日程"
        cmd2 = New System.Data.SqlClient.SqlCommand(SQL, cnn)
        ' The same connection object is reopened after being closed once the result tables were
        ' read; SqlConnection allows this.
        cnn.Open()
        dR2 = cmd2.ExecuteReader()
        i = 0
        Do While dR2.Read() = True
            Team1(i) = dR2.Item(0)
            Team2(i) = dR2.Item(1)
            i = i + 1
        Loop
        cnn.Close()
        ' n is the last filled index, or -1 for an empty schedule, and GameCountSum receives it
        ' with both arrays.
        n = i - 1
        Call GameCountSum(Team1, Team2, n)
        Team1 = Nothing
        Team2 = Nothing

    End Sub

    ''' <summary>
    ''' Returns True unless a failing statement jumps to SaveError. The master table and all ten
    ''' result tables are deleted before being reinserted from the arrays, so a failure midway
    ''' returns False with the tables only partly rewritten.
    ''' </summary>
    Private Function CalculatedData1_Save() As Boolean
        Dim k, t, ii As Integer
        Dim SQLX, th As String
        Dim cnn As System.Data.SqlClient.SqlConnection
        Dim cmdX As System.Data.SqlClient.SqlCommand
        Dim cmd, cmd3, cmd4, cmd7 As System.Data.SqlClient.SqlCommand
        Dim max As Integer

        CalculatedData1_Save = True
        pBar1.Visible = True
        Label6.Visible = True
        Label6.Refresh()
        pBar1.Value = 1
        ' Each master row advances the bar by 100 and each of the ten result tables by 25; the
        ' bar's Maximum is not set here.
        pBar1.Step = 100
        On Error GoTo SaveError
        Dim cnnStr As String = gConnection
        cnn = New System.Data.SqlClient.SqlConnection(cnnStr)
        cnn.Open()

        SQLX = "DELETE FROM 成績集計マスタ"
        cmdX = New System.Data.SqlClient.SqlCommand(SQLX, cnn)
        cmdX.ExecuteNonQuery()

        For k = 0 To MaxID
            SQLX = "INSERT INTO 成績集計マスタ "
            SQLX = SQLX & "(ＩＤ,Player,GameSu,TeamSu,Team,Team1,Team2,Team3,Team4,TeamID,TeamID1,TeamID2,TeamID3,TeamID4)"
            SQLX = SQLX & " VALUES ("
            SQLX = SQLX & k.ToString
            SQLX = SQLX & ",'" & CheckQuot(Player(k)) & "'"
            SQLX = SQLX & "," & GameSu(k).ToString
            ' The upper bound of the player's team array is stored in TeamSu, which is the column
            ' DataLoad reads back as max. For max = 1, the five team slots get two quoted names
            ' then three Nulls, and the five ID slots get two IDs then three zeros.
            max = UBound(Team(k))
            SQLX = SQLX & "," & max.ToString

            For ii = 0 To max
                SQLX = SQLX & ",'" & CheckQuot(Team(k)(ii)) & "'"
            Next
            For ii = max + 1 To 4
                SQLX = SQLX & ",Null"
            Next
            For ii = 0 To max
                SQLX = SQLX & "," & TeamID(k)(ii).ToString
            Next
            For ii = max + 1 To 4
                SQLX = SQLX & ",0"
            Next

            SQLX = SQLX & ")"
            cmd4 = New System.Data.SqlClient.SqlCommand(SQLX, cnn)
            cmd4.ExecuteNonQuery()
            pBar1.PerformStep()
        Next
        pBar1.Step = 25

        ' th is the table suffix 0 to 9, built the same way as in DataLoad.
        For t = 0 To 9
            th = Trim(Str(t))
            SQLX = "DELETE FROM 成績集計結果" & th
            cmd7 = New System.Data.SqlClient.SqlCommand(SQLX, cnn)
            cmd7.ExecuteNonQuery()

            For k = 0 To MaxID
                ' Only players with something recorded in this table are written.
                ' All-zero rows are dropped and are simply not read back on the next load.
                If Dasuu(k, t) > 0 Or Sansin(k, t) > 0 Or Sikyuu(k, t) > 0 Or Gida(k, t) > 0 Or Gihi(k, t) > 0 Or Tokuten(k, t) > 0 Or RBI(k, t) > 0 Or Tourui(k, t) > 0 Or TouruiSi(k, t) > 0 Or HitByP(k, t) > 0 Or Keien(k, t) > 0 Then
                    ' The test checks 11 of the 18 stats, so a row whose only nonzero values are
                    ' in Hits, Niruida, Sanruida, Honruida, Grounded, Flied or DoubleP is not
                    ' written.
                    SQLX = "INSERT INTO 成績集計結果" & th
                    SQLX = SQLX & "(ＩＤ,Dasuu,Gida,Gihi,Tokuten,RBI,Hits,Niruida,Sanruida,Honruida,Sansin,Tourui,TouruiSi,Sikyuu,Grounded,Flied,DoubleP,HitByP,Keien)"
                    SQLX = SQLX & "VALUES ("
                    SQLX = SQLX & k.ToString
                    SQLX = SQLX & "," & Dasuu(k, t).ToString
                    SQLX = SQLX & "," & Gida(k, t).ToString
                    SQLX = SQLX & "," & Gihi(k, t).ToString
                    SQLX = SQLX & "," & Tokuten(k, t).ToString
                    SQLX = SQLX & "," & RBI(k, t).ToString
                    SQLX = SQLX & "," & Hits(k, t).ToString
                    SQLX = SQLX & "," & Niruida(k, t).ToString
                    SQLX = SQLX & "," & Sanruida(k, t).ToString
                    SQLX = SQLX & "," & Honruida(k, t).ToString
                    SQLX = SQLX & "," & Sansin(k, t).ToString
                    SQLX = SQLX & "," & Tourui(k, t).ToString
                    SQLX = SQLX & "," & TouruiSi(k, t).ToString
                    SQLX = SQLX & "," & Sikyuu(k, t).ToString
                    SQLX = SQLX & "," & Grounded(k, t).ToString
                    SQLX = SQLX & "," & Flied(k, t).ToString
                    SQLX = SQLX & "," & DoubleP(k, t).ToString
                    SQLX = SQLX & "," & HitByP(k, t).ToString
                    SQLX = SQLX & "," & Keien(k, t).ToString
                    SQLX = SQLX & ")"
                    cmd = New System.Data.SqlClient.SqlCommand(SQLX, cnn)
                    cmd.ExecuteNonQuery()
                End If
            Next
            pBar1.PerformStep()

        Next
        ' The index row stores the server time of the save from GETDATE(), along with the current
        ' LatestID and LatestDate. Text values pass through CheckQuot before being placed inside
        ' single quotes.
        SQLX = "INSERT INTO 成績集計Ｉｎｄｅｘ "
        SQLX = SQLX & "(記録日,ＭａｘＩＤ,ＬａｔｅｓｔＤａｔｅ)"
        SQLX = SQLX & "VALUES ("
        SQLX = SQLX & "GETDATE()"
        SQLX = SQLX & "," & LatestID.ToString
        SQLX = SQLX & ",'" & CheckQuot(LatestDate) & "')"
        cmd3 = New System.Data.SqlClient.SqlCommand(SQLX, cnn)
        cmd3.ExecuteNonQuery()
        cnn.Close()
        pBar1.Visible = False
        Label6.Visible = False
        Exit Function
' Any failing statement after On Error lands here. The function returns False, and FormClosing
' turns that into a message box.
SaveError:
        CalculatedData1_Save = False
        cnn.Close()

    End Function
    ''' <summary>
    ''' Writes the batting-tendency arrays back to 打撃傾向集計. When Data3LoadSumi is False it returns
    ''' True without touching the database, so arrays that Data2Load did not finish filling never
    ''' replace the stored table.
    ''' </summary>
    Private Function CalculatedData2_Save() As Boolean
        Dim k As Integer
        Dim SQLX As String
        Dim cmdX As System.Data.SqlClient.SqlCommand
        Dim cmd As System.Data.SqlClient.SqlCommand
        Dim cnn As System.Data.SqlClient.SqlConnection


        CalculatedData2_Save = True
        On Error GoTo SaveError
        If Data3LoadSumi = False Then Exit Function
        Label6.Visible = True
        Label6.Refresh()
        pBar1.Visible = True
        pBar1.Value = 1
        pBar1.Step = 100
        Dim cnnStr As String = gConnection
        SQLX = "DELETE FROM 打撃傾向集計"
        cnn = New System.Data.SqlClient.SqlConnection(cnnStr)
        cmdX = New System.Data.SqlClient.SqlCommand(SQLX, cnn)
        cnn.Open()
        cmdX.ExecuteNonQuery()
        cnn.Close()

        ' The delete ran on its own open and close, and the inserts reopen the same connection.
        ' Unlike the first save, every ID from 0 to MaxID gets a row, even if all its values are
        ' zero.
        cnn.Open()
        For k = 0 To MaxID
            SQLX = "INSERT INTO 打撃傾向集計 "
            SQLX = SQLX & "(ＩＤ,GK1,GK2,GKS,GK3,GKC,GKP,FKR,FKC,FKL,PKC,PKP,PK1,PK2,PKS,PK3,SWI,LOK,LOB,INF,RHit,RCHit,CHit,LCHit,LHit,RPBA,LPBA,R_AB,L_AB)"
            SQLX = SQLX & "VALUES ("
            SQLX = SQLX & k.ToString
            SQLX = SQLX & "," & GK1(k).ToString
            SQLX = SQLX & "," & GK2(k).ToString
            SQLX = SQLX & "," & GKS(k).ToString
            SQLX = SQLX & "," & GK3(k).ToString
            SQLX = SQLX & "," & GKC(k).ToString
            SQLX = SQLX & "," & GKP(k).ToString
            SQLX = SQLX & "," & FKR(k).ToString
            SQLX = SQLX & "," & FKC(k).ToString
            SQLX = SQLX & "," & FKL(k).ToString
            SQLX = SQLX & "," & PK1(k).ToString
            SQLX = SQLX & "," & PK2(k).ToString
            SQLX = SQLX & "," & PKS(k).ToString
            SQLX = SQLX & "," & PK3(k).ToString
            SQLX = SQLX & "," & PKC(k).ToString
            SQLX = SQLX & "," & PKP(k).ToString
            SQLX = SQLX & "," & SWI(k).ToString
            SQLX = SQLX & "," & LOK(k).ToString
            SQLX = SQLX & "," & LOB(k).ToString
            SQLX = SQLX & "," & INF(k).ToString
            SQLX = SQLX & "," & RHit(k).ToString
            SQLX = SQLX & "," & RCHit(k).ToString
            SQLX = SQLX & "," & CHit(k).ToString
            SQLX = SQLX & "," & LCHit(k).ToString
            SQLX = SQLX & "," & LHit(k).ToString
            SQLX = SQLX & "," & RPBA(k).ToString
            SQLX = SQLX & "," & LPBA(k).ToString
            SQLX = SQLX & "," & R_AB(k).ToString
            SQLX = SQLX & "," & L_AB(k).ToString & ")"
            cmd = New System.Data.SqlClient.SqlCommand(SQLX, cnn)
            cmd.ExecuteNonQuery()
            pBar1.PerformStep()
        Next
        cnn.Close()

        cnn.Open()
        ' Records the save in the second index table, which PreBattingKind reads on the next run
        ' to decide whether these totals are out of date.
        SQLX = "INSERT INTO 成績集計Ｉｎｄｅｘ２ "
        SQLX = SQLX & "(記録日,ＭａｘＩＤ,ＬａｔｅｓｔＤａｔｅ)"
        SQLX = SQLX & "VALUES ("
        SQLX = SQLX & "GETDATE()"
        SQLX = SQLX & "," & LatestID.ToString
        SQLX = SQLX & ",'" & CheckQuot(LatestDate) & "')"
        cmd = New System.Data.SqlClient.SqlCommand(SQLX, cnn)
        cmd.ExecuteNonQuery()
        cnn.Close()
        pBar1.Visible = False
        Label6.Visible = False
        Exit Function
SaveError:
        ' The Nothing check allows for an error raised before the connection object is created.
        If cnn IsNot Nothing Then cnn.Close()
        Return False
    End Function
    ''' <summary>
    ''' Uses SELECT *, so the arrays are filled by column position: column 0 is the player index,
    ''' and columns 1 to 28 go to the 28 arrays in the table's column order.
    ''' </summary>
    Private Sub Data2Load()
        Dim k As Integer
        Dim SQLX As String
        Dim cnn As System.Data.SqlClient.SqlConnection
        Dim cmd As System.Data.SqlClient.SqlCommand
        Dim dR As System.Data.SqlClient.SqlDataReader


        On Error GoTo LoadError
        Dim cnnStr As String = gConnection
        SQLX = "SELECT * FROM  打撃傾向集計"
        cnn = New System.Data.SqlClient.SqlConnection(cnnStr)
        cnn.Open()
        cmd = New System.Data.SqlClient.SqlCommand(SQLX, cnn)
        dR = cmd.ExecuteReader()
        Do While dR.Read = True
            k = dR.Item(0)
            GK1(k) = dR.Item(1)
            GK2(k) = dR.Item(2)
            GKS(k) = dR.Item(3)
            GK3(k) = dR.Item(4)
            GKC(k) = dR.Item(5)
            GKP(k) = dR.Item(6)
            FKR(k) = dR.Item(7)
            FKC(k) = dR.Item(8)
            FKL(k) = dR.Item(9)
            PK1(k) = dR.Item(10)
            PK2(k) = dR.Item(11)
            PKS(k) = dR.Item(12)
            PK3(k) = dR.Item(13)
            PKC(k) = dR.Item(14)
            PKP(k) = dR.Item(15)
            SWI(k) = dR.Item(16)
            LOK(k) = dR.Item(17)
            LOB(k) = dR.Item(18)
            INF(k) = dR.Item(19)
            RHit(k) = dR.Item(20)
            RCHit(k) = dR.Item(21)
            CHit(k) = dR.Item(22)
            LCHit(k) = dR.Item(23)
            LHit(k) = dR.Item(24)
            RPBA(k) = dR.Item(25)
            LPBA(k) = dR.Item(26)
            R_AB(k) = dR.Item(27)
            L_AB(k) = dR.Item(28)
        Loop
        ' Set only after every row was read. An error jumps past this line, leaving the flag as it
        ' was, so after a failed first load CalculatedData2_Save skips writing.
        Data3LoadSumi = True

' Reached both after success and after an error, so the reader and connection are closed here once.
LoadError:
        If dR IsNot Nothing Then dR.Close()
        If cnn IsNot Nothing Then cnn.Close()
    End Sub

    Private Sub StatsDisp_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' If a save fails, the user is told before the form closes. Only the first save shows the
        ' wait cursor.
        Dim saveOk As Boolean = True
        If UpdateFlag1 = True Then
            Me.Cursor = Cursors.WaitCursor
            If CalculatedData1_Save() = False Then saveOk = False
        End If
        ' UpdateFlag2 is set by PreBattingKind when the schedule has moved past the last recorded
        ' index entry.
        If UpdateFlag2 = True Then
            If CalculatedData2_Save() = False Then saveOk = False
        End If
        Me.Cursor = Cursors.Default
        If saveOk = False Then MsgBox("集計データの保存に失敗しました。")
    End Sub
    ''' <summary>
    ''' Loads every pitcher with position RP, SP or P, sorted by full name, together with their
    ''' throwing side. It then decides whether the batting-tendency totals need saving again.
    ''' </summary>
    Private Sub PreBattingKind()
        Dim SQL As String
        Dim i, k As Integer
        Dim cnn As System.Data.SqlClient.SqlConnection
        Dim cmd As System.Data.SqlClient.SqlCommand
        Dim dR As System.Data.SqlClient.SqlDataReader
        Dim cmd2, cmd3 As System.Data.SqlClient.SqlCommand
        Dim dR2, dR3 As System.Data.SqlClient.SqlDataReader
        Dim s As String

        SQL = ""
        cnn = New System.Data.SqlClient.SqlConnection(gConnection)
        SQL = "SELECT フルネーム,送球 FROM 選手マスタ"
        SQL = SQL & " WHERE ((守備 = 'RP') or (守備 = 'SP') or (守備 = 'P'))"
        SQL = SQL & " ORDER BY フルネーム"
        cnn.Open()
        cmd = New System.Data.SqlClient.SqlCommand(SQL, cnn)
        dR = cmd.ExecuteReader()
        Do While dR.Read() = True
            ' k starts at the Integer default of 0, so pitchers fill Pitcher and Throwing from
            ' index 0. P_dataMax ends as the last index, or -1 when there are none.
            Pitcher(k) = dR.Item(0)
            Throwing(k) = dR.Item(1)
            k = k + 1
        Loop
        dR.Close()
        P_dataMax = k - 1
        ' An aggregate query with no GROUP BY returns one row, so LatestID and LatestDate take the
        ' schedule's highest game ID and date.
        SQL = "SELECT MAX(ＩＤ),MAX(日付) FROM 試合日程"
        cmd2 = New System.Data.SqlClient.SqlCommand(SQL, cnn)
        dR2 = cmd2.ExecuteReader()
        Do While dR2.Read() = True
            LatestID = dR2.Item(0)
            LatestDate = dR2.Item(1)
        Loop
        dR2.Close()
        ' HAVING keeps only rows recorded at the newest 記録日, which is the last
        ' CalculatedData2_Save. The loop leaves i and s at the last such row read.
        SQL = "SELECT ＭａｘＩＤ,ＬａｔｅｓｔＤａｔｅ FROM 成績集計Ｉｎｄｅｘ２ "
        SQL = SQL & " GROUP BY ＭａｘＩＤ,ＬａｔｅｓｔＤａｔｅ,記録日"
        SQL = SQL & " HAVING 記録日 = (SELECT MAX(記録日) FROM 成績集計Ｉｎｄｅｘ２)"
        cmd3 = New System.Data.SqlClient.SqlCommand(SQL, cnn)
        dR3 = cmd3.ExecuteReader()
        ' These are the defaults for an empty index: i stays 0 and s is "1990/01/01", so a
        ' schedule with any ID above 0 sets UpdateFlag2.
        s = "1990/01/01"
        Do While dR3.Read() = True
            i = dR3.Item(0)
            s = dR3.Item(1)
        Loop
        dR3.Close()
        cnn.Close()
        ' Example: a schedule maximum ID of 120 against a recorded 118 sets UpdateFlag2, so
        ' closing the form rewrites the tendency table. If neither the ID nor the date has moved,
        ' the recorded values are copied back into LatestID and LatestDate.
        If LatestID > i Or LatestDate > s Then
            UpdateFlag2 = True
        Else
            LatestID = i
            LatestDate = s
        End If
    End Sub

End Class
