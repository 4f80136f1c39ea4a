' Replays English play-by-play sentences held in rTest against a three-slot base table,
' BaseRunner, where indexes 0, 1 and 2 are first, second and third and 999 marks an empty slot.
' Each routine takes a line index Ln and looks for fixed phrases such as "scored", "to third",
' "caught stealing" or "picked off". It then moves runner IDs between slots, sets per-runner
' values in Tokuten, Death, Steal and Daten, and raises OutCounts. All routines read and write the
' same shared arrays, so each assumes BaseRunner already shows the state before its line. Routines
' that move several runners by phrase handle the lead base first, so a slot is emptied before the
' trailing runner is copied into it; bad input is reported with a MsgBox naming Ln and rLnID(Ln).
Imports Microsoft.Office.Interop

Partial Public Class AutoCollection
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Parses the clauses after the first one in line Ln and applies each one to the base table.
    ''' Returns False only when the line has no comma at all. Otherwise it returns True, including
    ''' when no later clause starts with a capital letter and the function leaves without changing
    ''' anything.
    ''' </summary>
    Private Function AnalyzeSecondSentence(ByVal Ln As Integer) As Boolean
        Dim lnEnd As Integer
        Dim runnerId As Integer
        Dim found As Object
        Dim pEnd As Integer
        Dim periodPos As String
        Dim pStart As Integer
        Dim pos1 As Integer
        Dim pos2 As Integer
        Dim pos3 As Integer
        Dim clause As String = ""
        Dim firstWord As String
        Dim nameText As String
        Dim periodPos2 As Integer
        Dim name1 As String
        Dim name2 As String
        Dim scoreBase As Integer
        Dim outBase As Integer
        Dim safeToBase As Integer
        Dim safeFromBase As Integer
        Dim toBase As Integer
        Dim fromBase As Integer

        AnalyzeSecondSentence = True
        pStart = 1
        lnEnd = Len(rTest(Ln))
        ' The search starts at position 2, so a comma in the first character is ignored. A period
        ' that comes before the first comma ends the first clause instead.
        pos1 = InStr(pStart + 1, rTest(Ln), ",")
        periodPos = InStr(rTest(Ln), ".")
        If periodPos > 0 And pos1 > periodPos Then pos1 = periodPos
        If pos1 = 0 Then
            pos1 = lnEnd
            AnalyzeSecondSentence = False
        Else
            pStart = pos1
            found = False
            ' Skips clauses until one begins with an ASCII capital letter (codes 65 to 90). For
            ' "Smith singled to left, Jones to third." the first clause after the comma is "Jones
            ' to third", which begins with J and is accepted. If the scan reaches the line end
            ' first, the function exits.
            Do While found = False
                pos1 = InStr(pStart + 1, rTest(Ln), ",")
                If pos1 = 0 Then
                    pos1 = InStr(pStart + 1, rTest(Ln), ".")
                    If pos1 = 0 Then pos1 = lnEnd
                End If
                clause = Trim(Mid(rTest(Ln), pStart + 1, pos1 - pStart - 1))
                If Asc(Mid(clause, 1, 1)) > 64 And Asc(Mid(clause, 1, 1)) < 91 Then
                    found = True
                Else
                    pStart = pos1
                    If pos1 = lnEnd Then
                        Exit Function
                    End If
                End If
            Loop
            pEnd = pos1
            ' Walks the remaining clauses one at a time. pStart is the delimiter before the clause
            ' and pEnd the delimiter after it, both as positions in rTest(Ln).
            Do While pEnd > 0 And pEnd <= lnEnd And pStart < lnEnd And pStart > 0
                clause = Trim(Mid(rTest(Ln), pStart + 1, pEnd - pStart - 1))
                ' A clause with neither a verb nor a base, as judged by IsExistVerb and
                ' IsExistBase, is joined with the next clause by pushing pEnd to the following
                ' comma, or else to the period or the line end.
                If Not IsExistVerb(clause) And Not IsExistBase(clause) Then
                    pEnd = InStr(pEnd + 1, rTest(Ln), ",")
                    If pEnd = 0 Then
                        pEnd = InStr(pStart + 1, rTest(Ln), ".")
                        If pEnd = 0 Then pEnd = lnEnd
                    End If
                    clause = Trim(Mid(rTest(Ln), pStart + 1, pEnd - pStart - 1))
                End If
                pos1 = InStr(clause, " ")
                firstWord = Mid(clause, 1, pos1 - 1)
                ' Tries a longer name first: the clause up to the next comma, or up to the second
                ' space, with any trailing comma removed. For "Jones to third" that gives "Jones
                ' to", which fails IsExistName, so "Jones" alone is looked up. runnerId is only
                ' assigned here, so a clause whose first word is not a name keeps the ID from the
                ' previous clause.
                If IsExistName(firstWord) Then
                    pos2 = InStr(pos1 + 1, clause, ",")
                    If pos2 = 0 Then pos2 = InStr(pos1 + 1, clause, " ")
                    nameText = Trim(Mid(clause, 1, pos2 - 1))
                    If Mid(nameText, Len(nameText), 1) = "," Then nameText = Mid(nameText, 1, Len(nameText) - 1)
                    If IsExistName(nameText) Then
                        runnerId = IdSearch(nameText, Ln)
                    Else
                        runnerId = IdSearch(firstWord, Ln)
                    End If
                End If
                ' An IdSearch result of 999 is treated as no runner, and the clause is skipped.
                If runnerId <> 999 Then
                    If IsExistVerb(clause) Then
                        ' Handles lists of scorers: "A, B and C scored" marks three runners and "A
                        ' and B scored" marks two. Each one gets Tokuten set to 1 and its base
                        ' slot emptied. Without " and ", only runnerId scores.
                        If InStr(clause, " scored") Then
                            If InStr(clause, " and ") Then
                                If InStr(clause, ",") Then
                                    pos1 = InStr(clause, ",")
                                    name1 = Mid(clause, 1, pos1 - 1)
                                    pos2 = IdSearch(name1, Ln)
                                    Tokuten(pos2) = 1
                                    BaseRunner(BaseSearch(pos2)) = 999
                                    pos2 = InStr(clause, " and ")
                                    name1 = Trim(Mid(clause, pos1 + 1, pos2 - pos1 - 1))
                                    pos3 = IdSearch(name1, Ln)
                                    Tokuten(pos3) = 1
                                    BaseRunner(BaseSearch(pos3)) = 999
                                    pos1 = InStr(pos2 + 3, clause, " scored")
                                    name1 = Trim(Mid(clause, pos2 + 4, pos1 - pos2 - 4))
                                    pos3 = IdSearch(name1, Ln)
                                    Tokuten(pos3) = 1
                                    BaseRunner(BaseSearch(pos3)) = 999
                                Else
                                    pos2 = InStr(clause, " and ")
                                    name2 = Trim(Mid(clause, 1, pos2 - 1))
                                    pos3 = IdSearch(name2, Ln)
                                    Tokuten(pos3) = 1
                                    BaseRunner(BaseSearch(pos3)) = 999
                                    pos1 = InStr(pos2 + 3, clause, " scored")
                                    name2 = Trim(Mid(clause, pos2 + 4, pos1 - pos2 - 4))
                                    pos3 = IdSearch(name2, Ln)
                                    Tokuten(pos3) = 1
                                    BaseRunner(BaseSearch(pos3)) = 999
                                End If
                            Else
                                scoreBase = BaseSearch(runnerId)
                                Tokuten(runnerId) = 1
                                BaseRunner(scoreBase) = 999
                            End If
                        End If
                        ' A runner put out while on base (slot below 3) gets Death -1, leaves the
                        ' table and adds one out. If BaseSearch gives 3 or more, nothing changes.
                        If InStr(clause, " out ") Then
                            outBase = BaseSearch(runnerId)
                            If outBase < 3 Then
                                Death(BaseRunner(outBase)) = -1
                                BaseRunner(outBase) = 999
                                OutCounts += 1
                            End If
                        End If
                        ' Cuts the clause so BaseNoSearch sees the base and not later words. For
                        ' "Jones safe at second on error", eight past " at " keeps "Jones safe at
                        ' secon". Without " at ", the cut falls at " by " or at "on error".
                        pos1 = InStr(clause, " at ")
                        If pos1 > 0 Then pos1 += 8
                        pos2 = InStr(clause, " by ")
                        pos3 = InStr(clause, "on error")
                        If pos1 = 0 Then
                            If pos2 > 0 Then
                                pos1 = pos2
                            Else
                                pos1 = pos3
                            End If
                        End If
                        If pos1 > 0 Then clause = Mid(clause, 1, pos1)
                        ' "safe" moves the runner from its current slot to the base named in the
                        ' clause, but only when the runner was found on base.
                        If InStr(clause, " safe ") Then
                            safeToBase = BaseNoSearch(clause)
                            safeFromBase = BaseSearch(runnerId)
                            If safeFromBase < 3 Then
                                BaseRunner(safeToBase) = BaseRunner(safeFromBase)
                                BaseRunner(safeFromBase) = 999
                            End If
                        End If
                    Else
                        ' Clauses without a verb describe plain moves. A steal adds 2^(toBase+2)
                        ' to the runner's Steal value: 8 for a toBase of 1 and 16 for a toBase of
                        ' 2.
                        toBase = BaseNoSearch(clause)
                        fromBase = BaseSearch(runnerId)
                        If InStr(clause, " stole") Then
                            Steal(BaseRunner(fromBase)) += 2 ^ (toBase + 2)
                            BaseRunner(toBase) = BaseRunner(fromBase)
                            BaseRunner(fromBase) = 999
                        End If
                        ' "to second" wins when both phrases appear. Up to nine characters from
                        ' the match, the length of "to second", go to BaseNoSearch. The runner is
                        ' written to that slot, and its old slot, if below 3, is emptied.
                        pos1 = InStr(clause, "to second")
                        pos2 = InStr(clause, "to third")
                        If pos2 > 0 And pos1 = 0 Then pos1 = pos2
                        If pos1 > 0 Then
                            nameText = ""
                            pos3 = Len(clause)
                            If pos3 > 9 Then
                                pos2 = 9
                            Else
                                pos2 = pos3
                            End If
                            If pos1 > 0 Then nameText = Mid(clause, pos1, pos2)
                            pos1 = BaseNoSearch(nameText)
                            pos2 = BaseSearch(runnerId)
                            BaseRunner(pos1) = runnerId
                            If pos2 < 3 Then BaseRunner(pos2) = 999
                        End If
                    End If
                End If
                ' Moves on to the next clause, ending at the next comma, else the next period,
                ' else the line end. The loop stops once pStart reaches lnEnd.
                pStart = pEnd
                pEnd = InStr(pStart + 1, rTest(Ln), ",")
                periodPos2 = InStr(pStart + 1, rTest(Ln), ".")
                If pEnd = 0 And periodPos2 > 0 Then pEnd = periodPos2
                If pEnd = 0 Then pEnd = lnEnd
            Loop
        End If
    End Function

