' Reads English play-by-play sentences stored in rTest, one per line index, and applies each play
' to the runner and scoring arrays that the form shares across calls. BaseRunner(0..2) hold the
' player ids on first, second and third, and 999 marks an empty base; Tokuten, Death, Daten and
' Steal are indexed by player id, and OutCounts accumulates outs. AnalyzeSentence, DoublePlaySet
' and TriplePlaySet are alternative handlers for one sentence, and rLnID(Ln) gives that sentence's
' batter. The first two skip the sentence's first clause and walk each later clause delimited by a
' comma or period, finding names with the IsExist* predicates and IdSearch. Because each call
' starts from the runners the previous sentence left, sentences must be fed in play order, and
' AnalyzeSentence also needs Result for the batter already set.
Partial Public Class AutoCollection
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Applies a double-play sentence by walking its clauses after the first one and removing or
    ''' moving the runners each clause names, then adds two outs.
    ''' </summary>
    Private Sub DoublePlaySet(ByVal Ln As Integer)
        Dim LenRec, i, ii, spW, epW As Integer
        Dim ppW, dbW As String
        Dim PN As Integer

        spW = 1
        ppW = "" : dbW = ""
        PN = 0
        ' Any runtime error, such as a bad Mid length or a failed lookup, jumps to the message at
        ' the end instead of propagating.
        On Error GoTo reError

        LenRec = Len(rTest(Ln))

        ' The first delimiter is whichever comma or period comes earlier, so the text before it,
        ' which describes the batter's own action, is never processed as a clause.
        i = InStr(rTest(Ln), ",")
        ii = InStr(rTest(Ln), ".")
        If i = 0 And ii = 0 Then
        End If
        If i = 0 Then
            i = ii
        Else
            If i > ii And ii > 0 Then
                i = ii
            End If
        End If
        spW = i
        ' The end of the first processed clause is found the same way, and if no delimiter
        ' follows, the clause runs to the record's length.
        i = InStr(i + 1, rTest(Ln), ",")
        ii = InStr(spW + 1, rTest(Ln), ".")
        If i = 0 And ii = 0 Then
            i = LenRec
        End If
        If i = 0 And ii > 0 Then
            i = ii
        Else
            If i > ii And ii > 0 Then
                i = ii
            End If
        End If
        epW = i
        ' The slice omits both delimiters: with spW = 10 and epW = 25 it takes characters 11
        ' through 24.
        ppW = Trim(Mid(rTest(Ln), spW + 1, epW - spW - 1))

        Do Until spW >= LenRec
            ' Only clauses whose first two words are capitalised, as a full name would be, change
            ' the runners.
            If IsExistName_in_Clause(ppW) Then
                If InStr(ppW, "scored") Then
                    ' A scoring clause credits the runner on third if one is there (any id below
                    ' 200 counts as occupied), otherwise the runner on second.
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

                ' On a line drive, fly or pop-up, the runner doubled off a base, or put out at it,
                ' is the one who was standing on that base.
                If InStr(rTest(Ln), " lined") Or InStr(rTest(Ln), " flied") Or InStr(rTest(Ln), " popped") Then
                    If InStr(ppW, "off first") Then : BaseRunner(0) = 999 : PN += 1 : End If
                    If InStr(ppW, "off second") Then : BaseRunner(1) = 999 : PN += 1 : End If
                    If InStr(ppW, "off third") Then : BaseRunner(2) = 999 : PN += 1 : End If
                    If InStr(ppW, "at third") Then : BaseRunner(2) = 999 : PN += 1 : End If
                    If InStr(ppW, "at second") Then : BaseRunner(1) = 999 : PN += 1 : End If
                    If InStr(ppW, "at first") Then : BaseRunner(0) = 999 : PN += 1 : End If
                Else
                    If InStr(ppW, "at home") Then : BaseRunner(2) = 999 : PN += 1 : End If
                    If InStr(ppW, "at third") Then : BaseRunner(1) = 999 : PN += 1 : End If
                    If InStr(ppW, "at second") Then : BaseRunner(0) = 999 : PN += 1 : End If
                    ' The words before " out" name the runner; if BaseSearch places that runner on
                    ' a base (index below 3), the runner is marked dead and the base cleared.
                    If InStr(ppW, "out to") Then
                        ii = InStr(ppW, " out")
                        dbW = Trim(Mid(ppW, 1, ii - 1))
                        i = BaseSearch(IdSearch(dbW, Ln))
                        If i < 3 Then : Death(BaseRunner(i)) = -1 : BaseRunner(i) = 999 : PN += 1 : End If
                    ElseIf InStr(ppW, "doubled off") Then
                        ii = InStr(ppW, "doubled")
                        dbW = Trim(Mid(ppW, 1, ii - 1))
                        i = BaseSearch(IdSearch(dbW, Ln))
                        If i < 3 Then
                            Death(BaseRunner(i)) = -1 : BaseRunner(i) = 999 : PN += 1
                        End If
                    ElseIf InStr(ppW, " to ") Then
                        ii = InStr(ppW, " to ")
                        dbW = Trim(Mid(ppW, 1, ii - 1))
                        i = BaseSearch(IdSearch(dbW, Ln))
                        Dim j As Integer
                        j = BaseNoSearch(ppW)
                        If i < 3 Then
                            BaseRunner(j) = BaseRunner(i)
                            BaseRunner(i) = 999
                        Else
                            ' A name not found on any base is placed at the destination only when
                            ' it is this sentence's batter.
                            If rLnID(Ln) = IdSearch(dbW, Ln) Then
                                BaseRunner(j) = rLnID(Ln)
                            End If
                        End If
                    End If

                End If

            End If
            ' The next clause end is located with the same comma-or-period rule, and the end of
            ' the record stands in when neither remains.
            i = InStr(epW + 1, rTest(Ln), ",")
            ii = InStr(epW + 1, rTest(Ln), ".")
            If i = 0 And ii = 0 Then
                i = LenRec
            End If
            If i = 0 And ii > 0 Then
                i = ii
            Else
                If i > ii And ii > 0 Then
                    i = ii
                End If
            End If
            spW = epW
            epW = i

            ' When no delimiter is left, both bounds equal LenRec and the walk stops.
            If spW = epW Then
                Exit Do
            End If
            ppW = Trim(Mid(rTest(Ln), spW + 1, epW - spW - 1))
        Loop
        ' Exactly two outs are added however many clauses named an out.
        OutCounts += 2
        Exit Sub
