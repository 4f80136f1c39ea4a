' Builds two batting tables for the batter named in TurgetName, using the SQL Server tables 試合結果
' and 試合日程. Tokutenken reads every plate appearance of that batter and keeps only those with a
' runner on second or third. It writes one row of totals under a label row in DataGridView1.
' TenGamesLog loads the games of Team(0) to Team(2), newest first, into form-level arrays, then
' passes the first ten start and end ID pairs to GetTenGamesData, which tallies each game,
' rebuilds DataGridView2 through DataGrid2Creat and adds a total row. TenGamesLog2 to TenGamesLog5
' reuse those arrays for games 10 to 49, so TenGamesLog must run before any of them.
Imports System.Data.SqlClient

Partial Public Class PersonalData
    Inherits System.Windows.Forms.Form

    '一試合ずつの記録

    Private Sub Tokutenken()
        '得点圏の計算等行う

        DataGridView1.Columns.Add("BA", "打率")
        ' Columns 0 to 11 are added in the same order as the values written into row 1 at the end
        ' of this method, so a column index here must stay in step with its DataGridView1(n, 1)
        ' assignment below.
        DataGridView1.Columns.Add("AB", "打数")
        DataGridView1.Columns.Add("H", "安打")
        DataGridView1.Columns.Add("LongH", "長打")
        DataGridView1.Columns.Add("HR", "本塁打")
        DataGridView1.Columns.Add("RBI", "打点")
        DataGridView1.Columns.Add("BB", "四球")
        DataGridView1.Columns.Add("IntB", "敬遠")
        DataGridView1.Columns.Add("SacB", "犠打")
        DataGridView1.Columns.Add("SacF", "犠飛")
        DataGridView1.Columns.Add("SO", "三振")
        DataGridView1.Columns.Add("DobP", "併殺")


        ' Every column is 58 pixels wide except columns 10 and 11, which are 59 and 60; all cells
        ' are centred.
        With DataGridView1.Columns(0)
            .Width = 58
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        End With
        With DataGridView1.Columns(1)
            .Width = 58
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        End With
        With DataGridView1.Columns(2)
            .Width = 58
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        End With
        With DataGridView1.Columns(3)
            .Width = 58
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        End With
        With DataGridView1.Columns(4)
            .Width = 58
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        End With
        With DataGridView1.Columns(5)
            .Width = 58
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        End With
        With DataGridView1.Columns(6)
            .Width = 58
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        End With
        With DataGridView1.Columns(7)
            .Width = 58
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        End With
        With DataGridView1.Columns(8)
            .Width = 58
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        End With
        With DataGridView1.Columns(9)
            .Width = 58
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        End With
        With DataGridView1.Columns(10)
            .Width = 59
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        End With
        With DataGridView1.Columns(11)
            .Width = 60
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        End With

        ' Row 0 repeats the column labels as an ordinary row in Azure, so the grid shows the
        ' labels twice; the totals go into row 1, which is added only after the query has run.
        DataGridView1.Rows.Add()
        DataGridView1.Rows(0).DefaultCellStyle.BackColor = Color.Azure

        DataGridView1(0, 0).Value = "打率"
        DataGridView1(1, 0).Value = "打数"
        DataGridView1(2, 0).Value = "安打"
        DataGridView1(3, 0).Value = "長打"
        DataGridView1(4, 0).Value = "本塁打"
        DataGridView1(5, 0).Value = "打点"
        DataGridView1(6, 0).Value = "四球"
        DataGridView1(7, 0).Value = "敬遠"
        DataGridView1(8, 0).Value = "犠打"
        DataGridView1(9, 0).Value = "犠飛"
        DataGridView1(10, 0).Value = "三振"
        DataGridView1(11, 0).Value = "併殺"

        DataGridView1.CurrentCell = DataGridView1(0, 1)
        DataGridView1.CurrentCell.Style.BackColor = Color.White

        DataGridView1.AllowUserToResizeRows = False
        DataGridView1.AllowUserToResizeColumns = False


        '打率の計算
        Dim cBatting As String    '結果
        Dim cResult As String     '打種
        Dim Daten As Integer      '打点
        Dim itti As Integer       'どこにいるか
        Dim nide As Integer
        Dim sanbe As Integer
        Dim Out As Integer        'アウトになった数

        Dim Hits As Integer               '安打数
        Dim BatSut As Integer            '打数
        Dim HomeRun As Integer            '本塁打数
        Dim LongHit As Integer            '長打数
        Dim SanShin As Integer            '三振
        Dim SacBunt As Integer            '犠打
        Dim SacFly As Integer             '犠飛
        Dim BBCount As Integer            '四球
        Dim intenB As Integer             '敬遠
        Dim sd As Integer                 '併殺

        Dim ConStr As String
        Dim SqlCom As SqlCommand
        Dim SqlConnet As SqlConnection

        '変数の初期化！

        Dim Danda As Integer = 0          '打点の合計
        ' SanShin, SacBunt and SacFly are not reset here, but like every Visual Basic local they
        ' start at 0 on each call.
        sd = 0
        BBCount = 0
        intenB = 0
        Hits = 0
        LongHit = 0
        HomeRun = 0
        BatSut = 0

        ConStr = gConnection


        SqlConnet = New SqlConnection(ConStr)
        SqlConnet.Open()

        Dim sqlswitch As String
        ' Reads every plate appearance of the batter in all games; the scoring-position filter is
        ' applied in the loop below, not in the SQL.
        sqlswitch = "SELECT 打種,結果,打点,一塁,二塁,三塁,ＯＵＴ数 FROM 試合結果 "
        sqlswitch = sqlswitch & " WHERE "
        sqlswitch = sqlswitch & " 打者 = @Batter"


        SqlCom = New SqlCommand(sqlswitch, SqlConnet)
        ' Appending "" passes an empty string rather than Nothing when TurgetName is unset.
        SqlCom.Parameters.AddWithValue("@Batter", TurgetName & "")
        Dim Reader As SqlDataReader

        Reader = SqlCom.ExecuteReader()

        While Reader.Read

            ' The values are assigned with no DBNull check, so the batter's rows need a value in
            ' all seven columns for these assignments to succeed.
            cResult = Reader(0)     '打種
            cBatting = Reader(1)    '結果
            Daten = Reader(2)       '打点
            itti = Reader(3)        '一塁にいるか
            nide = Reader(4)        '二塁にいるか
            sanbe = Reader(5)       '三塁にいるか
            Out = Reader(6)         'アウトになった数

            ' A value above 0 for second or third base puts the plate appearance in scoring
            ' position; a runner on first alone does not, and rows outside scoring position add to
            ' no counter at all.
            If nide > 0 Or sanbe > 0 Then
                '得点圏なら

                Danda = Danda + Daten     '打点を足しておく

                ' Counts an at bat for any listed 結果, then takes it back for a sacrifice; for
                ' example, 結果 アウト with 打種 犠飛 gives +1 then −1, so BatSut is unchanged while SacFly
                ' rises by one.
                If cBatting = "安打" _
                Or cBatting = "２塁打" _
                Or cBatting = "３塁打" _
                Or cBatting = "本塁打" _
                Or cBatting = "三振" _
                Or cBatting = "アウト" _
                Or cBatting = "併殺" _
                Or cBatting = "野選" _
                Or cBatting = "振逃げ" _
                Or cBatting = "敵失出" _
                Or cBatting = "三重殺" Then
                    BatSut = BatSut + 1

                    If cResult = "犠打" _
                   Or cResult = "犠飛" _
                    Then
                        BatSut = BatSut - 1
                    End If
                End If
                'ここから打数を数えている
                '犠打と犠飛だけ精査する

                If cResult = "犠打" Then
                    SacBunt = SacBunt + 1
                End If

                If cResult = "犠飛" Then
                    SacFly = SacFly + 1
                End If

                ' Any hit adds to Hits; 2塁打, 3塁打 and 本塁打 also add to LongHit, and 本塁打 to HomeRun,
                ' so one home run raises all three counters.
                If cBatting = "安打" _
                Or cBatting = "２塁打" _
                Or cBatting = "３塁打" _
                Or cBatting = "本塁打" Then
                    '安打なら
                    Hits = Hits + 1
                End If

                If cBatting = "２塁打" _
                Or cBatting = "３塁打" _
                Or cBatting = "本塁打" Then
                    LongHit = LongHit + 1
                End If

                If cBatting = "本塁打" Then
                    HomeRun = HomeRun + 1
                End If

                If cBatting = "三振" _
                Or cBatting = "振逃げ" Then
                    SanShin = SanShin + 1
                End If

                ' Hit-by-pitch, walks and intentional walks all go into BBCount; an intentional
                ' walk is also counted in intenB, whether it is marked in 打種 or in 結果.
                If cResult = "死球" _
                Or cResult = "四球" _
                Or cResult = "敬遠" Then
                    BBCount = BBCount + 1
                End If

                If cResult = "敬遠" Or cBatting = "敬遠" Then
                    intenB = intenB + 1
                End If

                ' Double plays and triple plays are both counted in sd.
                If cBatting = "併殺" _
                Or cBatting = "三重殺" Then
                    sd = sd + 1
                End If
            End If
        End While
        ' The reader and connection are closed before the grid is written, because every total is
        ' already held in locals.
        Reader.Close()
        SqlConnet.Close()

        DataGridView1.Rows.Add()


        ' With no at bats the average cell stays empty instead of dividing by zero; for example, 3
        ' hits in 10 at bats is written as "0.300".
        If BatSut > 0 Then
            DataGridView1(0, 1).Value = Format((Hits / BatSut), "0.000")   '打率の計算
        End If
        DataGridView1(1, 1).Value = BatSut
        DataGridView1(2, 1).Value = Hits
        DataGridView1(3, 1).Value = LongHit
        DataGridView1(4, 1).Value = HomeRun
        DataGridView1(5, 1).Value = Danda
        DataGridView1(6, 1).Value = BBCount
        DataGridView1(7, 1).Value = intenB
        DataGridView1(8, 1).Value = SacBunt
        DataGridView1(9, 1).Value = SacFly
        DataGridView1(10, 1).Value = SanShin
        DataGridView1(11, 1).Value = sd

        ' Moves the current cell to row 2, below the totals.
        DataGridView1.CurrentCell = DataGridView1(0, 2)

    End Sub

    Private Sub TenGamesLog()
        '最初の10試合に関する処理を行う

        Dim ConStr As String
        ' Lists the games of Team(0), plus Team(1) and Team(2) when Team(1) is set, into the
        ' arrays that TenGamesLog2 to TenGamesLog5 read later.
        Dim SqlCom As SqlCommand
        Dim SqlConnet As SqlConnection
        Dim sqlRead As SqlDataReader

        'データグリッドに打者ゲーム履歴２の方を送る
        ConStr = gConnection


        SqlConnet = New SqlConnection(ConStr)

        Dim sqlGame As String
        sqlGame = "SELECT 日付,試合ＩＤ,先攻Team,後攻Team,先攻得点,後攻得点,開始ＩＤ,終了ＩＤ "
        sqlGame = sqlGame & " FROM 試合日程 "
        ' Three team/ID ranges are joined here. TeamID(n) is the batter's first play for Team(n),
        ' so a range starts with the game that ends at or after it (that game starts before the
        ' play). Team(0) takes games from TeamID(0) on. Team(1) takes games from TeamID(1) up to,
        ' but not including, TeamID(0). Team(2) takes games from TeamID(2) up to TeamID(1). The ranges stay apart only when TeamID(0) > TeamID(1) >
        ' TeamID(2).
        sqlGame = sqlGame & " WHERE (((先攻Team = @Team0"
        sqlGame = sqlGame & " OR 後攻Team = @Team0)"
        sqlGame = sqlGame & "AND 終了ＩＤ >= " & TeamID(0).ToString & ")"
        If Team(1) <> "" Then   '前のTeamが存在しなかったら何も行わない
            sqlGame = sqlGame & " OR ((先攻Team = @Team1"
            sqlGame = sqlGame & " OR 後攻Team = @Team1)"
            sqlGame = sqlGame & "AND (開始ＩＤ < " & TeamID(0).ToString
            sqlGame = sqlGame & "AND 終了ＩＤ >= " & TeamID(1).ToString & "))"
        End If
        If Team(1) <> "" Then   '前のTeamが存在しなかったら何も行わない
            sqlGame = sqlGame & " OR ((先攻Team = @Team2"
            sqlGame = sqlGame & " OR 後攻Team = @Team2)"
            sqlGame = sqlGame & "AND (開始ＩＤ < " & TeamID(1).ToString
            sqlGame = sqlGame & "AND 終了ＩＤ >= " & TeamID(2).ToString & "))"
        End If

        ' Closes the bracket opened after WHERE, so all the team clauses form one group before
        ' ORDER BY.
        sqlGame = sqlGame & ")"
        ' Newest game first, so index 0 of gameDay and the other arrays is the latest game, and
        ' this method shows the ten latest games.
        sqlGame = sqlGame & " ORDER BY 日付 DESC"


        SqlCom = New SqlCommand(sqlGame, SqlConnet)
        SqlCom.Parameters.AddWithValue("@Team0", Team(0) & "")
        ' @Team1 and @Team2 are added only when Team(1) is set, matching the condition under which
        ' the clauses that use them were added.
        If Team(1) <> "" Then
            SqlCom.Parameters.AddWithValue("@Team1", Team(1))
            SqlCom.Parameters.AddWithValue("@Team2", Team(2) & "")
        End If

        'コネクションを開く
        SqlConnet.Open()

        'SQL文をもとにSqlDataReaderオブジェクトを作成
        sqlRead = SqlCom.ExecuteReader()


        Dim kk As Integer
        kk = 0
        While sqlRead.Read()
            'レコードからデータを取り出す

            gameDay(kk) = sqlRead(0)    '日付
            gameID(kk) = sqlRead(1)     '試合ID
            Senkou(kk) = sqlRead(2)     '先攻Team
            Koukou(kk) = sqlRead(3)     '後攻Team
            ' The two scores are kept only to decide WinorLost and are not stored.
            Dim kk1 As Integer = sqlRead(4) '先攻得点
            Dim kk2 As Integer = sqlRead(5) '後攻得点
            KaisiId(kk) = sqlRead(6)     'ゲーム開始ＩＤ
            OwariId(kk) = sqlRead(7)     'ゲーム終了ＩＤ


            ' The result is judged from Team(0)'s side; a tie gives "L" when Team(0) batted first
            ' and "W" when it batted second, so 3–3 is a loss as visitor and a win at home.
            If Senkou(kk) = Team(0) Then
                '先攻ならば
                If kk1 > kk2 Then
                    '自分が勝ちＩＤだったら
                    WinorLost(kk) = "W"     '仮置きで"W"としておく
                Else
                    WinorLost(kk) = "L"

                End If
            Else
                If kk1 > kk2 Then
                    '自分が後攻で負けたとき
                    WinorLost(kk) = "L"
                Else
                    WinorLost(kk) = "W"

                End If
            End If

            ' kk ends as the number of games read, and each game's data sits at index kk.
            kk = kk + 1 '読み込んだ試合数を数える

        End While
        'リーダー閉じる

        sqlRead.Close()
        SqlConnet.Close()

        Dim k As Integer

        ' Copies the start and end IDs of the ten newest games; entry k of settingID and endID
        ' belongs to grid row k + 1.
        Dim settingID(9) As Integer
        Dim endID(9) As Integer
        For k = 0 To 9
            settingID(k) = KaisiId(k)
            endID(k) = OwariId(k)
        Next
        ' This call must come before the loop below: GetTenGamesData ends by clearing
        ' DataGridView2 through DataGrid2Creat and adding rows 1 to 11, and the loop then fills
        ' columns 0 to 2 of rows 1 to 10.
        GetTenGamesData(settingID, endID)

        For k = 0 To 9

            ' The grid row is k + 1 because row 0 holds the column labels.
            DataGridView2(0, k + 1).Value = gameDay(k)

            ' The opponent is whichever side is not Team(0), shown by its short ID from
            ' FullToShort.
            If Team(0) = Senkou(k) Then
                Dim taka As String = Koukou(k)
                DataGridView2(1, k + 1).Value = FullToShort(taka)
            Else
                Dim taka As String = Senkou(k)
                DataGridView2(1, k + 1).Value = FullToShort(taka)
            End If

            ' Any value other than "W" is shown as 負.
            If WinorLost(k) = "W" Then
                Dim taka As String = "勝"
                DataGridView2(2, k + 1).Value = taka
            Else
                Dim taka As String = "負"
                DataGridView2(2, k + 1).Value = taka
            End If

        Next

        ' Returns focus to TextBox2 once the table is filled.
        TextBox2.Focus()

    End Sub

    Private Sub TenGamesLog2()
        '次の10試合に関する処理を行う

        Dim settingID(9) As Integer
        Dim endID(9) As Integer

        ' Shows games 11 to 20 of the list from indexes 10 to 19 of the arrays that TenGamesLog
        ' filled; row k + 1 - 10 puts index 10 on row 1.
        Dim k As Integer
        For k = 10 To 19
            settingID(k - 10) = KaisiId(k)
            endID(k - 10) = OwariId(k)
        Next
        GetTenGamesData(settingID, endID)

        For k = 10 To 19
            DataGridView2(0, k + 1 - 10).Value = gameDay(k)

            If Team(0) = Senkou(k) Then
                Dim taka As String = Koukou(k)
                DataGridView2(1, k + 1 - 10).Value = FullToShort(taka)
            Else
                Dim taka As String = Senkou(k)
                DataGridView2(1, k + 1 - 10).Value = FullToShort(taka)
            End If

            If WinorLost(k) = "W" Then
                Dim taka As String = "勝"
                DataGridView2(2, k + 1 - 10).Value = taka
            Else
                Dim taka As String = "負"
                DataGridView2(2, k + 1 - 10).Value = taka
            End If

        Next

    End Sub

    Private Sub TenGamesLog3()
        '次の10試合に関する処理を行う

        Dim settingID(9) As Integer
        Dim endID(9) As Integer

        Dim k As Integer
        ' Same as TenGamesLog2 for indexes 20 to 29; for example, index 25 lands on grid row 25 +
        ' 1 - 20 = 6.
        For k = 20 To 29
            settingID(k - 20) = KaisiId(k)
            endID(k - 20) = OwariId(k)
        Next
        GetTenGamesData(settingID, endID)

        For k = 20 To 29
            DataGridView2(0, k + 1 - 20).Value = gameDay(k)

            If Team(0) = Senkou(k) Then
                Dim taka As String = Koukou(k)
                DataGridView2(1, k + 1 - 20).Value = FullToShort(taka)
            Else
                Dim taka As String = Senkou(k)
                DataGridView2(1, k + 1 - 20).Value = FullToShort(taka)
            End If

            If WinorLost(k) = "W" Then
                Dim taka As String = "勝"
                DataGridView2(2, k + 1 - 20).Value = taka
            Else
                Dim taka As String = "負"
                DataGridView2(2, k + 1 - 20).Value = taka
            End If

        Next
    End Sub

    Private Sub TenGamesLog4()
        '次の10試合に関する処理を行う

        Dim settingID(9) As Integer
        Dim endID(9) As Integer

        Dim k As Integer
        ' Same pattern for indexes 30 to 39, shown on rows 1 to 10.
        For k = 30 To 39
            settingID(k - 30) = KaisiId(k)
            endID(k - 30) = OwariId(k)
        Next
        GetTenGamesData(settingID, endID)

        For k = 30 To 39
            DataGridView2(0, k + 1 - 30).Value = gameDay(k)

            If Team(0) = Senkou(k) Then
                Dim taka As String = Koukou(k)
                DataGridView2(1, k + 1 - 30).Value = FullToShort(taka)
            Else
                Dim taka As String = Senkou(k)
                DataGridView2(1, k + 1 - 30).Value = FullToShort(taka)
            End If

            If WinorLost(k) = "W" Then
                Dim taka As String = "勝"
                DataGridView2(2, k + 1 - 30).Value = taka
            Else
                Dim taka As String = "負"
                DataGridView2(2, k + 1 - 30).Value = taka
            End If

        Next
    End Sub

    Private Sub TenGamesLog5()
        '次の10試合に関する処理を行う

        Dim settingID(9) As Integer
        Dim endID(9) As Integer

        Dim k As Integer
        ' Same pattern for indexes 40 to 49, shown on rows 1 to 10.
        For k = 40 To 49
            settingID(k - 40) = KaisiId(k)
            endID(k - 40) = OwariId(k)
        Next
        GetTenGamesData(settingID, endID)

        For k = 40 To 49
            DataGridView2(0, k + 1 - 40).Value = gameDay(k)

            If Team(0) = Senkou(k) Then
                Dim taka As String = Koukou(k)
                DataGridView2(1, k + 1 - 40).Value = FullToShort(taka)
            Else
                Dim taka As String = Senkou(k)
                DataGridView2(1, k + 1 - 40).Value = FullToShort(taka)
            End If

            If WinorLost(k) = "W" Then
                Dim taka As String = "勝"
                DataGridView2(2, k + 1 - 40).Value = taka
            Else
                Dim taka As String = "負"
                DataGridView2(2, k + 1 - 40).Value = taka
            End If

        Next
    End Sub


    ''' <summary>
    ''' StartID and EndId must each hold ten entries, indexed 0 to 9; entry n gives the first and
    ''' last 試合結果 ID of one game, and that game's tallies appear in grid row n + 1.
    ''' </summary>
    Private Sub GetTenGamesData(ByVal StartID() As Integer, ByVal EndId() As Integer)
        '再度トップ１０試合に関する処理を行う
        Dim ConStr As String = gConnection

        Dim SqlCom As SqlCommand
        Dim SqlConnet As SqlConnection

        SqlConnet = New SqlConnection(ConStr)

        ' One connection serves all ten queries; each reader is closed at the end of its pass,
        ' which matters because a SqlConnection allows only one open reader unless MARS is
        ' enabled.
        SqlConnet.Open()
        Dim kk As Integer

        ' Each pass writes only to index kk, so running from 9 down to 0 gives the same results as
        ' running upward.
        For kk = 9 To 0 Step -1

            Dim sqlswitch As String

            sqlswitch = "SELECT 打種,結果,打点,得点,盗塁,自死 FROM 試合結果 "
            sqlswitch = sqlswitch & " WHERE "
            sqlswitch = sqlswitch & " (打者 = @Batter"
            ' Together the two bounds select IDs from StartID to EndId inclusive; for a start of
            ' 100 and an end of 180, the query asks for ID > 99 and ID < 181.
            sqlswitch = sqlswitch & " AND ( ＩＤ > " & (StartID(kk) - 1).ToString
            sqlswitch = sqlswitch & " AND  ＩＤ < " & (EndId(kk) + 1).ToString & "))"

            SqlCom = New SqlCommand(sqlswitch, SqlConnet)
            SqlCom.Parameters.AddWithValue("@Batter", TurgetName & "")

            Dim Reader As SqlDataReader
            Reader = SqlCom.ExecuteReader()

            Dim cResult As String       '打種
            Dim cBatting As String      '結果
            Dim cSeed As Integer        '盗塁成功
            Dim cCaid As Integer        '盗塁失敗

            ' The per-game arrays are form-level, so each slot is zeroed before it is summed;
            ' otherwise totals from an earlier call would carry over.
            Daten(kk) = 0
            Runs(kk) = 0
            Sout(kk) = 0
            BBs(kk) = 0
            StB(kk) = 0
            CaS(kk) = 0
            Hitt(kk) = 0
            DoubH(kk) = 0
            TripH(kk) = 0
            HomeR(kk) = 0
            AtBat(kk) = 0
            Daseki(kk) = 0


            While Reader.Read

                cResult = Reader(0)     '打種
                cBatting = Reader(1)    '結果
                Daten(kk) += Reader(2)      '得点ではなく打点だな
                Runs(kk) += Reader(3)       '得点

                ' A value above 1 adds one steal; 6, 10 and 12 add one more and 14 adds two more;
                ' for example, 14 gives 1 + 2 = 3 steals, and 0 or 1 gives none.
                cSeed = Reader(4)
                If cSeed > 1 Then
                    '一つ以上なら
                    StB(kk) = StB(kk) + 1
                    If cSeed = 6 _
                   Or cSeed = 10 _
                    Or cSeed = 12 Then
                        '単独、１－２、１－２－３
                        StB(kk) = StB(kk) + 1
                    End If
                    If cSeed = 14 Then
                        '1-2-3-H
                        StB(kk) = StB(kk) + 2
                    End If
                End If
                ' Only values below −1 count as one caught stealing; −1, 0 and positive values add
                ' nothing.
                cCaid = Reader(5)
                If cCaid < -1 Then
                    CaS(kk) = CaS(kk) + 1
                End If


                'ここから打数を数えている
                Daseki(kk) = Daseki(kk) + 1

                ' Every row has already been counted as a plate appearance in Daseki; at bats
                ' follow the same rule as Tokutenken, so a sacrifice recorded as アウト adds one and
                ' then removes it.
                If cBatting = "安打" _
                Or cBatting = "２塁打" _
                Or cBatting = "３塁打" _
                Or cBatting = "本塁打" _
                Or cBatting = "三振" _
                Or cBatting = "アウト" _
                Or cBatting = "併殺" _
                Or cBatting = "野選" _
                Or cBatting = "振逃げ" _
                Or cBatting = "敵失出" _
                Or cBatting = "三重殺" Then
                    AtBat(kk) = AtBat(kk) + 1
                    If cResult = "犠打" _
                   Or cResult = "犠飛" _
                    Then
                        AtBat(kk) = AtBat(kk) - 1
                    End If
                End If

                If cBatting = "安打" _
                Or cBatting = "２塁打" _
                Or cBatting = "３塁打" _
                Or cBatting = "本塁打" Then
                    '安打なら
                    Hitt(kk) = Hitt(kk) + 1
                End If

                ' Doubles, triples and home runs each have their own counter here, rather than the
                ' single long-hit count used in Tokutenken.
                If cBatting = "２塁打" Then
                    DoubH(kk) = DoubH(kk) + 1
                End If

                If cBatting = "３塁打" Then
                    TripH(kk) = TripH(kk) + 1
                End If

                If cBatting = "本塁打" Then
                    HomeR(kk) = HomeR(kk) + 1
                End If

                If cBatting = "三振" _
                Or cBatting = "振逃げ" Then
                    Sout(kk) = Sout(kk) + 1
                End If

                ' BBs includes hit-by-pitch and intentional walks as well as walks.
                If cResult = "死球" _
                Or cResult = "四球" _
                Or cResult = "敬遠" Then
                    BBs(kk) = BBs(kk) + 1
                End If

            End While


            Reader.Close()

        Next

        '打者記録とおなじくここでこの１０試合分のすべて入れ込まないと用済み破棄となる
        SqlConnet.Close()

        ' DataGrid2Creat clears every row and re-adds the label row 0, so the per-game rows added
        ' next land at indexes 1 to 10.
        DataGrid2Creat()

        For kk2 As Integer = 0 To 9

            DataGridView2.Rows.Add()

            DataGridView2(3, kk2 + 1).Value = Daseki(kk2)
            DataGridView2(4, kk2 + 1).Value = AtBat(kk2)
            DataGridView2(5, kk2 + 1).Value = Runs(kk2)
            DataGridView2(6, kk2 + 1).Value = Hitt(kk2)
            DataGridView2(7, kk2 + 1).Value = DoubH(kk2)
            DataGridView2(8, kk2 + 1).Value = TripH(kk2)
            DataGridView2(9, kk2 + 1).Value = HomeR(kk2)
            DataGridView2(10, kk2 + 1).Value = Daten(kk2)
            DataGridView2(11, kk2 + 1).Value = StB(kk2)
            DataGridView2(12, kk2 + 1).Value = CaS(kk2)
            DataGridView2(13, kk2 + 1).Value = BBs(kk2)
            DataGridView2(14, kk2 + 1).Value = Sout(kk2)

            ' A game with no at bats leaves its average cell blank instead of dividing by zero.
            If AtBat(kk2) > 0 Then

                Dim Davg As Decimal = CDec(Hitt(kk2) / AtBat(kk2))
                DataGridView2(15, kk2 + 1).Value = Format(Davg, "0.000")   '打率の計算

            End If

        Next

        ' The total row is index 11, after the label row and the ten game rows.
        DataGridView2.Rows.Add()

        DataGridView2(1, 11).Value = "合計"
        DataGridView2(3, 11).Value = DataSum(Daseki)
        DataGridView2(4, 11).Value = DataSum(AtBat)
        DataGridView2(5, 11).Value = DataSum(Runs)
        DataGridView2(6, 11).Value = DataSum(Hitt)
        DataGridView2(7, 11).Value = DataSum(DoubH)
        DataGridView2(8, 11).Value = DataSum(TripH)
        DataGridView2(9, 11).Value = DataSum(HomeR)
        DataGridView2(10, 11).Value = DataSum(Daten)
        DataGridView2(11, 11).Value = DataSum(StB)
        DataGridView2(12, 11).Value = DataSum(CaS)
        DataGridView2(13, 11).Value = DataSum(BBs)
        DataGridView2(14, 11).Value = DataSum(Sout)


        ' The total average divides total hits by total at bats rather than averaging the ten game
        ' averages; for example, 12 hits in 40 at bats gives "0.300".
        If DataSum(AtBat) > 0 Then

            Dim Davg As Decimal = CDec(DataSum(Hitt) / DataSum(AtBat))
            DataGridView2(15, 11).Value = Format(Davg, "0.000")   '打率の計算

        End If


    End Sub

    ''' <summary>
    ''' Checks the full team name against alTeam and nlTeam at each of the 16 indexes and returns
    ''' the ID at the same index of alTeamID or nlTeamID; a name found in neither list is returned
    ''' unchanged.
    ''' </summary>
    Private Function FullToShort(ByVal val As String) As String

        Dim NewVal As String = val
        Dim j As Integer
        For j = 0 To 15
            If val = alTeam(j) Then
                NewVal = alTeamID(j)
                Exit For
            End If
            If val = nlTeam(j) Then
                NewVal = nlTeamID(j)
                Exit For
            End If
        Next
        FullToShort = NewVal

    End Function

    '過去１０ゲーム成績の表（列と見出し行）
    Private Sub DataGrid2Creat()

        DataGridView2.Rows.Clear()
        ' Columns are added only while fewer than 16 exist, so repeated calls keep the columns and
        ' only rebuild the rows.
        If DataGridView2.Columns.Count() < 16 Then
            DataGridView2.Columns.Add("Day", "日付")
            DataGridView2.Columns.Add("VS", "相手")
            DataGridView2.Columns.Add("WL", "勝敗")
            DataGridView2.Columns.Add("AC", "打席")
            DataGridView2.Columns.Add("AB", "打数")
            DataGridView2.Columns.Add("R", "得点")
            DataGridView2.Columns.Add("H", "安打")
            DataGridView2.Columns.Add("DoB", "２塁打")
            DataGridView2.Columns.Add("TrB", "３塁打")
            DataGridView2.Columns.Add("HR", "本塁打")
            DataGridView2.Columns.Add("RBI", "打点")
            DataGridView2.Columns.Add("SB", "盗塁")
            DataGridView2.Columns.Add("CS", "盗塁死")
            DataGridView2.Columns.Add("BB", "四球")
            DataGridView2.Columns.Add("SO", "三振")
            DataGridView2.Columns.Add("BA", "打率")
            For Each clm As DataGridViewColumn In DataGridView2.Columns
                clm.Width = 41
                clm.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            Next
            ' After the shared width of 41, the date column and the average column are widened to
            ' 77 and 50.
            DataGridView2.Columns(0).Width = 77
            DataGridView2.Columns(15).Width = 50
        End If

        ' Row 0 copies each column's HeaderText as an Azure label row, so the data rows start at
        ' index 1.
        DataGridView2.Rows.Add()
        DataGridView2.Rows(0).DefaultCellStyle.BackColor = Color.Azure
        For Each clm As DataGridViewColumn In DataGridView2.Columns
            DataGridView2(clm.Index, 0).Value = clm.HeaderText
        Next

    End Sub

End Class
