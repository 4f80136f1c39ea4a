' Moves runners on the InputData scoring form for walks, forced advances, outs and double plays,
' runners put out on the bases, steals and advances, pinch hitters and pinch runners. Base
' occupancy is held twice: in the FirstMan, SecondMan and ThirdMan name fields, and in the checked
' state of RadioButton1 to RadioButton3, and the handlers here change them side by side. ButtonSet
' copies names back from the Runner object after a base button is set. Scoring runners are passed
' to TokutenRegist and the batter's runs to DatenRegist, while per-play codes go into
' DataGridView1 rows that BasemanSearch finds by scanning back from row GameID - 2. Handlers that
' add an out increment OutCounts, show it in OutCount and call ChangeShori on the third.
Partial Public Class InputData
    Inherits System.Windows.Forms.Form

    ' 変数の宣言
    
    Private Function SisikyuShori(ByVal val As String) As Boolean
        ' Puts the batter on first and forces runners ahead of him; val selects the case. For
        ' "振逃げ" the first block does the forcing and the second block is skipped. The result is
        ' always False.
        Dim i As Integer = 0, SignEarnValue As Integer = 0, EarnPoint As Integer = 0

        ' With first empty nothing moves here. Each occupied base forces the runner ahead of it,
        ' and with all three names filled the third-base runner goes to TokutenRegist.
        If val = "振逃げ" Then
            If FirstMan = "" Then
            ElseIf SecondMan = "" Then
                SecondMan = FirstMan
                FirstMan = BatMan
                RadioButton2.Checked = True
            ElseIf ThirdMan = "" Then
                ThirdMan = SecondMan
                SecondMan = FirstMan
                FirstMan = BatMan
                RadioButton3.Checked = True
            Else
                TokutenRegist(ThirdMan)
                ThirdMan = SecondMan
                SecondMan = FirstMan
                FirstMan = BatMan
            End If

        End If

        ' Bases loaded is judged here from the radio buttons, not the names. Only "四球" earns the
        ' batter a run. For example, a walk with runners on all three sends the third runner to
        ' TokutenRegist, shifts second to third and first to second, puts the batter on first and
        ' calls DatenRegist(BatMan, 1).
        If val = "振逃げ" Then
        ElseIf RadioButton1.Checked And RadioButton2.Checked And RadioButton3.Checked Then
            If val = "四球" Then EarnPoint += 1
            TokutenRegist(ThirdMan)

            ThirdMan = SecondMan
            SecondMan = FirstMan

            RadioButton2.Checked = True
            RadioButton3.Checked = True
        ElseIf FirstMan = "" Then
        Else
            ' First is occupied but the bases are not loaded. The first-base runner is pushed to
            ' second, and if second was taken its runner goes to third first.
            If SecondMan = "" Then
                SecondMan = FirstMan

                RadioButton2.Checked = True
            Else
                ThirdMan = SecondMan

                RadioButton3.Checked = True
                SecondMan = FirstMan

                RadioButton2.Checked = True
            End If
        End If

        ' The batter always ends on first, whichever branch ran.
        FirstMan = BatMan
        RadioButton1.Checked = True

        If EarnPoint > 0 Then DatenRegist(BatMan, EarnPoint)

        Return False
    End Function

    ''' <summary>
    ''' Applies the base running side of an out: a double play with runners on, or a ground ball
    ''' that advances everyone. OutCounts is not changed here, and nothing happens once three outs
    ''' are recorded.
    ''' </summary>
    Private Sub Outshori(ByVal val As String)

        Dim RBIs As Integer = 0, EarnPoint As Integer = 0, sign As String
        Dim RetSign As Integer
        sign = Batting.Text

        If OutCounts = 3 Then Return

        ' The double play branch is taken only when OutCounts is already 2 and first is occupied.
        ' The third-base runner goes to TokutenRegist, the second-base name is copied to third,
        ' and first is emptied.
        If val = "併殺" And OutCounts = 2 And FirstMan <> "" Then

            RadioButton1.Checked = False
            RadioButton2.Checked = False
            If ThirdMan <> "" Then
                RetSign = TokutenRegist(ThirdMan)
                RadioButton3.Checked = False
                ThirdMan = ""
            End If
            If SecondMan <> "" Then
                ThirdMan = SecondMan
                RadioButton3.Checked = True
            End If
            FirstMan = ""


        Else
            If val = "併殺" And OutCounts = 3 Then
                Return
            ElseIf Batting.Text = "ゴロ" And OutCounts < 3 Then '3アゥトでなければ
                If ThirdMan <> "" Then
                    RBIs = 1
                    RetSign = TokutenRegist(ThirdMan)
                    RadioButton3.Checked = False
                    ThirdMan = ""
                End If
                If SecondMan <> "" Then
                    ThirdMan = SecondMan
                    SecondMan = ""
                    RadioButton3.Checked = True
                    RadioButton2.Checked = False
                End If
                If FirstMan <> "" Then
                    SecondMan = FirstMan
                    FirstMan = ""
                    RadioButton2.Checked = True
                    RadioButton1.Checked = False
                End If
            End If

            If RBIs > 0 Then DatenRegist(BatMan, RBIs)

        End If
    End Sub

    ''' <summary>
    ''' Scores runners according to the count in RBI. It returns True when the entry cannot be
    ''' applied, either because TokutenRegist returned False or because one RBI was entered with
    ''' only first checked, and returns False otherwise. RBI.Text is compared with numbers through
    ''' VB conversion, so a numeric value other than 1, 2 or 3 scores nobody.
    ''' </summary>
    Private Function OutChangeShori() As Boolean
        Dim retrunvalue As Boolean = True
        Dim outs As Boolean = False
        Dim runins As Integer = 0
        ' Three RBIs send all three names to TokutenRegist, third first. The first False result
        ' stops the sequence.
        If RBI.Text = 3 Then
            retrunvalue = TokutenRegist(ThirdMan)
            If retrunvalue = False Then GoTo ERRORDATA
            retrunvalue = TokutenRegist(SecondMan)
            If retrunvalue = False Then GoTo ERRORDATA
            retrunvalue = TokutenRegist(FirstMan)
            If retrunvalue = False Then GoTo ERRORDATA
        End If

        ' Two RBIs take the two lead runners by radio state. For example, runners on first and
        ' third score third (runins 1), skip second, then score first (runins 2). With second and
        ' third both on, first is never reached.
        If RBI.Text = 2 Then
            If RadioButton3.Checked = True Then
                runins += 1
                retrunvalue = TokutenRegist(ThirdMan)
                If retrunvalue = False Then GoTo ERRORDATA
            End If
            If RadioButton2.Checked = True Then
                runins += 1
                retrunvalue = TokutenRegist(SecondMan)
                If retrunvalue = False Then GoTo ERRORDATA
            End If
            If runins = 2 Then GoTo OKData
            If RadioButton1.Checked = True Then
                runins += 1
                retrunvalue = TokutenRegist(FirstMan)
                If retrunvalue = False Then GoTo ERRORDATA
            End If
        End If

        ' One RBI scores only the lead runner. With just first checked nothing scores and the
        ' method reports True.
        If RBI.Text = 1 Then
            If RadioButton3.Checked = True Then
                retrunvalue = TokutenRegist(ThirdMan)
                If retrunvalue = False Then GoTo ERRORDATA
                GoTo OKData
            ElseIf RadioButton2.Checked = True Then
                retrunvalue = TokutenRegist(SecondMan)
                If retrunvalue = False Then GoTo ERRORDATA
                GoTo OKData
            ElseIf RadioButton1.Checked = True Then
                If retrunvalue = False Then GoTo ERRORDATA
                outs = True
            End If
        End If
        GoTo OKData

' Shared exit for a False from TokutenRegist: the user is warned that the entered data and RBI may
' disagree, and True is returned.
ERRORDATA:
        If retrunvalue = False Then MsgBox("追加済データに誤りがあります。" & vbCr & "打点が間違ってる恐れがあります。")
        outs = True
OKData:
        Return outs
    End Function

    Private Sub Batting_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Batting.SelectedIndexChanged

    End Sub

    Private Sub Result_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Result.SelectedIndexChanged

    End Sub

    Private Sub Direct_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Direct.SelectedIndexChanged

    End Sub

    Private Sub DataGridView1_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles DataGridView1.CellBeginEdit

    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub

    ''' <summary>
    ''' Toggles first base. Clicking an occupied base empties it. Clicking an empty base clears
    ''' Runner.FirstBase, calls BTypeSet("１塁"), then lets ButtonSet copy all three Runner fields
    ''' back. If Runner.FirstBase is still empty or "なし" at that point, the button is unchecked
    ''' again.
    ''' </summary>
    Private Sub RadioButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.Click
        UndoMonoFlip(sender, e)   ' the state before the click, as .NET gives it

        If RadioButton1.Checked = True Then
            RadioButton1.Checked = False
            FirstMan = ""

        Else
            RadioButton1.Checked = True
            Runner.FirstBase = ""
            BTypeSet("１塁")
            ButtonSet()
        End If
    End Sub

    ''' <summary>
    ''' Same toggle as RadioButton1_Click for second base, using Runner.SecondBase and
    ''' BTypeSet("２塁").
    ''' </summary>
    Private Sub RadioButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.Click
        UndoMonoFlip(sender, e)
        If RadioButton2.Checked = True Then
            RadioButton2.Checked = False
            SecondMan = ""
        Else
            RadioButton2.Checked = True
            Runner.SecondBase = ""
            BTypeSet("２塁")
            ButtonSet()
        End If
    End Sub

    ''' <summary>
    ''' Same toggle as RadioButton1_Click for third base, using Runner.ThirdBase and BTypeSet("３塁").
    ''' </summary>
    Private Sub RadioButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.Click
        UndoMonoFlip(sender, e)
        If RadioButton3.Checked = True Then
            RadioButton3.Checked = False
            ThirdMan = ""
        Else
            RadioButton3.Checked = True
            Runner.ThirdBase = ""
            BTypeSet("３塁")
            ButtonSet()
        End If
    End Sub

    ''' <summary>
    ''' Copies Runner's three base names into FirstMan, SecondMan and ThirdMan. Both "なし" and ""
    ''' mean an empty base, which also unchecks its button. An occupied base leaves its button state
    ''' unchanged.
    ''' </summary>
    Private Sub ButtonSet()

        If Runner.FirstBase = "なし" Or Runner.FirstBase = "" Then
            FirstMan = ""
            RadioButton1.Checked = False
        Else
            FirstMan = Runner.FirstBase
        End If

        If Runner.SecondBase = "なし" Or Runner.SecondBase = "" Then
            SecondMan = ""
            RadioButton2.Checked = False
        Else
            SecondMan = Runner.SecondBase
        End If

        If Runner.ThirdBase = "なし" Or Runner.ThirdBase = "" Then
            ThirdMan = ""
            RadioButton3.Checked = False
        Else
            ThirdMan = Runner.ThirdBase
        End If

    End Sub

    Private Sub Label7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label7.Click

    End Sub

    ''' <summary>
    ''' Records a runner put out on the base named in BaseMan. The runner's DataGridView1 row, found
    ''' by BasemanSearch, gets -1 in column 9, the base is emptied and one out is added.
    ''' </summary>
    Private Sub RunnerDeath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RunnerDeath.Click
        Dim senshu As Integer
        Dim runnerAdvance As Integer

        If BaseMan.Text = "" Then Return

        Select Case BaseMan.Text
            Case "１塁"
                runnerAdvance = BasemanSearch(ThirdMan)
                runnerAdvance = BasemanSearch(FirstMan)
                ' An empty first base gives no out. A runner whose row is not found is still
                ' removed and charged an out.
                If FirstMan = "" Then Return
                If runnerAdvance > -1 Then DataGridView1.Item(9, runnerAdvance).Value = -1
                FirstMan = ""
                RadioButton1.Checked = False

            Case "２塁"
                runnerAdvance = BasemanSearch(ThirdMan)
                runnerAdvance = BasemanSearch(SecondMan)
                If SecondMan = "" Then Return
                If runnerAdvance > -1 Then DataGridView1.Item(9, runnerAdvance).Value = -1
                SecondMan = ""
                RadioButton2.Checked = False

            Case "３塁"
                runnerAdvance = BasemanSearch(ThirdMan)
                ' At third, the out is added only when the runner's row is found.
                If runnerAdvance < 0 Then Return
                DataGridView1.Item(9, runnerAdvance).Value = -1
                ThirdMan = ""
                RadioButton3.Checked = False

            ' An out at home cancels a run already counted. The latest row within seven of GameID
            ' - 2 with 1 in column 11 is reset and marked -1 in column 9. The current row's column
            ' 10 drops by one if positive, and the batting side's score drops by one: sakiTen for
            ' "表", atoTen otherwise.
            Case "本塁死"
                senshu = GameID - 2
                Dim BOI As Integer = 0
                If senshu - 6 > 0 Then BOI = senshu - 6 Else BOI = 0

                For i As Integer = senshu To BOI Step -1
                    If DataGridView1.Item(11, i).Value = 1 Then
                        DataGridView1.Item(11, i).Value = 0
                        DataGridView1.Item(9, i).Value = -1
                        Exit For
                    End If
                Next
                If DataGridView1.Item(10, GameID - 2).Value > 0 Then
                    DataGridView1.Item(10, GameID - 2).Value -= 1 '自責点
                End If

                If OmoteUra = "表" Then
                    sakiTen.Text -= 1
                Else
                    atoTen.Text -= 1
                End If

        End Select
        ' Any BaseMan value that reaches here adds an out, including one matching no case. The
        ' third out calls ChangeShori.
        OutCounts = OutCounts + 1

        Me.OutCount.Text = OutCounts
        If OutCounts = 3 Then
            ChangeShori()
        End If

        ' Cleared only on paths that added an out; early returns leave BaseMan as entered.
        BaseMan.Text = ""

    End Sub

    ''' <summary>
    ''' Applies the base running event chosen in Steal. Steals write codes into column 8 of the
    ''' runner's row (2 for second, 4 for third, 8 for home). Caught stealing writes -2, -4 or -8
    ''' into column 9 and adds an out. The advance cases move runners without grid codes.
    ''' </summary>
    Private Sub StealSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StealSet.Click
        Dim man_int As Integer
        Dim change As Integer = 0

        If Steal.Text = "" Then Exit Sub

        change += 1
        Select Case Steal.Text
            '出塁スル系
            Case "２盗"
                If FirstMan = "" Then Exit Sub
                man_int = BasemanSearch(FirstMan)
                If man_int > -1 Then DataGridView1.Item(8, man_int).Value = 2 '出塁スル系
                SecondMan = FirstMan
                FirstMan = ""
                RadioButton1.Checked = False
                RadioButton2.Checked = True

            Case "３盗"
                If SecondMan = "" Then Exit Sub
                man_int = BasemanSearch(SecondMan)
                ' "２盗" assigns 2 while "３盗" and "本盗" add. A runner who steals second and then
                ' third therefore reads 6, and 14 after stealing home.
                If man_int > -1 Then DataGridView1.Item(8, man_int).Value += 4 '出塁スル系
                ThirdMan = SecondMan
                SecondMan = ""
                RadioButton2.Checked = False
                RadioButton3.Checked = True

            Case "本盗"
                If ThirdMan = "" Then Exit Sub
                man_int = BasemanSearch(ThirdMan)
                ' The run goes to TokutenRegist only when the runner's row is found, but third is
                ' emptied either way.
                If man_int > -1 Then
                    DataGridView1.Item(8, man_int).Value += 8 '出塁ス
                    TokutenRegist(ThirdMan)
                End If
                ThirdMan = ""
                RadioButton3.Checked = False

            Case "２盗死"
                If FirstMan = "" Then Exit Sub
                man_int = BasemanSearch(FirstMan)
                If man_int > -1 Then DataGridView1.Item(9, man_int).Value = -2 '犠牲塁系
                FirstMan = ""
                RadioButton1.Checked = False
                OutCounts = OutCounts + 1
                Me.OutCount.Text = OutCounts
                If OutCounts = 3 Then   ChangeShori()

            Case "３盗死"
                If SecondMan = "" Then Exit Sub
                man_int = BasemanSearch(SecondMan)
                If man_int > -1 Then DataGridView1.Item(9, man_int).Value = -4 '犠牲塁系
                SecondMan = ""
                RadioButton2.Checked = False
                OutCounts = OutCounts + 1
                Me.OutCount.Text = OutCounts
                If OutCounts = 3 Then   ChangeShori()

            Case "本盗死"
                If ThirdMan = "" Then Exit Sub
                man_int = BasemanSearch(ThirdMan)
                If man_int > -1 Then DataGridView1.Item(9, man_int).Value = -8 '犠牲塁系
                ThirdMan = ""
                RadioButton3.Checked = False
                OutCounts = OutCounts + 1
                Me.OutCount.Text = OutCounts
                If OutCounts = 3 Then   ChangeShori()
            ' An advance from first pushes the other runners only as far as forced. With all three
            ' on, third scores. With first and third only, the third-base runner stays.
            Case "２進塁"
                If FirstMan = "" Then Exit Sub
                If ThirdMan <> "" And SecondMan <> "" Then
                    TokutenRegist(ThirdMan)
                    ThirdMan = SecondMan
                    SecondMan = FirstMan
                    FirstMan = ""
                    RadioButton3.Checked = True
                    RadioButton2.Checked = True
                    RadioButton1.Checked = False
                ElseIf SecondMan <> "" Then
                    ThirdMan = SecondMan
                    SecondMan = FirstMan
                    FirstMan = ""
                    RadioButton3.Checked = True
                    RadioButton2.Checked = True
                    RadioButton1.Checked = False
                Else
                    SecondMan = FirstMan
                    FirstMan = ""
                    RadioButton2.Checked = True
                    RadioButton1.Checked = False
                End If
            ' An advance from second first scores any runner on third, so that name is not lost.
            Case "３進塁"
                If SecondMan = "" Then Exit Sub
                If ThirdMan <> "" Then
                    TokutenRegist(ThirdMan)
                    ThirdMan = SecondMan
                    SecondMan = ""
                    RadioButton3.Checked = True
                    RadioButton2.Checked = False
                Else
                    ThirdMan = SecondMan
                    SecondMan = ""
                    RadioButton2.Checked = False
                    RadioButton3.Checked = True
                End If
            ' Scoring from third on an advance gives no RBI here. The message asks the user to add
            ' it in the recorded data.
            Case "本塁進塁"
                If ThirdMan = "" Then Exit Sub
                TokutenRegist(ThirdMan)
                ThirdMan = ""
                RadioButton3.Checked = False
                MsgBox("打点がつく場合は追加済データに記入してください。")

        End Select

        ' Cleared only when an event was applied; an Exit Sub above for an empty base keeps the
        ' selection.
        Steal.Text = ""
    End Sub
    ''' <summary>
    ''' Returns the DataGridView1 row whose column 4 equals val, or -1 if none. It scans back from
    ''' row GameID - 2 over at most seven rows, so the latest match wins. For example, GameID 10
    ''' scans rows 8 to 2 and GameID 5 scans rows 3 to 0. With GameID below 2 the loop does not run.
    ''' </summary>
    Private Function BasemanSearch(ByVal val As String) As Integer
        Dim BOI As Integer = 0
        Dim startP As Integer
        Dim returnvalue As Integer = -1
        startP = GameID - 2
        If startP - 6 > 0 Then BOI = startP - 6 Else BOI = 0
        For i As Integer = startP To BOI Step -1
            If DataGridView1.Item(4, i).Value = val Then
                returnvalue = i
                Exit For
            End If
        Next
        Return returnvalue
    End Function

    ''' <summary>
    ''' Pinch hitter for the top-half batting side; ignored when OmoteUra is "裏". DD receives MDF
    ''' and, for each of the nine slots, entries 0 through sakiBatIndex(i) passed through
    ''' GlobalFunc.ReMoveDai.
    ''' </summary>
    Private Sub SakiDaida_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SakiDaida.Click
        Dim DD As DaidaSet
        if OmoteUra = "裏" Then Exit Sub
        DD = new DaidaSet
        DD.Team_DB = MDF
        For i As Integer = 0 To 8
            DD.LineIndex(i) = sakiBatIndex(i)
            For ii As Integer = 0 To sakiBatIndex(i)
                DD.PlayLine(i, ii) = GlobalFunc.ReMoveDai(sakiLine(i, ii))
            Next
        Next
        ' Cleared before the dialog so that only a value set while DD is open passes the check
        ' below.
        DaidaName = ""
        DD.JobName = "代打"
        DD.ShowDialog(Me)
        DD.Dispose()
        If DaidaName = "" Then Exit Sub

        ' A name equal to any slot's current entry is refused.
        For i As Integer = 0 To 8
            If sakiLine(i, sakiBatIndex(i)) = DaidaName Then
                MsgBox("代打にできません。")
                Exit Sub
            End If
        Next i
        ' SakiDaseki is 1-based. The index stops at 8, so a slot already at 8 has its last entry
        ' overwritten. The new entry copies the defensive position of the one before it.
        If sakiBatIndex(SakiDaseki - 1) < 8 Then sakiBatIndex(SakiDaseki - 1) += 1

        sakiLine(SakiDaseki - 1, sakiBatIndex(SakiDaseki - 1)) = "(代)" & DaidaName
        sakiDefs(SakiDaseki - 1, sakiBatIndex(SakiDaseki - 1)) = sakiDefs(SakiDaseki - 1, sakiBatIndex(SakiDaseki - 1) - 1)
        Me.Batter.Text = "(代)" & DaidaName
        Me.Defens.Text = DaidaDefens
        Dim InsertDaida As Integer
        ' InsertBoxScore returns the DataGridView2 row for the new player. That row's name cell
        ' and the lineup combo then show the "(代)" form.
        InsertDaida = InsertBoxScore("表")
        DataGridView2.Item(0, InsertDaida).Value = "(代)" + DaidaName
        SakiLine_cmb.Items(SakiDaseki - 1) = "(代)" + DaidaName
        SakiLine_cmb.Text = "(代)" + DaidaName

    End Sub

    ''' <summary>
    ''' Mirror of SakiDaida_Click for the bottom-half side. It is ignored when OmoteUra is "表", and
    ''' MDF2, atoLine, atoBatIndex, atoDefs, AtoDaseki and AtoLine_cmb replace their saki
    ''' counterparts.
    ''' </summary>
    Private Sub AtoDaida_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AtoDaida.Click
        Dim DD As DaidaSet
        if OmoteUra = "表" Then Exit Sub
        DD = new DaidaSet
        DD.Team_DB = MDF2
        For i As Integer = 0 To 8
            DD.LineIndex(i) = atoBatIndex(i)
            For ii As Integer = 0 To atoBatIndex(i)
                DD.PlayLine(i, ii) = GlobalFunc.ReMoveDai(atoLine(i, ii))
            Next
        Next
        DaidaName = ""
        DD.JobName = "代打"
        DD.ShowDialog(Me)
        DD.Dispose()
        If DaidaName = "" Then Exit Sub

        For i As Integer = 0 To 8
            If atoLine(i, atoBatIndex(i)) = DaidaName Then
                MsgBox("代打にできません。")
                Exit Sub
            End If
        Next i
        If atoBatIndex(AtoDaseki - 1) < 8 Then atoBatIndex(AtoDaseki - 1) += 1

        atoLine(AtoDaseki - 1, atoBatIndex(AtoDaseki - 1)) = "(代)" & DaidaName
        atoDefs(AtoDaseki - 1, atoBatIndex(AtoDaseki - 1)) = atoDefs(AtoDaseki - 1, atoBatIndex(AtoDaseki - 1) - 1)
        Me.Batter.Text = "(代)" & DaidaName
        Me.Defens.Text = DaidaDefens
        Dim InsertDaida As Integer
        InsertDaida = InsertBoxScore("裏")
        DataGridView2.Item(0, InsertDaida).Value = "(代)" + DaidaName
        AtoLine_cmb.Items(AtoDaseki - 1) = "(代)" + DaidaName
        AtoLine_cmb.Text = "(代)" + DaidaName

    End Sub
    ''' <summary>ゲッターは関数名をかえす、セッターは関数名にセットする</summary>

    Public Property Daida_N() As String
        Set(ByVal Value As String)
            ' Holds the pinch hitter name that the Daida_Click handlers read after their dialog
            ' closes.
            DaidaName = Value
        End Set
        Get
            Return DaidaName
        End Get
    End Property

    Public Property Daida_D() As String
        Set(ByVal Value As String)
            ' Copied into Defens when a pinch hitter is entered.
            DaidaDefens = Value
        End Set
        Get
            Return DaidaDefens
        End Get
    End Property
    ''' <summary>
    ''' Pinch runners for the top-half side. At least one base must be occupied, and when SakiPR_cmb
    ''' names a base, that base must be occupied. After DaisouDialog("表"), a BaseRunner.Target of
    ''' "NG" cancels.
    ''' </summary>
    Private Sub SakiPinch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SakiPinch.Click
        Dim ReplaceNo As Integer
        Dim ReplaceMan As String
        If RadioButton1.Checked = False And RadioButton2.Checked = False And RadioButton3.Checked = False Then Exit Sub
        ReplaceMan = SakiPR_cmb.Text

        Select Case ReplaceMan
            Case "１塁"
                If RadioButton1.Checked = False Then Exit Sub
            Case "２塁"
                If RadioButton2.Checked = False Then Exit Sub
            Case "３塁"
                If RadioButton3.Checked = False Then Exit Sub
        End Select

        DaisouDialog("表")
        If BaseRunner.Target = "NG" Then Exit Sub

        ' Each occupied base whose BaseRunner name differs from the current runner is replaced.
        ' DajunSearch gives the 0-based slot, a new "(代)" entry is added with the previous
        ' defensive position, and the base name is updated. DataGridAdd gets the 1-based slot, so
        ' slot 2 is passed as 3.
        If RadioButton1.Checked = True And BaseRunner.FirstBase <> FirstMan Then
            ReplaceNo = DajunSearch("表", FirstMan)
            sakiBatIndex(ReplaceNo) += 1
            sakiLine(ReplaceNo, sakiBatIndex(ReplaceNo)) = "(代)" & BaseRunner.FirstBase
            sakiDefs(ReplaceNo, sakiBatIndex(ReplaceNo)) = sakiDefs(ReplaceNo, sakiBatIndex(ReplaceNo) - 1)
            FirstMan = "(代)" & BaseRunner.FirstBase
            DataGridAdd("表", FirstMan, ReplaceNo + 1)

        End If
        If RadioButton2.Checked = True And BaseRunner.SecondBase <> SecondMan Then
            ReplaceNo = DajunSearch("表", SecondMan)
            sakiBatIndex(ReplaceNo) += 1
            sakiLine(ReplaceNo, sakiBatIndex(ReplaceNo)) = "(代)" & BaseRunner.SecondBase
            sakiDefs(ReplaceNo, sakiBatIndex(ReplaceNo)) = sakiDefs(ReplaceNo, sakiBatIndex(ReplaceNo) - 1)
            SecondMan = "(代)" & BaseRunner.SecondBase
            DataGridAdd("表", SecondMan, ReplaceNo + 1)
        End If
        If RadioButton3.Checked = True And BaseRunner.ThirdBase <> ThirdMan Then
            ReplaceNo = DajunSearch("表", ThirdMan)
            sakiBatIndex(ReplaceNo) += 1
            sakiLine(ReplaceNo, sakiBatIndex(ReplaceNo)) = "(代)" & BaseRunner.ThirdBase
            sakiDefs(ReplaceNo, sakiBatIndex(ReplaceNo)) = sakiDefs(ReplaceNo, sakiBatIndex(ReplaceNo) - 1)
            ThirdMan = "(代)" & BaseRunner.ThirdBase
            DataGridAdd("表", ThirdMan, ReplaceNo + 1)
        End If
        SakiPR_cmb.Text = ""

        ' Redraws the top-half lineup once, after all three bases have been handled.
        LineReDisp("表")


    End Sub
End Class