reError:
        On Error GoTo 0
        ' The message shows the line index and batter id so the faulty sentence can be found.
        MsgBox(Ln.ToString & "-" & rLnID(Ln) & "データが変です。")
    End Sub

    ''' <summary>
    ''' Records the inning's three outs without changing any runner or scoring array.
    ''' </summary>
    Private Sub TriplePlaySet(ByVal Ln As Integer)
        OutCounts = 3

    End Sub

    ''' <summary>
    ''' Returns the IdSearch result for the word just before the first match of val; for "... Smith
    ''' scored" with val "scored", sp is the space before "scored" and sp2 the space before "Smith",
    ''' so Nm is "Smith".
    ''' </summary>
    Private Function NameSearch(ByVal val As String, ByVal Ln As Integer) As Integer
        Dim ii As Integer = 999
        Dim i As Integer = InStr(rTest(Ln), val)
        Dim sp As Integer = InStrRev(rTest(Ln), " ", i)
        ' When the name is the sentence's first word, InStrRev finds no space and sp2 is 0, so the
        ' slice starts at the first character.
        Dim sp2 As Integer = InStrRev(rTest(Ln), " ", sp - 1)
        Dim Nm As String = Trim(Mid(rTest(Ln), sp2 + 1, sp - sp2 - 1))

        i = IdSearch(Nm, Ln)
        ii = i

        Return ii
    End Function

    ''' <summary>
    ''' Applies an ordinary play sentence: each later clause naming a runner updates scores, outs,
    ''' steals or bases, then RunnerCheck places the batter if no clause did.
    ''' </summary>
    Private Sub AnalyzeSentence(ByVal Ln As Integer)

        Dim LenRec As Integer
        Dim iSpPoint, spW, sp2 As Integer
        spW = 1
        sp2 = 2
        Dim pWord, p1, p2, dbW As String
        Dim PN, Ln2 As Integer

        'PNは一文にある名前の数をカウントするのに用いる
        Dim i, ii As Integer
        LenRec = Len(rTest(Ln))
        iSpPoint = 999
        PN = 0
        rTest(Ln) = Trim(rTest(Ln))

        ' The first delimiter is the earlier of the first comma and first period, and the first
        ' clause before it is skipped.
        spW = InStr(rTest(Ln), ",")
        Ln2 = InStr(rTest(Ln), ".")
        If spW > Ln2 And Ln2 > 0 Then spW = Ln2
        If spW = 0 Then spW = LenRec
        ' sp2 marks the end of the next clause, taking a period over a comma when it comes first.
        If spW < LenRec Then
            sp2 = InStr(spW + 1, rTest(Ln), ",")
            i = InStr(spW + 1, rTest(Ln), ".")
            If sp2 = 0 Or (i > 0 And i < sp2) Then sp2 = i
            If sp2 = 0 Then sp2 = LenRec
        End If
        ' Entry jumps to the bounds check, which then loops back to Do01 once per clause until the
        ' bounds leave the record.
        GoTo SkipD00
