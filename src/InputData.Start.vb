' Sets up the scoring form for a new game and keeps the batting side's display in step with team,
' lineup and master data. On load it fills the stadium and both team combo boxes from the
' database, builds both grids, zeroes the per-slot index arrays and only then enables AutoCollect.
' Team selection and the three label clicks share WORK, OmoteUra, the SakiDaseki/AtoDaseki slots
' and the saki/ato line arrays. Each handler sets WORK before calling TeamDataGet. When the
' matching half-inning is active, it refreshes the attacker, batter and defence fields.
Imports System.Data.SqlClient
Partial Public Class InputData
    Inherits System.Windows.Forms.Form


    Private Sub InputData_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim SQLstr As String
        Dim sqlCom As SqlCommand
        Dim sqlCon As SqlConnection
        Dim sqlDr As SqlDataReader
        Dim sqlCom2 As SqlCommand
        Dim sqlDr2 As SqlDataReader
        sqlCon = New SqlConnection(gConnection)
        ' Only the first column of each row is read, so each stadium becomes one combo item in
        ' reader order.
        SQLstr = "SElECT  Stadium FROM 球場"
        sqlCon.Open()
        sqlCom = New SqlCommand(SQLstr, sqlCon)
        sqlDr = sqlCom.ExecuteReader
        While sqlDr.Read
            Stadium_cmb.Items.Add(sqlDr(0))
        End While
        ' This reader must be closed before the second command runs on the same open connection,
        ' because a connection without multiple active result sets allows only one open reader.
        sqlDr.Close()
        'ここに生成したＳＱＬ文をそのままコピペして下さい
        SQLstr = "SElECT  TeamName FROM 球団マスタ"
        'ここまで
        sqlCom2 = New SqlCommand(SQLstr, sqlCon)
        sqlDr2 = sqlCom2.ExecuteReader
        While sqlDr2.Read
            'ここは繰り返し処理です。
            'sqlDr（0）が１つ目、（1）が２つ目…です。

            SakiBat_cmb.Items.Add(sqlDr2(0))
            ' Both team combos get the same list, so either side can pick any team.
            AtoBat_cmb.Items.Add(sqlDr2(0))

        End While
        sqlDr2.Close()
        sqlCon.Close()

        AtoBat_cmb.Text = ""
        SakiBat_cmb.Text = ""

        Me.Enabled = True


        ' WORK is set before the grids are built, so later team changes are not treated as the
        ' "START" case.
        WORK = "SAKI"
        Disp1stSet()
        ' This clears slots 0 to 7 of both index arrays, so each slot starts at its first entry.
        For iX = 0 To 7
            sakiBatIndex(iX) = 0
            atoBatIndex(iX) = 0
        Next
        ' AutoCollect is enabled last, after the combos, grids and index arrays are ready.
        AutoCollect.Enabled = True
    End Sub
    Private Sub Disp1stSet()

        AtackNm.Text = ""

        Batter.Text = ""
        Pitcher.Text = ""
        LineNo.Text = 1
        Round.Text = 1
        OutCount.Text = 0
        RBI.Text = 0
        Run_.Checked = False
        Steal.Text = "なし"
        sakiTen.Text = 0
        atoTen.Text = 0

        ' All substitution and play buttons start disabled.
        SakiDaida.Enabled = False
        AtoDaida.Enabled = False
        SakiShubiHen.Enabled = False
        AtoShubiHen.Enabled = False
        SakiPinch.Enabled = False
        AtoPinch.Enabled = False
        Play1.Enabled = False
        Play2.Enabled = False

        ' GridSet and the NotSortable loop address columns by position, so the order of these
        ' nineteen Add calls fixes which width each column gets.
        DataGridView1.Columns.Add("ＩＤ", "ＩＤ")
        DataGridView1.Columns("ＩＤ").ReadOnly = True
        DataGridView1.Columns.Add("チーム", "チーム")
        DataGridView1.Columns.Add("回", "回")
        DataGridView1.Columns.Add("打順", "打順")
        DataGridView1.Columns.Add("打者", "打者")
        DataGridView1.Columns.Add("打種", "打種")
        DataGridView1.Columns.Add("結果", "結果")
        DataGridView1.Columns.Add("方向", "方向")
        DataGridView1.Columns.Add("盗塁", "盗塁")

        DataGridView1.Columns.Add("自死", "自死")
        DataGridView1.Columns.Add("打点", "打点")
        DataGridView1.Columns.Add("得点", "得点")
        DataGridView1.Columns.Add("一塁", "一塁")
        DataGridView1.Columns.Add("二塁", "二塁")
        DataGridView1.Columns.Add("三塁", "三塁")
        DataGridView1.Columns.Add("ＬＯＢ", "LOB")
        DataGridView1.Columns.Add("OUT数", "OUT数")
        DataGridView1.Columns.Add("守備", "守備")
        DataGridView1.Columns.Add("投手", "投手")
        Call GridSet()

        DataGridView1.Columns(0).ReadOnly = True

        ' The bound of 18 covers exactly the nineteen columns added above.
        For i = 0 To 18
            DataGridView1.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        ' DataGridView2 is reached through Object, so these Columns.Add calls bind late at run
        ' time.
        Dim obj As New Object
        obj = DataGridView2
        obj.Columns.Add("Hitters", "Hitters")
        obj.Columns.Add("AB", "AB")
        obj.Columns.Add("R", "R")
        obj.Columns.Add("H", "H")
        obj.Columns.Add("RBI", "RBI")
        obj.Columns.Add("BB", "BB")
        obj.Columns.Add("SO", "SO")
        obj.Columns.Add("LOB", "LOB")

        ' GridSet2 sets widths on indices 0 to 7, which match the eight columns just added.
        Call GridSet2()
        DataGridView2.Columns(0).ReadOnly = True

    End Sub


    Private Sub GridSet()
        DataGridView1.RowHeadersWidth = 20


        DataGridView1.Columns(0).Width = 30
        DataGridView1.Columns(1).Width = 100
        DataGridView1.Columns(2).Width = 30
        DataGridView1.Columns(3).Width = 30
        DataGridView1.Columns(4).Width = 120
        DataGridView1.Columns(5).Width = 50
        DataGridView1.Columns(6).Width = 50
        DataGridView1.Columns(7).Width = 50
        DataGridView1.Columns(8).Width = 29
        DataGridView1.Columns(9).Width = 29
        DataGridView1.Columns(10).Width = 29
        DataGridView1.Columns(11).Width = 29
        DataGridView1.Columns(12).Width = 29
        DataGridView1.Columns(13).Width = 29
        DataGridView1.Columns(14).Width = 29
        DataGridView1.Columns(15).Width = 29
        DataGridView1.Columns(16).Width = 29
        DataGridView1.Columns(17).Width = 48
        DataGridView1.Columns(18).Width = 118


    End Sub
    Private Sub GridSet2()

        DataGridView2.Columns(0).Width = 120
        DataGridView2.Columns(1).Width = 30
        DataGridView2.Columns(2).Width = 30
        DataGridView2.Columns(3).Width = 30
        DataGridView2.Columns(4).Width = 30
        DataGridView2.Columns(5).Width = 30
        DataGridView2.Columns(6).Width = 30
        DataGridView2.Columns(7).Width = 30


    End Sub

    Private Sub SakiBat_cmb_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SakiBat_cmb.SelectedIndexChanged

        ' While WORK is "START", a team change does nothing.
        If WORK = "START" Then

        Else
            ' WORK becomes "SAKI" only if it was "ATO" or "SAKI"; any other value is left as it is
            ' for TeamDataGet.
            If WORK = "ATO" Or WORK = "SAKI" Then WORK = "SAKI"

            Call TeamDataGet()
            '守備を変える場合があるの
            If OmoteUra = "表" Then
                AtackNm.Text = SakiBat_cmb.Text
                Batter.Text = SakiLine_cmb.Text
                ' SakiDaseki is 1-based, and the inner index picks that slot's current entry. For
                ' example, SakiDaseki 3 with sakiBatIndex(2) = 1 reads sakiDefs(2, 1).
                Defens.Text = sakiDefs(SakiDaseki - 1, sakiBatIndex(SakiDaseki - 1))
            End If
            Call sakiPitcherLineSet()
        End If
    End Sub
    Private Sub AtoBat_cmb_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AtoBat_cmb.SelectedIndexChanged
        If WORK = "START" Then

        Else
            ' This mirrors the SakiBat handler with "ATO", the "裏" half and the ato arrays.
            If WORK = "SAKI" Or WORK = "ATO" Then WORK = "ATO"

            Call TeamDataGet()
            '守備を変える場合があるの
            If OmoteUra = "裏" Then
                AtackNm.Text = AtoBat_cmb.Text
                Batter.Text = AtoLine_cmb.Text
                Defens.Text = atoDefs(AtoDaseki - 1, atoBatIndex(AtoDaseki - 1))
            End If
            Call atoPitcherLineSet()


        End If
    End Sub


    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click
        ' The editor opens only when both MDF and LDF are set.
        If MDF = "" Or LDF = "" Then
            Exit Sub
        End If

        Dim frm As New TeamMasterEdit()

        frm.MasterFN = MDF
        frm.PapaForm = Me.Name
        ' ShowDialog blocks, so the refresh below runs only after the editor closes.
        frm.ShowDialog(Me)

        'デモ終了時にフォームを破棄

        frm.Dispose()
        WORK = "SAKI"
        ' Team data is reloaded because the edit may have changed it. The visible fields are
        ' rewritten only during the "表" half.
        Call TeamDataGet()
        If OmoteUra = "表" Then
            AtackNm.Text = SakiBat_cmb.Text
            Batter.Text = sakiLine(SakiDaseki - 1, sakiBatIndex(SakiDaseki - 1))
            Defens.Text = sakiDefs(SakiDaseki - 1, sakiBatIndex(SakiDaseki - 1))
        End If
    End Sub

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click
        ' This mirrors Label1 for the other team, using MDF2 and LDF2, WORK "ATO" and the "裏"
        ' half.
        If MDF2 = "" Or LDF2 = "" Then
            Exit Sub
        End If

        Dim frm As New TeamMasterEdit()

        frm.MasterFN = MDF2
        frm.PapaForm = Me.Name
        frm.ShowDialog(Me)

        'デモ終了時にフォームを破棄
        frm.Dispose()
        WORK = "ATO"
        Call TeamDataGet()
        If OmoteUra = "裏" Then
            AtackNm.Text = AtoBat_cmb.Text
            Batter.Text = atoLine(AtoDaseki - 1, atoBatIndex(AtoDaseki - 1))
            Defens.Text = atoDefs(AtoDaseki - 1, atoBatIndex(AtoDaseki - 1))
        End If
    End Sub

    Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label3.Click
        If MDF = "" Or LDF = "" Then
            Exit Sub
        End If


        Dim frm As New LineupSet()

        ' LineupSet gets both file names before it opens modally.
        frm.LineupFN = LDF
        frm.MasterFN = MDF
        frm.ShowDialog(Me)
        ' Nine slots, 0 to 8, are copied from the dialog's atoLine and atoDefs into column 0 of
        ' sakiLine and sakiDefs. This copy must come before Dispose, because it reads the dialog's
        ' members.
        For i = 0 To 8
            sakiLine(i, 0) = frm.atoLine(i)
            sakiDefs(i, 0) = frm.atoDefs(i)

        Next
        'デモ終了時にフォームを破棄
        frm.Dispose()
        WORK = "SAKI"
        Call TeamDataGet()
        If OmoteUra = "表" Then
            AtackNm.Text = SakiBat_cmb.Text
            Batter.Text = sakiLine(SakiDaseki - 1, sakiBatIndex(SakiDaseki - 1))
            Defens.Text = sakiDefs(SakiDaseki - 1, sakiBatIndex(SakiDaseki - 1))
        End If
        ' After the arrays and TeamDataGet are updated, the "表" lineup and the saki pitcher line
        ' are redrawn.
        Call LineReDisp("表")
        Call sakiPitcherLineSet()
    End Sub

End Class
