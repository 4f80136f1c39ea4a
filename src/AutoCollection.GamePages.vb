' Reads a downloaded game page held in the shared wHtml field and turns it into form state.
' GetStadium fills each team's batting order, with starters and indented substitutes, reads each
' team's totals row, and returns the ballpark name. GetPlayData collects the page's table cells
' into rTest and runs the play analysis helpers. It then fills DataGridView2 from the parallel
' per-play arrays and finishes with repair, totalling and checking. GetPlayData cuts wHtml down
' and then empties it, so GetStadium has to run first on the same page.
Option Explicit On

Partial Public Class AutoCollection
    Inherits System.Windows.Forms.Form

    'チーム合計　ヒット・打点・失点・残塁

    Private Function GetStadium() As String
        Dim pinit1, pinit2, pinit3, i, p1, p2, p3, p4, p5 As Integer
        Dim pEnd As Object
        Dim nm, se As String
        Dim eos As Boolean
        Dim ballPark As String
        Dim chk As Boolean

        GetStadium = ""

        '席データ取得初期化
        For i = 0 To 8
            ' Each row 0–8 is a batting slot: column 0 holds the starter and columns 1–15 hold
            ' later substitutes in order. The *BatIndex entry is the last column used in that
            ' slot.
            sakiBatIndex(i) = 0
            atoBatIndex(i) = 0
            For j As Integer = 0 To 15
                sakiLine(i, j) = ""
                sakiDefs(i, j) = ""
                atoLine(i, j) = ""
                atoDefs(i, j) = ""
            Next
        Next

        p1 = InStr(wHtml, "gp-body")
        If p1 = 0 Then
        Else
            '先発攻撃
            p2 = InStr(p1, wHtml, "Hitters")
            ' The first team's hitter rows lie between its "Hitters" heading and the next
            ' "Pitchers", and playerId hits past pEnd end the loop.
            pEnd = InStr(p2, wHtml, "Pitchers")
            p3 = InStr(p2, wHtml, "playerId")
            i = 0
            eos = False
            Do While p3 < pEnd
                p3 = InStr(p2, wHtml, "playerId")
                If p3 > pEnd Then
                    Exit Do
                End If
                pinit1 = InStr(p2, wHtml, "<TR")
                pinit2 = InStr(pinit1, wHtml, "</TD>")
                ' When the player link comes after the row's first cell, the name is taken from
                ' that cell's plain text. It is split at the second space: "A. Smith LF" gives nm
                ' "A. Smith" and se "LF".
                If p3 > pinit2 Then
                    '助っ人外人片付け
                    pinit1 = InStrRev(wHtml, ">", pinit2)
                    nm = Trim(Mid(wHtml, pinit1 + 1, pinit2 - pinit1 - 1))
                    pinit1 = InStr(nm, " ")
                    pinit1 = InStr(pinit1 + 1, nm, " ")
                    se = Trim(Mid(nm, pinit1 + 1, Len(nm) - pinit1))
                    nm = Mid(nm, 1, pinit1 - 1)
                    p4 = InStrRev(wHtml, "&nbsp;&nbsp;", p3)
                    ' The next search resumes after this row's first cell.
                    p5 = pinit2
                    ' p3 is moved back to the row start so the 150-character indent test below is
                    ' measured from this row. A "&nbsp;&nbsp;" inside the first cell marks a
                    ' substitute; otherwise p4 is set so the test fails.
                    p3 = InStr(p2, wHtml, "<TR")
                    If p3 < p4 And p4 < pinit2 Then
                        eos = True
                    Else
                        p4 = p3 - 150
                    End If
                Else
                    ' For a linked player, the name is the link text. The position is the trimmed
                    ' text between the link's closing tag and the next tag, and p5 marks the end
                    ' of that text.
                    pinit1 = InStr(p3, wHtml, ">")
                    pinit2 = InStr(pinit1, wHtml, "<")
                    nm = Mid(wHtml, pinit1 + 1, pinit2 - pinit1 - 1)
                    p4 = InStrRev(wHtml, "&nbsp;&nbsp;", p3)
                    '2016.08.04 再々発対応
                    pinit3 = InStr(pinit2, wHtml, ">")
                    p5 = InStr(pinit3, wHtml, "<")
                    se = Trim(Mid(wHtml, pinit3 + 1, p5 - pinit3 - 1))
                End If
                ' A "&nbsp;&nbsp;" within 150 characters before the player marks an indented
                ' substitute. It is appended to the previous batting slot, so a starter row must
                ' come before any indented row.
                If p4 > p3 - 150 Or eos Then
                    sakiBatIndex(i - 1) += 1
                    sakiLine(i - 1, sakiBatIndex(i - 1)) = RemoveA(nm)
                    sakiDefs(i - 1, sakiBatIndex(i - 1)) = se
                    eos = False
                Else
                    ' Starters go in the slot's current column, which is 0 after the reset, and i
                    ' then counts starters. Substitutes get their prefix stripped by RemoveA,
                    ' while starters are only trimmed.
                    sakiLine(i, sakiBatIndex(i)) = Trim(nm)
                    sakiDefs(i, sakiBatIndex(i)) = Trim(se)
                    i += 1
                End If
                ' Moving p2 past this player makes the next InStr find the following playerId.
                p2 = p5
            Loop
            '後攻
            p2 = InStr(p2, wHtml, "Hitters")
            pEnd = InStr(p2, wHtml, "Pitchers")
            i = 0
            Do While p3 < pEnd
                p3 = InStr(p2, wHtml, "playerId")
                If p3 > pEnd Then
                    Exit Do
                End If
                pinit1 = InStr(p2, wHtml, "<TR")
                pinit2 = InStr(pinit1, wHtml, "</TD>")
                If p3 > pinit2 Then
                    '助っ人外人片付け
                    pinit1 = InStrRev(wHtml, ">", pinit2)
                    nm = Trim(Mid(wHtml, pinit1 + 1, pinit2 - pinit1 - 1))
                    pinit1 = InStr(nm, " ")
                    pinit1 = InStr(pinit1 + 1, nm, " ")
                    se = Trim(Mid(nm, pinit1 + 1, Len(nm) - pinit1))
                    nm = Mid(nm, 1, pinit1 - 1)
                    p4 = InStrRev(wHtml, "&nbsp;&nbsp;", p3)
                    p5 = pinit2
                    p3 = InStr(p2, wHtml, "<TR")
                    If p3 < p4 And p4 < pinit2 Then
                        eos = True
                    Else
                        p4 = p3 - 150
                    End If
                Else
                    pinit1 = InStr(p3, wHtml, ">")
                    pinit2 = InStr(pinit1, wHtml, "<")
                    nm = Mid(wHtml, pinit1 + 1, pinit2 - pinit1 - 1)
                    p4 = InStrRev(wHtml, "&nbsp;&nbsp;", p3)
                    '2016.08.04 再々発対応
                    pinit3 = InStr(pinit2, wHtml, ">")
                    p5 = InStr(pinit3, wHtml, "<")
                    se = Trim(Mid(wHtml, pinit3 + 1, p5 - pinit3 - 1))
                End If
                If p4 > p3 - 150 Or eos Then
                    atoBatIndex(i - 1) += 1
                    atoLine(i - 1, atoBatIndex(i - 1)) = RemoveA(nm)
                    atoDefs(i - 1, atoBatIndex(i - 1)) = se
                    eos = False
                Else
                    ' Only nine starters are kept for the second team, and further unindented rows
                    ' are dropped.
                    If i < 9 Then
                        atoLine(i, atoBatIndex(i)) = Trim(nm)
                        atoDefs(i, atoBatIndex(i)) = Trim(se)
                        i += 1
                    End If
                End If
                p2 = p5

            Loop
            p1 = InStr(wHtml, "gp-body")
            pEnd = InStr(p1, wHtml, "Pitchers")
            p3 = InStr(p1, wHtml, "Totals")
            pinit2 = InStr(p1, wHtml, "Postponed")
            ' A "Postponed" marker with no "Totals" row shows the game-cancelled message and
            ' returns "".
            If pinit2 > 0 And p3 = 0 Then
                GetStadium = ""
                MsgBox("この試合は中止しました。")
            Else
                '先発合計
                pinit1 = InStr(p3, wHtml, ">")
                pinit1 = InStr(pinit1 + 1, wHtml, ">")
                pinit1 = InStr(pinit1 + 1, wHtml, ">")
                pinit1 = InStr(pinit1 + 1, wHtml, ">")
                pinit2 = InStr(pinit1 + 1, wHtml, "<")
                sakiSumR = Val(Mid(wHtml, pinit1 + 1, pinit2 - pinit1 - 1))
                pinit1 = InStr(pinit2, wHtml, ">")
                pinit1 = InStr(pinit1 + 1, wHtml, ">")
                pinit2 = InStr(pinit1 + 1, wHtml, "<")
                sakiSumH = Val(Mid(wHtml, pinit1 + 1, pinit2 - pinit1 - 1))
                pinit1 = InStr(pinit2, wHtml, ">")
                pinit1 = InStr(pinit1 + 1, wHtml, ">")
                pinit2 = InStr(pinit1 + 1, wHtml, "<")
                sakiSumRBI = Val(Mid(wHtml, pinit1 + 1, pinit2 - pinit1 - 1))
                ' Six ">" characters pass over two more cells before the left-on-base cell.
                pinit1 = InStr(pinit2, wHtml, ">")
                pinit1 = InStr(pinit1 + 1, wHtml, ">")
                pinit1 = InStr(pinit1 + 1, wHtml, ">")
                pinit1 = InStr(pinit1 + 1, wHtml, ">")
                pinit1 = InStr(pinit1 + 1, wHtml, ">")
                pinit1 = InStr(pinit1 + 1, wHtml, ">")
                pinit2 = InStr(pinit1 + 1, wHtml, "<")
                sakiSumLOB = Val(Mid(wHtml, pinit1 + 1, pinit2 - pinit1 - 1))
                '後攻合計
                p3 = InStr(pinit2, wHtml, "Totals")
                p3 = InStr(p3 + 1, wHtml, "Totals")
                pinit1 = InStr(p3, wHtml, ">")
                pinit1 = InStr(pinit1 + 1, wHtml, ">")
                pinit1 = InStr(pinit1 + 1, wHtml, ">")
                pinit1 = InStr(pinit1 + 1, wHtml, ">")
                pinit2 = InStr(pinit1 + 1, wHtml, "<")
                atoSumR = Val(Mid(wHtml, pinit1 + 1, pinit2 - pinit1 - 1))
                pinit1 = InStr(pinit2, wHtml, ">")
                pinit1 = InStr(pinit1 + 1, wHtml, ">")
                pinit2 = InStr(pinit1 + 1, wHtml, "<")
                atoSumH = Val(Mid(wHtml, pinit1 + 1, pinit2 - pinit1 - 1))
                pinit1 = InStr(pinit2, wHtml, ">")
                pinit1 = InStr(pinit1 + 1, wHtml, ">")
                pinit2 = InStr(pinit1 + 1, wHtml, "<")
                atoSumRBI = Val(Mid(wHtml, pinit1 + 1, pinit2 - pinit1 - 1))
                pinit1 = InStr(pinit2, wHtml, ">")
                pinit1 = InStr(pinit1 + 1, wHtml, ">")
                pinit1 = InStr(pinit1 + 1, wHtml, ">")
                pinit1 = InStr(pinit1 + 1, wHtml, ">")
                pinit1 = InStr(pinit1 + 1, wHtml, ">")
                pinit1 = InStr(pinit1 + 1, wHtml, ">")
                pinit2 = InStr(pinit1 + 1, wHtml, "<")
                atoSumLOB = Val(Mid(wHtml, pinit1 + 1, pinit2 - pinit1 - 1))
                ' The ballpark is the text of the "stadium/index" link that follows "Game
                ' Information".
                pinit2 = InStr(wHtml, "gp-body")
                pinit1 = InStr(pinit2, wHtml, "Game Information")
                p3 = InStr(pinit1, wHtml, "stadium/index")
                pinit1 = InStr(p3, wHtml, ">")
                pinit2 = InStr(p3, wHtml, "<")
                ballPark = Mid(wHtml, pinit1 + 1, pinit2 - pinit1 - 1)
                ' "&amp;" is decoded so the name can match the Stadiums list.
                If InStr(ballPark, "&amp;") > 0 Then
                    ballPark = Replace(ballPark, "&amp;", "&")
                End If

                ' Up to 51 Stadiums entries are checked, stopping at the first empty one. The
                ' first entry contained in the page text replaces it, so an earlier short entry
                ' wins over a later, longer one that contains it.
                chk = False
                For i = 0 To 50
                    If Stadiums(i) = "" Then
                        Exit For
                    End If
                    If InStr(ballPark, Stadiums(i)) > 0 Then
                        ballPark = Stadiums(i)
                        chk = True
                        Exit For
                    End If
                Next
                ' With no list match, the name is cut before " at ", else " in ", else ",": "Grand
                ' Field in Springfield" becomes "Grand Field". With none of these, the first two
                ' words are kept, so "North Side Ball Park" becomes "North Side". A name with
                ' fewer than two spaces stays whole.
                If Not chk Then
                    p3 = InStr(ballPark, " at ")
                    pinit1 = InStr(ballPark, " in ")
                    pinit2 = InStr(ballPark, ",")
                    If p3 = 0 Then
                        p3 = pinit1
                    End If
                    If p3 = 0 Then
                        p3 = pinit2
                    End If
                    If p3 = 0 Then
                        p3 = InStr(ballPark, " ")
                        p3 = InStr(p3 + 1, ballPark, " ")
                        If Not p3 = 0 Then
                            ballPark = Mid(ballPark, 1, p3 - 1)
                        Else
                        End If
                    Else
                        ballPark = Mid(ballPark, 1, p3 - 1)
                    End If

                End If

                ' In Windows Forms control text a single "&" marks an access key, so "&&" is the
                ' escape for a literal ampersand.
                If InStr(ballPark, "&") > 0 Then
                    ballPark = Replace(ballPark, "&", "&&")
                End If

                GetStadium = ballPark
            End If
        End If
    End Function
    ''' <summary>
    ''' Strips a leading two-character marker "a-" through "h-" (lowercase only), so "c-Smith"
    ''' becomes "Smith". Other text is returned unchanged.
    ''' </summary>
    Private Function RemoveA(ByVal val As String) As String
        Dim ret As String
        ret = val
        If InStr(val, "a-") = 1 Or InStr(val, "b-") = 1 Or InStr(val, "c-") = 1 Or
                    InStr(val, "d-") = 1 Or InStr(val, "e-") = 1 Or InStr(val, "f-") = 1 Or
                    InStr(val, "g-") = 1 Or InStr(val, "h-") = 1 Then
            ret = Mid(val, 3, Len(val) - 2)
        End If
        RemoveA = ret
    End Function


    ''' <summary>
    ''' Builds rTest from the page cells, runs the analysis helpers that fill the per-play arrays,
    ''' copies those arrays into DataGridView2, and then repairs, totals and checks the rows.
    ''' </summary>
    Private Sub GetPlayData()
        Dim i As Integer
        Dim p1, p2, p3, p4 As Integer
        Dim btsNo As Integer
        Dim wCur As Integer

        Dim wSS As Long = Len(wHtml)
        btsNo = 0
        wCur = 1

        ' ReDim gives fresh arrays with indexes 0–200 (rTest 0–300), and the per-team hit, RBI,
        ' run and LOB counters restart at zero.
        ReDim Batting(200)
        ReDim Result(200)
        ReDim Batter(200)
        ReDim rTest(300)
        sHit = 0
        sRBI = 0
        sTokuten = 0
        sLOB = 0
        aHit = 0
        aRBI = 0
        aTokuten = 0
        aLOB = 0
        p1 = InStr(wHtml, "gp-body")
        p2 = InStr(p1 + 1, wHtml, "</DIV>")
        ' wHtml is cut to start 10 characters after "gp-body", so positions found from here on are
        ' relative to the cut text.
        wHtml = Mid(wHtml, p1 + 10, p2 - p1)
        wCur = 1

        ' At most 300 cells are collected into rTest in page order.
        Do While btsNo < 300 And wCur < p2
            p1 = InStr(wCur, wHtml, "<TD>")
            p3 = InStr(p1 + 1, wHtml, "</TD>")
            p4 = InStr(p1 + 1, wHtml, "<")

            ' When the first "<" after "<TD>" is the cell's own "</TD>", the cell is plain text.
            ' Non-empty text is stored, and an empty cell is stepped over.
            If p3 = p4 Then
                If p1 + 4 < p3 Then
                    rTest(btsNo) = Mid(wHtml, p1 + 4, p3 - p1 - 4)
                    If rTest(btsNo) = "" Then
                        rTest(btsNo) = "ERROR"
                    End If
                    btsNo = btsNo + 1
                    wCur = p3
                Else
                    wCur = p1 + 4
                End If
            Else
                ' A cell containing markup is kept only if a "<B>" starts inside it, and then its
                ' bold text is stored. Other cells are skipped.
                p4 = InStr(p1 + 1, wHtml, "<B>")
                If p4 < p3 And p4 > 0 Then
                    p1 = InStr(p4 + 1, wHtml, "</B>")
                    rTest(btsNo) = Mid(wHtml, p4 + 3, p1 - p4 - 3)
                    If rTest(btsNo) = "" Then
                        rTest(btsNo) = "ERROR"
                    End If
                    btsNo = btsNo + 1
                    wCur = p1 + 1
                Else
                    ' No further "<TD>" means the cells are exhausted.
                    If p1 = 0 Then
                        Exit Do
                    End If
                    wCur = p3 + 4
                End If
            End If
        Loop

        ' MaxLn is the last filled rTest index, or -1 when nothing was collected.
        MaxLn = btsNo - 1
        ' The page text is released here, so nothing after this point can read wHtml.
        wHtml = ""
        ' These helpers run in this order before the grid is filled from the arrays they set.
        Grid2Creat()
        GridSet()
        AnalyzePlayByPlay()
        BaseManagement()
        i = 0
        ' Rows are added until an index has both Batter and Batting empty, or until index 200, the
        ' last element of those arrays.
        Do
            If Batter(i) = "" And Batting(i) = "" Then
                Exit Do
            End If

            DataGridView2.Rows.Add()
            ' DataNo is zero-based, and the grid shows it one-based.
            DataGridView2(0, i).Value = DataNo(i) + 1
            DataGridView2(1, i).Value = Attack(i)
            DataGridView2(2, i).Value = Round(i)
            DataGridView2(3, i).Value = Dajun(i)
            DataGridView2(4, i).Value = Batter(i)
            DataGridView2(5, i).Value = Batting(i)
            DataGridView2(6, i).Value = Result(i)
            DataGridView2(7, i).Value = Direct(i)
            DataGridView2(8, i).Value = Steal(i)
            DataGridView2(9, i).Value = Death(i)
            DataGridView2(10, i).Value = Daten(i)
            DataGridView2(11, i).Value = Tokuten(i)
            DataGridView2(12, i).Value = Ichirui(i)
            DataGridView2(13, i).Value = Nirui(i)
            DataGridView2(14, i).Value = Sanrui(i)
            DataGridView2(15, i).Value = LOB(i)
            DataGridView2(16, i).Value = OutCount(i)
            DataGridView2(17, i).Value = GlobalFunc.EJhenkanB(Defens(i))
            DataGridView2(18, i).Value = Pitcher(i)

            i = i + 1
        Loop While i <= 200

        DataCounts = DataGridView2.Rows.Count - 1

        ' Post-processing runs after DataCounts is set, and TableWrite runs only when AutoSaveMode
        ' is on.
        RepairData()
        SyuukeiCalc()
        CheckData()
        If AutoSaveMode Then
            TableWrite()
        End If

    End Sub
End Class