#Region "ランナーがアウトになったケース"

    ''' <summary>
    ''' Applies "caught stealing home", "third" or "second", each checked separately against the
    ''' whole line. "safe at" and "out at" then decide whether the other runners moved up or were
    ''' put out. Death gets -4 for runners starting on second or third and -2 for the runner from
    ''' first, even when they are safe. OutCounts rises only in the branches where a runner is put
    ''' out.
    ''' </summary>
    Private Sub UnstealSet(ByVal Ln As Integer)
        ' Any runtime error in the body jumps to ErrAction. Changes already made to the arrays
        ' stay in place.
        On Error GoTo ErrAction
        ' For home, the runner on third is put out. With "safe at third", the runner from second
        ' also moves up to third.
        If InStr(rTest(Ln), "caught stealing home") Then '盗塁刺
            If InStr(rTest(Ln), "safe at third") Then
                Death(BaseRunner(2)) = -4
                OutCounts += 1
                Death(BaseRunner(1)) = -4
                BaseRunner(2) = BaseRunner(1)
                BaseRunner(1) = 999
            Else '3塁でタッチアウト
                Death(BaseRunner(2)) = -4 '3塁ランナーが死亡
                OutCounts += 1 'アウトが増える　ホームでのタッチアウト
                BaseRunner(2) = 999 '3塁ランナーを消去
            End If
            If InStr(rTest(Ln), "safe at second") Then
                Death(BaseRunner(0)) = -2 '1塁ランナーが死亡
                BaseRunner(1) = BaseRunner(0) 'ﾗﾝﾅｰが2塁へ進む
                BaseRunner(0) = 999 '1塁ランナーを空塁へ
            Else '2塁でタッチアウト
                If InStr(rTest(Ln), "out at second") Then
                    Death(BaseRunner(0)) = -2 '1塁ランナーが死亡
                    OutCounts += 1 'アウトが増える　2塁でのタッチアウト
                    BaseRunner(0) = 999 '1塁ランナーを空塁へ
                End If
            End If
        End If
        If InStr(rTest(Ln), "caught stealing third") Then '3塁刺
            If InStr(rTest(Ln), "safe at third") Then
                Death(BaseRunner(1)) = -4 '2塁ランナーが死亡
                BaseRunner(2) = BaseRunner(1) 'ランナーが3塁へすすめる
                BaseRunner(1) = 999 '2塁ランナーを空塁へ
            Else '3塁でタッチアウト
                Death(BaseRunner(1)) = -4 '2塁ランナーが死亡
                OutCounts += 1 'アウトが増える　3塁でのタッチアウト
                BaseRunner(1) = 999 '2塁ランナーを空塁へ
            End If
            If InStr(rTest(Ln), "safe at second") Then
                Death(BaseRunner(0)) = -2 '1塁ランナーが死亡
                BaseRunner(1) = BaseRunner(0) 'ランナーが2塁へすすめる
                BaseRunner(0) = 999 '1塁ランナーを空塁へ
            Else '2塁でタッチアウト
                If InStr(rTest(Ln), "out at second") Then
                    Death(BaseRunner(0)) = -2 '1塁ランナーが死亡
                    OutCounts += 1 'アウトが増える　2塁でのタッチアウト
                    BaseRunner(0) = 999 '1塁ランナーを空塁へ
                End If
            End If
        End If
        If InStr(rTest(Ln), "caught stealing second") Then '2塁刺
            If InStr(rTest(Ln), "safe at second") Then
                Death(BaseRunner(0)) = -2 '1塁ランナーが死亡
                BaseRunner(1) = BaseRunner(0) 'ランナーが2塁へすすめる
                BaseRunner(0) = 999 '1塁ランナーを空塁へ
            Else '2塁でタッチアウト
                Death(BaseRunner(0)) = -2 '1塁ランナーが死亡
                OutCounts += 1 'アウトが増える　2塁でのタッチアウト
                BaseRunner(0) = 999 '1塁ランナーを空塁へ
            End If
        End If
        Exit Sub
ErrAction:
        On Error GoTo 0
        MsgBox(Ln.ToString & "-" & rLnID(Ln) & "データに不備があります。")
    End Sub

    ''' <summary>
    ''' Leaves "caught stealing second" and "caught stealing third" lines to UnstealSet. Otherwise
    ''' each "picked off" base found in the line clears that slot, sets Death to -1 and adds one
    ''' out, and several bases in one line are all applied.
    ''' </summary>
    Private Sub PickOff(ByVal Ln As Integer)
        If (InStr(rTest(Ln), "caught stealing second") Or InStr(rTest(Ln), "caught stealing third")) Then
            Exit Sub
        End If
        On Error GoTo ErrAction
        If InStr(rTest(Ln), "picked off first") Then '一塁死P
            Death(BaseRunner(0)) = -1
            OutCounts += 1
            BaseRunner(0) = 999
        End If
        If InStr(rTest(Ln), "picked off second") Then '二塁死
            Death(BaseRunner(1)) = -1
            OutCounts += 1
            BaseRunner(1) = 999
        End If
        If InStr(rTest(Ln), "picked off third") Then '三塁死
            Death(BaseRunner(2)) = -1
            OutCounts += 1
            BaseRunner(2) = 999
        End If
        Exit Sub
