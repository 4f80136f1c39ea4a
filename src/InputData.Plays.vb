Partial Public Class InputData
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs only while OmoteUra is not "裏", the half in which ChangeShori puts AtoPitch_cmb's
    ''' pitcher on the mound. The pitcher leaving is found in the ato lineup, and the new one is
    ''' appended to that batting slot's history with defence "投手".
    ''' </summary>
    Private Sub AtoPitch_cmb_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AtoPitch_cmb.SelectedIndexChanged
        ' 後攻チームの投手が選択されたとき、その投手を投手欄にセットする　（後攻時の）
        Dim i, f, g As Integer
        Dim FLG As Boolean
        Dim Pick As String
        If OmoteUra = "裏" Then
            Exit Sub
        End If
        FLG = False
        ' Pick keeps the outgoing pitcher's name before Pitcher.Text is overwritten, so it can be
        ' located in the lineup.
        Pick = Pitcher.Text
        Pitcher.Text = AtoPitch_cmb.Text

        ' The lineup stores bare names, so the first handedness suffix found is removed from both
        ' names before comparing. For example, a name ending in "(左)" loses that suffix.
        If InStr(Pick, "(右)") > 0 Then
            Pick = Replace(Pick, "(右)", "")
        ElseIf InStr(Pick, "(左)") > 0 Then
            Pick = Replace(Pick, "(左)", "")
        ElseIf InStr(Pick, "(両)") > 0 Then
            Pick = Replace(Pick, "(両)", "")
        End If
        If InStr(Pitcher.Text, "(右)") > 0 Then
            Pitcher.Text = Replace(Pitcher.Text, "(右)", "")
        ElseIf InStr(Pitcher.Text, "(左)") > 0 Then
            Pitcher.Text = Replace(Pitcher.Text, "(左)", "")
        ElseIf InStr(Pitcher.Text, "(両)") > 0 Then
            Pitcher.Text = Replace(Pitcher.Text, "(両)", "")
        End If

        ' Each of the nine slots is checked against its entries 0..atoBatIndex(i). Exit For leaves
        ' only the inner loop, so FLG stops the outer one, and only the first match is replaced.
        For i = 0 To 8
            g = atoBatIndex(i)
            For f = 0 To g
                If Pick = atoLine(i, f) Then
                    ' The slot's earlier entries are kept as history. Button3_Click and
                    ' ChangeShori read the entry at atoBatIndex as the player currently in that
                    ' slot.
                    atoBatIndex(i) += 1
                    atoLine(i, atoBatIndex(i)) = Pitcher.Text
                    atoDefs(i, atoBatIndex(i)) = "投手"
                    FLG = True
                    Exit For
                End If
            Next
            If FLG = True Then
                Exit For
            End If
        Next

        LineReDisp("裏")

    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
    Private Sub Stadium_cmb_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Stadium_cmb.SelectedIndexChanged
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim AtariHit, Daseki As String
        Dim m As Integer
        Dim MesRes


        ' Strikeouts, walks, hit-by-pitch and interference need no direction, so the completeness
        ' check applies only to other plays.
        If Result.Text <> "三振" And Result.Text <> "振逃げ" _
            And Batting.Text <> "打撃妨害" _
            And Batting.Text <> "四球" And Batting.Text <> "死球" Then
            If Batting.Text = "" Or Result.Text = "" Or Direct.Text = "" Then
                MesRes = MsgBox("未入力があります。", MsgBoxStyle.Critical, "データ入力")
                Exit Sub
            End If
        End If
        If Batter.Text = "" Or Pitcher.Text = "" Then
            MesRes = MsgBox("投手・打者を決めてください。", MsgBoxStyle.Critical, "データ入力")
            Exit Sub
        End If

        ' Substitution and play buttons become usable once the first play has been entered.
        SakiDaida.Enabled = True
        AtoDaida.Enabled = True
        SakiShubiHen.Enabled = True
        AtoShubiHen.Enabled = True
        SakiPinch.Enabled = True
        AtoPinch.Enabled = True
        Play1.Enabled = True
        Play2.Enabled = True
        ' GameID 1 means no play has been recorded yet. After confirmation, the game header is
        ' locked. The message about the game ID only warns; it does not stop the entry.
        If GameID = 1 Then

            If GameNo.Text = "" Then
                MesRes = MsgBox("ダブルヘッダーのときは必ず異なる試合IDを入れてください。")
            End If
            MesRes = MsgBox("日付、球場、チームが変更できなくなりますが" & Chr(13) _
                            & "よろしいですか？", MsgBoxStyle.OkCancel)
            ' A return value of 2 is Cancel from the OK/Cancel box, which abandons the entry
            ' before anything is recorded.
            If MesRes = 2 Then
                Exit Sub
            End If
            DateTimePicker1.Enabled = False
            Stadium_cmb.Enabled = False
            SakiBat_cmb.Enabled = False
            AtoBat_cmb.Enabled = False
            GameNo.Enabled = False
            DispBoxScore(OmoteUra)
            BoxScoreName(OmoteUra)
        End If

        Daseki = Batting.Text
        AtariHit = Result.Text

        ' Rejects a batting type paired with a result it cannot have. For example, "四球" accepts
        ' only "出塁" or "敬遠", and "見逃し" accepts only "三振" or "振逃げ". A rejected pair leaves without
        ' adding a row, sometimes with a beep. Batting types not listed pass unchecked.
        Select Case Daseki
            Case "四球"
                If AtariHit <> "出塁" And AtariHit <> "敬遠" Then
                    Beep()
                    Exit Sub
                End If
            Case "死球", "打撃妨害"
                If AtariHit <> "出塁" Then
                    Exit Sub
                End If
            Case "見逃し", "空振り"
                If AtariHit <> "三振" And AtariHit <> "振逃げ" Then
                    Beep()
                    Exit Sub
                End If
            Case "ファール"
                If AtariHit <> "アウト" Then
                    Exit Sub
                End If

            Case "敵失出"
                If AtariHit <> "敵失出" And AtariHit <> "出塁" Then
                    Beep()
                    Exit Sub
                End If
            Case "打撃妨害"
                If AtariHit <> "出塁" Then
                    Beep()
                    Exit Sub
                End If
            Case "犠打", "犠飛"
                If AtariHit <> "アウト" And AtariHit <> "敵失出" And AtariHit <> "野選" Then
                    Exit Sub
                End If
            Case "ゴロ", "フライ", "ポップ", "不明", "ライナー"
                If AtariHit <> "アウト" And AtariHit <> "安打" And AtariHit <> "２塁打" _
                And AtariHit <> "３塁打" And AtariHit <> "本塁打" And AtariHit <> "併殺" _
                And AtariHit <> "野選" And AtariHit <> "敵失出" Then
                    Beep()
                    Exit Sub
                End If
        End Select


        ' GameID is 1-based, so the new row is index GameID-1. This relies on the grid holding
        ' exactly GameID-1 rows before the add.
        DataGridView1.Rows.Add()
        DataGridView1.CurrentCell = DataGridView1(0, GameID - 1)
        DataGridView1(0, GameID - 1).Value = GameID
        DataGridView1(1, GameID - 1).Value = AtackNm.Text
        DataGridView1(2, GameID - 1).Value = Round.Text
        DataGridView1(3, GameID - 1).Value = LineNo.Text
        ' The batting slot cycles 1..9: slot 9 plus one becomes 10, which wraps to 1. LineNo was
        ' written to column 3 before this, so the row keeps the current batter's slot.
        If OmoteUra = "表" Then
            SakiDaseki += 1
            If SakiDaseki = 10 Then
                SakiDaseki = 1
            End If
        Else
            AtoDaseki += 1
            If AtoDaseki = 10 Then
                AtoDaseki = 1
            End If
        End If
        DataGridView1(4, GameID - 1).Value = Batter.Text
        DataGridView1(5, GameID - 1).Value = Batting.Text
        DataGridView1(6, GameID - 1).Value = Result.Text
        DataGridView1(7, GameID - 1).Value = Me.Direct.Text
        If Me.Steal.Text = "なし" Or Me.Steal.Text = "" Then
            DataGridView1(8, GameID - 1).Value = 0
        End If
        DataGridView1(9, GameID - 1).Value = 0
        DataGridView1(10, GameID - 1).Value = RBI.Text
        ' Columns 11–14 hold 0/1 flags: run scored, then runners on first, second and third as
        ' shown before the play is applied.
        If Run_.Checked = True Then
            m = 1
        Else
            m = 0
        End If
        DataGridView1(11, GameID - 1).Value = m
        If RadioButton1.Checked = True Then
            m = 1
        Else
            m = 0
        End If
        DataGridView1(12, GameID - 1).Value = m
        If RadioButton2.Checked = True Then
            m = 1
        Else
            m = 0
        End If
        DataGridView1(13, GameID - 1).Value = m
        If RadioButton3.Checked = True Then
            m = 1
        Else
            m = 0
        End If
        DataGridView1(14, GameID - 1).Value = m
        ' LOB カウント
        DataGridView1(15, GameID - 1).Value = CalcLOB(GameID - 1)
        DataGridView1(16, GameID - 1).Value = OutCount.Text
        ' A double play adds two outs, so one out followed by "併殺" reaches 3 and ends the half.
        If Result.Text = "アウト" Or Result.Text = "三振" Then
            OutCounts += 1
        ElseIf Result.Text = "併殺" Then
            OutCounts += 2
        End If
        DataGridView1(17, GameID - 1).Value = Defens.Text
        DataGridView1(18, GameID - 1).Value = Pitcher.Text
        ' Once GameID is advanced, the row just written is GameID-2, which is where TokutenRegist
        ' and DatenRegist look.
        GameID += 1
        ' BatMan keeps this batter's name for the runner routines, because Batter.Text is about to
        ' show the next batter.
        BatMan = Batter.Text
        If OutCounts <> 3 Then
            ' The next batter is the current entry (index from the *BatIndex array) of the newly
            ' advanced slot, for whichever side is batting.
            If OmoteUra = "裏" Then
                LineNo.Text = AtoDaseki
                Batter.Text = atoLine(AtoDaseki - 1, atoBatIndex(AtoDaseki - 1))
                AtoLine_cmb.Text = atoLine(AtoDaseki - 1, atoBatIndex(AtoDaseki - 1))
                Defens.Text = atoDefs(AtoDaseki - 1, atoBatIndex(AtoDaseki - 1))
            Else
                LineNo.Text = SakiDaseki
                Batter.Text = sakiLine(SakiDaseki - 1, sakiBatIndex(SakiDaseki - 1))
                SakiLine_cmb.Text = sakiLine(SakiDaseki - 1, sakiBatIndex(SakiDaseki - 1))
                Defens.Text = sakiDefs(SakiDaseki - 1, sakiBatIndex(SakiDaseki - 1))
            End If

            ' Outs go to Outshori; every other result advances runners through BaseManage.
            If AtariHit = "アウト" Or AtariHit = "併殺" Or AtariHit = "三振" Then
                Outshori(AtariHit)
            Else
                BaseManage(AtariHit)
            End If
            ' A sacrifice that is an out also moves the runners up, after Outshori has handled the
            ' out.
            If (Daseki = "犠打" Or Daseki = "犠飛") And AtariHit = "アウト" Then
                GidaShori(BatMan)
            End If
            OutCount.Text = OutCounts
            RBI.Text = 0
            Steal.Text = "なし"
            Batting.Text = ""
            Result.Text = ""
            Me.Direct.Text = ""
            BoxScoreShow(OmoteUra)
        Else
            ' On the third out the play is still recorded, but the runners are not moved;
            ' ChangeShori clears them.
            If AtariHit = "アウト" Or AtariHit = "併殺" Then
                OutChangeShori()
            End If
            ChangeShori()
        End If
        RunnerDisp()

    End Sub
    Private Sub ChangeShori()

        ' RBI.Text is compared as a number through implicit conversion. When runs were batted in
        ' on the final play, OutChangeShori runs first.
        If RBI.Text > 0 Then
            OutChangeShori()
        End If

        RadioButton1.Checked = False
        RadioButton2.Checked = False
        RadioButton3.Checked = False
        FirstMan = ""
        SecondMan = ""
        ThirdMan = ""

        ' The side that was batting keeps its combo box on its next batter, so it resumes there
        ' next half. Rounds rises only when going from "裏" to "表", so both halves share one
        ' number.
        If OmoteUra = "裏" Then
            AtoLine_cmb.Text = atoLine(AtoDaseki - 1, atoBatIndex(AtoDaseki - 1))
            LineNo.Text = SakiDaseki
            Batter.Text = sakiLine(SakiDaseki - 1, sakiBatIndex(SakiDaseki - 1))
            Defens.Text = sakiDefs(SakiDaseki - 1, sakiBatIndex(SakiDaseki - 1))
            AtackNm.Text = SakiBat_cmb.Text
            Pitcher.Text = AtoPitch_cmb.Text
            OmoteUra = "表"
            Rounds += 1
        Else
            SakiLine_cmb.Text = sakiLine(SakiDaseki - 1, sakiBatIndex(SakiDaseki - 1))
            LineNo.Text = AtoDaseki
            Batter.Text = atoLine(AtoDaseki - 1, atoBatIndex(AtoDaseki - 1))
            Defens.Text = atoDefs(AtoDaseki - 1, atoBatIndex(AtoDaseki - 1))
            AtackNm.Text = AtoBat_cmb.Text
            Pitcher.Text = SakiPitch_cmb.Text
            OmoteUra = "裏"
        End If

        OutCount.Text = 0
        RBI.Text = 0
        Steal.Text = "なし"
        Batting.Text = ""
        Result.Text = ""
        Me.Direct.Text = ""

        Round.Text = Rounds
        RBI.Text = 0
        Run_.Checked = False
        OutCounts = 0

        ' Yellow marks the batting team's bat and lineup boxes and the opposing pitcher box in
        ' use.
        If OmoteUra = "表" Then
            SakiBat_cmb.BackColor = Color.Yellow
            SakiLine_cmb.BackColor = Color.Yellow
            AtoPitch_cmb.BackColor = Color.Yellow
            AtoBat_cmb.BackColor = Color.White
            AtoLine_cmb.BackColor = Color.White
            SakiPitch_cmb.BackColor = Color.White
        Else
            AtoBat_cmb.BackColor = Color.Yellow
            AtoLine_cmb.BackColor = Color.Yellow
            SakiPitch_cmb.BackColor = Color.Yellow
            SakiBat_cmb.BackColor = Color.White
            SakiLine_cmb.BackColor = Color.White
            AtoPitch_cmb.BackColor = Color.White
        End If
        BoxScoreName(OmoteUra)
        DispBoxScore(OmoteUra)
        BoxScoreSum()

    End Sub
    ''' <summary>
    ''' Tenno counts runs credited to BatMan as runs batted in and is written to the row once at the
    ''' end.
    ''' </summary>
    Private Sub BaseManage(ByVal Hit As String)
        Dim Tenno, i As Integer
        Dim getTen As Integer = 0
        Dim Batt As String
        Tenno = 0
        i = 0

        Select Case Hit
            Case "振逃げ"
                SisikyuShori(Hit)
                Exit Sub
            Case "安打", "敵失出", "出塁", "野選", "敬遠" '敬遠は出塁して正味安打数に加えない
                Batt = Batting.Text
                ' Walk-type entries are handed to SisikyuShori instead of using the single-style
                ' advance below.
                If Batt = "四球" Or Batt = "死球" Or Batt = "振逃げ" Or Batt = "打撃妨害" Or Batt = "敬遠" Then
                    SisikyuShori(Batt)
                    Exit Sub
                Else
                    ' Every runner moves up one base and the batter takes first. The bases are
                    ' handled third, second, first, so no runner is overwritten. A run that scores
                    ' on "敵失出" is not counted toward Tenno.
                    If ThirdMan <> "" Then
                        TokutenRegist(ThirdMan)
                        RadioButton3.Checked = False
                        ThirdMan = ""
                        If Hit <> "敵失出" Then
                            Tenno += 1
                        End If
                    End If
                    If SecondMan <> "" Then
                        RadioButton3.Checked = True
                        RadioButton2.Checked = False
                        ThirdMan = SecondMan
                        SecondMan = ""
                    End If
                    If FirstMan <> "" Then
                        RadioButton2.Checked = True
                        SecondMan = FirstMan
                        FirstMan = ""
                    End If
                    FirstMan = BatMan
                    RadioButton1.Checked = True
                End If
            Case "２塁打"

                ' Runs are counted from the radio buttons as they stood before the play. Runners
                ' on second and third score, a runner on first goes to third, and the batter ends
                ' on second.
                If RadioButton2.Checked = True Then
                    Tenno += 1
                End If
                If RadioButton3.Checked = True Then
                    Tenno += 1
                    RadioButton3.Checked = False
                End If
                RadioButton1.Checked = False
                RadioButton2.Checked = True
                If SecondMan <> "" Then
                    TokutenRegist(SecondMan)
                End If
                If ThirdMan <> "" Then
                    TokutenRegist(ThirdMan)
                    ThirdMan = ""
                End If
                If FirstMan <> "" Then
                    RadioButton3.Checked = True
                    RadioButton1.Checked = False
                    ThirdMan = FirstMan
                    FirstMan = ""
                End If
                SecondMan = BatMan
            Case "３塁打"
                ' On a triple, every occupied base scores and the batter alone is left on third.
                If FirstMan <> "" Then
                    TokutenRegist(FirstMan)
                    Tenno += 1
                End If
                If SecondMan <> "" Then
                    TokutenRegist(SecondMan)
                    Tenno += 1
                End If
                If ThirdMan <> "" Then
                    TokutenRegist(ThirdMan)
                    Tenno += 1
                End If
                RadioButton1.Checked = False
                RadioButton2.Checked = False
                RadioButton3.Checked = True
                FirstMan = ""
                SecondMan = ""
                ThirdMan = BatMan
            Case "本塁打"
                ' On a home run the batter scores plus each base checked before the play. For
                ' example, with the bases loaded, Tenno becomes 4.
                Tenno += 1
                getTen = 1
                If RadioButton1.Checked = True Then
                    TokutenRegist(FirstMan)
                    Tenno += 1
                End If
                If RadioButton2.Checked = True Then
                    TokutenRegist(SecondMan)
                    Tenno += 1
                End If
                If RadioButton3.Checked = True Then
                    TokutenRegist(ThirdMan)
                    Tenno += 1
                End If
                TokutenRegist(BatMan)
                RadioButton1.Checked = False
                RadioButton2.Checked = False
                RadioButton3.Checked = False
                FirstMan = ""
                SecondMan = ""
                ThirdMan = ""
        End Select
        If Tenno > 0 Then
            DatenRegist(BatMan, Tenno)
        End If

    End Sub
    ''' <summary>
    ''' Marks Man as having scored on his most recent batting row and adds one to the batting side's
    ''' run box. The search goes back from the row just added (GameID-2) to GameID-9, at most 8 rows
    ''' and never below 0. For example, with GameID 12 it scans rows 10 down to 3. If the name is
    ''' not found, it shows an error and returns False.
    ''' </summary>
    Private Function TokutenRegist(ByVal Man As String) As Boolean
        Dim i, Yetid As Integer
        Dim All As Boolean

        Yetid = 0
        All = False
        If GameID < 9 Then
            Yetid = 0
        Else
            Yetid = GameID - 9
        End If

        For i = GameID - 2 To Yetid Step -1
            If Man = DataGridView1(4, i).Value Then
                DataGridView1(11, i).Value = 1
                All = True
                ' OmoteUra "裏" means the team in the ato arrays is batting, so its run total
                ' atoTen is increased.
                If OmoteUra = "裏" Then
                    i = Val(atoTen.Text)
                    i += 1
                    atoTen.Text = i
                Else
                    i = Val(sakiTen.Text)
                    i += 1
                    sakiTen.Text = i
                End If
                Exit For
            End If
        Next
        If All = False Then
            MsgBox("追加済データに誤りがあります。")
        End If
        Return All
    End Function
    ''' <summary>
    ''' Writes Ten into the RBI column of the row just added, replacing the RBI.Text value copied
    ''' there. This happens only if that row's batter is Man; otherwise an error is shown.
    ''' </summary>
    Private Function DatenRegist(ByVal Man As String, ByVal Ten As Integer) As Boolean
        Dim i As Integer = 0

        DatenRegist = False

        If Man = DataGridView1(4, GameID - 2).Value Then
            DataGridView1(10, GameID - 2).Value = Ten
            DatenRegist = True
        Else
            MsgBox("追加済データに誤りがあります。")
        End If

    End Function
    ''' <summary>
    ''' Advances runners on a sacrifice out. A runner on third scores and counts as one run batted
    ''' in, the others move up one base, and the batter is not put on base.
    ''' </summary>
    Private Function GidaShori(ByVal Man As String) As Boolean
        Dim Ten, i As Integer
        Dim k As Integer = 0

        Ten = 0
        i = 0
        If RadioButton3.Checked = True Then
            Ten += 1
        End If

        If ThirdMan <> "" Then
            TokutenRegist(ThirdMan)
            RadioButton3.Checked = False
            ThirdMan = ""
        End If
        If SecondMan <> "" Then
            RadioButton3.Checked = True
            RadioButton2.Checked = False
            ThirdMan = SecondMan
            SecondMan = ""
        End If
        If FirstMan <> "" Then
            RadioButton2.Checked = True
            SecondMan = FirstMan
            FirstMan = ""
        End If
        ' First base ends empty, since the batter was retired.
        FirstMan = ""
        RadioButton1.Checked = False
        If Ten > 0 Then
            DatenRegist(BatMan, Ten)
        End If

    End Function
End Class