Do01:
        iSpPoint = 999
        pWord = Trim(Mid(rTest(Ln), spW + 1, sp2 - spW - 1))
        ' A clause with neither a verb nor a base word is treated as part of a name list, such as
        ' "A, B and C scored", and is extended to the next comma, or failing that the period or
        ' record end.
        If IsExistVerb(pWord) = False And IsExistBase(pWord) = False Then
            sp2 = InStr(sp2 + 1, rTest(Ln), ",")
            If sp2 = 0 Then
                sp2 = InStr(spW + 1, rTest(Ln), ".")
                If sp2 = 0 Then sp2 = LenRec
            End If
            pWord = Trim(Mid(rTest(Ln), spW + 1, sp2 - spW - 1))
        End If
        If pWord = "" Then GoTo RunnerCheck
        ' A player name is tried first as the first two words and then as the first word alone;
        ' iSpPoint stays 999 when the clause starts with no name.
        ii = InStr(pWord, " ")
        dbW = Mid(pWord, 1, ii - 1)
        If IsExistName(dbW) Then
            i = InStr(ii + 1, pWord, ",")
            If i = 0 Then
                i = InStr(ii + 1, pWord, " ")
                If i = 0 Then i = Len(pWord) + 1
            End If
            p2 = Trim(Mid(pWord, 1, i - 1))
            If Mid(p2, Len(p2), 1) = "," Then p2 = Mid(p2, 1, Len(p2) - 1)
            If IsExistName(p2) Then
                iSpPoint = IdSearch(p2, Ln)
            Else
                iSpPoint = IdSearch(dbW, Ln)
            End If
        End If

        If iSpPoint <> 999 Then
            ' 誰かの名前がでたというのは、名前の後に活用されたverbがあるはず
            ' なのでverbがない場合 doubled offという可能性も大
            If IsExistVerb(pWord) Then
                If InStr(pWord, " scored") Then
                    ' A scoring clause with " and " lists two or three runners; each gets Tokuten
                    ' = 1 and leaves its base, and PN counts them.
                    If InStr(pWord, " and ") Then ' scoredの場合は3種類の場合がある
                        Dim iP As Integer
                        If InStr(pWord, ",") Then
                            i = InStr(pWord, ",")
                            p1 = Mid(pWord, 1, i - 1)
                            ii = IdSearch(p1, Ln)
                            Tokuten(ii) = 1
                            BaseRunner(BaseSearch(ii)) = 999
                            PN = PN + 1
                            ' A, B and C 
                            ii = InStr(pWord, " and ")
                            p1 = Trim(Mid(pWord, i + 1, ii - i - 1))
                            iP = IdSearch(p1, Ln)
                            Tokuten(iP) = 1
                            ' The second and third names may be the batter, who is on no base; any
                            ' other name not on a base is treated as bad data.
                            If BaseSearch(iP) < 200 Then
                                BaseRunner(BaseSearch(iP)) = 999
                            ElseIf iP = rLnID(Ln) Then
                            Else
                                GoTo LnCheck
                            End If
                            PN = PN + 1
                            i = InStr(ii + 3, pWord, " scored")
                            p1 = Trim(Mid(pWord, ii + 4, i - ii - 4))
                            iP = IdSearch(p1, Ln)
                            If iP > 0 And iP < 999 Then Tokuten(iP) = 1
                            If BaseSearch(iP) < 999 Then
                                BaseRunner(BaseSearch(iP)) = 999
                            ElseIf iP = rLnID(Ln) Then
                            Else
                                GoTo LnCheck
                            End If
                            PN = PN + 1
                            ' Daten for the batter is set to the number of runners counted, 3 in
                            ' the comma form.
                            Daten(rLnID(Ln)) = PN
                        Else
                            ' The two-runner form relies on Try, so a failed lookup or slice is
                            ' reported through LnCheck.
                            Try
                                ii = InStr(pWord, " and ")
                                p1 = Trim(Mid(pWord, 1, ii - 1))
                                iP = IdSearch(p1, Ln)
                                Tokuten(iP) = 1
                                BaseRunner(BaseSearch(iP)) = 999
                                PN = PN + 1
                                i = InStr(ii + 3, pWord, " scored")
                                p1 = Trim(Mid(pWord, ii + 4, i - ii - 4))
                                iP = IdSearch(p1, Ln)
                                Tokuten(iP) = 1
                                BaseRunner(BaseSearch(iP)) = 999
                                PN = PN + 1
                                ' When the batter's Result is "敵失出", runners scoring on this play
                                ' give the batter nothing in Daten.
                                If Result(rLnID(Ln)) = "敵失出" Then PN = 0
                                Daten(rLnID(Ln)) = PN
                            Catch
                                GoTo LnCheck
                            End Try

                        End If
                    Else
                        ' A single scorer must be on a base or be the batter; anyone else is
                        ' reported as bad data.
                        i = BaseSearch(iSpPoint)
                        Tokuten(iSpPoint) = 1
                        If i < 999 Then
                            BaseRunner(i) = 999
                        ElseIf rLnID(Ln) <> iSpPoint Then
                            GoTo LnCheck
                        End If
                        ' With Result "振逃げ" or "敵失出", Daten only rises for a "敵失出" with fewer than
                        ' two outs when the scorer came from third (i = 2).
                        If (Result(rLnID(Ln)) = "振逃げ") _
                        Or (Result(rLnID(Ln)) = "敵失出") Then
                            If OutCounts < 2 And i = 2 And Result(rLnID(Ln)) = "敵失出" Then
                                Daten(rLnID(Ln)) += 1
                            End If
                        ElseIf (InStr(rTest(Ln), " error ") > 0 And Result(rLnID(Ln)) = "野選") _
                        Or (InStr(pWord, "error ") > 0 Or Result(rLnID(Ln)) = "野選") Then
                            If OutCounts < 2 And i = 2 Then
                                Daten(rLnID(Ln)) += 1
                            End If
                        Else
                            Daten(rLnID(Ln)) += 1
                        End If
                    End If
                End If
                ' An out clause naming no runner on base charges the out to the batter.
                If InStr(pWord, " out ") Then
                    Dim Bs As Integer
                    Bs = BaseSearch(iSpPoint)
                    If Bs < 3 Then
                        Death(BaseRunner(Bs)) = -1
                        BaseRunner(Bs) = 999
                        OutCounts += 1
                    Else
                        Death(rLnID(Ln)) = -1
                        OutCounts += 1
                    End If

                End If
                If InStr(pWord, " safe ") Then
                    i = InStr(pWord, " at ")
                    ' Adding 9 to the start of " at " keeps the base word, so "X safe at second on
                    ' error by ..." is cut after "second" and BaseNoSearch cannot pick up a later
                    ' base word.
                    If i > 0 Then i = i + 9
                    ii = InStr(pWord, " by ")
                    Ln2 = InStr(pWord, "on error")
                    ' Without " at ", the clause is cut at " by " or "on error" instead.
                    If i = 0 Then
                        If ii > 0 Then
                            i = ii
                        Else
                            i = Ln2
                        End If
                    End If
                    If i > 0 Then pWord = Mid(pWord, 1, i)
                    Dim Bsn, Bs As Integer
                    Bsn = BaseNoSearch(pWord)
                    Bs = BaseSearch(iSpPoint)
                    ' A runner moves from their base to the new one; a named player on no base is
                    ' taken to be the batter and placed there, and a destination above third is
                    ' rejected.
                    If Bs < 3 Then
                        If Bsn < 3 Then
                            BaseRunner(Bsn) = BaseRunner(Bs)
                        Else
                            GoTo LnCheck
                        End If
                        BaseRunner(Bs) = 999

                    Else
                        If Bsn > 2 Then
                            GoTo LnCheck
                        End If
                        BaseRunner(Bsn) = rLnID(Ln)
                    End If
                    ' A batter recorded as "アウト" who reaches safely is changed to "出塁".
                    If iSpPoint = rLnID(Ln) And Result(rLnID(Ln)) = "アウト" Then
                        Result(rLnID(Ln)) = "出塁"
                    End If
                End If
            Else
                ' Clauses without a verb can report steals or caught-stealing, applied only when
                ' the batter's result is "三振" or "出塁".
                If Result(rLnID(Ln)) = "三振" Or Result(rLnID(Ln)) = "出塁" Then
                    Dim ba1, Bs As Integer
                    ba1 = BaseNoSearch(pWord)
                    Bs = BaseSearch(iSpPoint)
                    If InStr(pWord, "caught stealing") Then
                        ' Death stores the base as a negative power of two: a runner caught from
                        ' first (Bs = 0) gets -2, from second -4, from third -8.
                        Death(BaseRunner(Bs)) = 2 ^ (Bs + 1) * -1
                        BaseRunner(Bs) = 999
                        OutCounts += 1
                    End If
                    If InStr(pWord, " stole") Then
                        ' Steal accumulates a bit per base reached, so a steal into slot 1 adds 2
                        ' and one into slot 2 adds 4.
                        Steal(BaseRunner(Bs)) = Steal(BaseRunner(Bs)) + 2 ^ ba1
                        BaseRunner(ba1) = BaseRunner(Bs)
                        BaseRunner(Bs) = 999

                    End If

                End If
                ' An advance goes to third only when "to third" appears without "to second";
                ' otherwise "to second" is assumed, and "to first" is checked only when neither
                ' appears.
                i = InStr(pWord, "to second")
                ii = InStr(pWord, "to third")
                Dim ba2 As Integer
                If ii > 0 And i = 0 Then
                    i = ii : ba2 = 2
                Else
                    ba2 = 1
                End If
                If i = 0 Then i = InStr(pWord, "to first") : ba2 = 0
                If i > 0 Then
                    p2 = "" : ii = Len(pWord)
                    If ii > 9 Then
                        ii = 9
                    Else
                        ii = Len(pWord)
                    End If
                    If i > 0 Then p2 = Trim(Mid(pWord, i, ii))
                    ii = BaseSearch(iSpPoint)
                    BaseRunner(ba2) = iSpPoint
                    If ii < 3 Then BaseRunner(ii) = 999
                End If

            End If
            ' A tag-out is applied for any named runner found on a base, whether or not the clause
            ' also had a verb.
            If InStr(pWord, "tagged out") > 0 Then
                Dim bs As Integer
                bs = BaseSearch(iSpPoint)
                If bs < 999 Then
                    Death(BaseRunner(bs)) = -1
                    BaseRunner(bs) = 999
                    OutCounts += 1
                End If
            End If
        End If

        ' The old clause end becomes the new start, and the next end is the nearer of the
        ' following comma or period, or the record end.
        spW = sp2
        sp2 = InStr(spW + 1, rTest(Ln), ",")
        i = InStr(spW + 1, rTest(Ln), ".")
        If i > 0 And (sp2 = 0 Or i < sp2) Then sp2 = i
        If sp2 = 0 Then sp2 = LenRec
