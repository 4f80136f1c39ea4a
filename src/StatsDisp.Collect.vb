' Builds a batting statistics table from the SQL Server tables 試合結果 and 試合日程 and shows it in
' DataGridView1. DataSyuushu fills shared per-batter arrays: names in Player, each batter's teams
' in Team, and per-position counters indexed (batter, position 0–9). Each batter's teams are
' ordered by the ＩＤ where the batter first appears with them, highest first. WriteList reads those
' arrays, sums the position columns chosen in Defens_cmb, and filters by league or team and a
' minimum plate-appearance count. It then writes counts and rate stats into the grid, so it
' depends on MaxID, Player, Team and the counters already being filled, which DataSyuushu does
' when UpdateFlag1 is True.
Option Explicit On

Partial Public Class StatsDisp
    Inherits System.Windows.Forms.Form



    '打者チームを抽出
    Private Sub DataSyuushu()
        Dim i, ii, j, MaxCount As Integer
        Dim cn As String
        Dim SCmd1 As SqlClient.SqlCommand
        Dim SCn1 As SqlClient.SqlConnection
        Dim Dr As SqlClient.SqlDataReader
        Dim Sen As String
        Dim SenK() As String
        Dim GoK() As String
        Dim tmpSTR As String
        Dim tmpINT() As Integer
        Dim tmpID As Integer
        Dim tmpStr2, tmpStr3 As String
        Dim tmpInt2, tmpInt3 As Integer
        Dim tmpOUTCOME As String
        Dim tmpPark, tmpOutCome2 As String

        ' When UpdateFlag1 is False nothing is recomputed here; DataLoad is called instead and the
        ' rest of the method is skipped.
        If UpdateFlag1 = False Then
            DataLoad()
            Exit Sub
        End If
        ' Each PerformStep below advances the bar by 25, and it is called once per batter in each
        ' of the three per-batter passes.
        MainMenu.pBar1.Step = 25

        '選手名抽出
        Sen = "SELECT DISTINCT 打者 FROM 試合結果 "
        cn = gConnection
        SCn1 = New SqlClient.SqlConnection(cn)
        SCmd1 = New SqlClient.SqlCommand(Sen, SCn1)
        SCn1.Open()
        Dr = SCmd1.ExecuteReader
        i = 0
        Do While Dr.Read
            Player(i) = Dr.Item(0)
            i = i + 1
        Loop
        SCn1.Close()

        ' MaxID is the last filled index in Player; with no result rows it becomes -1 and the
        ' statistics loop further down does not run.
        MaxID = i - 1
        Dr.Close()

        ' SenK has room for 11 team names (indexes 0–10) per batter in the team pass and is
        ' resized later for schedule rows.
        ReDim SenK(10)
        ReDim tmpINT(10)
        '-----チーム抽出
        SCn1.Open()
        ' The loop ends at the first empty name, so it relies on the Player entries after MaxID
        ' being empty strings.
        For i = 0 To 2000
            If Player(i) = "" Then Exit For
            Sen = "SELECT DISTINCT チーム FROM 試合結果"
            Sen = Sen & " WHERE 打者= '" & CheckQuot(Player(i)) & "'"
            SCmd1 = New SqlClient.SqlCommand(Sen, SCn1)
            Dr = SCmd1.ExecuteReader
            ii = 0
            Do While Dr.Read
                SenK(ii) = Dr.Item(0)
                ii = ii + 1
            Loop
            Dr.Close()

            ' Team(i) is sized to the number of teams found, with names stored in reverse reader
            ' order (reader order A,B,C gives C,B,A); the sort in the next pass sets the final
            ' order regardless.
            ReDim Team(i)(ii - 1)
            For j = ii - 1 To 0 Step -1
                Team(i)(j) = SenK(ii - 1 - j)
            Next

            MainMenu.pBar1.PerformStep()
        Next

        'チームIDの追加に伴う並び変え
        For i = 0 To 2000
            If Player(i) = "" Then Exit For
            MaxCount = UBound(Team(i))
            ReDim TeamID(i)(MaxCount)

            ' For each team, TeamID stores the smallest ＩＤ among this batter's rows with that
            ' team, the row where the batter first appears for it.
            For j = 0 To MaxCount
                Sen = "SELECT MIN(ＩＤ) FROM 試合結果"
                Sen = Sen & " WHERE 打者= '" & CheckQuot(Player(i)) & "'"
                Sen = Sen & " AND チーム = @Team"
                SCmd1 = New SqlClient.SqlCommand(Sen, SCn1)
                SCmd1.Parameters.AddWithValue("@Team", Team(i)(j))
                Dr = SCmd1.ExecuteReader
                Do While Dr.Read
                    TeamID(i)(j) = Dr.Item(0)
                Loop

                Dr.Close()

            Next
            ' Sorts the team names by that first ＩＤ ascending, moving Team(i) entries together
            ' with their TeamID(i) keys so the pairs stay aligned.
            Array.Sort(TeamID(i), Team(i))
            MainMenu.pBar1.PerformStep()
        Next
        SCn1.Close()

        '逆順に直す
        For i = 0 To 2000
            If Player(i) = "" Then Exit For
            MaxCount = UBound(Team(i))
            ' Swaps entries from both ends toward the middle to turn the ascending order into
            ' descending, so Team(i)(0) is the team with the highest first ＩＤ. With MaxCount 3,
            ' pairs (0,3) and (1,2) are swapped and j=2 exits; with MaxCount 2, only (0,2) is
            ' swapped and the middle stays.
            If MaxCount > 0 Then
                For j = 0 To MaxCount
                    If j = MaxCount - j Or j > Int(MaxCount / 2) Then Exit For
                    tmpInt2 = CInt(TeamID(i)(j))
                    tmpSTR = CStr(Team(i)(j))
                    TeamID(i)(j) = TeamID(i)(MaxCount - j)
                    Team(i)(j) = Team(i)(MaxCount - j)
                    TeamID(i)(MaxCount - j) = tmpInt2
                    Team(i)(MaxCount - j) = tmpSTR
                Next
            End If
        Next


        '試合数カウント
        ReDim SenK(2600)
        ReDim GoK(2600)
        ' Reads the first- and second-batting team of each scheduled game into SenK and GoK (up to
        ' 2601 rows) and hands them to GameCountSum with the last used index.
        Sen = "SELECT 先攻Team,後攻Team FROM 試合日程"
        SCmd1 = New SqlClient.SqlCommand(Sen, SCn1)
        SCn1.Open()
        Dr = SCmd1.ExecuteReader
        i = 0
        Do While Dr.Read
            SenK(i) = Dr.Item(0)
            GoK(i) = Dr.Item(1)
            i = i + 1
        Loop
        SCn1.Close()

        MaxCount = i - 1

        GameCountSum(SenK, GoK, MaxCount)
        Erase SenK
        Erase GoK


        '各データの計算
        SCn1.Open()
        ReDim GameSu(2000)
        For i = 0 To MaxID
            Sen = "SELECT 打種,結果,盗塁,自死,打点,得点,日付,試合ＩＤ,球場,守備 FROM 試合結果 "
            Sen = Sen & " WHERE "
            Sen = Sen & " 打者 = '" & CheckQuot(Player(i)) & "'"
            SCmd1 = New SqlClient.SqlCommand(Sen, SCn1)
            Dr = SCmd1.ExecuteReader
            j = 0

            ' Zeroes the counters listed here in all ten position columns before this batter's
            ' rows are tallied.
            For ii = 0 To 9
                Tourui(i, ii) = 0
                TouruiSi(i, ii) = 0
                RBI(i, ii) = 0
                Tokuten(i, ii) = 0
                Dasuu(i, ii) = 0
                Hits(i, ii) = 0
                Niruida(i, ii) = 0
                Sanruida(i, ii) = 0
                Honruida(i, ii) = 0
                Sansin(i, ii) = 0
                Sikyuu(i, ii) = 0
            Next

            ii = 0
            tmpInt3 = 0
            tmpStr2 = "XXXX" '試合日付
            tmpStr3 = "YYYY" '試合ID
            tmpPark = "ZZZZ" '球場
            GameSu(i) = 0
            Do While Dr.Read
                '守備位置
                If Dr.Item(9) = "１塁" Then ii = 0
                If Dr.Item(9) = "２塁" Then ii = 1
                If Dr.Item(9) = "３塁" Then ii = 2
                If Dr.Item(9) = "遊撃" Then ii = 3
                If Dr.Item(9) = "右翼" Then ii = 4
                If Dr.Item(9) = "中堅" Then ii = 5
                If Dr.Item(9) = "左翼" Then ii = 6
                If Dr.Item(9) = "捕手" Then ii = 7
                If Dr.Item(9) = "指名" Then ii = 8
                If Dr.Item(9) = "投手" Or Dr.Item(9) = "先発" Or Dr.Item(9) = "救援" Then ii = 9

                tmpOUTCOME = Dr.Item(0) '打種
                tmpOutCome2 = Dr.Item(1) '結果

                '盗塁判定
                tmpInt2 = Dr.Item(2)
                ' A 盗塁 value above 1 adds one steal, and 6, 10 or 12 add a second; 14 adds two
                ' more. So 2 adds 1, 6 adds 2, 14 adds 3, and 0 or 1 add nothing.
                If tmpInt2 > 1 Then Tourui(i, ii) = Tourui(i, ii) + 1
                If tmpInt2 = 6 Or tmpInt2 = 10 Or tmpInt2 = 12 Then Tourui(i, ii) = Tourui(i, ii) + 1
                If tmpInt2 = 14 Then Tourui(i, ii) = Tourui(i, ii) + 2
                ' A 自死 value below -1 counts as one caught stealing.
                tmpID = Dr.Item(3)
                If tmpID < -1 Then TouruiSi(i, ii) = TouruiSi(i, ii) + 1

                ' RBI adds the 打点 value itself, while runs add one per row whose 得点 is positive,
                ' whatever its size.
                RBI(i, ii) = RBI(i, ii) + Dr.Item(4)
                tmpInt2 = Dr.Item(5)
                If tmpInt2 > 0 Then Tokuten(i, ii) = Tokuten(i, ii) + 1

                '打数
                If tmpOutCome2 = "安打" Or tmpOutCome2 = "２塁打" Or tmpOutCome2 = "３塁打" Or tmpOutCome2 = "本塁打" Or tmpOutCome2 = "三振" Or tmpOutCome2 = "アウト" Or tmpOutCome2 = "併殺" Or tmpOutCome2 = "野選" Or tmpOutCome2 = "振逃げ" Or tmpOutCome2 = "敵失出" Or tmpOutCome2 = "三重殺" Then
                    ' Listed results count as an at-bat, but the next line takes it back for 犠打
                    ' and 犠飛, so sacrifices add 0 at-bats and are tallied in Gida and Gihi
                    ' instead.
                    Dasuu(i, ii) = Dasuu(i, ii) + 1
                    '犠打／犠飛は打数に含まない
                    If tmpOUTCOME = "犠打" Or tmpOUTCOME = "犠飛" Then Dasuu(i, ii) = Dasuu(i, ii) - 1
                End If
                If tmpOUTCOME = "犠打" Then Gida(i, ii) = Gida(i, ii) + 1
                If tmpOUTCOME = "犠飛" Then Gihi(i, ii) = Gihi(i, ii) + 1
                '安打
                If tmpOutCome2 = "安打" Or tmpOutCome2 = "２塁打" Or tmpOutCome2 = "３塁打" Or tmpOutCome2 = "本塁打" Then Hits(i, ii) = Hits(i, ii) + 1
                If tmpOutCome2 = "２塁打" Then Niruida(i, ii) = Niruida(i, ii) + 1
                If tmpOutCome2 = "３塁打" Then Sanruida(i, ii) = Sanruida(i, ii) + 1
                If tmpOutCome2 = "本塁打" Then Honruida(i, ii) = Honruida(i, ii) + 1
                '三振
                If tmpOutCome2 = "三振" Or tmpOutCome2 = "振逃げ" Then Sansin(i, ii) = Sansin(i, ii) + 1
                '四球
                If tmpOUTCOME = "死球" Or tmpOUTCOME = "四球" Or tmpOUTCOME = "敬遠" Then Sikyuu(i, ii) = Sikyuu(i, ii) + 1
                '死球
                If tmpOUTCOME = "死球" Then HitByP(i, ii) = HitByP(i, ii) + 1

                '敬遠
                If tmpOUTCOME = "敬遠" Or tmpOutCome2 = "敬遠" Then Keien(i, ii) = Keien(i, ii) + 1
                '凡打
                If tmpOUTCOME = "ゴロ" Then Grounded(i, ii) = Grounded(i, ii) + 1
                ' Both the full-width and half-width katakana spellings of フライ count as fly outs.
                If tmpOUTCOME = "フライ" Or tmpOUTCOME = "ﾌﾗｲ" Then Flied(i, ii) = Flied(i, ii) + 1
                '併殺
                If tmpOutCome2 = "併殺" Or tmpOutCome2 = "三重殺" Then DoubleP(i, ii) = DoubleP(i, ii) + 1


                '独自試合数取得
                If Not (Dr.Item(6) = tmpStr2 And Dr.Item(7) = tmpStr3 And Dr.Item(8) = tmpPark) Then
                    ' Reached when date, game ID or park differs from the previous row; the
                    ' XXXX/YYYY/ZZZZ starting values make the first row count. Rows A,A,B give 2
                    ' games.
                    tmpStr2 = CStr(Dr.Item(6))
                    tmpStr3 = CStr(Dr.Item(7))
                    tmpPark = CStr(Dr.Item(8))
                    tmpInt3 = tmpInt3 + 1
                End If
                j = j + 1
            Loop
            Dr.Close()

            ' GameSu holds this distinct-game count for the batter, separate from the
            ' schedule-based count given to GameCountSum.
            GameSu(i) = tmpInt3
            MainMenu.pBar1.PerformStep()
        Next
        SCn1.Close()
    End Sub

    '守備位置の数値を返す
    Private Function DefsIndexSearch(ByVal val As String) As Integer
        ' Returns 1–12 for the known position names and 0 for anything else. Values 1–10 equal
        ' DataSyuushu's column index plus one, and 11 and 12 stand for the infield and outfield
        ' groups that WriteList handles as indexes 10 and 11.
        Dim tmpID As Integer
        tmpID = 0
        If val = "１塁" Then tmpID = 1
        If val = "２塁" Then tmpID = 2
        If val = "３塁" Then tmpID = 3
        If val = "遊撃" Then tmpID = 4
        If val = "右翼" Then tmpID = 5
        If val = "中堅" Then tmpID = 6
        If val = "左翼" Then tmpID = 7
        If val = "捕手" Then tmpID = 8
        If val = "指名" Then tmpID = 9
        If val = "投手" Then tmpID = 10
        If val = "内野" Then tmpID = 11
        If val = "外野" Then tmpID = 12
        DefsIndexSearch = tmpID
    End Function

    '選手の計算されたデータを集計する
    Private Function DataSum(ByVal id As Integer, ByVal a(,) As Integer) As Integer
        ' Adds row id across position columns 0–9, giving the batter's total over all positions; a
        ' must have at least ten columns in its second dimension.
        Dim tmpInt2, tmpInt3 As Integer
        Dim ii As Integer
        tmpInt2 = 0 : tmpInt3 = 0
        For ii = 0 To 9
            tmpInt3 = tmpInt3 + a(id, ii)
        Next
        tmpInt2 = tmpInt3
        DataSum = tmpInt2
    End Function

    ''' <summary>
    ''' Rebuilds the grid from the arrays filled by DataSyuushu, one row per batter who passes the
    ''' filters, then sorts the rows and numbers them.
    ''' </summary>
    Private Sub WriteList()
        Dim tmpInt As Integer
        Dim tmpDasu As Integer
        Dim tmpBoolean As Boolean
        Dim i, j, MaxCount As Integer
        Dim tmpSTR As String      '臨時文字列
        Dim tmpTeam As String
        Dim tmpDasuu As Integer
        Dim tmpHitByP As Integer
        Dim tmpHitV As Decimal
        Dim tmpRunAgainrV As Decimal
        Dim tmpIndex As Integer

        Dim tmpGihiDa As Integer
        Dim tmpTOKUTEN As Integer
        Dim tmpGIDA As Integer
        Dim tmpHITS As Integer
        Dim tmpNIRUIDA As Integer
        Dim tmpSANRUIDA As Integer
        Dim tmpHONRUIDA As Integer
        Dim tmpRBI As Integer
        Dim tmpTOURUI As Integer
        Dim tmpTOURUISI As Integer
        Dim tmpSIKYUU As Integer
        Dim tmpSANSIN As Integer

        i = 0

        '一覧消し
        MaxCount = DataGridView1.Rows.Count - 1
        ' Removes every row except the last, working from the bottom up so the indexes of rows not
        ' yet removed do not shift.
        If MaxCount > 0 Then
            For j = MaxCount - 1 To 0 Step -1
                DataGridView1.Rows.RemoveAt(j)
            Next
        End If

        '------------------
        '　打者一覧作成　
        '------------------
        '成績抽出制限値
        tmpSTR = League_cmb.Text
        ' League_cmb and Team_cmb are read once; which one applies depends on TeamFilter.
        tmpTeam = Team_cmb.Text
        tmpBoolean = False
        tmpDasu = 0
        tmpDasuu = 0
        tmpHITS = 0
        tmpTOKUTEN = 0
        tmpNIRUIDA = 0
        tmpSANRUIDA = 0
        For j = 0 To MaxID
            '打者抽出条件の選出
            If TeamFilter = "Le" Then
                ' With TeamFilter "Le", "MLB" admits every batter. Other leagues, and team mode,
                ' test only Team(j)(0), the team with the highest first ＩＤ.
                If tmpSTR = "MLB" Then
                    tmpBoolean = True
                Else
                    tmpBoolean = LeagueDistinct(tmpSTR, Team(j)(0))
                End If
            Else
                tmpBoolean = TeamDistinct(tmpTeam, Team(j)(0))
            End If

            '打数
            If RegBatCount.Checked = False Then
                ' When the qualifying box is unchecked, the minimum plate appearances come from
                ' Daseki_n, whose text must convert with CInt.
                tmpDasu = CInt(Daseki_n.Text)
            Else
                ' Otherwise the minimum is 3.1 per game of the batter's team, rounded by CInt: 162
                ' games gives 502.2, which becomes 502.
                tmpDasu = CInt(GameCountSearch(Team(j)(0)) * 3.1)
            End If

            '項目ごとの集計
            If Defens_cmb.Text = "" Or Defens_cmb.SelectedIndex = 0 Then
                ' No position or the first combo entry means totals over all ten position columns.
                tmpDasuu = DataSum(j, Dasuu)
                tmpTOKUTEN = DataSum(j, Tokuten)
                tmpHITS = DataSum(j, Hits)
                tmpNIRUIDA = DataSum(j, Niruida)
                tmpSANRUIDA = DataSum(j, Sanruida)
                tmpHONRUIDA = DataSum(j, Honruida)
                tmpRBI = DataSum(j, RBI)
                tmpTOURUI = DataSum(j, Tourui)
                tmpTOURUISI = DataSum(j, TouruiSi)
                tmpSIKYUU = DataSum(j, Sikyuu)
                tmpSANSIN = DataSum(j, Sansin)
                tmpGIDA = DataSum(j, Gida)
                tmpGihiDa = DataSum(j, Gihi)
                tmpHitByP = DataSum(j, HitByP)
            Else
                ' Combo index minus one selects a column: 0–9 are single positions, 10 is the
                ' infield group and 11 the outfield group, matching DefsIndexSearch minus one.
                tmpIndex = Defens_cmb.SelectedIndex - 1
                If tmpIndex = 10 Then '内野
                    ' Infield sums columns 0–3 (first, second, third, shortstop); catcher,
                    ' designated hitter and pitcher columns are not included.
                    tmpDasuu = Dasuu(j, 0) + Dasuu(j, 1) + Dasuu(j, 2) + Dasuu(j, 3)
                    tmpTOKUTEN = Tokuten(j, 0) + Tokuten(j, 1) + Tokuten(j, 2) + Tokuten(j, 3)
                    tmpHITS = Hits(j, 0) + Hits(j, 1) + Hits(j, 2) + Hits(j, 3)
                    tmpNIRUIDA = Niruida(j, 0) + Niruida(j, 1) + Niruida(j, 2) + Niruida(j, 3)
                    tmpSANRUIDA = Sanruida(j, 0) + Sanruida(j, 1) + Sanruida(j, 2) + Sanruida(j, 3)
                    tmpHONRUIDA = Honruida(j, 0) + Honruida(j, 1) + Honruida(j, 2) + Honruida(j, 3)
                    tmpRBI = RBI(j, 0) + RBI(j, 1) + RBI(j, 2) + RBI(j, 3)
                    tmpTOURUI = Tourui(j, 0) + Tourui(j, 1) + Tourui(j, 2) + Tourui(j, 3)
                    tmpTOURUISI = TouruiSi(j, 0) + TouruiSi(j, 1) + TouruiSi(j, 2) + TouruiSi(j, 3)
                    tmpSIKYUU = Sikyuu(j, 0) + Sikyuu(j, 1) + Sikyuu(j, 2) + Sikyuu(j, 3)
                    tmpSANSIN = Sansin(j, 0) + Sansin(j, 1) + Sansin(j, 2) + Sansin(j, 3)
                    tmpGIDA = Gida(j, 0) + Gida(j, 1) + Gida(j, 2) + Gida(j, 3)
                    tmpGihiDa = Gihi(j, 0) + Gihi(j, 1) + Gihi(j, 2) + Gihi(j, 3)
                    tmpHitByP = HitByP(j, 0) + HitByP(j, 1) + HitByP(j, 2) + HitByP(j, 3)
                ElseIf tmpIndex = 11 Then '外野
                    ' Outfield sums columns 4–6 (right, center, left).
                    tmpDasuu = Dasuu(j, 4) + Dasuu(j, 5) + Dasuu(j, 6)
                    tmpTOKUTEN = Tokuten(j, 4) + Tokuten(j, 5) + Tokuten(j, 6)
                    tmpHITS = Hits(j, 4) + Hits(j, 5) + Hits(j, 6)
                    tmpNIRUIDA = Niruida(j, 4) + Niruida(j, 5) + Niruida(j, 6)
                    tmpSANRUIDA = Sanruida(j, 4) + Sanruida(j, 5) + Sanruida(j, 6)
                    tmpHONRUIDA = Honruida(j, 4) + Honruida(j, 5) + Honruida(j, 6)
                    tmpRBI = RBI(j, 4) + RBI(j, 5) + RBI(j, 6)
                    tmpTOURUI = Tourui(j, 4) + Tourui(j, 5) + Tourui(j, 6)
                    tmpTOURUISI = TouruiSi(j, 4) + TouruiSi(j, 5) + TouruiSi(j, 6)
                    tmpSIKYUU = Sikyuu(j, 4) + Sikyuu(j, 5) + Sikyuu(j, 6)
                    tmpSANSIN = Sansin(j, 4) + Sansin(j, 5) + Sansin(j, 6)
                    tmpGIDA = Gida(j, 4) + Gida(j, 5) + Gida(j, 6)
                    tmpGihiDa = Gihi(j, 4) + Gihi(j, 5) + Gihi(j, 6)
                    tmpHitByP = HitByP(j, 4) + HitByP(j, 5) + HitByP(j, 6)
                Else
                    ' A single position uses just its own column.
                    tmpDasuu = Dasuu(j, tmpIndex)
                    tmpTOKUTEN = Tokuten(j, tmpIndex)
                    tmpHITS = Hits(j, tmpIndex)
                    tmpNIRUIDA = Niruida(j, tmpIndex)
                    tmpSANRUIDA = Sanruida(j, tmpIndex)
                    tmpHONRUIDA = Honruida(j, tmpIndex)
                    tmpRBI = RBI(j, tmpIndex)
                    tmpTOURUI = Tourui(j, tmpIndex)
                    tmpTOURUISI = TouruiSi(j, tmpIndex)
                    tmpSIKYUU = Sikyuu(j, tmpIndex)
                    tmpSANSIN = Sansin(j, tmpIndex)
                    tmpGIDA = Gida(j, tmpIndex)
                    tmpGihiDa = Gihi(j, tmpIndex)
                    tmpHitByP = HitByP(j, tmpIndex)
                End If
            End If

            ' Plate appearances are at-bats plus Sikyuu (walks, hit-by-pitch and intentional walks
            ' together) plus sacrifice bunts and flies. A batter is listed only if that total is
            ' positive, meets the minimum and the league or team test passed.
            If (tmpDasuu + tmpSIKYUU + tmpGIDA + tmpGihiDa) >= tmpDasu And tmpBoolean = True And (tmpDasuu + tmpSIKYUU + tmpGIDA + tmpGihiDa) > 0 Then

                DataGridView1.Rows.Add()
                ' i counts rows written so far and serves as the grid row index, which works
                ' because the earlier clearing leaves new rows starting at index 0.
                DataGridView1.Item(1, i).Value = Player(j)
                DataGridView1.Item(2, i).Value = FullToShort(Team(j)(0))
                DataGridView1.Item(3, i).Value = tmpDasuu + tmpSIKYUU + tmpGIDA + tmpGihiDa
                DataGridView1.Item(4, i).Value = tmpDasuu
                DataGridView1.Item(5, i).Value = tmpTOKUTEN
                DataGridView1.Item(6, i).Value = tmpHITS
                DataGridView1.Item(7, i).Value = tmpNIRUIDA
                DataGridView1.Item(8, i).Value = tmpSANRUIDA
                DataGridView1.Item(9, i).Value = tmpHONRUIDA
                DataGridView1.Item(10, i).Value = tmpRBI
                DataGridView1.Item(11, i).Value = tmpTOURUI
                DataGridView1.Item(12, i).Value = tmpTOURUISI
                DataGridView1.Item(13, i).Value = tmpSIKYUU
                DataGridView1.Item(14, i).Value = tmpSANSIN
                tmpHitV = 0
                tmpRunAgainrV = 0
                ' Batting average is written only when there are at-bats; otherwise the cell is
                ' left blank.
                If tmpDasuu > 0 Then DataGridView1.Item(15, i).Value = Format(CDbl(tmpHITS) / CDbl(tmpDasuu), "0.000")
                If (tmpDasuu + tmpSIKYUU + tmpGihiDa) > 0 Then
                    ' On-base uses (hits + Sikyuu) / (at-bats + Sikyuu + sacrifice flies), so
                    ' hit-by-pitch counts through Sikyuu. 3 hits and 2 walks over 10 at-bats and 0
                    ' flies give 5/12 = 0.417.
                    tmpHitV = (tmpHITS + tmpSIKYUU) / (tmpDasuu + tmpSIKYUU + tmpGihiDa)
                    DataGridView1.Item(16, i).Value = Format(tmpHitV, "0.000")
                End If
                ' Slugging is total bases per at-bat, with hits counting 1 and extras adding 1, 2
                ' or 3. 10 at-bats with 3 hits including one double and one homer give
                ' (3+1+0+3)/10 = 0.700; it stays 0.000 with no at-bats.
                If tmpDasuu > 0 Then tmpRunAgainrV = (tmpHITS + tmpNIRUIDA + tmpSANRUIDA * 2 + tmpHONRUIDA * 3) / tmpDasuu
                DataGridView1.Item(17, i).Value = Format(tmpRunAgainrV, "0.000")
                ' OPS adds the two values, treating a missing on-base value as 0.
                DataGridView1.Item(18, i).Value = Format(tmpHitV + tmpRunAgainrV, "0.000")
                i = i + 1
            End If
        Next
        tmpInt = i - 1      'MAXｶｳﾝﾄｾｯﾄ
        ' Rows are sorted with a DataSorter built on the "BA" column, and column 0 then gets ranks
        ' 1 to i in the sorted order; with no rows listed, the loop does not run.
        DataGridView1.Sort(New DataSorter(DataGridView1.Columns("BA")))
        For j = 0 To tmpInt
            DataGridView1.Item(0, j).Value = j + 1
        Next

    End Sub

End Class
