' Builds the batting-statistics views shown in the form's grid. The three buttons set DispMode and
' call DoWriteList. DoWriteList drops the current columns, adds the columns for that mode, sets
' their widths and styles, then fills the rows. Mode 3 first runs a batting-kind load once,
' guarded by Data3LoadSumi. WriteList2 and WriteList3 visit each player index from 0 to MaxID and
' keep players that pass the league or team filter and the plate-appearance threshold; each writes
' one row per kept player, sorts the grid, then numbers the rank column in sorted order. Mode 3
' sets group-header lists on the grid, so switching away from it calls UnDockHead to clear them
' before another layout is built.
Imports Microsoft.Office.Interop

Partial Public Class StatsDisp
    Inherits System.Windows.Forms.Form


    'Table 01
    'Table02


    '打者データ Table21

    'データグリッド表示のためのXヘッダ補正用（データの解離）

    'Table31

    '打撃状況
    'Table41

    Private Sub WriteList2()
        ' Slot of the second array dimension, taken from Defens_cmb; the values 10 and 11 instead
        ' select sums over several slots.
        Dim Kati As Integer

        Dim Neusuu As Integer
        ' Counts the rows written so far and is also the index of the row just added, so it must
        ' rise only when a row is added.
        Dim Pos As Integer = 0

        '行の削除
        Neusuu = DataGridView1.Rows.Count - 1
        ' Removes every row except the last, working from the bottom up so the indexes still to be
        ' removed don't shift; with a row count of 0 or 1 nothing is removed.
        If Neusuu > 0 Then
            For i As Integer = Neusuu - 1 To 0 Step -1
                DataGridView1.Rows.RemoveAt(i)
            Next
        End If
        '===========================

        Dim Lkati As String = League_cmb.Text
        Dim Tkati As String = Team_cmb.Text

        ' Recomputed for each player; True when the player's team passes the current league or
        ' team filter.
        Dim gunDe As Boolean = False
        Dim DaseNum As Integer = 0

        Dim Dsuu As Integer = 0
        Dim Sik As Integer = 0
        Dim Gd As Integer = 0
        Dim Gh As Integer = 0

        Dim Hit As Integer = 0
        Dim Nrd As Integer = 0
        Dim Snd As Integer = 0
        Dim Hrd As Integer = 0

        Dim Kies As Integer = 0
        Dim HitB As Integer = 0
        Dim Gcs As Integer = 0
        Dim Fcs As Integer = 0
        Dim Dbp As Integer = 0

        Dim Rtc As Integer
        Dim Tsi As Integer
        Dim Ssn As Integer

        Dim p1, p2, p3 As Decimal

        ' Team(n)(0) serves as the player's team for the filter, for the games lookup and for the
        ' team column.
        For n As Integer = 0 To MaxID
            'チームフィルター
            If TeamFilter = "Le" Then
                If Lkati = "MLB" Then   'レグ＝MLBは全員カウント
                    gunDe = True
                Else
                    gunDe = LeagueDistinct(Lkati, Team(n)(0))    'レグってるBPlayerはカウント
                End If
            Else
                gunDe = TeamDistinct(Tkati, Team(n)(0))
            End If
            '===============

            If RegBatCount.Checked Then     '選手毎規定打席取得
                ' The threshold scales with the games of that player's team: 162 games gives
                ' 502.2, which CInt rounds to 502. Otherwise the typed number is used, and CInt
                ' throws if Daseki_n holds text that isn't a number.
                DaseNum = CInt(GameCountSearch(Team(n)(0)) * 3.1)
            Else
                DaseNum = CInt(Daseki_n.Text)
            End If

            ' An empty or first-entry defense choice takes the DataSum totals for each stat; any
            ' other entry reads particular slots of the second array dimension.
            If Defens_cmb.Text = "" Or Defens_cmb.SelectedIndex = 0 Then

                Dsuu = DataSum(n, Dasuu)
                Hit = DataSum(n, Hits)
                Nrd = DataSum(n, Niruida)
                Snd = DataSum(n, Sanruida)
                Hrd = DataSum(n, Honruida)
                Rtc = DataSum(n, Tourui)
                Tsi = DataSum(n, TouruiSi)
                Sik = DataSum(n, Sikyuu)
                Gd = DataSum(n, Gida)
                Gh = DataSum(n, Gihi)
                HitB = DataSum(n, HitByP)
                Kies = DataSum(n, Keien)
                Gcs = DataSum(n, Grounded)
                Fcs = DataSum(n, Flied)
                Dbp = DataSum(n, DoubleP)
                Ssn = DataSum(n, Sansin)

            Else
                ' Kati is SelectedIndex minus 1, so combo entry 1 reads slot 0. Entry 11 (Kati 10)
                ' adds slots 0 to 3, and entry 12 (Kati 11) adds slots 4 to 6.
                Kati = Defens_cmb.SelectedIndex - 1
                If Kati = 10 Then
                    Dsuu = Dasuu(n, 0) + Dasuu(n, 1) + Dasuu(n, 2) + Dasuu(n, 3)
                    Hit = Hits(n, 0) + Hits(n, 1) + Hits(n, 2) + Hits(n, 3)
                    Nrd = Niruida(n, 0) + Niruida(n, 1) + Niruida(n, 2) + Niruida(n, 3)
                    Snd = Sanruida(n, 0) + Sanruida(n, 1) + Sanruida(n, 2) + Sanruida(n, 3)
                    Hrd = Honruida(n, 0) + Honruida(n, 1) + Honruida(n, 2) + Honruida(n, 3)
                    Sik = Sikyuu(n, 0) + Sikyuu(n, 1) + Sikyuu(n, 2) + Sikyuu(n, 3)
                    Rtc = Tourui(n, 0) + Tourui(n, 1) + Tourui(n, 2) + Tourui(n, 3)
                    Tsi = TouruiSi(n, 0) + TouruiSi(n, 1) + TouruiSi(n, 2) + TouruiSi(n, 3)
                    Gd = Gida(n, 0) + Gida(n, 1) + Gida(n, 2) + Gida(n, 3)
                    Gh = Gihi(n, 0) + Gihi(n, 1) + Gihi(n, 2) + Gihi(n, 3)
                    HitB = HitByP(n, 0) + HitByP(n, 1) + HitByP(n, 2) + HitByP(n, 3)
                    Kies = Keien(n, 0) + Keien(n, 1) + Keien(n, 2) + Keien(n, 3)
                    Gcs = Grounded(n, 0) + Grounded(n, 1) + Grounded(n, 2) + Grounded(n, 3)
                    Fcs = Flied(n, 0) + Flied(n, 1) + Flied(n, 2) + Flied(n, 3)
                    Dbp = DoubleP(n, 0) + DoubleP(n, 1) + DoubleP(n, 2) + DoubleP(n, 3)
                    Ssn = Sansin(n, 0) + Sansin(n, 1) + Sansin(n, 2) + Sansin(n, 3)
                ElseIf Kati = 11 Then
                    Dsuu = Dasuu(n, 4) + Dasuu(n, 5) + Dasuu(n, 6)
                    Hit = Hits(n, 4) + Hits(n, 5) + Hits(n, 6)
                    Nrd = Niruida(n, 4) + Niruida(n, 5) + Niruida(n, 6)
                    Snd = Sanruida(n, 4) + Sanruida(n, 5) + Sanruida(n, 6)
                    Hrd = Honruida(n, 4) + Honruida(n, 5) + Honruida(n, 6)
                    Rtc = Tourui(n, 4) + Tourui(n, 5) + Tourui(n, 6)
                    Tsi = TouruiSi(n, 4) + TouruiSi(n, 5) + TouruiSi(n, 6)
                    Sik = Sikyuu(n, 4) + Sikyuu(n, 5) + Sikyuu(n, 6)
                    Gd = Gida(n, 4) + Gida(n, 5) + Gida(n, 6)
                    Gh = Gihi(n, 4) + Gihi(n, 5) + Gihi(n, 6)
                    HitB = HitByP(n, 4) + HitByP(n, 5) + HitByP(n, 6)
                    Kies = Keien(n, 4) + Keien(n, 5) + Keien(n, 6)
                    Gcs = Grounded(n, 4) + Grounded(n, 5) + Grounded(n, 6)
                    Fcs = Flied(n, 4) + Flied(n, 5) + Flied(n, 6)
                    Dbp = DoubleP(n, 4) + DoubleP(n, 5) + DoubleP(n, 6)
                    Ssn = Sansin(n, 4) + Sansin(n, 5) + Sansin(n, 6)
                Else
                    Dsuu = Dasuu(n, Kati)
                    Hit = Hits(n, Kati)
                    Nrd = Niruida(n, Kati)
                    Snd = Sanruida(n, Kati)
                    Hrd = Honruida(n, Kati)
                    Rtc = Tourui(n, Kati)
                    Tsi = TouruiSi(n, Kati)
                    Sik = Sikyuu(n, Kati)
                    Gd = Gida(n, Kati)
                    Gh = Gihi(n, Kati)
                    HitB = HitByP(n, Kati)
                    Kies = Keien(n, Kati)
                    Gcs = Grounded(n, Kati)
                    Fcs = Flied(n, Kati)
                    Dbp = DoubleP(n, Kati)
                    Ssn = Sansin(n, Kati)
                End If

            End If

            ' PA is the same sum the threshold test uses, and it is the denominator for several
            ' rate columns below.
            Dim PA As Integer
            PA = Dsuu + Sik + Gd + Gh

            ' Sik already holds the hit-by-pitches (HitB), so the threshold and PA count them once.
            ' The > 0 test keeps players with no appearances out even when the threshold is 0.
            If Dsuu + Sik + Gd + Gh >= DaseNum And gunDe And (Dsuu + Sik + Gd + Gh) > 0 Then
                ' Cells are written to row Pos right after Rows.Add, and the cell indexes must
                ' match the column order built by CreatDataGrid2 just before this runs.
                DataGridView1.Rows.Add()
                DataGridView1.Item(1, Pos).Value = Player(n)
                DataGridView1.Item(2, Pos).Value = FullToShort(Team(n)(0))
                ' Hit counts each hit once, and Nrd, Snd×2 and Hrd×3 add the extra bases. For
                ' example, 10 hits including 2 doubles, 1 triple and 3 homers give 10+2+2+9 = 23.
                ' The sort at the end uses this column.
                DataGridView1.Item(3, Pos).Value = Hit + Nrd + Snd * 2 + Hrd * 3
                DataGridView1.Item(4, Pos).Value = Dbp
                ' The sum of doubles, triples and homers.
                DataGridView1.Item(5, Pos).Value = Nrd + Snd + Hrd
                DataGridView1.Item(6, Pos).Value = HitB
                ' Removes the HitB part that Sik already contains.
                DataGridView1.Item(7, Pos).Value = Sik - HitB
                DataGridView1.Item(8, Pos).Value = Kies

                ' Rate cells are left blank when their denominator is 0, so no division by zero
                ' happens.
                If PA > 0 Then DataGridView1.Item(9, Pos).Value = Format(Sik / PA, "0.000")
                DataGridView1.Item(10, Pos).Value = Gd
                DataGridView1.Item(11, Pos).Value = Gh
                DataGridView1.Item(12, Pos).Value = Gcs
                DataGridView1.Item(13, Pos).Value = Fcs
                ' Gcs over Fcs; for example, 30 and 20 give 1.500.
                If Fcs > 0 Then DataGridView1.Item(14, Pos).Value = Format(Gcs / Fcs, "0.000")
                ' Total bases per at-bat minus hits per at-bat; 23 total bases and 10 hits in 50
                ' at-bats give .460 − .200 = .260.
                If Dsuu > 0 Then
                    p1 = Hit / Dsuu
                    p2 = (Hit + Nrd + Snd * 2 + Hrd * 3) / Dsuu
                    DataGridView1.Item(15, Pos).Value = Format(p2 - p1, "0.000")
                End If
                If Dsuu > 0 Then
                    ' TB minus Hit leaves only the extra bases. The numerator adds Sik and Rtc to
                    ' those extra bases and subtracts Tsi, and the result is divided by at-bats.
                    p1 = (Hit + Nrd + Snd * 2 + Hrd * 3 - Hit + Sik + Rtc - Tsi) / Dsuu
                    DataGridView1.Item(16, Pos).Value = Format(p1, "0.000")
                End If

                ' p1 is hits plus Sik, less Tsi and Dbp. p2 is total bases plus weighted Sik,
                ' Gd+Gh and Rtc, less 0.03 per Ssn. Each gets a PA-scaled term (2.4·PA and 3·PA),
                ' their product is divided by 9·PA, and 0.9·PA is subtracted. PA is at least Dsuu,
                ' so 9·PA is never 0 inside this block.
                If Dsuu > 0 Then
                    p1 = Hit + Sik - Tsi - Dbp
                    p2 = Hit + Nrd + Snd * 2 + Hrd * 3 + 0.26 * Sik + 0.53 * (Gd + Gh) + 0.64 * Rtc - 0.03 * Ssn
                    p3 = (p1 + 2.4 * PA) * (p2 + PA * 3) / (PA * 9) - 0.9 * PA
                    DataGridView1.Item(17, Pos).Value = Format(p3, "0.00")
                End If

                ' Reuses p3 from the block above, so that block must run first. The cell shows 27
                ' times p3 divided by at-bats minus hits plus Gh, Gd, Tsi and Dbp.
                If Dsuu > 0 Then
                    p1 = p3 * 27
                    p2 = Dsuu - Hit + Gh + Gd + Tsi + Dbp
                    ' Left blank when the outs are 0 (3 for 3).
                    If p2 > 0 Then DataGridView1.Item(18, Pos).Value = Format(p1 / p2, "0.00")
                End If

                ' PA per Ssn with at least two integer digits; 500 over 100 shows 05.00.
                If Ssn > 0 Then DataGridView1.Item(19, Pos).Value = Format(PA / Ssn, "00.00")

                ' p1 divides Hit plus Sik by Dsuu plus Sik plus Gh (Gd is not included). The cell
                ' shows how far p1 is above Hit/Dsuu.
                If Dsuu > 0 Then
                    p1 = (Hit + Sik) / (Dsuu + Sik + Gh)
                    p2 = Hit / Dsuu
                    DataGridView1.Item(20, Pos).Value = Format(p1 - p2, "0.000")
                End If

                ' 2·Hrd·Rtc/(Hrd+Rtc) is 0 whenever either count is 0; 20 and 10 give 400/30 =
                ' 13.333.
                If (Hrd + Rtc) > 0 Then
                    p1 = Hrd * Rtc * 2 / (Hrd + Rtc)
                    DataGridView1.Item(21, Pos).Value = Format(p1, "0.000")
                End If

                ' p1 is computed as in column 20, and p2 is total bases per at-bat; (p1 +
                ' p2/3)×1000 with .350 and .450 gives 500.0.
                If Dsuu > 0 Then
                    p1 = (Hit + Sik) / (Dsuu + Sik + Gh)
                    p2 = (Hit + Nrd + Snd * 2 + Hrd * 3) / Dsuu
                    p3 = (p1 + p2 / 3) * 1000
                    DataGridView1.Item(22, Pos).Value = Format(p3, "0.0")
                End If

                ' Depends on the p1 and p2 left by the block above, which runs under the same
                ' condition; (1.8×.350 + .450)/4 = .270.
                If Dsuu > 0 Then
                    p3 = (p1 * 1.8 + p2) / 4
                    DataGridView1.Item(23, Pos).Value = Format(p3, "0.000")
                End If

                Pos += 1
            End If
        Next

        ' high is taken before the sort; numbering after the sort gives rank 1 to the row with the
        ' highest TB value.
        Dim high As Integer = Pos - 1
        DataGridView1.Sort(DataGridView1.Columns.Item("TB"), System.ComponentModel.ListSortDirection.Descending)

        For n As Integer = 0 To high
            DataGridView1.Item(0, n).Value = n + 1
        Next

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Mode 3 sets group headers that the other layouts don't use, so they are cleared before
        ' leaving it.
        If DispMode = 3 Then UnDockHead()
        DispMode = 2
        Me.Cursor = Cursors.WaitCursor
        DoWriteList()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Same sequence as Button3, but selects mode 1.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        If DispMode = 3 Then UnDockHead()
        DispMode = 1
        Me.Cursor = Cursors.WaitCursor
        DoWriteList()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' The batting-kind data is built only on the first click, and later clicks just redraw. The
    ''' wait cursor covers only that first load, not DoWriteList.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        DispMode = 3
        If Data3LoadSumi = False Then
            Me.Cursor = Cursors.WaitCursor
            PreBattingKind()
            BattingKind()
            Data3LoadSumi = True
            '個人データが読めるよう、打者一覧のクリックと同じく保存
            CalculatedData1_Save()
            CalculatedData2_Save()
            Me.Cursor = Cursors.Default
        End If
        DoWriteList()
    End Sub

    ''' <summary>
    ''' Each mode runs the same four steps in order. GridSet and the writers address columns by
    ''' index, so they need the columns added just before. DispMode values other than 1 to 3 do
    ''' nothing.
    ''' </summary>
    Private Sub DoWriteList()
        Select Case DispMode
            Case 1
                DeleteColumns()
                CreatDataGrid()
                GridSet()
                WriteList()
            Case 2
                DeleteColumns()
                CreatDataGrid2()
                GridSet2()
                WriteList2()
            Case 3
                DeleteColumns()
                CreatDataGrid3()
                GridSet3()
                WriteList3()
        End Select
    End Sub

    ''' <summary>
    ''' Adds 29 columns, in the index order that GridSet3 and WriteList3 assume.
    ''' </summary>
    Private Sub CreatDataGrid3()
        DataGridView1.Columns.Add("RK", "順位")
        DataGridView1.Columns.Add("Player", "    打者")
        DataGridView1.Columns.Add("Team", "チーム")

        DataGridView1.Columns.Add("GK1", "一塁")
        DataGridView1.Columns.Add("GK2", "二塁")
        DataGridView1.Columns.Add("GKS", "遊撃")
        DataGridView1.Columns.Add("GK3", "三塁")
        DataGridView1.Columns.Add("GKC", "捕手")
        DataGridView1.Columns.Add("GKP", "投手")

        '外野
        DataGridView1.Columns.Add("FKR", "右翼")
        DataGridView1.Columns.Add("FKC", "中堅")
        DataGridView1.Columns.Add("FKL", "左翼")

        DataGridView1.Columns.Add("PK1", "一塁")
        DataGridView1.Columns.Add("PK2", "二塁")
        DataGridView1.Columns.Add("PKS", "遊撃")
        DataGridView1.Columns.Add("PK3", "三塁")
        DataGridView1.Columns.Add("PKC", "捕手")
        DataGridView1.Columns.Add("PKP", "投手")

        '打撃状況
        DataGridView1.Columns.Add("SWI", "空振")
        DataGridView1.Columns.Add("LOK", "見逃")
        DataGridView1.Columns.Add("LOB", "残塁")
        DataGridView1.Columns.Add("INF", "内野")

        '外野内訳
        DataGridView1.Columns.Add("RHit", "右翼")
        DataGridView1.Columns.Add("RCHit", "右中")
        DataGridView1.Columns.Add("CHit", "中堅")
        DataGridView1.Columns.Add("LCHit", "左中")
        DataGridView1.Columns.Add("LHit", "左翼")

        DataGridView1.Columns.Add("RPBA", "右投")
        DataGridView1.Columns.Add("LPBA", "左投")

        '表ヘッドの行にグループ名記述
        Dim h As String() = {"", "", "", "ゴロアウト", "", "", "", "", "", "フライアウト", "", "", "ポップフライアウト", "", "", "", "", "", "三振", "", "", "ヒット", "", "", "", "", "", "打率", ""}
        ' h and y each hold one entry per column (29 each). The nonzero entries of y sit at the
        ' same indexes as the non-empty labels in h: 6 under ゴロアウト, 3 under フライアウト, 6 under
        ' ポップフライアウト, 2 under 三振, 6 under ヒット and 2 under 打率.
        Dim y As New List(Of Integer) From {0, 0, 0, 6, 0, 0, 0, 0, 0, 3, 0, 0, 6, 0, 0, 0, 0, 0, 2, 0, 0, 6, 0, 0, 0, 0, 0, 2, 0}
        DataGridView1.ドッキングセル = y
        DataGridView1.FullHedTxt = h
        DataGridView1.HeaderTextAlignCenter = True
    End Sub

    Private Sub GridSet3()
        ' Columns 0 and 1 are frozen so rank and player stay in view during horizontal scrolling.
        ' Columns 27 and 28 are wider to fit the 0.000 averages.
        Dim column As DataGridViewColumn = DataGridView1.Columns(0) : column.Width = 30 : column.Frozen = True : column.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        column = DataGridView1.Columns(1) : column.Width = 100 : column.Frozen = True
        column = DataGridView1.Columns(2) : column.Width = 50 : column.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        column = DataGridView1.Columns(3) : column.Width = 30 : column.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        column = DataGridView1.Columns(4) : column.Width = 30 : column.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        column = DataGridView1.Columns(5) : column.Width = 30 : column.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        column = DataGridView1.Columns(6) : column.Width = 30 : column.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        column = DataGridView1.Columns(7) : column.Width = 30 : column.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        column = DataGridView1.Columns(8) : column.Width = 30 : column.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        column = DataGridView1.Columns(9) : column.Width = 30 : column.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        column = DataGridView1.Columns(10) : column.Width = 30 : column.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        column = DataGridView1.Columns(11) : column.Width = 30 : column.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        column = DataGridView1.Columns(12) : column.Width = 30 : column.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        column = DataGridView1.Columns(13) : column.Width = 30 : column.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        column = DataGridView1.Columns(14) : column.Width = 30 : column.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        column = DataGridView1.Columns(15) : column.Width = 30 : column.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        column = DataGridView1.Columns(16) : column.Width = 30 : column.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        column = DataGridView1.Columns(17) : column.Width = 30 : column.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        column = DataGridView1.Columns(18) : column.Width = 30 : column.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        column = DataGridView1.Columns(19) : column.Width = 30 : column.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        column = DataGridView1.Columns(20) : column.Width = 30 : column.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        column = DataGridView1.Columns(21) : column.Width = 30 : column.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        column = DataGridView1.Columns(22) : column.Width = 30 : column.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        column = DataGridView1.Columns(23) : column.Width = 30 : column.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        column = DataGridView1.Columns(24) : column.Width = 30 : column.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        column = DataGridView1.Columns(25) : column.Width = 30 : column.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        column = DataGridView1.Columns(26) : column.Width = 30 : column.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        column = DataGridView1.Columns(27) : column.Width = 47 : column.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        column = DataGridView1.Columns(28) : column.Width = 47 : column.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        offsetX = 0
    End Sub

    ''' <summary>
    ''' Works like WriteList2, but copies per-player counts straight from the arrays instead of
    ''' deriving rates from them.
    ''' </summary>
    Private Sub WriteList3()
        Dim Neusuu As Integer
        Dim Nigata As Integer
        Dim gunDe As Boolean = False
        Dim DaseNum As Integer = 0

        Dim RowsCount As Integer = 0
        Dim Lkati As String = League_cmb.Text
        Dim Tkati As String = Team_cmb.Text

        ' Removes every row except the last, bottom up, the same as in WriteList2.
        Neusuu = DataGridView1.Rows.Count - 1
        If Neusuu > 0 Then
            For i As Integer = Neusuu - 1 To 0 Step -1
                DataGridView1.Rows.RemoveAt(i)
            Next
        End If

        RowsCount = 0
        For n As Integer = 0 To MaxID
            ' The threshold always uses the DataSum totals here, whatever Defens_cmb is set to.
            Dim Dsuu = DataSum(n, Dasuu)
            Dim Sik = DataSum(n, Sikyuu)
            Dim Gd = DataSum(n, Gida)
            Dim Gh = DataSum(n, Gihi)

            If TeamFilter = "Le" Then
                If Lkati = "MLB" Then   'レグ＝MLBは全員カウント
                    gunDe = True
                Else
                    gunDe = LeagueDistinct(Lkati, Team(n)(0))    'レグっているBPlayerはカウント
                End If
            Else
                gunDe = TeamDistinct(Tkati, Team(n)(0))
            End If

            If RegBatCount.Checked Then     '選手ごと 規定打席取得
                DaseNum = CInt(GameCountSearch(Team(n)(0)) * 3.1)
            Else
                DaseNum = CInt(Daseki_n.Text)
            End If

            ' Same admission test as WriteList2, with the same > 0 guard for a zero threshold.
            If Dsuu + Sik + Gd + Gh >= DaseNum And gunDe And (Dsuu + Sik + Gd + Gh) > 0 Then
                DataGridView1.Rows.Add()

                DataGridView1.Item(1, RowsCount).Value = Player(n)
                DataGridView1.Item(2, RowsCount).Value = FullToShort(Team(n)(0))
                ' Columns 3 to 26 receive one array value each, in the order CreatDataGrid3
                ' created them.
                DataGridView1.Item(3, RowsCount).Value = GK1(n)
                DataGridView1.Item(4, RowsCount).Value = GK2(n)
                DataGridView1.Item(5, RowsCount).Value = GKS(n)
                DataGridView1.Item(6, RowsCount).Value = GK3(n)
                DataGridView1.Item(7, RowsCount).Value = GKC(n)
                DataGridView1.Item(8, RowsCount).Value = GKP(n)
                DataGridView1.Item(9, RowsCount).Value = FKR(n)
                DataGridView1.Item(10, RowsCount).Value = FKC(n)
                DataGridView1.Item(11, RowsCount).Value = FKL(n)
                DataGridView1.Item(12, RowsCount).Value = PK1(n)
                DataGridView1.Item(13, RowsCount).Value = PK2(n)
                DataGridView1.Item(14, RowsCount).Value = PKS(n)
                DataGridView1.Item(15, RowsCount).Value = PK3(n)
                DataGridView1.Item(16, RowsCount).Value = PKC(n)
                DataGridView1.Item(17, RowsCount).Value = PKP(n)
                DataGridView1.Item(18, RowsCount).Value = SWI(n)
                DataGridView1.Item(19, RowsCount).Value = LOK(n)
                DataGridView1.Item(20, RowsCount).Value = LOB(n)
                DataGridView1.Item(21, RowsCount).Value = INF(n)
                DataGridView1.Item(22, RowsCount).Value = RHit(n)
                DataGridView1.Item(23, RowsCount).Value = RCHit(n)
                DataGridView1.Item(24, RowsCount).Value = CHit(n)
                DataGridView1.Item(25, RowsCount).Value = LCHit(n)
                DataGridView1.Item(26, RowsCount).Value = LHit(n)

                ' Left blank when R_AB(n) or L_AB(n) is 0; 30 over 100 shows 0.300.
                If R_AB(n) > 0 Then DataGridView1.Item(27, RowsCount).Value = Format(RPBA(n) / R_AB(n), "0.000")
                If L_AB(n) > 0 Then DataGridView1.Item(28, RowsCount).Value = Format(LPBA(n) / L_AB(n), "0.000")
                RowsCount += 1
            End If
        Next

        ' Sorted on the RPBA column through DataSorter. Rows whose RPBA cell is blank are still
        ' numbered, because the numbering covers every row written.
        DataGridView1.Sort(New DataSorter(DataGridView1.Columns.Item("RPBA")))
        Nigata = RowsCount - 1

        For n As Integer = 0 To Nigata
            DataGridView1.Item(0, n).Value = n + 1
        Next
    End Sub

    ''' <summary>
    ''' Clears the mode 3 group headers by replacing both lists with 30 zero or empty entries, then
    ''' resets the header row height.
    ''' </summary>
    Private Sub UnDockHead()
        Dim dvc As New List(Of Integer)
        For n As Integer = 0 To 29
            dvc.Add(0)
        Next
        DataGridView1.ドッキングセル = dvc
        Dim z As String() = {"", "", "", "", "", "", "", "", "", "",
                             "", "", "", "", "", "", "", "", "", "",
                             "", "", "", "", "", "", "", "", "", ""}
        DataGridView1.FullHedTxt = z
        DataGridView1.ColumnHeadersHeight = 18
    End Sub

End Class