SkipD00:
        ' The loop continues only while both bounds lie inside the record.
        If sp2 > 0 And sp2 <= LenRec And spW < LenRec And spW > 0 Then
            GoTo Do01
        End If
' lr records whether the batter has already been placed on a base by a clause.
RunnerCheck:
        'チェック　ランナーが残っている場合、未処理の処理を試みる
        Dim lr As Boolean
        Dim ss As Integer
        lr = False
        For ss = 0 To 2
            If rLnID(Ln) = BaseRunner(ss) Then lr = True
        Next

        ' The name before "safe at second", back to the previous delimiter, is checked against the
        ' batter, who is then put on second.
        i = InStr(rTest(Ln), "safe at second")
        If i > 0 Then
            ii = InStrRev(rTest(Ln), ",", i)
            Ln2 = InStrRev(rTest(Ln), ".", i)
            If ii = 0 And Ln2 > 0 Then ii = Ln2
            If ii = 0 Then
                p1 = Trim(Mid(rTest(Ln), 1, i - 1))
            Else
                p1 = Trim(Mid(rTest(Ln), ii + 1, i - ii - 1))
            End If
            ii = IdSearch(p1, Ln)
            If rLnID(Ln) = ii Then
                BaseRunner(1) = rLnID(Ln) : lr = True
            End If
        End If
        ' For "safe at third" the whole text before the phrase is looked up, and only if it
        ' contains no verb.
        i = InStr(rTest(Ln), "safe at third")
        If i > 0 Then
            p1 = Mid(rTest(Ln), 1, i - 1)
            If IsExistVerb0(p1) = False Then
                ii = IdSearch(p1, Ln)
                If rLnID(Ln) = ii Then
                    BaseRunner(2) = rLnID(Ln) : lr = True
                End If
            End If
        End If
        ' A batter who is out adds one out; otherwise, unless already dead, scored or placed, the
        ' batter goes to third for "３塁打", second for "２塁打" and first for anything else.
        If Result(rLnID(Ln)) = "アウト" Or Result(rLnID(Ln)) = "三振" Then
            OutCounts += 1
        ElseIf Death(rLnID(Ln)) = -1 Then
            lr = True
        ElseIf Tokuten(rLnID(Ln)) = 1 Then
            lr = True
        Else
            If lr = False Then
                If Result(rLnID(Ln)) = "３塁打" Then : BaseRunner(2) = rLnID(Ln)
                ElseIf Result(rLnID(Ln)) = "２塁打" Then : BaseRunner(1) = rLnID(Ln)
                Else : BaseRunner(0) = rLnID(Ln)
                End If
            End If
        End If
        Exit Sub
