' Turns the English play-by-play lines in rTest into one row per plate appearance, holding batter,
' batting-order slot, position code, and Japanese result and batting-style labels.
' AnalyzePlayByPlay walks rTest top to bottom and keeps OmoteUra (top or bottom half) across
' lines. For each line it calls DajunDashaSearch to find the batter in the lineup table of that
' half and DefArrange to trim the position code. When a slot has to be inferred, it calls
' NormalizeLine to shift the lineup table. rLnID records, for each rTest line, the row it produced
' or the marker 999 when the line was not counted. A line holding both a result and a "ran for"
' clause is split in rTest, and MaxLn grows by one.
Partial Public Class AutoCollection
    Inherits Form

    '先攻側配列
    '後攻側配列
    Private Sub AnalyzePlayByPlay()
        ' Receives the slot found by DajunDashaSearch: 0 to 8 on a match, 9 when its loop runs to
        ' the end without one, and 10 when the batter name is rebuilt from the line's first two
        ' words below.
        Dim dajunID As Integer = 0
        Dim xID As Integer = 0
        ' Next output row; it only advances when a line is accepted, so a rejected line leaves its
        ' row to be overwritten by the next line.
        Dim lnID As Integer = 0
        Dim defs As String = ""
        Dim atoName As String = ""
        Dim linecode As Integer = 0
        Dim linecode1 As Integer = 0
        Dim txt As String = ""
        Dim flgBreak As Boolean = False
        ' Each call resizes the output arrays to rows 0 to 200 without Preserve, so rows from a
        ' previous call are gone.
        ReDim Result(200)
        ReDim Batting(200)
        ReDim Batter(200)
        ReDim Dajun(200)
        ReDim Defens(200)
        ReDim Direct(200)

        ' Reading stops at the first empty line; rTest can grow inside the loop when a
        ' pinch-runner clause is split out, and the split-off part is read on the next pass.
        For Ln = 0 To 300
            If rTest(Ln) = "" Then
                Exit For
            End If
            ' Cleared per line because a rejected line does not advance lnID, so the next line
            ' writes into the same row.
            Batting(lnID) = ""
            Result(lnID) = ""
            ' OmoteUra keeps its value for all following lines; the header line itself is never
            ' counted.
            If InStr(rTest(Ln), "Top of") <> 0 Then
                OmoteUra = "表"
                flgBreak = True
            End If
            If InStr(rTest(Ln), "Bottom of") <> 0 Then
                OmoteUra = "裏"
                flgBreak = True
            End If
            ' First clause: up to the first comma, or up to an earlier period; with no comma the
            ' whole line is used even if it has a period. "Smith walked, Jones to second." gives
            ' "Smith walked," with the comma kept.
            linecode = InStr(rTest(Ln), ",")
            linecode1 = InStr(rTest(Ln), ".")
            If linecode1 > 0 And linecode > linecode1 Then   '曖昧な中黒文を除外
                linecode = linecode1
            End If
            If linecode = 0 Then
                linecode = Len(rTest(Ln))
            End If
            atoName = Mid(rTest(Ln), 1, linecode)
            If InStr(rTest(Ln), "pitching for") <> 0 Then
                flgBreak = True
            End If
            ' InStr gives a position and Not of a Boolean is 0 or -1, so this bitwise And is
            ' nonzero only when the phrase occurs and IsExistVerb0 returns False for the first
            ' clause.
            If InStr(rTest(Ln), " stole") And Not IsExistVerb0(atoName) Then
                flgBreak = True
            End If
            If InStr(rTest(Ln), "caught stealing") And Not IsExistVerb0(atoName) Then
                flgBreak = True
            End If
            If InStr(rTest(Ln), " hit for") <> 0 Then
                flgBreak = True
            End If
            If InStr(rTest(Ln), "indifference") <> 0 Then
                flgBreak = True
            End If
            If InStr(rTest(Ln), " relieved") <> 0 Then   '投手交代
                flgBreak = True
            End If
            If InStr(rTest(Ln), "wild pitch") And Not IsExistVerb0(atoName) Then   '暴投
                flgBreak = True
            End If
            ' A line for which IsExistVerb0 is False over its full text is also not counted.
            If Not IsExistVerb0(rTest(Ln)) Then
                flgBreak = True
            End If
            If flgBreak Then
            Else
                ' On a miss DajunDashaSearch returns "" and leaves defs empty, so Defens becomes
                ' "" as well.
                Batter(lnID) = DajunDashaSearch(Ln, dajunID, defs)
                If OmoteUra = "表" Then
                    Attack(lnID) = Senkou
                Else
                    Attack(lnID) = Koukou
                End If

                ' Fallback name from the first two space-separated words, each starting with A to
                ' Z (codes 65 to 90). "John Smith grounded out" gives "John Smith" with dajunID
                ' 10; if the first word starts otherwise, Batter stays empty.
                If Batter(lnID) = "" Then   '選手名正規化
                    txt = rTest(Ln)
                    linecode = InStr(txt, " ")
                    linecode1 = InStr(linecode + 1, txt, " ")
                    Dim lead As String = Mid(txt, 1, linecode - 1)
                    Dim lead1 As String = Mid(lead, 1, 1)
                    Dim tail As String = Mid(txt, linecode + 1, linecode1 - linecode - 1)
                    Dim tail1 As String = Mid(tail, 1, 1)
                    If Asc(lead1) > 64 And Asc(lead1) < 91 Then
                        If Asc(tail1) > 64 And Asc(tail1) < 91 Then
                            Batter(lnID) = lead & " " & tail
                            dajunID = 10
                        End If
                    Else
                        Batter(lnID) = ""
                    End If
                End If

                '■最終攻撃(輪番・打者名・Defens)
                Defens(lnID) = DefArrange(defs) 'Defs
                ' A lineup hit maps slots 0 to 8 to batting order 1 to 9. Slots 9 and 10 are
                ' inferred from the nearest earlier row of the same attacking side.
                If dajunID < 9 Then
                    Dajun(lnID) = dajunID + 1
                Else
                    Dim atk As String
                    If OmoteUra = "表" Then
                        atk = Senkou
                    Else
                        atk = Koukou
                    End If
                    For i As Integer = lnID - 1 To 0 Step -1
                        If Attack(i) = atk Then '同じサイド
                            ' A pinch runner takes the slot of the earlier batter whose name
                            ' appears in this line, scanning back from that row.
                            If InStr(rTest(Ln), "ran for") > 0 Then '代走
                                For k = i To 0 Step -1
                                    If InStr(rTest(Ln), Batter(k)) > 0 Then '代走
                                        Dajun(lnID) = Dajun(k)
                                        Exit For
                                    End If
                                Next
                            Else
                                ' Otherwise the slot follows the previous batter of this side.
                                ' After 9 it wraps: a previous Dajun of 9 gives 10, then 1.
                                Dajun(lnID) = Dajun(i) + 1
                                If Dajun(lnID) = 10 Then
                                    Dajun(lnID) = 1
                                End If

                                '輪番表を整備する
                                If OmoteUra = "表" Then
                                    ' The table is only completed while its ninth slot (row 8,
                                    ' column 0) is empty. NormalizeLine shifts rows down from this
                                    ' slot, and the batter then replaces the entry at that slot's
                                    ' current substitute index.
                                    If sakiLine(8, 0) = "" Then
                                        NormalizeLine(sakiLine, sakiBatIndex, Dajun(lnID) - 1)
                                        sakiLine(Dajun(lnID) - 1, sakiBatIndex(Dajun(lnID) - 1)) = Batter(lnID)
                                    End If
                                Else
                                    If atoLine(8, 0) = "" Then
                                        NormalizeLine(atoLine, atoBatIndex, Dajun(lnID) - 1)
                                        atoLine(Dajun(lnID) - 1, atoBatIndex(Dajun(lnID) - 1)) = Batter(lnID)
                                    End If
                                End If
                            End If
                            ' Only the nearest same-side row is used; when none exists, Dajun for
                            ' this row is left as it was.
                            Exit For
                        End If
                    Next
                End If

                ' A first clause without a verb per IsExistVerb0 gets the row discarded at the
                ' end, even though batter and slot were set above.
                If Not IsExistVerb0(atoName) Then
                    flgBreak = True
                Else
                    '■打席結果分析
                    xID = InStr(rTest(Ln), "struck out")
                    If xID > 0 Then
                        Result(lnID) = "三振"
                        ' "swinging" is only looked for after the strikeout phrase; without it the
                        ' strikeout is labelled 見逃し.
                        If InStr(xID, rTest(Ln), "swinging") <> 0 Then
                            Batting(lnID) = "空振り"
                        Else
                            Batting(lnID) = "見逃し"
                        End If
                    End If
                    xID = InStr(rTest(Ln), " walked")
                    If xID > 0 Then
                        Batting(lnID) = "四球"
                        If InStr(xID, rTest(Ln), "intentionally") <> 0 Then
                            Result(lnID) = "敬遠"
                        Else
                            Result(lnID) = "出塁"
                        End If
                    End If
                    xID = InStr(rTest(Ln), "hit by")
                    If xID > 0 Then
                        Batting(lnID) = "死球"
                        Result(lnID) = "出塁"
                    End If
                    xID = InStr(rTest(Ln), "batter's interference")
                    If xID > 0 Then
                        Batting(lnID) = "妨害"
                        Result(lnID) = "アウト"
                        ' Interference plays carry no batted-ball direction.
                        Direct(lnID) = ""
                    End If
                    xID = InStr(rTest(Ln), "catcher's interference")
                    If xID > 0 Then
                        Batting(lnID) = "妨害"
                        Result(lnID) = "出塁"
                        Direct(lnID) = ""
                    End If
                    '----
                    xID = InStr(rTest(Ln), "grounded out")
                    If xID > 0 Then
                        Batting(lnID) = "ゴロ"
                        Result(lnID) = "アウト"
                        ' DirectSearch(Ln) supplies the batted-ball direction for this and the
                        ' following outs and hits.
                        Direct(lnID) = DirectSearch(Ln)
                    End If
                    xID = InStr(rTest(Ln), "flied out")
                    If xID > 0 Then
                        Batting(lnID) = "フライ"
                        Result(lnID) = "アウト"
                        Direct(lnID) = DirectSearch(Ln)
                    End If
                    xID = InStr(rTest(Ln), "lined out")
                    If xID > 0 Then
                        Batting(lnID) = "ライナー"
                        Result(lnID) = "アウト"
                        Direct(lnID) = DirectSearch(Ln)
                    End If
                    xID = InStr(rTest(Ln), "popped out")
                    If xID > 0 Then
                        Batting(lnID) = "ポップ"
                        Result(lnID) = "アウト"
                        Direct(lnID) = DirectSearch(Ln)
                    End If
                    xID = InStr(rTest(Ln), "fouled out")
                    If xID > 0 Then
                        Batting(lnID) = "ファール"
                        Result(lnID) = "アウト"
                        Direct(lnID) = DirectSearch(Ln)
                    End If
                    xID = InStr(rTest(Ln), "doubled")
                    If xID > 0 Then
                        ' Hits record batting style 不明 because the text gives no ground or fly;
                        ' only homers are set to フライ.
                        Batting(lnID) = "不明"
                        Result(lnID) = "２塁打"
                        Direct(lnID) = DirectSearch(Ln)
                    End If
                    xID = InStr(rTest(Ln), "tripled")
                    If xID > 0 Then
                        Batting(lnID) = "不明"
                        Result(lnID) = "３塁打"
                        Direct(lnID) = DirectSearch(Ln)
                    End If
                    xID = InStr(rTest(Ln), "hit a ground rule double")
                    If xID > 0 Then
                        Batting(lnID) = "不明"
                        Result(lnID) = "２塁打"
                        Direct(lnID) = DirectSearch(Ln)
                    End If
                    xID = InStr(rTest(Ln), "hit ground-rule double")
                    If xID > 0 Then
                        Batting(lnID) = "不明"
                        Result(lnID) = "２塁打"
                        Direct(lnID) = DirectSearch(Ln)
                    End If
                    xID = InStr(rTest(Ln), "singled")
                    If xID > 0 Then
                        Batting(lnID) = "不明"
                        Result(lnID) = "安打"
                        Direct(lnID) = DirectSearch(Ln)
                    End If
                    xID = InStr(rTest(Ln), "homered")
                    If xID > 0 Then
                        Batting(lnID) = "フライ"
                        Result(lnID) = "本塁打"
                        Direct(lnID) = DirectSearch(Ln)
                    End If
                    xID = InStr(rTest(Ln), "reached on")
                    If xID > 0 Then
                        Batting(lnID) = "ゴロ"
                        Result(lnID) = "安打"
                        Direct(lnID) = DirectSearch(Ln)
                        If InStr(rTest(Ln), "fielder's choice") > 0 Then
                            Result(lnID) = "野選"
                        End If
                    End If
                    xID = InStr(rTest(Ln), "safe at first")
                    If xID > 0 Then
                        Batting(lnID) = "ゴロ"
                        Result(lnID) = "敵失出"
                        ' " by " is searched from 23 characters past the phrase start. The seven
                        ' characters after its leading space ("by " plus four more) go to
                        ' DirectSearch2. If " by " is absent, linecode is 0 and the line's first
                        ' seven characters are taken.
                        linecode = InStr(xID + 23, rTest(Ln), " by ")
                        txt = Mid(rTest(Ln), linecode + 1, 7)
                        '英文変換なし
                        Direct(lnID) = DirectSearch2(txt)
                        ' Reaching first on a strikeout is labelled 振逃げ with no direction,
                        ' replacing the error result set just above.
                        If InStr(rTest(Ln), "struck out") Then
                            Batting(lnID) = "空振り"
                            Result(lnID) = "振逃げ"
                            Direct(lnID) = ""
                        End If
                    End If

                    xID = InStr(rTest(Ln), "safe at second")   '二盗・三振
                    If xID > 0 Then
                        ' An IDBack result of 0 to 8 on the earlier lines makes the line a runner
                        ' event, and the row is dropped. Any other value counts it as reaching on
                        ' an error.
                        Dim iBt As Integer = IDBack(Batter(lnID), Ln - 1)
                        If iBt < 9 And iBt > -1 Then
                            flgBreak = True
                            Batting(lnID) = ""
                            Result(lnID) = ""
                        Else
                            Batting(lnID) = "不明"
                            Result(lnID) = "敵失出"
                            flgBreak = False
                        End If

                        If InStr(rTest(Ln), "struck out") Then
                            Batting(lnID) = "空振り"
                            Result(lnID) = "振逃げ"
                            Direct(lnID) = ""
                        End If
                    End If

                    xID = InStr(rTest(Ln), "safe at third")    '三盗
                    ' Only a phrase starting before column 25 is considered.
                    If xID > 0 And xID < 25 Then
                        txt = Mid(rTest(Ln), 1, xID - 2)
                        linecode = IDBack(Batter(lnID), Ln - 1)
                        If linecode < 9 And linecode > -1 Then
                            flgBreak = True
                            Batting(lnID) = ""
                            Result(lnID) = ""
                        Else
                            Batting(lnID) = "不明"
                            Result(lnID) = "敵失出"
                            flgBreak = False
                        End If
                    End If
                    '----
                    xID = InStr(rTest(Ln), "into double play")
                    If xID > 0 Then
                        '打法修正
                        If InStr(rTest(Ln), "grounded") <> 0 Then
                            Batting(lnID) = "ゴロ"
                        End If
                        If InStr(rTest(Ln), "bunted") <> 0 Then
                            Batting(lnID) = "ゴロ"
                        End If
                        If InStr(rTest(Ln), "lined") <> 0 Then
                            Batting(lnID) = "ライナー"
                        End If
                        If InStr(rTest(Ln), "flied") <> 0 Then
                            Batting(lnID) = "フライ"
                        End If

                        ' Result is forced to 併殺 whatever earlier blocks set.
                        Result(lnID) = "併殺"
                        Direct(lnID) = DirectSearch(Ln)
                    End If
                    xID = InStr(rTest(Ln), "into triple play")
                    If xID > 0 Then
                        '打法修正
                        If InStr(rTest(Ln), "grounded") <> 0 Then
                            Batting(lnID) = "ゴロ"
                        End If
                        If InStr(rTest(Ln), "bunted") <> 0 Then
                            Batting(lnID) = "ゴロ"
                        End If
                        If InStr(rTest(Ln), "lined") <> 0 Then
                            Batting(lnID) = "ライナー"
                        End If
                        If InStr(rTest(Ln), "flied") <> 0 Then
                            Batting(lnID) = "フライ"
                        End If

                        ' Same verb handling as the double play, with Result forced to 三重殺.
                        Result(lnID) = "三重殺"
                        Direct(lnID) = DirectSearch(Ln)
                    End If
                    xID = InStr(rTest(Ln), "sacrificed")
                    If xID > 0 Then
                        Batting(lnID) = "犠打"
                        ' A sacrifice where the batter is safe at first counts as reaching base.
                        If InStr(rTest(Ln), "safe at first") <> 0 Then
                            Result(lnID) = "出塁"
                        Else
                            Result(lnID) = "アウト"
                        End If
                        Direct(lnID) = DirectSearch(Ln)
                    End If
                    xID = InStr(rTest(Ln), "sacrifice fly")
                    If xID > 0 Then
                        Batting(lnID) = "犠飛"
                        Result(lnID) = "アウト"
                        Direct(lnID) = DirectSearch(Ln)
                    End If
                    xID = InStr(rTest(Ln), "into fielder's choice")
                    If xID > 0 Then '打法
                        If InStr(rTest(Ln), "grounded") <> 0 Then
                            Batting(lnID) = "ゴロ"
                        End If
                        If InStr(rTest(Ln), "bunted") <> 0 Then
                            Batting(lnID) = "ゴロ"
                        End If
                        If InStr(rTest(Ln), "lined") <> 0 Then
                            Batting(lnID) = "ライナー"
                        End If
                        If InStr(rTest(Ln), "flied") <> 0 Then
                            Batting(lnID) = "フライ"
                        End If

                        Result(lnID) = "野選"
                        Direct(lnID) = DirectSearch(Ln)
                        ' Clearing flgBreak keeps the row even when a "safe at second" or "safe at
                        ' third" block above marked it as a runner event.
                        flgBreak = False
                    End If

                    xID = InStr(rTest(Ln), "ran for")
                    If xID > 0 Then
                        ' When the line already has a result, its runner clause is split into a
                        ' separate line so it is analysed on its own.
                        If Result(lnID) <> "" Then
                            rLnID(Ln) = lnID
                            linecode = InStr(rTest(Ln), ",")
                            linecode1 = InStr(rTest(Ln), ".")
                            ' The split point is the first comma, or the first period when there
                            ' is no comma. The split only happens if that point lies before "ran
                            ' for".
                            If linecode = 0 And linecode1 > 0 Then
                                linecode = linecode1
                            End If
                            linecode1 = Len(rTest(Ln))
                            If linecode > 0 And linecode < xID Then
                                Dim lead As String = Mid(rTest(Ln), 1, linecode)
                                Dim tail As String = Trim(Mid(rTest(Ln), linecode + 1, linecode1 - linecode))
                                MaxLn = MaxLn + 1
                                ' Lines Ln+1 to MaxLn-1 move down one place, then the two halves
                                ' are placed. "Smith singled, Jones ran for Smith." becomes "Smith
                                ' singled," followed by "Jones ran for Smith.".
                                For i As Integer = MaxLn To Ln + 2 Step -1
                                    rTest(i) = rTest(i - 1)
                                Next
                                rTest(Ln) = lead
                                rTest(Ln + 1) = tail
                            End If
                        Else
                            ' A line that is only a pinch-run entry is kept as a row labelled 代走
                            ' with an empty result.
                            Batting(lnID) = "代走"
                            Result(lnID) = ""
                            Direct(lnID) = ""
                        End If
                    End If
                End If
            End If

            ' A line that was not flagged but matched no phrase is shown to the user. Yes keeps it
            ' as a row labelled 予約; No discards it with marker 999.
            If Batting(lnID) = "" And Result(lnID) = "" And Not flgBreak Then
                Dim MS As Object
                MS = MsgBox("この英文が解析できませんでした。" & vbCr & "この行を打席として認定しますか？" & vbCr & rTest(Ln), MsgBoxStyle.YesNo, "変換確認")
                If MS = MsgBoxResult.Yes Then
                    Batting(lnID) = "予約"
                    rLnID(Ln) = lnID
                    lnID = lnID + 1
                Else
                    Batter(lnID) = ""
                    Defens(lnID) = ""
                    rLnID(Ln) = "999"
                End If
            Else
                ' Accepted lines record their row and advance lnID. Flagged lines clear batter and
                ' position, get 999, and leave lnID unchanged.
                If Not flgBreak Then
                    rLnID(Ln) = lnID
                    lnID = lnID + 1
                Else
                    Batter(lnID) = ""
                    Defens(lnID) = ""
                    rLnID(Ln) = "999"
                End If
            End If
            ' Reset per line, while OmoteUra carries over.
            flgBreak = False
        Next

    End Sub
    ''' <summary>
    ''' Two-character codes are returned unchanged. A "PR" prefix skips three characters and takes
    ''' the next two; any other code is cut to its first two. "PR-LF" gives "LF", "CF-RF" gives
    ''' "CF", and "" gives "".
    ''' </summary>
    Private Function DefArrange(ByVal val As String) As String
        Dim rval As String = val
        If Len(val) = 2 Then
        Else
            Dim prA As String = Mid(val, 1, 2)
            If prA = "PR" Then
                rval = Mid(val, 4, 2)
            Else
                rval = Mid(val, 1, 2)
            End If
        End If
        Return rval
    End Function

    ''' <summary>
    ''' Finds the first lineup name contained in the line's first clause, using the table of the
    ''' current half. The match is returned, and its slot and position code are passed back through
    ''' dajunNo and defs.
    ''' </summary>
    Private Function DajunDashaSearch(ByVal val As Integer, ByRef dajunNo As Integer, ByRef defs As String) As String
        Dim abatter As String = ""
        defs = ""
        Dim linecode As Integer = InStr(rTest(val), ",")
        Dim linecode1 As Integer = InStr(rTest(val), ".")

        ' Unlike the caller, a line without a comma ends at its first period here.
        If linecode = 0 Then
            linecode = linecode1
        Else
            If linecode > linecode1 And linecode1 > 0 Then   '曖昧な中黒文を除外
                linecode = linecode1
            End If
        End If
        If linecode = 0 Then
            linecode = Len(rTest(val))
        End If
        Dim atoName As String = Mid(rTest(val), 1, linecode)
        ' The clause is cut where "ran for" starts so the replaced player's name cannot match.
        ' "Jones ran for Smith." becomes "Jones r".
        linecode = InStr(atoName, "ran for")
        If linecode > 0 Then
            atoName = Mid(atoName, 1, linecode)   '代走時に誤記載対策
        End If

        Dim j As Integer
        If OmoteUra = "表" Then
            '(1) 先攻輪番表(表のとき)
            For dajunNo = 0 To 8
                For j = 0 To sakiBatIndex(dajunNo)
                    If sakiLine(dajunNo, j) <> "" Then
                        If InStr(atoName, sakiLine(dajunNo, j)) <> 0 Then
                            abatter = sakiLine(dajunNo, j)
                            defs = sakiDefs(dajunNo, j)
                            Return abatter
                        End If
                    End If
                Next
            Next
        Else
            '(2) 後攻輪番表(裏のとき)
            For dajunNo = 0 To 8
                For j = 0 To atoBatIndex(dajunNo)
                    If atoLine(dajunNo, j) <> "" Then
                        If InStr(atoName, atoLine(dajunNo, j)) <> 0 Then
                            abatter = atoLine(dajunNo, j)
                            defs = atoDefs(dajunNo, j)
                            Return abatter
                        End If
                    End If
                Next
            Next
        End If
        Return abatter
    End Function
    ''' <summary>
    ''' Rows Num to 8 take the row above, copied bottom-up so each row is read before it is
    ''' overwritten. Row Num-1 is read, so Num 0 (slot 1) shifts as Num 1 does. With Num=3, rows
    ''' 8..3 take rows 7..2, rows 2 and 3 end up alike, and tIndex(2) becomes 0.
    ''' </summary>
    Private Sub NormalizeLine(ByRef tLine(,) As String, ByRef tIndex() As Integer, ByVal Num As Integer)
        ' Once the ninth slot is filled, the table is left unchanged; the caller checks the same
        ' cell.
        If tLine(8, 0) <> "" Then Exit Sub

        For j As Integer = 8 To Math.Max(Num, 1) Step -1
            ' Each shifted row copies columns 0 to 15.
            For k As Integer = 0 To 15
                tLine(j, k) = tLine(j - 1, k)
            Next
            ' A slot's substitute index moves down with its row.
            tIndex(j) = tIndex(j - 1)
            tIndex(j - 1) = 0
        Next
    End Sub
End Class
