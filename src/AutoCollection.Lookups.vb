' Reads play-by-play text lines held in rTest and ties them to the rows of DataGridView2 through
' the row numbers stored in rLnID, which ChangeID maps back to line indexes. Small lookup helpers
' check a clause for event phrases or base names, find which base holds a player, and search back
' through earlier lines for a player's ID or for how many events ago they appeared. RepairData
' loads the team master and both teams' rosters from SQL Server, rewrites batter and team names in
' the row arrays to their roster forms, computes left-on-base counts and fills three grid columns.
' It then runs LineUpCheck and enables Button7. IsAdvanceRunner adjusts base occupancy for steals
' between rows and reports whether the runners moved up.
Imports Microsoft.Office.Interop
Imports System.Data.SqlClient

Partial Public Class AutoCollection
    Inherits System.Windows.Forms.Form

    '現状攻撃に関係する動詞とは限らない
    Private Function IsExistVerb0(ByVal val As String) As Boolean
        ' Phrases that mark a batting or runner event; InStr finds them anywhere in val, so
        ' "struck" also matches inside "struck out".
        Dim OutEvent0(20) As String
        Dim i As Integer

        OutEvent0(0) = "grounded"
        OutEvent0(1) = "flied"
        OutEvent0(2) = "lined"
        OutEvent0(3) = "sacrificed"
        OutEvent0(4) = "bunted"
        OutEvent0(5) = "struck"
        OutEvent0(6) = "hit by"
        OutEvent0(7) = "homered"
        OutEvent0(8) = "doubled"
        OutEvent0(9) = "singled"
        OutEvent0(10) = "tripled"
        OutEvent0(11) = "walked"
        OutEvent0(12) = "popped"
        OutEvent0(13) = "fouled"
        OutEvent0(14) = "reached"
        OutEvent0(15) = "ran for"
        OutEvent0(16) = "hit a ground rule"
        OutEvent0(17) = "interference"
        OutEvent0(18) = "safe at first"
        OutEvent0(19) = "sacrifice fly"
        OutEvent0(20) = "safe at"

        ' The result turns True at the first phrase found, so "Jones singled to left" stops at
        ' index 9; an empty val finds nothing and stays False.
        IsExistVerb0 = False

        For i = 0 To 20
            If InStr(val, OutEvent0(i)) <> 0 Then
                IsExistVerb0 = True
                Exit For
            End If
        Next
    End Function
    Private Function IsExistBase(ByVal val As String) As Boolean
        Dim Base(3) As String
        Dim i As Integer
        IsExistBase = False

        ' Each base word keeps a leading space so it only matches where it begins a word, as in
        ' "to first".
        Base(0) = " first"
        Base(1) = " second"
        Base(2) = " third"
        Base(3) = " home"
        For i = 0 To 3
            If InStr(val, Base(i)) <> 0 Then
                IsExistBase = True
                Exit For
            End If
        Next
    End Function
    Private Function BaseNoSearch(ByVal val As String) As Integer
        ' Bases are tested in the order first, second, third, so a clause naming both " first" and
        ' " third" returns 0; " home" or no base gives the 999 sentinel.
        BaseNoSearch = 999
        If InStr(val, " first") <> 0 Then
            BaseNoSearch = 0
        ElseIf InStr(val, " second") <> 0 Then
            BaseNoSearch = 1
        ElseIf InStr(val, " third") <> 0 Then
            BaseNoSearch = 2
        End If
    End Function

    Private Function BaseSearch(ByVal ID As Integer) As Integer
        Dim i As Integer
        ' The result is the index 0 to 2 of the BaseRunner slot holding ID, or 999 when ID is on
        ' none of the three bases, so use it as an index only after ruling out 999.
        BaseSearch = 999
        For i = 0 To 2
            If ID = BaseRunner(i) Then
                BaseSearch = i
                Exit For
            End If
        Next
    End Function

    Private Function IdSearch(ByVal val As String, ByVal Ln As Integer) As Integer
        Dim j As Integer
        Dim Point As Integer
        Dim mPoint
        Dim StartId As Integer

        IdSearch = 999
        StartId = ChangeID(CInt(rLnID(Ln) - 8))
        If StartId < 0 Then StartId = 0
        For j = Ln To StartId Step -1
            ' Only the first clause is searched: the text before the first comma, cut earlier at a
            ' period if one precedes that comma, or the whole line when there is no comma. For
            ' "Ruiz doubled. Lee scored, Kim to third" the clause is "Ruiz doubled.".
            Point = InStr(rTest(j), ",")
            mPoint = InStr(rTest(j), ".")
            If mPoint > 0 And Point > mPoint Then Point = CInt(mPoint)
            If Point = 0 Then Point = Len(rTest(j))
            If InStr(Mid(rTest(j), 1, Point), val) Then
                ' Only lines with a row ID below 200 count; the newest match in the window is
                ' returned, and 999 means none matched.
                If CDbl(rLnID(j)) < 200 And rLnID(j) <> CStr(vbNullString) Then
                    IdSearch = CInt(rLnID(j))
                    Exit For
                End If
            End If
        Next
    End Function

    Private Function IDBack(ByVal val As String, ByVal Ln As Integer) As Integer
        Dim jCount, j As Integer
        Dim Point As Integer
        Dim mPoint
        Dim wStr As String

        ' jCount counts event clauses met while walking back from Ln: the result is 1 when the
        ' newest event clause contains val, 2 when one other event clause came between, and -1
        ' when none does. Clauses without an event phrase are skipped and not counted.
        IDBack = -1
        jCount = 1
        For j = Ln To 0 Step -1
            Point = InStr(rTest(j), ",")
            mPoint = InStr(rTest(j), ".")
            If mPoint > 0 And Point > mPoint Then Point = CInt(mPoint)
            If Point = 0 Then Point = Len(rTest(j))
            wStr = Mid(rTest(j), 1, Point)

            If IsExistVerb0(wStr) Then
                If InStr(wStr, val) > 0 Then
                    IDBack = jCount
                    Exit For
                Else
                    jCount = jCount + 1
                End If
            End If
        Next
    End Function

    Private Sub DataGridView2_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellContentClick
        Dim wAcRow As Integer
        Dim ID

        wAcRow = DataGridView2.CurrentRow.Index
        ID = ChangeID(wAcRow)
        If ID > 0 Then
            MsgBox(rTest(ID - 1) & vbCr & rTest(ChangeID(wAcRow)))
        Else
            MsgBox(rTest(ChangeID(wAcRow)))
        End If
    End Sub

    Private Function ChangeID(ByVal wRow As Integer) As Integer
        Dim jCount As Integer

        ' Scans rLnID entries 0 to 300 for one numerically equal to wRow and keeps the first hit;
        ' 0 comes back both for a match at index 0 and for no match.
        ChangeID = 0
        For jCount = 0 To 300
            If CDbl(rLnID(jCount)) = wRow Then
                ChangeID = jCount
                Exit For
            End If
        Next
    End Function

    Private Sub RepairData()
        Dim jCount, iCount, ErCount As Integer
        Dim OnRoster(200) As Boolean
        Dim Point As Integer
        Dim wLOB As Integer

        Dim strSql As String
        Dim myConnection As SqlConnection
        Dim myReader As SqlDataReader
        Dim mySqlCommand, myFQCommand As SqlCommand
        Dim tName(50), tDB(50) As String
        Dim tLNDB(50) As Object
        Dim wName() As String
        Dim wStyle As String
        Dim wFNm, wLNm, iFnm, iLnm As String

        strSql = ""

        '供給ＤＢ へ接続するためのコネクションを生成する
        myConnection = New SqlConnection(gConnection)

        '検索したいデータを検索できるＳＱＬ文の組み立てを行う
        strSql = "SELECT TeamName,MasterDB,LineupDB FROM 球団マスタ"
        'ＳＱＬ文を実行するＳＱＬコマンドオブジェクトを生成する
        mySqlCommand = New SqlCommand(strSql, myConnection)
        'コネクションを開く
        myConnection.Open()
        'ＳＱＬコマンドオブジェクトを使用して、ＳＱＬ文で検索されるレコードを取得する
        myReader = mySqlCommand.ExecuteReader()
        '取得されたレコードの位置をカウントする変数の初期化
        jCount = 0
        'リーダーで読み込まれたレコードを１件ずつ処理を行う
        While myReader.Read()
            ' Team master rows fill tName, tDB and tLNDB from index 0; each array has 51 slots.
            tName(jCount) = CStr(myReader(0))
            tDB(jCount) = CStr(myReader(1))
            tLNDB(jCount) = myReader(2)
            jCount = jCount + 1
        End While
        '利用したデータリーダ、コネクションを閉じる
        myConnection.Close()

        MasterDB_s = "" : MasterDB_a = ""
        '先攻、後攻が略称且つスペースで始まっている場合はこの時点でカットする
        If InStr(Senkou, "Sox") = 0 Then
            ' For example "North Hawks" becomes " Hawks"; a name containing "Sox" is kept whole,
            ' since cutting it would leave " Sox", which is found in every team name containing
            ' Sox.
            If InStr(Senkou, " ") > 1 Then Senkou = Mid(Senkou, InStr(Senkou, " "), Len(Senkou) - InStr(Senkou, " ") + 1)
        End If
        If InStr(Koukou, "Sox") = 0 Then
            If InStr(Koukou, " ") > 1 Then Koukou = Mid(Koukou, InStr(Koukou, " "), Len(Koukou) - InStr(Koukou, " ") + 1)
        End If
        'チームマスタの内容を利用して先攻、後攻のチームマスタを選択
        For jCount = 0 To 50
            ' The search runs over all 51 slots without stopping, so the last master row
            ' containing the short name supplies the full team name and its roster table.
            If InStr(tName(jCount), Senkou) Then
                Senkou = tName(jCount)
                MasterDB_s = tDB(jCount)
            End If
            If InStr(tName(jCount), Koukou) Then
                Koukou = tName(jCount)
                MasterDB_a = tDB(jCount)
            End If
        Next
        '----先攻チーム処理======================
        ReDim wName(80)
        ' Visiting roster names fill wName from index 0 in query order; the matching loop below
        ' stops at the first empty slot.
        strSql = "SELECT NAME FROM " & MasterDB_s
        mySqlCommand = New SqlCommand(strSql, myConnection)
        'コネクションを開く
        myConnection.Open()
        Try
            'ＳＱＬコマンドオブジェクトを使用して、ＳＱＬ文で検索されるレコードを取得する
            myReader = mySqlCommand.ExecuteReader()
            jCount = 0
            While myReader.Read()
                wName(jCount) = CStr(myReader(0))
                jCount = jCount + 1
            End While
        Catch

            ' On any exception while reading, the user is told to create the team data, the
            ' connection is closed, AutoSaveMode is turned off and RepairData returns before any
            ' row is changed.
            MsgBox("チームデータがありません。作成してください。")
            'コネクションを閉じる
            myConnection.Close()
            AutoSaveMode = False
            Exit Sub

        End Try
        'コネクションを閉じる
        myConnection.Close()

        ErCount = 0

        ' Each batter name is split at its first space into first and last parts; a name with no
        ' space after its first character is treated as a last name only.
        For iCount = 0 To 200
            '空行まで実行
            If Batter(iCount) = "" And Batting(iCount) = "" Then Exit For
            Point = InStr(Batter(iCount), " ")
            'ファーストネームがある場合
            If Point > 1 Then
                wFNm = Mid(Batter(iCount), 1, Point - 1)
                wLNm = Mid(Batter(iCount), Point + 1, Len(Batter(iCount)) - Point)
            Else
                'なければラストネームへ
                wFNm = ""
                wLNm = Batter(iCount)
            End If
            For jCount = 0 To 80
                If wName(jCount) = "" Then Exit For
                Point = InStr(wName(jCount), " ")
                ' Math.Max keeps the Mid length from going negative when a roster name has no
                ' space, giving an empty first part.
                iFnm = Mid(wName(jCount), 1, Math.Max(Point - 1, 0))
                iLnm = Mid(wName(jCount), Point + 1, Len(wName(jCount)) - Point)
                ' The batter's parts are looked up inside the roster entry's parts with InStr; on
                ' a match the row takes the full roster name, so "Smith" can become "John Smith".
                If InStr(iFnm, wFNm) And InStr(iLnm, wLNm) Then
                    Batter(iCount) = wName(jCount)
                    OnRoster(iCount) = True
                    Exit For
                End If
            Next
        Next
        '----後攻チーム処理======================
        strSql = "SELECT NAME FROM " & MasterDB_a
        myFQCommand = New SqlCommand(strSql, myConnection)
        'コネクションを開く
        myConnection.Open()
        Try
            'ＳＱＬコマンドオブジェクトを使用して、ＳＱＬ文で検索されるレコードを取得する
            myReader = myFQCommand.ExecuteReader()
            jCount = 0
            While myReader.Read()
                wName(jCount) = CStr(myReader(0))
                jCount = jCount + 1
            End While
        Catch

            MsgBox("チームデータがありません。作成してください。")
            'コネクションを閉じる
            myConnection.Close()
            Exit Sub

        End Try
        'コネクションを閉じる
        myConnection.Close()

        ' The home pass repeats the match over the same rows against the home roster; OnRoster is
        ' shared by both passes, so ErCount counts only rows that neither roster matched.
        For iCount = 0 To 200
            '空行まで実行
            If Batter(iCount) = "" And Batting(iCount) = "" Then Exit For
            Point = InStr(Batter(iCount), " ")
            'ファーストネームがある場合
            If Point > 1 Then
                wFNm = Mid(Batter(iCount), 1, Point - 1)
                wLNm = Mid(Batter(iCount), Point + 1, Len(Batter(iCount)) - Point)
            Else
                'なければラストネームへ
                wFNm = ""
                wLNm = Batter(iCount)
            End If
            For jCount = 0 To 80
                If wName(jCount) = "" Then Exit For
                Point = InStr(wName(jCount), " ")
                iFnm = Mid(wName(jCount), 1, Math.Max(Point - 1, 0))
                iLnm = Mid(wName(jCount), Point + 1, Len(wName(jCount)) - Point)
                If InStr(iFnm, wFNm) And InStr(iLnm, wLNm) Then
                    Batter(iCount) = wName(jCount)
                    OnRoster(iCount) = True
                    Exit For
                End If
            Next
            If Not OnRoster(iCount) Then ErCount = ErCount + 1

            ' The text after the first space of Attack is looked up in the resolved Senkou and
            ' Koukou names and replaced by the full one; the home check runs second, so it wins
            ' when both contain the text. When both teams contain "Sox", the whole Attack text is
            ' used.
            Point = InStr(Attack(iCount), " ")
            If Point = 0 Then Point = 1
            If InStr(Senkou, "Sox") = 0 Or InStr(Koukou, "Sox") = 0 Then
                wStyle = Mid(Attack(iCount), Point + 1, Len(Attack(iCount)) - Point)
            Else
                wStyle = Attack(iCount)
            End If
            If InStr(Senkou, wStyle) Then
                Attack(iCount) = Senkou
            End If
            If InStr(Koukou, wStyle) Then
                Attack(iCount) = Koukou
            End If
        Next

        aLOB = 0 : sLOB = 0
        ReDim LOB(200)
        wLOB = 0
        For iCount = 0 To 200
            Dim LnID As Integer

            LnID = ChangeID(iCount)
            '表の時のLOB算出
            If Attack(iCount) = Senkou Then
                ' For an out, double play, strikeout, fielder's choice or triple play that is not
                ' a sacrifice bunt or fly, runners left are the row's Ichirui, Nirui and Sanrui
                ' counts minus Daten; runners on first and third with one run scoring leave 1.
                If (Result(iCount) = "アウト" Or Result(iCount) = "併殺" Or _
                    Result(iCount) = "三振" Or Result(iCount) = "野選" Or _
                    Result(iCount) = "三重殺") And _
                    Not (Batting(iCount) = "犠打" Or Batting(iCount) = "犠飛") Then
                    wLOB = Ichirui(iCount)
                    wLOB = wLOB + Nirui(iCount)
                    wLOB = wLOB + Sanrui(iCount) - Daten(iCount)
                    'ここからの処理は暫定
                    If Attack(iCount + 1) = Senkou And Result(iCount) = "野選" Then
                        ' When the same team bats next after a fielder's choice, an unchanged out
                        ' count sets the value to 0. Otherwise the gInstrCount result for "scored"
                        ' is taken off, with Daten added back since it was already subtracted, and
                        ' the value is floored at 0.
                        If OutCount(iCount + 1) = OutCount(iCount) Then
                            wLOB = 0
                        Else
                            Point = gInstrCount(rTest(ChangeID(iCount)), "scored")
                            wLOB = wLOB - Point + Daten(iCount)
                            If wLOB < 0 Then wLOB = 0
                        End If
                    Else
                        ' Otherwise a row whose text contains " scored" while Daten is 0 loses one
                        ' runner, floored at 0.
                        If InStr(rTest(LnID), " scored") > 0 And Daten(iCount) = 0 Then
                            wLOB = wLOB - 1
                            If wLOB < 0 Then wLOB = 0
                        End If
                    End If
                    ' This check runs in addition to the one above, so an out with " scored" in
                    ' its text and Daten 0 drops once more; 2 runners end at 0.
                    If InStr(rTest(LnID), " scored") > 0 And Result(iCount) = "アウト" And Daten(iCount) = 0 Then
                        wLOB = wLOB - 1
                        If wLOB < 0 Then wLOB = 0
                    End If
                    sLOB = sLOB + wLOB
                    LOB(iCount) = wLOB
                End If
            ElseIf (Result(iCount) = "アウト" Or Result(iCount) = "併殺" Or _
            Result(iCount) = "三振" Or Result(iCount) = "野選" Or _
            Result(iCount) = "三重殺") And _
                  Not (Batting(iCount) = "犠打" Or Batting(iCount) = "犠飛") Then
                ' Rows of the other team follow the same rules, with Koukou in place of Senkou and
                ' the total kept in aLOB.
                wLOB = Ichirui(iCount)
                wLOB = wLOB + Nirui(iCount)
                wLOB = wLOB + Sanrui(iCount) - Daten(iCount)
                If Attack(iCount + 1) = Koukou And Result(iCount) = "野選" Then
                    If OutCount(iCount + 1) = OutCount(iCount) Then
                        wLOB = 0
                    Else
                        Point = gInstrCount(rTest(ChangeID(iCount)), "scored")
                        wLOB = wLOB - Point + Daten(iCount)
                        If wLOB < 0 Then wLOB = 0
                    End If
                Else
                    If InStr(rTest(LnID), " scored") > 0 And Daten(iCount) = 0 Then
                        wLOB = wLOB - 1
                        If wLOB < 0 Then wLOB = 0
                    End If
                End If
                If InStr(rTest(LnID), " scored") > 0 And Result(iCount) = "アウト" And Daten(iCount) = 0 Then
                    wLOB = wLOB - 1
                    If wLOB < 0 Then wLOB = 0
                End If
                aLOB = aLOB + wLOB
                LOB(iCount) = wLOB
            End If
            '空行まで実行
            If Batter(iCount) = "" And Batting(iCount) = "" Then Exit For
            ' Only rows before the first empty one reach the grid: column 1 gets the resolved
            ' team, column 4 the roster name and column 15 the left-on-base count.
            DataGridView2.Item(1, iCount).Value = Attack(iCount)
            DataGridView2.Item(4, iCount).Value = Batter(iCount)
            DataGridView2.Item(15, iCount).Value = LOB(iCount)

        Next
        ' The unmatched-name warning shows only when AutoSaveMode is off.
        If ErCount > 0 And AutoSaveMode = False Then MsgBox("チームデータが未整備なため変換できないデータが" & vbCr & _
                                                            "ありました。チームデータを補足してください。")
        LineUpCheck()
        Button7.Enabled = True
    End Sub
    ''' <summary>
    ''' Walks the grid rows until column 1 is empty, keeping for each team an expected batting
    ''' position that cycles 1 to 9 and skipping rows whose column 5 is 代走. The first row whose
    ''' column 3 differs from its expected position produces a message with the team, the column 2
    ''' value and the missing position, turns off AutoSaveMode and returns False; otherwise the
    ''' result is True. Visiting rows numbered 1, 2, 4 report position 3.
    ''' </summary>
    Private Function LineUpCheck() As Boolean
        Dim i, Pnt, wResult As Integer
        Dim Chk As Boolean = False
        Dim ShipIn, wCheck As String
        Dim Point As Integer
        Dim ErrorN As Integer
        Dim WrdStr() As String

        ShipIn = ""
        ' wResult is the visiting team's next expected position and Pnt the other team's; both
        ' start at 1.
        wResult = 1 : Pnt = 1
        For i = 0 To 200
            wCheck = CStr(DataGridView2.Item(1, i).Value)
            If wCheck = "" Then Exit For
            If wCheck = Senkou Then
                If DataGridView2.Item(5, i).Value <> "代走" Then
                    If DataGridView2.Item(3, i).Value <> wResult Then
                        ' The expected number is saved in Point before it advances, so the message
                        ' names the position that was due.
                        Point = wResult
                        ShipIn = wCheck
                        Chk = True
                    End If
                    wResult = wResult + 1
                    If wResult = 10 Then wResult = 1
                End If
            Else
                If DataGridView2.Item(5, i).Value <> "代走" Then
                    If DataGridView2.Item(3, i).Value <> Pnt Then
                        Point = Pnt
                        ShipIn = wCheck
                        Chk = True
                    End If
                    Pnt = Pnt + 1
                    If Pnt = 10 Then Pnt = 1
                End If
            End If
            If Chk Then
                ErrorN = CInt(DataGridView2.Item(2, i).Value)
                WrdStr = New String() {ShipIn, ErrorN.ToString, "の", Point.ToString, "番のデータが抜けています。"}
                MsgBox(String.Concat(WrdStr))
                Chk = False
                AutoSaveMode = False
                Exit Function
            End If
        Next
        LineUpCheck = True
    End Function

    '進塁可能かを返す
    Private Function IsAdvanceRunner(ByVal id As Integer) As Boolean
        Dim kCount, Nergy, TmpNergy, PNo As Integer
        '次の回の走者が進むかを導き出す
        Dim before As Integer
        Dim now As Integer

        Nergy = 0 : TmpNergy = 0
        IsAdvanceRunner = False
        ' before and now are the text lines for the previous and current rows; the first steal or
        ' caught-stealing line strictly between them adjusts this row's runners.
        before = ChangeID(id - 1)
        now = ChangeID(id)

        '盗塁失敗がある場合、進塁するかもしれない
        '念のため前回の盗塁についても補佐
        If now > before + 1 Then
            For kCount = before + 1 To now - 1
                If InStr(rTest(kCount), " stole ") Then
                    ' NextPoint's result limits the prefix that BaseNoSearch reads; a steal of
                    ' third moves the runner from second to third, and a steal of any other base
                    ' changes nothing.
                    Nergy = NextPoint(1, rTest(kCount))
                    PNo = BaseNoSearch(Mid(rTest(kCount), 1, Nergy))
                    Select Case PNo
                        '三塁へ
                        Case 2
                            Sanrui(id) = 1
                            Nirui(id) = 0
                    End Select
                    Exit For
                ElseIf InStr(rTest(kCount), "caught stealing") Then
                    Nergy = NextPoint(1, rTest(kCount))
                    ' Caught stealing third clears second base, and caught stealing second clears
                    ' first.
                    PNo = BaseNoSearch(Mid(rTest(kCount), 1, Nergy))
                    Select Case PNo
                        '三塁へ
                        Case 2
                            Nirui(id) = 0
                        '二塁へ
                        Case 1
                            Ichirui(id) = 0
                    End Select
                    Exit For
                End If
            Next
        End If

        Nergy = 0 : TmpNergy = 0
        'この時点で３アウト目の場合は再帰処理しない
        If OutCount(id) = 2 Then Exit Function
        '前のランナー
        If Ichirui(id) > 0 Then Nergy = 1
        ' Bases are packed as bits (first 1, second 2, third 4) for this row and the next. The
        ' result is True when the next value is nonzero and at least double this one: first only
        ' (1) then second only (2) gives True, second (2) then first and second (3) gives False,
        ' and empty bases followed by any runner give True.
        If Nirui(id) > 0 Then Nergy = Nergy + 2
        If Sanrui(id) > 0 Then Nergy = Nergy + 4
        '今回のランナー
        If Ichirui(id + 1) > 0 Then TmpNergy = 1
        If Nirui(id + 1) > 0 Then TmpNergy = TmpNergy + 2
        If Sanrui(id + 1) > 0 Then TmpNergy = TmpNergy + 4
        If TmpNergy >= Nergy * 2 And TmpNergy > 0 Then
            IsAdvanceRunner = True
        End If
    End Function

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        ' TableWrite runs first; when SelectGameCount is 0, Button8's handler then runs with the
        ' same sender and arguments.
        TableWrite()
        If SelectGameCount = 0 Then Button8_Click(sender, e)
    End Sub
End Class