ErrAction:
        On Error GoTo 0
        MsgBox(Ln.ToString & "-" & rLnID(Ln) & "データに不備があります。")
    End Sub

    ''' <summary>
    ''' Only text before the first " on " is searched, because InStrRev scans backwards from that
    ''' position. Third is handled before second, so the runner from second has left slot 1 before
    ''' the runner from first takes it.
    ''' </summary>
    Private Sub Indifference(ByVal Ln As Integer) '無差別死
        Dim c1 As Integer
        Dim i As Integer
        c1 = InStr(rTest(Ln), " on ")
        If InStrRev(rTest(Ln), "third", c1) Then
            BaseRunner(2) = BaseRunner(1)
            BaseRunner(1) = 999
        End If
        If InStrRev(rTest(Ln), "second", c1) Then
            BaseRunner(1) = BaseRunner(0)
            BaseRunner(0) = 999
        End If
    End Sub

    ''' <summary>
    ''' Splits the line at commas and periods using NextPoint and applies each segment in order.
    ''' "scored" scores the runner on third, or the one on second if third is empty, with a slot
    ''' below 200 counting as filled. " third" and " second" each move a runner up one base.
    ''' </summary>
    Private Sub WildPitch(ByVal Ln As Integer)
        Dim ln1 As Integer
        Dim px As Integer
        Dim val0 As Integer
        Dim val1 As String
        Dim BField As Integer
        ln1 = Len(rTest(Ln))
        val0 = NextPoint(1, rTest(Ln))
        px = 0
        Do While px < ln1
            ' The segment runs from px+1 through the delimiter at val0. For "Jones scored, Smith
            ' to third." the segments are "Jones scored," and " Smith to third.".
            val1 = Mid(rTest(Ln), px + 1, (val0 - px))
            If InStr(val1, "scored") Then
                If BaseRunner(2) < 200 Then
                    Tokuten(BaseRunner(2)) = 1
                    BaseRunner(2) = 999
                Else
                    If BaseRunner(1) < 200 Then
                        Tokuten(BaseRunner(1)) = 1
                        BaseRunner(1) = 999
                    End If
                End If
            End If
            If InStr(val1, " third") Then
                BaseRunner(2) = BaseRunner(1)
                BaseRunner(1) = 999
            End If
            If InStr(val1, " second") Then
                BaseRunner(1) = BaseRunner(0)
                BaseRunner(0) = 999
            End If
            px = val0
            val0 = NextPoint(px + 1, rTest(Ln))
            ' NextPoint returns the line length when no delimiter is left, so px reaching ln1 is
            ' what ends the loop for a non-empty line.
            If val0 = 0 Then Exit Do
        Loop
    End Sub

    ''' <summary>
    ''' Each phrase is searched in the whole line, so each one moves at most one runner. "scored"
    ''' scores the runner on third, "to third" moves second to third, and "to second" moves first to
    ''' second, in that order.
    ''' </summary>
    Private Sub BalkSet(ByVal Ln As Integer)
        If InStr(rTest(Ln), "scored") Then
            Tokuten(BaseRunner(2)) = 1
            BaseRunner(2) = 999
        End If
        If InStr(rTest(Ln), "to third") Then
            BaseRunner(2) = BaseRunner(1)
            BaseRunner(1) = 999
        End If
        If InStr(rTest(Ln), "to second") Then
            BaseRunner(1) = BaseRunner(0)
            BaseRunner(0) = 999
        End If
    End Sub

    Private Sub ThrErrorSet(ByVal Ln As Integer)
        ' The scorer text runs from the last comma before "scored", or the line start, up to the
        ' "s" of "scored". Only that part is checked for " and ".
        Dim val0 As Integer = InStr(rTest(Ln), "scored")
        Dim val2 As Object
        Dim val3 As String
        If val0 > 0 Then
            val2 = InStrRev(rTest(Ln), ",", val0)
            If val2 = 0 Then val2 = 1
            val3 = Mid(rTest(Ln), val2, (val0 - val2 + 1))
            ' With two scorers, the pair is picked by occupancy: third and second if both are
            ' filled, else third and first with second empty, else second and first with third
            ' empty.
            If InStr(val3, " and ") Then
                If BaseRunner(2) < 200 And BaseRunner(1) < 200 Then
                    Tokuten(BaseRunner(2)) = 1
                    BaseRunner(2) = 999
                    Tokuten(BaseRunner(1)) = 1
                    BaseRunner(1) = 999
                Else
                    If BaseRunner(2) < 200 And BaseRunner(0) < 200 And _
                                BaseRunner(1) = 999 Then
                        Tokuten(BaseRunner(2)) = 1
                        BaseRunner(2) = 999
                        Tokuten(BaseRunner(0)) = 1
                        BaseRunner(0) = 999
                    Else
                        If BaseRunner(1) < 200 And BaseRunner(0) < 200 And _
                                    BaseRunner(2) = 999 Then
                            Tokuten(BaseRunner(1)) = 1
                            BaseRunner(1) = 999
                            Tokuten(BaseRunner(0)) = 1
                            BaseRunner(0) = 999
                        End If
                    End If
                End If
            Else
                ' With one scorer, the runner on third scores, or the runner on second if third is
                ' empty.
                If BaseRunner(2) < 200 Then
                    Tokuten(BaseRunner(2)) = 1
                    BaseRunner(2) = 999
                Else
                    If BaseRunner(1) < 999 Then
                        Tokuten(BaseRunner(1)) = 1
                        BaseRunner(1) = 999
                    End If
                End If
            End If
        End If
        ' "at third" moves the runner on second up, or the runner on first when second is empty.
        If InStr(rTest(Ln), "at third") Then '3塁へ
            If BaseRunner(1) < 999 Then '2>3
                BaseRunner(2) = BaseRunner(1)
                BaseRunner(1) = 999
            Else
                If BaseRunner(0) < 999 Then '1>3 or 1,2>3
                    BaseRunner(2) = BaseRunner(0)
                    BaseRunner(0) = 999
                End If
            End If
        End If
        ' "to third" takes the runner from first only when second is empty and first is filled.
        ' Otherwise the second-base slot is copied to third.
        If InStr(rTest(Ln), "to third") Then
            If BaseRunner(1) = 999 And BaseRunner(0) < 200 Then
                BaseRunner(2) = BaseRunner(0)
                BaseRunner(0) = 999
            Else
                BaseRunner(2) = BaseRunner(1)
                BaseRunner(1) = 999
            End If
        End If
        If InStr(rTest(Ln), "at second") Then
            BaseRunner(1) = BaseRunner(0)
            BaseRunner(0) = 999
        End If
    End Sub

    ''' <summary>
    ''' Passes the line unchanged to ThrErrorSet, so error lines follow the same phrase rules.
    ''' </summary>
    Private Sub ErrorSet(ByVal Ln As Integer)
        ThrErrorSet(Ln)
    End Sub

    ''' <summary>
    ''' Caught-stealing lines do nothing here, and picked-off lines return at once. Otherwise the
    ''' text before "out at" is looked up as a name. A known runner (ID below 200) gets Death -1 and
    ''' leaves the table, and the rest of the line goes to AnalyzeSecondSentence. That leading out
    ''' is not added to OutCounts here.
    ''' </summary>
    Private Sub BaseRunnerDeath(ByVal Ln As Integer)
        Dim nx As Integer
        Dim val1 As Integer
        Dim val0 As String
        If InStr(rTest(Ln), "caught stealing") Then

        Else
            If InStr(rTest(Ln), "picked off") Then
                Exit Sub
            Else
                nx = InStr(rTest(Ln), "out at")
                val0 = Trim(Mid(rTest(Ln), 1, nx - 1))
                val1 = IdSearch(val0, Ln)
                If val1 < 200 Then
                    Death(val1) = -1
                    nx = BaseSearch(val1)
                    ' A runner not found on any base is reported, and nothing else in the line is
                    ' applied.
                    If nx = 999 Then
                        MsgBox(Ln.ToString & "-" & rLnID(Ln) & "データが変です。")
                        Exit Sub
                    Else
                        BaseRunner(BaseSearch(val1)) = 999
                    End If
                End If
            End If
            AnalyzeSecondSentence(Ln)
        End If
    End Sub

    ''' <summary>
    ''' Reads only "safe at third" and "safe at second". Third is checked first so second is free
    ''' before the runner from first moves in. Nothing is scored or put out.
    ''' </summary>
    Private Sub BaseRunnerAdvance(ByVal Ln As Integer)
        Dim nx As Integer
        nx = InStr(rTest(Ln), "safe at third")
        If nx > 0 Then
            If BaseRunner(1) < 200 Then
                BaseRunner(2) = BaseRunner(1)
                BaseRunner(1) = 999
            End If
        End If
        nx = InStr(rTest(Ln), "safe at second")
        If nx > 0 Then
            If BaseRunner(0) < 200 Then
                BaseRunner(1) = BaseRunner(0)
                BaseRunner(0) = 999
            End If
        End If
    End Sub

    ''' <summary>
    ''' The replaced runner's name follows "ran for ". For "Doe ran for Roe." Mid starts at 13 with
    ''' length 4, giving "Roe.", and the period is then dropped. The name is looked up with Ln - 1,
    ''' the line before the substitution.
    ''' </summary>
    Private Sub PinchRunnerSet(ByVal Ln As Integer)
        Dim ln1 As Integer
        Dim val0 As String
        ln1 = InStr(rTest(Ln), "ran for")
        Dim lnx As Integer = Len(rTest(Ln))
        val0 = Trim(Mid(rTest(Ln), ln1 + 8, (lnx - ln1 - 7)))
        If Mid(val0, Len(val0), 1) = "." Then
            val0 = Mid(val0, 1, Len(val0) - 1)
        End If
        ln1 = IdSearch(val0, Ln - 1)
        lnx = BaseSearch(ln1)

        ' The new runner, rLnID(Ln), takes the replaced runner's slot. If that runner is not on
        ' base, the new one goes into the first filled slot, scanning first, second, third. With
        ' all slots empty, nothing changes.
        If lnx = 999 Then
            If BaseRunner(0) < 200 Then
                BaseRunner(0) = rLnID(Ln)
            Else
                If BaseRunner(1) < 200 Then
                    BaseRunner(1) = rLnID(Ln)
                Else
                    If BaseRunner(2) < 200 Then
                        BaseRunner(2) = rLnID(Ln)
                    End If
                End If
            End If
        Else
            BaseRunner(lnx) = rLnID(Ln)
        End If
    End Sub


#End Region

    ''' <summary>
    ''' A walk line with one clause only puts the batter on first. Otherwise "scored" needs a runner
    ''' on third and also sets Daten for the batter to 1. "to third" needs a runner on second and
    ''' "to second" needs a runner on first; a missing runner jumps to ErrAction. "tagged out"
    ''' removes the named runner, sets Death -1 and adds an out.
    ''' </summary>
    Private Sub WalkSet(ByVal Ln As Integer)
        Dim ln1 As Integer
        Dim ln4 As Integer
        Dim val0 As Integer
        Dim val1 As String
        Dim val4 As String ' Taggedのとき
        Dim card As Integer
        Dim lnx As Integer
        ln1 = Len(rTest(Ln))
        val0 = NextPoint(1, rTest(Ln))
        If val0 = ln1 Then
            BaseRunner(0) = rLnID(Ln)
        Else
            ' ln4 starts at the first delimiter, so the batter's own clause is skipped.
            ln4 = val0
            lnx = NextPoint(ln4 + 1, rTest(Ln))
            Do While ln4 < ln1
                val1 = Mid(rTest(Ln), ln4 + 1, (lnx - ln4))
                If InStr(val1, "scored") Then
                    If BaseRunner(2) = 999 Then GoTo ErrAction
                    Tokuten(BaseRunner(2)) = 1
                    BaseRunner(2) = 999
                    Daten(rLnID(Ln)) = 1
                End If
                If InStr(val1, "to third") Then
                    If BaseRunner(1) = 999 Then GoTo ErrAction
                    BaseRunner(2) = BaseRunner(1)
                    BaseRunner(1) = 999
                End If
                If InStr(val1, "to second") Then
                    If BaseRunner(0) = 999 Then GoTo ErrAction
                    BaseRunner(1) = BaseRunner(0)
                    BaseRunner(0) = 999
                End If
                If InStr(val1, "tagged out") > 0 Then
                    val0 = InStr(val1, "tagged")
                    val4 = Trim(Mid(val1, 1, val0 - 1))
                    val0 = IdSearch(val4, Ln)
                    card = BaseSearch(val0)
                    If card < 999 Then
                        Death(BaseRunner(card)) = -1
                        BaseRunner(card) = 999
                        OutCounts += 1
                    End If
                End If
                ln4 = lnx
                lnx = NextPoint(ln4 + 1, rTest(Ln))
                If lnx = 0 Then
                    Exit Do
                End If
            Loop
            ' The batter is placed on first only after the other runners have moved, so a runner
            ' leaving first is not overwritten.
            BaseRunner(0) = rLnID(Ln) 'ベース以外の例外処理
            Exit Sub
' Reached only by GoTo from the loop. The message is shown and the batter is not put on first.
ErrAction:
            MsgBox(Ln.ToString & "-" & rLnID(Ln) & "データが変です。")
        End If
    End Sub

    ''' <summary>
    ''' Returns the position of whichever of the next comma or period comes first at or after Po, or
    ''' the string length when neither is left. For "A walked, B to second." Po 1 gives the comma at
    ''' 9, and Po 10 gives the period at 22.
    ''' </summary>
    Private Function NextPoint(ByVal Po As Integer, ByVal val As String) As Integer
        NextPoint = 0
        Dim px1 As Integer = InStr(Po, val, ",")
        Dim px3 As Integer = InStr(Po, val, ".")
        If px3 > 0 And px1 > px3 Then
            px1 = px3
        Else
            If px1 = 0 Then
                px1 = px3
            End If
        End If
        If px1 = 0 Then px1 = Len(val)
        NextPoint = px1
    End Function

    ''' <summary>
    ''' Every filled slot (below 200) scores and is emptied, and then the batter scores as well.
    ''' Daten for the batter is the number of runners plus one, so a home run with two on base gives
    ''' 3.
    ''' </summary>
    Private Sub HomeRunSet(ByVal Ln As Integer) 'ホームラン
        Dim cnt1 As Integer = 0
        Dim cnt9 As Integer
        For cnt9 = 0 To 2
            If BaseRunner(cnt9) < 200 Then
                Tokuten(BaseRunner(cnt9)) = 1
                cnt1 += 1
                BaseRunner(cnt9) = 999
            End If
        Next
        Tokuten(rLnID(Ln)) = 1
        Daten(rLnID(Ln)) = cnt1 + 1
    End Sub


End Class
