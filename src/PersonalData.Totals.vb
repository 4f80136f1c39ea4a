' Builds a player's batting profile form from SQL Server data. The load handler reads the team
' list, then calls DataLoad, Data2Load and DispDataSet in that order. DataLoad fills ten-slot
' count arrays plus team and player details, and Data2Load fills batted-ball and left/right split
' fields. DispDataSet reads only what those two stored, sums each array with DataSum and writes
' counts and derived rates into text boxes. Other handlers close the form, toggle a note panel,
' open help, and pass loaded fields or ten-game blocks to graph forms.
Imports System.Data.SqlClient

Partial Public Class PersonalData
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Ratios whose guard fails leave their box holding its previous text. The running example
    ''' below uses AB 400, H 120, 2B 25, 3B 3, HR 20, BB 43, SF 4.
    ''' </summary>
    Private Sub DispDataSet()

        Dim lAB As Integer
        Dim TblSu As Integer
        Dim Total As Integer
        Dim XH2 As Decimal
        Dim XAV As Decimal
        Dim XD As Decimal

        ' lAB is kept as a number because it is the at-bat guard reused by most ratios below.
        lAB = DataSum(Dasuu)
        ab_t.Text = lAB
        r_t.Text = DataSum(Tokuten)
        h_t.Text = DataSum(Hits)
        do_t.Text = DataSum(Niruida)
        tr_t.Text = DataSum(Sanruida)
        hr_t.Text = DataSum(Honruida)
        rb_t.Text = DataSum(RBI)
        sb_t.Text = DataSum(Tourui)
        cs_t.Text = DataSum(TouruiSi)
        bb_t.Text = DataSum(Sikyuu)
        so_t.Text = DataSum(Sansin)
        sg_t.Text = DataSum(Gida)
        sf_t.Text = DataSum(Gihi)
        ' Plate appearances = AB + BB + SH + SF (BB holds the hit-by-pitches). Example: 400 + 43 + 5 + 4 = 452.
        Total = lAB + Val(bb_t.Text) + Val(sg_t.Text) + Val(sf_t.Text)
        ac_t.Text = Total
        ' Reads the boxes just filled, so it must follow them. With no at-bats ba_t is left as it
        ' was, and daritu_t copies that at the end.
        If lAB > 0 Then ba_t.Text = Format(CDbl(h_t.Text) / CDbl(ab_t.Text), "0.000")

        ' XD first holds the on-base denominator. When that is zero XD stays 0, and that 0 feeds
        ' the OPS sum below. Example: 163 / 447 ≈ 0.3647, shown as 0.365.
        XD = lAB + Val(bb_t.Text) + Val(sf_t.Text)
        If XD > 0 Then
            XD = (Val(h_t.Text) + Val(bb_t.Text)) / XD
            ob_t.Text = Format(XD, "0.000")
        End If

        ' Total bases = H + 2B + 2×3B + 3×HR, so each extra base is added on top of the hit.
        ' Example: 120 + 25 + 6 + 60 = 211.
        TblSu = Val(h_t.Text) + Val(do_t.Text) + Val(tr_t.Text) * 2 + Val(hr_t.Text) * 3
        If lAB > 0 Then
            XAV = TblSu / lAB
            sl_t.Text = Format(XAV, "0.000")
        End If
        ' Adds the unrounded on-base value in XD and the slugging in XAV. With no at-bats XAV is
        ' still 0, so only on-base shows. Example: 0.3647 + 0.5275 = 0.892.
        op_t.Text = Format(XD + XAV, "0.000")
        tb_t.Text = TblSu

        dp_t.Text = DataSum(DoubleP)
        ' Extra-base hits = 2B + 3B + HR. Example: 25 + 3 + 20 = 48.
        lh_t.Text = Val(do_t.Text) + Val(tr_t.Text) + Val(hr_t.Text)
        hp_t.Text = DataSum(HitByP)
        ' fb_t gets the Sikyuu total minus the Keien total, and ib_t gets the Keien total by
        ' itself.
        fb_t.Text = DataSum(Sikyuu) - DataSum(Keien)
        ib_t.Text = DataSum(Keien)

        ' Divides the walk box by the plate-appearance total from above. Example: 43 / 452 =
        ' 0.095.
        br_t.Text = Format(Val(bb_t.Text) / Total, "0.000")
        sg_t.Text = DataSum(Gida)
        sf_t.Text = DataSum(Gihi)
        go_t.Text = DataSum(Grounded)
        fl_t.Text = DataSum(Flied)
        ' Ground-to-fly ratio, written only when the fly total is positive.
        If Val(fl_t.Text) > 0 Then gf_t.Text = Format(Val(go_t.Text) / Val(fl_t.Text), "0.000")

        XD = Val(h_t.Text) + Val(bb_t.Text)
        XH2 = lAB + Val(bb_t.Text) + Val(sf_t.Text)
        ' XH2 is the batting average and XAV is slugging, so this box shows slugging minus average.
        ' Example: 0.528 − 0.300 = 0.228.
        If lAB > 0 Then
            XH2 = Val(h_t.Text) / lAB
            XAV = TblSu / lAB
            iso_t.Text = Format(XAV - XH2, "0.000")   'ISO
        End If

        ' (TB − H + BB + SB − CS) / AB. Example: 138 / 400 = 0.345.
        If lAB > 0 Then
            XD = (TblSu - Val(h_t.Text) + Val(bb_t.Text) + Val(sb_t.Text) - Val(cs_t.Text)) / lAB
            sec_t.Text = Format((XD), "0.000")            'SEC
        End If

        ' A term of the runs-created formula: H + BB − CS − DP.
        XD = Val(h_t.Text) + Val(bb_t.Text) - Val(cs_t.Text) - Val(dp_t.Text)
        ' B term, built over three lines: TB + 0.26(BB − ib) + 0.53(SH + SF + SB) + 0.64·SB −
        ' 0.03·SO. SB counts in two places.
        XH2 = TblSu + (Val(bb_t.Text) - Val(ib_t.Text)) * 0.26
        XH2 = XH2 + (Val(sg_t.Text) + Val(sf_t.Text) + Val(sb_t.Text)) * 0.53
        XH2 = XH2 + Val(sb_t.Text) * 0.64 - Val(so_t.Text) * 0.03
        ' Runs created = (A + 2.4C)(B + 3C) / 9C − 0.9C, where A is XD, B is XH2 and C is plate
        ' appearances, computed only with at-bats (as RC is shown). XAV is read again by the RC/27 step.
        If lAB > 0 Then XAV = (XD + 2.4 * Total) * (XH2 + Total * 3) / (Total * 9) - 0.9 * Total
        If lAB > 0 Then rc_t.Text = Format(XAV, "0.00")            'RC

        If lAB > 0 Then
            XD = XAV * 27
            ' The outs base is AB − H + SH + SF + CS + DP. Example: RC 80 gives 2160, and 2160 /
            ' 300 outs = 7.20.
            XH2 = CDec(lAB - Val(h_t.Text) + Val(sg_t.Text) + Val(sf_t.Text))
            XH2 = CDec(XH2 + Val(cs_t.Text) + Val(dp_t.Text))
            If XH2 > 0 Then
                rc27_t.Text = Format(XD / XH2, "0.00")        'RC/27
            End If
        End If

        ' Plate appearances per strikeout. Example: 452 / 90 = 5.02.
        XD = CDec(Val(so_t.Text))
        If XD > 0 Then
            pak_t.Text = Format(Total / XD, "0.00")        '三振1つにつき何回ピッチング
        End If

        ' On-base minus average. Example: 0.3647 − 0.300 = 0.065.
        If lAB > 0 Then
            XD = (Val(h_t.Text) + Val(bb_t.Text)) / (lAB + Val(bb_t.Text) + Val(sf_t.Text))
            XH2 = Val(h_t.Text) / lAB
            isod_t.Text = Format(XD - XH2, "0.000")
        End If

        ' 2·HR·SB / (HR + SB), which is 0 when either count is 0. Example: HR 20, SB 10 gives 400
        ' / 30 = 13.333.
        XD = CDec(Val(hr_t.Text))
        XH2 = CDec(Val(sb_t.Text))
        If XD + XH2 > 0 Then
            XAV = CDec((XD * XH2 * 2) / (XD + XH2))
            ps_t.Text = Format(XAV, "0.000")
        End If

        ' (OBP + SLG / 3) × 1000. Example: (0.3647 + 0.1758) × 1000 = 540.5.
        If lAB > 0 Then
            XD = (Val(h_t.Text) + Val(bb_t.Text)) / (lAB + Val(bb_t.Text) + Val(sf_t.Text))
            XH2 = TblSu / lAB
            XAV = (XD + XH2 / 3) * 1000
            noi_t.Text = Format(XAV, "0.0")   'Noi
        End If

        ' Reuses XD (on-base) and XH2 (slugging) from the block just above. Both blocks share the
        ' same guard, so both are set here. Example: (1.8 × 0.3647 + 0.5275) / 4 = 0.296.
        If lAB > 0 Then
            XAV = (XD * 1.8 + XH2) / 4
            gpa_t.Text = Format(XAV, "0.000")
        End If
        ' Shows the grounder fields that Data2Load read.
        gk1_t.Text = GK1
        gk2_t.Text = GK2
        gks_t.Text = GKS
        gk3_t.Text = GK3
        gkc_t.Text = GKC
        gkp_t.Text = GKP
        ' Totals of the fields shown above, and each total's rate per at-bat (blank with no at-bats).
        XD = CDec(GK1 + GK2 + GK3 + GKS + GKP + GKC)
        gkt_t.Text = XD
        If lAB > 0 Then gkr_t.Text = Format(XD / lAB, "0.000")

        ' Fly fields, with their total and rate per at-bat.
        fkr_t.Text = FKR
        fkc_t.Text = FKC
        fkl_t.Text = FKL
        XD = CDec(FKR + FKL + FKC)
        fkt_t.Text = XD
        If lAB > 0 Then fkra_t.Text = Format(XD / lAB, "0.000")

        ' Pop fields, with their total and rate per at-bat.
        pk1_t.Text = PK1
        pk2_t.Text = PK2
        pks_t.Text = PKS
        pk3_t.Text = PK3
        pkc_t.Text = PKC
        pkp_t.Text = PKP
        XD = CDec(PK1 + PK2 + PK3 + PKS + PKC + PKP)
        pkt_t.Text = XD
        If lAB > 0 Then pkr_t.Text = Format(XD / lAB, "0.000")

        sw_t.Text = SWI
        lok_t.Text = LOK
        lob_t.Text = LOB
        hin_t.Text = INF
        hri_t.Text = RHit
        hrc_t.Text = RCHit
        hce_t.Text = CHit
        hlc_t.Text = LCHit
        hle_t.Text = LHit
        ' Each side's average uses its own at-bat count as the guard, so one side can show while
        ' the other stays blank.
        If R_AB > 0 Then rpa_t.Text = Format(RPBA / R_AB, "0.000")
        If L_AB > 0 Then lpa_t.Text = Format(LPBA / L_AB, "0.000")

        ' Team(0) is the first team column DataLoad read. The three codes are turned into display
        ' text by the GlobalFunc helpers.
        Team_t.Text = Team(0)
        Defens_t.Text = GlobalFunc.EJhenkan(Defense)
        Throws_t.Text = GlobalFunc.EJhenkan3(Throws)
        Batters_t.Text = GlobalFunc.EJhenkan2(Batters)
        BackNo_t.Text = BackNo

        ' Copies boxes filled earlier into the summary area, so it has to stay at the end.
        daritu_t.Text = ba_t.Text
        honrui_t.Text = hr_t.Text
        RBI_t.Text = rb_t.Text
        slg_t.Text = sl_t.Text
        obp_t.Text = ob_t.Text

    End Sub

    ''' <summary>
    ''' Fills the team arrays from one master row, the ten slot arrays from ten result tables, and
    ''' the player fields from the player master. All of it goes through one open connection.
    ''' </summary>
    Private Sub DataLoad()

        Dim sql As String
        Dim dat As String

        sql = "SELECT * FROM 成績集計マスタ"
        sql = sql & " WHERE ＩＤ = @ID"

        Dim connect As String
        connect = gConnection

        Dim cn As New SqlConnection(connect)
        Dim cmd As New SqlCommand(sql, cn)
        cmd.Parameters.AddWithValue("@ID", TurgetID)
        cn.Open()
        Dim dr As SqlDataReader
        dr = cmd.ExecuteReader()

        Dim KaiNo As Integer
        Dim KeyCode As Integer
        Dim idx As Integer
        Dim idx2 As Integer
        Dim TB_Su As Integer

        Dim ChanSu As String

        KaiNo = 0
        ' ReDim clears Team and sizes it to seven slots before any row is read.
        ReDim Team(6)

        Do While dr.Read

            KeyCode = dr(0)
            dat = dr(1)
            GameSu = dr(2)
            TB_Su = dr(3)

            ' Columns 4 through 4+TB_Su go to Team. After the loop idx is TB_Su+1, so the next
            ' loop reads the remaining columns up to 8 into dat, which is then discarded. Example:
            ' with TB_Su 2, columns 4–6 are stored and columns 7–8 are read and dropped.
            For idx = 0 To TB_Su
                Team(idx) = dr(4 + idx)
            Next
            For idx2 = 4 + idx To 8
                dat = gNVL(dr(idx2), "")
            Next

            ' Same split for TeamID, over columns 9 to 13.
            For idx = 0 To TB_Su
                TeamID(idx) = dr(9 + idx)
            Next
            For idx2 = 9 + idx To 13
                dat = gNVL(dr(idx2), "")
            Next

            KaiNo = KaiNo + 1
        Loop

        dr.Close()

        KaiNo = 0
        For KaiNo = 0 To 9
            ' Str puts a leading space before non-negative numbers, and Trim removes it so the
            ' table name ends in the bare digit.
            ChanSu = Trim(Str(KaiNo))
            sql = "SELECT * FROM 成績集計結果" & ChanSu
            sql = sql & " WHERE ＩＤ = @ID"
            ' Reuses cn. Each reader is closed before the next ExecuteReader, because a connection
            ' holds one open reader at a time by default.
            Dim cmd2 As New SqlCommand(sql, cn)
            cmd2.Parameters.AddWithValue("@ID", TurgetID)
            Dim dr2 As SqlDataReader
            dr2 = cmd2.ExecuteReader()
            ' Slot KaiNo takes result columns 1–18. A second row for the ID overwrites the slot,
            ' and a table with no row leaves it unchanged.
            Do While dr2.Read
                KeyCode = dr2(0)
                Dasuu(KaiNo) = dr2(1)
                Gida(KaiNo) = dr2(2)
                Gihi(KaiNo) = dr2(3)
                Tokuten(KaiNo) = dr2(4)
                RBI(KaiNo) = dr2(5)
                Hits(KaiNo) = dr2(6)
                Niruida(KaiNo) = dr2(7)
                Sanruida(KaiNo) = dr2(8)
                Honruida(KaiNo) = dr2(9)
                Sansin(KaiNo) = dr2(10)
                Tourui(KaiNo) = dr2(11)
                TouruiSi(KaiNo) = dr2(12)
                Sikyuu(KaiNo) = dr2(13)
                Grounded(KaiNo) = dr2(14)
                Flied(KaiNo) = dr2(15)
                DoubleP(KaiNo) = dr2(16)
                HitByP(KaiNo) = dr2(17)
                Keien(KaiNo) = dr2(18)
            Loop
            dr2.Close()
        Next

        Dim cmd3 As SqlCommand
        Dim dr3 As SqlDataReader

        ' Looks the player up by full name. If several rows match, the last one read wins.
        sql = "SELECT 守備,打撃,送球,背番号 FROM 選手マスタ"
        sql = sql & " WHERE フルネーム = @Name"
        cmd3 = New SqlCommand(sql, cn)
        cmd3.Parameters.AddWithValue("@Name", TurgetName)
        dr3 = cmd3.ExecuteReader()
        Do While dr3.Read
            Defense = dr3(0)
            Batters = dr3(1)
            Throws = dr3(2)
            BackNo = dr3(3).ToString
        Loop
        dr3.Close()

        cn.Close()

    End Sub

    ''' <summary>
    ''' Sums indices 0–9 only. The array must have at least ten elements, and any beyond index 9 are
    ''' ignored.
    ''' </summary>
    Private Function DataSum(ByVal Ar() As Integer) As Integer

        Dim KaiNo As Integer
        Dim Wa As Integer

        DataSum = 0
        Wa = 0
        For KaiNo = 0 To 9
            Wa = Wa + Ar(KaiNo)
        Next
        DataSum = Wa

    End Function

    Private Sub Data2Load()

        ' Any error jumps to Err_Exit and the sub returns silently. Fields assigned before the
        ' error keep their new values, and the rest keep their old ones.
        On Error GoTo Err_Exit

        Dim KeyCode As Integer

        Dim sql As String
        sql = "SELECT * FROM  打撃傾向集計"
        sql = sql & " WHERE  ＩＤ = @ID"

        Dim connect As String
        connect = gConnection

        Dim cn As New SqlConnection(connect)
        Dim cmd As SqlCommand
        Dim dr As SqlDataReader

        cn.Open()

        cmd = New SqlCommand(sql, cn)
        cmd.Parameters.AddWithValue("@ID", TurgetID)
        dr = cmd.ExecuteReader()
        ' Maps columns 1–28 onto the fields. If several rows match, the last wins, and with no row
        ' the fields are unchanged.
        Do While dr.Read
            KeyCode = dr(0)
            GK1 = dr(1)
            GK2 = dr(2)
            GKS = dr(3)
            GK3 = dr(4)
            GKC = dr(5)
            GKP = dr(6)
            FKR = dr(7)
            FKC = dr(8)
            FKL = dr(9)
            PK1 = dr(10)
            PK2 = dr(11)
            PKS = dr(12)
            PK3 = dr(13)
            PKC = dr(14)
            PKP = dr(15)
            SWI = dr(16)
            LOK = dr(17)
            LOB = dr(18)
            INF = dr(19)
            RHit = dr(20)
            RCHit = dr(21)
            CHit = dr(22)
            LCHit = dr(23)
            LHit = dr(24)
            RPBA = dr(25)
            LPBA = dr(26)
            R_AB = dr(27)
            L_AB = dr(28)
        Loop
        dr.Close()
        cn.Close()

        Exit Sub