' Reached by GoTo when a clause names a runner the base state cannot account for.
LnCheck:
        MsgBox(Ln.ToString & "-" & rLnID(Ln) & "データが変です。")
    End Sub
    ''' <summary>
    ''' A name starts with an uppercase ASCII letter (codes 65 to 90) and contains no verb or base
    ''' words; val must be non-empty, since Asc raises an error on an empty string.
    ''' </summary>
    Private Function IsExistName(ByVal val As String) As Boolean
        Dim ii As Integer
        Dim b As Boolean = False
        ii = Asc(Mid(val, 1, 1))
        If ii < 65 Or ii > 90 Then
            Return b
        End If
        If IsExistVerb(val) = False Then
            If IsExistBase(val) = False Then
                b = True
            End If
        End If

        Return b
    End Function
    ''' <summary>
    ''' True when the first character is uppercase and, if there is a space, the character after the
    ''' first space is uppercase too, so "John Smith scored" passes but "Smith scored" does not.
    ''' </summary>
    Private Function IsExistName_in_Clause(ByVal val As String) As Boolean
        Dim ii As Integer
        Dim st As String
        Dim b As Boolean = False
        ii = Asc(Mid(val, 1, 1))
        If ii < 65 Or ii > 90 Then
            Return b
        End If
        ii = InStr(val, " ")
        If ii > 0 Then
            st = Mid(val, ii + 1, 1)
            If Asc(st) < 65 Or Asc(st) > 90 Then Return b
        End If
        Return True
    End Function
    ''' <summary>
    ''' InStr returns a position, and any nonzero position counts as True, so one matching phrase is
    ''' enough; " out " needs spaces on both sides, so a trimmed clause ending in "out" does not
    ''' match.
    ''' </summary>
    Private Function IsExistVerb(ByVal val As String) As Boolean
        Dim b As Boolean = False
        Dim hv(2) As String
        Dim ii As Integer
        hv(0) = " scored" : hv(1) = " out " : hv(2) = " safe "

        For ii = 0 To 2
            If InStr(val, hv(ii)) Then
                b = True
                Return b

            End If
        Next
        Return b
    End Function

End Class
