' Handles lineup changes, play-row editing and saving for a form that records a baseball game play
' by play. Each side keeps, per batting slot 0–8, a history of players (sakiLine/atoLine) and
' positions (sakiDefs/atoDefs), with the current entry at that slot's sakiBatIndex/atoBatIndex.
' DefensSearch, PlayerSearch, PlayerSearch2 and LineReDisp read only that current entry. A
' defensive change calls DTypeSet to show the DefensChange dialog, applies the returned
' PlayLine/LineDefs to the history, and then refreshes the lineup combo. Plays live in
' DataGridView1, with the latest at index GameID - 2, and Button1 writes every row plus one
' schedule row to SQL Server before closing the form.
Imports System.Data.SqlClient

Partial Public Class InputData
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Totals columns 1–7 of DataGridView2 over the rows above the total row and writes them as a
    ''' blue TOTAL row. Every summed cell is added to an Int32 by implicit conversion, so each one
    ''' must hold a value that converts to a number.
    ''' </summary>
    Private Sub BoxScoreSum()

        Dim HitSum As Int32
        Dim BB_Sum As Int32
        Dim KB_Sum As Int32
        Dim SF_Sum As Int32
        Dim SH_Sum As Int32
        Dim RUN_Sum As Int32
        Dim RBI_Sum As Int32

        Dim i As Integer
        Dim j As Integer

        '-2は合計行、０スタートなのでさらに-1する
        i = DataGridView2.Rows.Count - 2
        ' Example: with Rows.Count = 10, i = 8, so rows 0–8 are summed and the totals go into row
        ' 9.
        For j = 0 To i
            HitSum = HitSum + DataGridView2(1, j).Value
            BB_Sum = BB_Sum + DataGridView2(2, j).Value
            KB_Sum = KB_Sum + DataGridView2(3, j).Value
            SF_Sum = SF_Sum + DataGridView2(4, j).Value
            SH_Sum = SH_Sum + DataGridView2(5, j).Value
            RUN_Sum = RUN_Sum + DataGridView2(6, j).Value
            RBI_Sum = RBI_Sum + DataGridView2(7, j).Value
        Next

        DataGridView2.Rows.Add()
        DataGridView2.Rows(i + 1).DefaultCellStyle.ForeColor = Color.Blue

        ' Totals are written into row i + 1, the row just after the last summed row.
        DataGridView2(0, i + 1).Value = "TOTAL"
        DataGridView2(1, i + 1).Value = HitSum
        DataGridView2(2, i + 1).Value = BB_Sum
        DataGridView2(3, i + 1).Value = KB_Sum
        DataGridView2(4, i + 1).Value = SF_Sum
        DataGridView2(5, i + 1).Value = SH_Sum
        DataGridView2(6, i + 1).Value = RUN_Sum
        DataGridView2(7, i + 1).Value = RBI_Sum

    End Sub

    'Hyouri表or裏  Daseki打順(1-9)  プレーヤー名
    Private Function DaidaIndexSearch(ByVal Hyouri As String, ByVal Daseki As Integer, ByVal Player As String) As Integer

        ' Returns the position of Player within the history of slot Daseki - 1, so Daseki must be
        ' 1–9. It returns 0 both for a match at the first entry and for no match. The top half
        ' matches by substring with InStr, so a name stored as "(代)" plus the player still
        ' matches. The bottom half needs exact equality.
        Dim ret As Integer = 0
        Dim i As Integer

        If Hyouri = "表" Then

            For i = 0 To sakiBatIndex(Daseki - 1)
                If (InStr(sakiLine(Daseki - 1, i), Player)) > 0 Then
                    ret = i
                    Exit For
                End If
            Next

        Else

            For i = 0 To atoBatIndex(Daseki - 1)
                If (atoLine(Daseki - 1, i)) = Player Then
                    ret = i
                    Exit For
                End If
            Next

        End If

        DaidaIndexSearch = ret

    End Function


    '代打の時の盗塁変更処理
    Private Sub BTypeSet(ByVal val As String)

        ' Builds the runner dialog for the current half from three sources: the base occupants in
        ' FirstMan/SecondMan/ThirdMan, up to five earlier batters of the same team taken from
        ' DataGridView1, and val as the target. It then shows the dialog modally.
        Dim objRsHH As RunnerSet

        Dim RCount As Integer = 0


        ' RCount counts the occupied bases, 0 to 3, and shifts every look-back below by that many
        ' rows.
        If ThirdMan <> "" Then
            RCount = RCount + 1
        End If
        If SecondMan <> "" Then
            RCount = RCount + 1
        End If
        If FirstMan <> "" Then
            RCount = RCount + 1
        End If

        objRsHH = New RunnerSet
        With objRsHH
            .Runner.FirstBase = FirstMan
            .Runner.SecondBase = SecondMan
            .Runner.ThirdBase = ThirdMan

            ' Each check walks further back from the latest play at GameID - 2, skipping RCount
            ' rows. A batter is copied from column 4 only when the row index is not negative and
            ' its team in column 1 equals the latest play's team. Example: GameID = 10 with two
            ' runners reads rows 6, 5, 4, 3 and 2 for Pre1Batter through Pre5Batter.
            If (GameID - 2 - RCount) > -1 Then

                If DataGridView1.Item(1, GameID - 2).Value = DataGridView1.Item(1, GameID - 2 - RCount).Value Then
                    .Runner.Pre1Batter = DataGridView1.Item(4, GameID - 2 - RCount).Value
                End If
            End If
            If (GameID - 3 - RCount) > -1 Then
                If DataGridView1.Item(1, GameID - 2).Value = DataGridView1.Item(1, GameID - 3 - RCount).Value Then
                    .Runner.Pre2Batter = DataGridView1.Item(4, GameID - 3 - RCount).Value
                End If
            End If
            If (GameID - 4 - RCount) > -1 Then
                If DataGridView1.Item(1, GameID - 2).Value = DataGridView1.Item(1, GameID - 4 - RCount).Value Then
                    .Runner.Pre3Batter = DataGridView1.Item(4, GameID - 4 - RCount).Value
                End If
            End If
            If (GameID - 5 - RCount) > -1 Then
                If DataGridView1.Item(1, GameID - 2).Value = DataGridView1.Item(1, GameID - 5 - RCount).Value Then
                    .Runner.Pre4Batter = DataGridView1.Item(4, GameID - 5 - RCount).Value
                End If
            End If
            If (GameID - 6 - RCount) > -1 Then
                If DataGridView1.Item(1, GameID - 2).Value = DataGridView1.Item(1, GameID - 6 - RCount).Value Then
                    .Runner.Pre5Batter = DataGridView1.Item(4, GameID - 6 - RCount).Value
                End If
            End If

            .Runner.Target = val

            ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
            ' explicitly.
            .ShowDialog(Me)
            .Dispose()
        End With

    End Sub


    '表の守備変更
    Private Sub SakiShubiHen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SakiShubiHen.Click

        ' Returns at once during the top half (表), so the top team's defense is edited only in the
        ' other half.
        If OmoteUra = "表" Then
            Exit Sub
        End If

        '守備登録チェック
        Dim a As String
        ' DTypeSet clears PlayLine and LineDefs before opening the dialog, so any non-empty
        ' PlayLine(j) afterwards was set while the dialog was open.
        a = DTypeSet("表")

        Dim i As Integer
        Dim j As Integer

        i = 0
        ' Changes are applied only when DefensMan.Result is "OK"; otherwise the lineup history
        ' stays as it was.
        If DefensMan.Result = "OK" Then

            If DefensMan.Result = "OK" Then
                For j = 0 To 8
                    '一致していないとき（選手が変更になるとき）
                    If PlayLine(j) <> "" Then
                        ' A different name pushes a new history entry for the slot, tagged "(代)",
                        ' with its new position. The same name only updates the position of the
                        ' current entry. Example: sakiBatIndex(2) = 0, sakiLine(2, 0) = "A" and
                        ' PlayLine(2) = "B" give sakiBatIndex(2) = 1 and sakiLine(2, 1) = "(代)B".
                        If sakiLine(j, sakiBatIndex(j)) <> PlayLine(j) Then
                            sakiBatIndex(j) += 1
                            sakiLine(j, sakiBatIndex(j)) = "(代)" & PlayLine(j)
                            sakiDefs(j, sakiBatIndex(j)) = LineDefs(j)
                        Else

                            '選手交代で無い時（同じ選手で守備だけ変える）
                            If sakiDefs(j, sakiBatIndex(j)) = LineDefs(j) Then

                            Else
                                'バグで守備だけセットされないとき
                                sakiDefs(j, sakiBatIndex(j)) = LineDefs(j)
                            End If
                        End If
                    End If
                Next
            End If

            ' Refreshes SakiLine_cmb so it lists the new current player of each slot.
            LineReDisp("表")

        End If

    End Sub


    '裏の守備変更
    Private Sub AtoShubiHen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AtoShubiHen.Click


        ' Mirrors SakiShubiHen_Click for the bottom team: it returns during the bottom half (裏)
        ' and applies the dialog's result to atoLine, atoDefs and atoBatIndex.
        If OmoteUra = "裏" Then
            Exit Sub
        End If

        '守備登録チェック
        Dim a As String
        a = DTypeSet("裏")

        Dim i As Integer
        Dim j As Integer

        If DefensMan.Result = "OK" Then

            For j = 0 To 8
                '一致していないとき（選手が変更になるとき）
                If PlayLine(j) <> "" Then
                    ' Same rule as the top side: a new name adds a "(代)" entry, and the same name
                    ' only updates its position.
                    If atoLine(j, atoBatIndex(j)) <> PlayLine(j) Then
                        atoBatIndex(j) += 1
                        atoLine(j, atoBatIndex(j)) = "(代)" & PlayLine(j)
                        atoDefs(j, atoBatIndex(j)) = LineDefs(j)
                    Else
                        '選手交代で無い時（同じ選手で守備だけ変える）
                        If atoDefs(j, atoBatIndex(j)) = LineDefs(j) Then

                        Else
                            'バグで守備だけセットされない場合
                            atoDefs(j, atoBatIndex(j)) = LineDefs(j)
                        End If

                    End If
                End If
            Next

            LineReDisp("裏")

        End If


    End Sub

    '代打・代走・守備交代処理
    Private Function DTypeSet(ByVal HyouRi As String) As Boolean

        ' The result stays False; callers read the outcome from DefensMan.Result, PlayLine and
        ' LineDefs instead.
        DTypeSet = False

        Dim i As Integer
        Dim j As Integer
        Dim k As Integer

        ' Fills a fresh DefensChange form with several inputs: the side's current fielder at each
        ' position, its pitcher and team database, and a copy of every slot's lineup history up to
        ' its current index. It then shows the form modally.
        Dim DefensChgFormWork As New DefensChange

        With DefensChgFormWork

            ' Position labels are full-width strings. They must match the stored sakiDefs/atoDefs
            ' values exactly, or DefensSearch returns "" for that position.
            .DefensMan.First = DefensSearch(HyouRi, "１塁")
            .DefensMan.Second = DefensSearch(HyouRi, "２塁")
            .DefensMan.Third = DefensSearch(HyouRi, "３塁")
            .DefensMan.ShortStop = DefensSearch(HyouRi, "遊撃")
            .DefensMan.Right = DefensSearch(HyouRi, "右翼")
            .DefensMan.Center = DefensSearch(HyouRi, "中堅")
            .DefensMan.Left = DefensSearch(HyouRi, "左翼")
            .DefensMan.Catcher = DefensSearch(HyouRi, "捕手")

            If HyouRi = "表" Then
                ' The pitcher comes from the side's pitcher combo text, not from the lineup
                ' arrays.
                .DefensMan.Pitcher = SakiPitch_cmb.Text
                .DefensMan.TeamDB = MDF
                For i = 0 To 8
                    DefensChgFormWork.LineIndex(i) = sakiBatIndex(i)
                    For j = 0 To sakiBatIndex(i)
                        DefensChgFormWork.PlayLine(i, j) = sakiLine(i, j)
                    Next
                Next
            Else
                .DefensMan.Pitcher = AtoPitch_cmb.Text
                .DefensMan.TeamDB = MDF2
                For i = 0 To 8
                    DefensChgFormWork.LineIndex(i) = atoBatIndex(i)
                    For k = 0 To atoBatIndex(i)
                        DefensChgFormWork.PlayLine(i, k) = atoLine(i, k)
                    Next
                Next
            End If

            .DefensMan.DeHitter = DefensSearch(HyouRi, "指名")

            .DefensMan.JobName = "代走"

            ' Clears entries 0–9 before the dialog opens, so values left from an earlier change
            ' cannot be applied again by the click handlers.
            For j = 0 To 9
                PlayLine(j) = ""
                LineDefs(j) = ""
            Next

            .ShowDialog(Me)
            .Dispose()
        End With

    End Function

    '現在の表裏、守備から選手名を返す（ない場合は""を返す）
    Private Function DefensSearch(ByVal val1 As String, ByVal val2 As String) As String

        ' Returns the current player of the first slot, 0–8, whose current position equals val2,
        ' or "" when none matches. val1 = "表" selects the top team; any other value selects the
        ' bottom team.
        Dim i As Integer
        Dim j As Integer

        DefensSearch = ""

        If val1 = "表" Then
            For i = 0 To 8
                If val2 = sakiDefs(i, sakiBatIndex(i)) Then
                    DefensSearch = sakiLine(i, sakiBatIndex(i))
                    Exit For
                End If
            Next
        Else

            For j = 0 To 8
                If val2 = atoDefs(j, atoBatIndex(j)) Then
                    DefensSearch = atoLine(j, atoBatIndex(j))
                    Exit For
                End If
            Next

        End If

    End Function

    ''' <summary>
    ''' Same search as DefensSearch, but returns the slot index 0–8 instead of the name, or -1 when
    ''' no slot's current position equals val2.
    ''' </summary>
    Private Function PlayerSearch(ByVal val1 As String, ByVal val2 As String) As Integer

        Dim i As Integer
        Dim j As Integer

        PlayerSearch = -1

        If val1 = "表" Then
            For i = 0 To 8
                If val2 = sakiDefs(i, sakiBatIndex(i)) Then
                    PlayerSearch = i
                    Exit For
                End If
            Next
        Else

            For j = 0 To 8
                If val2 = atoDefs(j, atoBatIndex(j)) Then
                    PlayerSearch = j
                    Exit For
                End If
            Next

        End If

    End Function

    ''' <summary>
    ''' Finds the slot whose current player equals val2 exactly, or returns -1. A name stored with
    ''' the "(代)" prefix matches only if val2 carries the prefix too.
    ''' </summary>
    Private Function PlayerSearch2(ByVal val1 As String, ByVal val2 As String) As Integer

        Dim i As Integer
        Dim j As Integer


        PlayerSearch2 = -1

        If val1 = "表" Then
            For i = 0 To 8
                If val2 = sakiLine(i, sakiBatIndex(i)) Then
                    PlayerSearch2 = i
                    Exit For
                End If
            Next
        Else

            For j = 0 To 8
                If val2 = atoLine(j, atoBatIndex(j)) Then
                    PlayerSearch2 = j
                    Exit For
                End If
            Next

        End If

    End Function

    ''' <summary>
    ''' After confirmation, takes a new ID block from 試合結果, inserts one 試合結果 row per grid row and
    ''' then one 試合日程 row, and closes the form.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Dim ret As Integer
        ret = MsgBox("これらのデータを保存しますか？BoxScoreでよく確認してください。", vbOKCancel)

        If ret = vbCancel Then
            Exit Sub
        End If

        Dim SQLstring, ConStr As String
        Dim cmd, cmd1 As SqlCommand
        Dim Gid As Long
        Dim rs As SqlDataReader
        Dim Myconnection As SqlConnection


        '**********************更新データの設定	******************

        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim DasekiT As String
        Dim K_Append As String

        ' MAX(ＩＤ) yields a single row. On an empty table the value is null, and it passes through
        ' gNVL with 0 as the fallback.
        SQLstring = "SELECT MAX(ＩＤ) FROM 試合結果"
        ConStr = gConnection
        Myconnection = New SqlConnection(ConStr)
        cmd = New SqlCommand(SQLstring, Myconnection)

        'SELECTデータを読み込むための読み込み用SqlDataReaderを用意
        Dim dr As SqlDataReader

        Myconnection.Open()

        'SELECT実行の場合、ExecuteReaderメソッドにより
        'SqlDataReaderオブジェクトを作成するのが最も効率的
        dr = cmd.ExecuteReader()

        'SqlDataReaderオブジェクトにより１行ずつデータを読み込む
        While dr.Read()
            Gid = gNVL(dr(0), 0)
        End While
        ' This connection is closed after the read and reopened below for the inserts.
        Myconnection.Close()

        ' Rounds the highest existing ID down to a multiple of 100 and adds 100, so each game
        ' starts a fresh block. Example: 12345 gives 12300 + 100 = 12400, 12400 gives 12500, and
        ' an empty table gives 100.
        Gid = (Int(Gid / 100) * 100) + 100

        Dim MaxGameID As Long

        ' Indexes 0 to MaxGameID cover every row of DataGridView1, so the loop inserts each one.
        MaxGameID = DataGridView1.Rows.Count - 1

        ' Sets the picker's text to yyyy/MM/dd, the form written to 日付 in both tables.
        DateTimePicker1.Format = DateTimePickerFormat.Custom
        DateTimePicker1.CustomFormat = "yyyy/MM/dd"

        ' Try/Finally closes the connection even if an insert throws. The inserts run without a
        ' transaction, so on a failure the rows already inserted stay, and the schedule row is not
        ' written.
        Myconnection.Open()
        Try

        Dim IdNo As Integer

        For IdNo = 0 To MaxGameID

            SQLstring = "INSERT INTO 試合結果"
            SQLstring = SQLstring & "(ＩＤ,日付,球場,試合ＩＤ,チーム,回,打順,打者,打種,結果,方向,盗塁,自死 ,打点,得点,一塁,二塁,三塁,ＬＯＢ,ＯＵＴ数,守備,投手) "
            SQLstring = SQLstring & "VALUES (@ID,@Hiduke,@Kyujo,@ShiaiID,@Team,@Kai,@Dajun,@Dasha,@Dashu,@Kekka,@Houkou,@Tourui,@Jishi,@Daten,@Tokuten,@Ichirui,@Nirui,@Sanrui,@LOB,@OutSu,@Shubi,@Toshu)"

            '更新コマンドを作成するためのSqlCommandオブジェクト（cmd）を用意する
            cmd = New SqlCommand(SQLstring, Myconnection)
            ' Each row's ID is Gid plus column 0, so Gid = 12400 with column 0 = 7 gives 12407.
            ' Column 0 values of 100 or more reach into the next game's block.
            cmd.Parameters.AddWithValue("@ID", Gid + DataGridView1(0, IdNo).Value)
            cmd.Parameters.AddWithValue("@Hiduke", DateTimePicker1.Text.ToString)
            cmd.Parameters.AddWithValue("@Kyujo", Stadium_cmb.Text)
            cmd.Parameters.AddWithValue("@ShiaiID", GameNo.Text)
            cmd.Parameters.AddWithValue("@Team", Convert.ToString(DataGridView1(1, IdNo).Value))    'チームを記録
            ' Str puts a leading space before non-negative numbers, so 3 is sent as " 3".
            cmd.Parameters.AddWithValue("@Kai", Str(DataGridView1(2, IdNo).Value))  '回番号を記録
            cmd.Parameters.AddWithValue("@Dajun", Str(DataGridView1(3, IdNo).Value))  '何番打者か
            DasekiT = DataGridView1(4, IdNo).Value

            ' Strips every "(代)" tag so the batter is stored under the plain name; an empty cell
            ' is sent as "" by If(DasekiT, "").
            If InStr(DasekiT, "(代)") > 0 Then
                DasekiT = Replace(DasekiT, "(代)", "", 1, -1)
            End If

            cmd.Parameters.AddWithValue("@Dasha", If(DasekiT, ""))  '選手の名前、(代)マークは消して記録

            cmd.Parameters.AddWithValue("@Dashu", Convert.ToString(DataGridView1(5, IdNo).Value))     '打撃スタイル
            cmd.Parameters.AddWithValue("@Kekka", Convert.ToString(DataGridView1(6, IdNo).Value))     '打撃結果
            cmd.Parameters.AddWithValue("@Houkou", Convert.ToString(DataGridView1(7, IdNo).Value))    '方向
            ' Non-numeric or empty stolen-base cells are saved as 0.
            If IsNumeric(DataGridView1(8, IdNo).Value) Then
                k = DataGridView1(8, IdNo).Value
            Else
                k = 0
            End If

            cmd.Parameters.AddWithValue("@Tourui", Str(k))
            cmd.Parameters.AddWithValue("@Jishi", Str(rNVL(DataGridView1(9, IdNo).Value, 0)))
            cmd.Parameters.AddWithValue("@Daten", Str(rNVL(DataGridView1(10, IdNo).Value, 0)))
            cmd.Parameters.AddWithValue("@Tokuten", Str(rNVL(DataGridView1(11, IdNo).Value, 0)))
            cmd.Parameters.AddWithValue("@Ichirui", Str(rNVL(DataGridView1(12, IdNo).Value, 0)))
            cmd.Parameters.AddWithValue("@Nirui", Str(rNVL(DataGridView1(13, IdNo).Value, 0)))
            cmd.Parameters.AddWithValue("@Sanrui", Str(rNVL(DataGridView1(14, IdNo).Value, 0)))
            cmd.Parameters.AddWithValue("@LOB", Str(rNVL(DataGridView1(15, IdNo).Value, 0)))
            cmd.Parameters.AddWithValue("@OutSu", Convert.ToString(DataGridView1(16, IdNo).Value))
            cmd.Parameters.AddWithValue("@Shubi", Convert.ToString(DataGridView1(17, IdNo).Value))

            ' Removes only the first handedness tag found, checked in the order (右), (左), (両), so
            ' the pitcher is stored by name.
            K_Append = DataGridView1(18, IdNo).Value
            If InStr(K_Append, "(右)") > 0 Then
                K_Append = Replace(K_Append, "(右)", "", 1, -1)
            Else
                If InStr(K_Append, "(左)") > 0 Then
                    K_Append = Replace(K_Append, "(左)", "", 1, -1)
                Else
                    If InStr(K_Append, "(両)") > 0 Then
                        K_Append = Replace(K_Append, "(両)", "", 1, -1)
                    End If
                End If
            End If

            cmd.Parameters.AddWithValue("@Toshu", If(K_Append, ""))

            cmd.ExecuteNonQuery()

        Next

        '-------- 試合日程とスターティングメンバーへの書き込み-----------
        SQLstring = "INSERT INTO 試合日程"
        SQLstring = SQLstring & "(日付,試合ＩＤ,球場,先攻Team,後攻Team,先攻得点,後攻得点,開始ＩＤ,終了ＩＤ) "
        SQLstring = SQLstring & "VALUES ("
        SQLstring = SQLstring & "@Hiduke,@ShiaiID,@Kyujo,@SakiTeam,@AtoTeam,@SakiTen,@AtoTen,@StartID,@EndID)"

        '更新コマンドを作成するためのSqlCommandオブジェクト（cmd）を用意する
        cmd1 = New SqlCommand(SQLstring, Myconnection)
        cmd1.Parameters.AddWithValue("@Hiduke", DateTimePicker1.Text.ToString)
        cmd1.Parameters.AddWithValue("@ShiaiID", GameNo.Text)
        cmd1.Parameters.AddWithValue("@Kyujo", Stadium_cmb.Text)
        cmd1.Parameters.AddWithValue("@SakiTeam", SakiBat_cmb.Text)
        cmd1.Parameters.AddWithValue("@AtoTeam", AtoBat_cmb.Text)
        cmd1.Parameters.AddWithValue("@SakiTen", sakiTen.Text.ToString)
        cmd1.Parameters.AddWithValue("@AtoTen", atoTen.Text.ToString)
        ' StartID and EndID span Gid + 1 to Gid + MaxGameID + 1. These equal the inserted row IDs
        ' when column 0 numbers the rows 1, 2, 3… in order.
        cmd1.Parameters.AddWithValue("@StartID", Gid + 1)
        cmd1.Parameters.AddWithValue("@EndID", Gid + MaxGameID + 1)
        cmd1.ExecuteNonQuery()
        Finally
        Myconnection.Close()
        End Try

        ' Reached only when every insert succeeded, since an exception leaves through the Finally
        ' block.
        MyBase.Close()

    End Sub

    ''' <summary>
    ''' Non-numeric text is cleared. Setting "" raises TextChanged once more, but "" is again
    ''' non-numeric and the text does not change, so no further event follows. Numeric text is
    ''' copied to OutCounts.
    ''' </summary>
    Private Sub OutCount_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OutCount.TextChanged

        '数字が入力されていなかったらセットしない
        If IsNumeric(OutCount.Text) = False Then
            OutCount.Text = ""
        Else
            OutCounts = OutCount.Text
        End If


    End Sub

    ''' <summary>
    ''' Keeps sakiTen either numeric or empty, since its text is saved as the top team's score.
    ''' </summary>
    Private Sub sakiTen_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sakiTen.TextChanged

        '数字が入力されていなかったらセットしない
        If IsNumeric(sakiTen.Text) = False Then
            sakiTen.Text = ""
        Else

        End If

    End Sub


    ''' <summary>
    ''' Same rule for atoTen, whose text is saved as the bottom team's score.
    ''' </summary>
    Private Sub atoTen_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles atoTen.TextChanged

        '数字が入力されていなかったらセットしない
        If IsNumeric(atoTen.Text) = False Then
            atoTen.Text = ""
        Else

        End If

    End Sub

    Private Sub RBI_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBI.SelectedIndexChanged

    End Sub

    Private Sub Run__CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Run_.CheckedChanged

    End Sub

    Private Sub Defens_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Defens.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Backspace or Delete empties the current cell, except in column 0, whose value is added to
    ''' Gid to form each row's ID on save.
    ''' </summary>
    Private Sub DataGridView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyDown

        Dim regYear, regMonth, regDate As Long

        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Then
            regYear = DataGridView1.CurrentCell.RowIndex

            If DataGridView1.CurrentCell.ColumnIndex = 0 Then
                Exit Sub
            End If

            DataGridView1.CurrentCell.Value = ""
        End If

    End Sub

    ''' <summary>
    ''' After confirmation, deletes the latest play at row GameID - 2 and rewinds the batting order
    ''' and inning to that play.
    ''' </summary>
    Private Sub RowDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RowDelete.Click

        Dim ret As Integer

        ret = MsgBox("最終行を削除しますか？", MsgBoxStyle.YesNo)
        If ret = vbNo Then
            Exit Sub
        End If

        '0行しかない時は削除できない
        If DataGridView1.Rows.Count < 2 Then
            Exit Sub
        End If

        Dim teamA As Object
        Dim roundA As Integer

        teamA = DataGridView1.Item(1, GameID - 2).Value
        roundA = DataGridView1.Item(2, GameID - 2).Value

        ' The deleted row's team decides which batting order steps back, and any team other than
        ' SakiBat_cmb.Text counts as the bottom team. The order wraps from 1 to 9: SakiDaseki = 1
        ' becomes 0 and then 9.
        If teamA = SakiBat_cmb.Text Then

            SakiDaseki = SakiDaseki - 1
            If SakiDaseki = 0 Then
                SakiDaseki = 9
            End If
            LineNo.Text = SakiDaseki

        Else

            AtoDaseki = AtoDaseki - 1
            If AtoDaseki = 0 Then
                AtoDaseki = 9
            End If
            LineNo.Text = AtoDaseki

        End If


        DataGridView1.Rows.RemoveAt(GameID - 2)

        ' Decrementing GameID makes GameID - 2 point one row earlier, matching the removed row.
        GameID = GameID - 1

        Round.Text = roundA
        Rounds = roundA

        ' Outs are not recomputed, so the user is asked to correct the out count and focus moves
        ' to OutCount.
        MsgBox("アウト数を正しく修正してください。")
        OutCount.Focus()

    End Sub


    Private Sub Label9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label9.Click

    End Sub


    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ' Opens DejaInputCheck modally with WORK set to "KAKUNIN", then disposes it.
        With DejaInputCheck
            .WORK = "KAKUNIN"
            .ShowDialog(Me)
            .Dispose()
        End With
    End Sub

    Private Sub Label19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label19.Click

        ' Shows the help form with WORK = "INPUT" and disposes it after it closes.
        Dim ah As New ShowHelp

        With ah
            .WORK = "INPUT"
            .ShowDialog(Me)
            .Dispose()
        End With

    End Sub

    ''' <summary>
    ''' Copies each slot's current player into the side's lineup combo, so the combo index equals
    ''' the slot index. Items are added while the combo holds fewer than nine and replaced in place
    ''' after that. The method returns with no change while slot 0 has an empty first entry.
    ''' </summary>
    Private Sub LineReDisp(ByVal val As String)

        Dim i As Integer

        If val = "表" Then
            If sakiLine(0, 0) = "" Then
                Exit Sub
            End If
            For i = 0 To 8
                If SakiLine_cmb.Items.Count < (i + 1) Then
                    SakiLine_cmb.Items.Add(sakiLine(i, sakiBatIndex(i)))
                Else
                    SakiLine_cmb.Items(i) = sakiLine(i, sakiBatIndex(i))
                End If
            Next
        Else
            If atoLine(0, 0) = "" Then
                Exit Sub
            End If

            For i = 0 To 8
                If AtoLine_cmb.Items.Count < (i + 1) Then
                    AtoLine_cmb.Items.Add(atoLine(i, atoBatIndex(i)))
                Else
                    AtoLine_cmb.Items(i) = atoLine(i, atoBatIndex(i))
                End If
            Next
        End If

    End Sub

End Class