Err_Exit:
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub Label70_MouseHover(sender As Object, e As EventArgs) Handles Label70.MouseHover
        ' Each hover flips the panel's visibility and swaps the label caption.
        If Not Grocessary.Visible Then
            Grocessary.Visible = True
            Label70.Text = "消"
        Else
            Grocessary.Visible = False
            Label70.Text = "注"
        End If
    End Sub

    Private Sub PersonalData_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        Dim alCnt, nlCnt As Integer

        TurgetName_t.Text = TurgetName

        '球団マスタ
        Dim cn As New SqlConnection(gConnection)
        Dim cmd As New SqlCommand("SELECT TeamName,League,TeamID FROM 球団マスタ", cn)
        cn.Open()
        Dim dr As SqlDataReader = cmd.ExecuteReader()
        ' Rows whose League is "AL" fill the al arrays. Every other value goes to the nl arrays.
        ' Both counters start at 0.
        While dr.Read()
            If dr(1) = "AL" Then
                alTeam(alCnt) = dr(0)
                alTeamID(alCnt) = dr(2)
                alCnt += 1
            Else
                nlTeam(nlCnt) = dr(0)
                nlTeamID(nlCnt) = dr(2)
                nlCnt += 1
            End If
        End While
        dr.Close()
        cn.Close()

        ' DispDataSet only reads the arrays and fields filled by DataLoad and Data2Load, so it
        ' must run after both.
        DataLoad()
        Data2Load()
        DispDataSet()
        Tokutenken()
        TenGamesLog()

    End Sub

    Private Sub Button3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button3.Click
        TenGamesLog()
    End Sub

    Private Sub Button10_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button10.Click
        TenGamesLog2()
    End Sub

    Private Sub Button11_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button11.Click
        TenGamesLog3()
    End Sub

    Private Sub Button13_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button13.Click
        TenGamesLog4()
    End Sub

    Private Sub Button14_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button14.Click
        TenGamesLog5()
    End Sub

    Private Sub Label86_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Label86.Click
        ' Opens help modally and disposes it once the dialog closes.
        Dim SHFRM As New ShowHelp()
        SHFRM.WORK = "PERSON"
        SHFRM.ShowDialog(Me)
        SHFRM.Dispose()
    End Sub

    'ヒットの打球方向グラフ
    Private Sub Button17_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button17.Click
        Dim frm As New DispEnGraph
        frm.WORK = "HIT"
        frm.Turget = TurgetName
        ' The six values line up in order with the six titles on the next line.
        frm.EnData = New Decimal() {RHit, RCHit, CHit, LCHit, LHit, INF}
        frm.EndataTitle = New String() {"右翼", "右中間", "中堅", "左中間", "左翼", "内野"}
        frm.ShowDialog(Me)
        frm.Dispose()
    End Sub

    'アウトの内訳グラフ
    Private Sub Button16_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button16.Click
        Dim frm As New DispEnGraph
        frm.WORK = "OUT"
        frm.Turget = TurgetName
        ' Four sums: six grounder fields, three fly fields, six pop fields, and SWI plus LOK. They
        ' match the four titles in order.
        frm.EnData = New Decimal() {GK1 + GK2 + GKS + GK3 + GKC + GKP, FKR + FKC + FKL, PK1 + PK2 + PKS + PK3 + PKC + PKP, SWI + LOK}
        frm.EndataTitle = New String() {"ゴロ", "フライ", "ポップ", "三振"}
        frm.ShowDialog(Me)
        frm.Dispose()
    End Sub

    Private Sub Button18_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button18.Click
        TrendGraph(10)
    End Sub

    Private Sub Button19_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button19.Click
        TrendGraph(15)
    End Sub

    '10試合毎の打率と通算打率の推移（古い10試合から）
    Private Sub TrendGraph(ByVal Term As Integer)
        ' Graphs a per-block average and a running average over Term ten-game blocks.
        Dim frm As New DispGraph
        Dim settingID(9), endID(9) As Integer
        Dim Graphdata(Term - 1), Ruikei(Term) As Decimal
        Dim h, ab As Integer

        For b As Integer = 0 To Term - 1
            For k As Integer = 0 To 9
                ' b = 0 takes the highest indices, so the oldest block is plotted first. Example:
                ' with Term 10, b = 0 uses indices 90–99 and b = 9 uses 0–9.
                settingID(k) = KaisiId((Term - 1 - b) * 10 + k)
                endID(k) = OwariId((Term - 1 - b) * 10 + k)
            Next
            GetTenGamesData(settingID, endID)
            ' A block with no at-bats stays 0. VB's / returns a fraction even for Integer
            ' operands.
            If DataSum(AtBat) > 0 Then Graphdata(b) = DataSum(Hitt) / DataSum(AtBat)
            h += DataSum(Hitt)
            ab += DataSum(AtBat)
            ' Ruikei has Term+1 entries. Slot b+1 holds the cumulative average through block b.
            If ab > 0 Then Ruikei(b + 1) = h / ab
        Next
        ' Copies the first cumulative value into slot 0 so the running line starts level.
        Ruikei(0) = Ruikei(1)
        ' Calls TenGamesLog after the loop, the same call the load handler and Button3 make.
        TenGamesLog()

        frm.Term = Term
        frm.Graphdata = Graphdata
        frm.Ruikei = Ruikei
        frm.Turget = TurgetName
        frm.ShowDialog(Me)
        frm.Dispose()
    End Sub

End Class
