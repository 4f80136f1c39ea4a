' Prepares the statistics form on load. It reads team master data plus the newest schedule and
' summary-index markers from SQL Server, and decides whether the aggregated stats are out of date.
' It then builds a 19-column batting grid and fills the team combo box. Load fixes the order:
' DataCollection fills the team ID arrays and sets UpdateFlag1, LatestID and LatestDate before
' DataSyuushu and CreatTeamCombo run. CreatDataGrid must come before GridSet, because GridSet
' addresses columns by index. PROCESS becomes "READY" only after every step has finished.
Imports Microsoft.Office.Interop
Imports System.Data.SqlClient
Partial Public Class StatsDisp
    Inherits System.Windows.Forms.Form


    Private Sub StatsDisp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The league combo stays disabled for the whole load sequence and is only re-enabled after
        ' the grid, list and team combo are built.
        League_cmb.Enabled = False
        League_cmb.Text = "MLB"
        RegBatCount.Checked = True
        Label6.Visible = False
        pBar1.Visible = False
        ' A range of 1 to 80000 with a step of 50 means 1600 steps fill the bar.
        pBar1.Minimum = 1
        pBar1.Maximum = 80000
        pBar1.Value = 1
        pBar1.Step = 50
        ' DataCollection must run first: it fills alTeamID and nlTeamID, which CreatTeamCombo
        ' reads later, and sets the update markers before DataSyuushu runs.
        DataCollection()
        DataSyuushu()
        pBar1.Visible = False
        CreatDataGrid()
        GridSet()
        DataGridView1.ColumnHeadersHeight = 20
        ' DispMode is assigned before WriteList runs.
        DispMode = 1
        WriteList()
        CreatTeamCombo()
        Team_cmb.Text = ""
        Defens_cmb.Text = ""
        League_cmb.Enabled = True
        PROCESS = "READY"
        Me.Cursor = System.Windows.Forms.Cursors.Default
        ToolTip1.ShowAlways = True
        ToolTip1.SetToolTip(Label5, "クリックできます。")
        ToolTip1.Active = True
        Explain.Visible = False
    End Sub

    '== グリッド設定 ==============================================================
    Private Sub CreatDataGrid()
        ' The order of these Add calls fixes the column indexes that GridSet uses: RK is 0 and OPS
        ' is 18. Inserting a column here shifts every later width and alignment in GridSet.
        DataGridView1.Columns.Add("RK", "順位")
        DataGridView1.Columns.Add("Player", "打者")
        DataGridView1.Columns.Add("Team", "ﾁｰﾑ")
        DataGridView1.Columns.Add("AC", "打席")
        DataGridView1.Columns.Add("AB", "打数")
        DataGridView1.Columns.Add("R", "得点")
        DataGridView1.Columns.Add("H", "安打")
        DataGridView1.Columns.Add("DoB", "２塁打")
        DataGridView1.Columns.Add("TrB", "３塁打")
        DataGridView1.Columns.Add("HR", "本塁打")
        DataGridView1.Columns.Add("RBI", "打点")
        DataGridView1.Columns.Add("SB", "盗塁")
        DataGridView1.Columns.Add("CS", "盗塁死")
        DataGridView1.Columns.Add("BB", "四球")
        DataGridView1.Columns.Add("SO", "三振")
        DataGridView1.Columns.Add("BA", "打率")
        DataGridView1.Columns.Add("OBP", "出塁率")
        DataGridView1.Columns.Add("SLG", "長打率")
        DataGridView1.Columns.Add("OPS", "OPS")
    End Sub

    Private Sub GridSet()
        ' Rank and player keep the default alignment, team is centered, and every numeric column
        ' from index 3 on is right-aligned.
        With DataGridView1.Columns.Item(0)
            .Width = 30
        End With
        With DataGridView1.Columns.Item(1)
            .Width = 100
        End With
        With DataGridView1.Columns.Item(2)
            .Width = 45
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        End With
        With DataGridView1.Columns.Item(3)
            .Width = 30
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End With
        With DataGridView1.Columns.Item(4)
            .Width = 30
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End With
        With DataGridView1.Columns.Item(5)
            .Width = 30
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End With
        With DataGridView1.Columns.Item(6)
            .Width = 30
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End With
        With DataGridView1.Columns.Item(7)
            .Width = 36
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End With
        With DataGridView1.Columns.Item(8)
            .Width = 36
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End With
        With DataGridView1.Columns.Item(9)
            .Width = 37
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End With
        With DataGridView1.Columns.Item(10)
            .Width = 30
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End With
        With DataGridView1.Columns.Item(11)
            .Width = 30
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End With
        With DataGridView1.Columns.Item(12)
            .Width = 40
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End With
        With DataGridView1.Columns.Item(13)
            .Width = 30
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End With
        With DataGridView1.Columns.Item(14)
            .Width = 30
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End With
        With DataGridView1.Columns.Item(15)
            .Width = 47
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End With
        With DataGridView1.Columns.Item(16)
            .Width = 47
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End With
        With DataGridView1.Columns.Item(17)
            .Width = 47
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End With
        With DataGridView1.Columns.Item(18)
            .Width = 45
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End With
    End Sub

    '=================================================================
    Private Sub CreatTeamCombo()
        ' The blank first entry lets the combo show no team selected, matching Team_cmb.Text = ""
        ' in Load.
        Team_cmb.Items.Add("")
        Dim i As Integer
        ' The loop stops at the first empty ID and reads at most indexes 0 to 16. For example,
        ' with 15 AL teams it adds items 1 to 15 and stops at index 15.
        For i = 0 To 16
            If alTeamID(i) = "" Then Exit For '球団IDなきとき、データなし（0～15）
            Team_cmb.Items.Add(alTeamID(i))
        Next
        ' NL IDs are appended after the AL ones, so the combo order is blank, then AL, then NL.
        For i = 0 To 16
            If nlTeamID(i) = "" Then Exit For '球団IDなきとき、データなし（0～15）
            Team_cmb.Items.Add(nlTeamID(i))
        Next
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    '== データ収集 ==============================================================
    Private Sub DataCollection()
        Dim SumID As Integer
        Dim alCnt, nlCnt, cnt As Integer
        Dim cmdTeam, cmdIndex, cmdGame As SqlCommand
        Dim cn As SqlConnection
        Dim drTeam, drIndex, drGame As SqlDataReader
        Dim SumDate As String
        Dim SQL As String = ""

        ' The Finally block closes the connection even when a query throws; the exception itself
        ' still propagates to Load.
        cn = New SqlConnection(GlobalFunc.gConnection)
        Try
        SQL = "SELECT TeamName,League,TeamID FROM 球団マスタ"
        cmdTeam = New SqlCommand(SQL, cn)
        cn.Open()
        drTeam = cmdTeam.ExecuteReader()
        alCnt = 0
        nlCnt = 0
        cnt = 0
        While drTeam.Read()
            ' Any league value other than "AL" lands in the NL arrays. The counters index the
            ' arrays directly, so more teams in one league than the arrays hold would overflow
            ' them.
            If drTeam(1) = "AL" Then
                alTeam(alCnt) = drTeam(0)
                alTeamID(alCnt) = drTeam(2)
                alCnt += 1
            Else
                nlTeam(nlCnt) = drTeam(0)
                nlTeamID(nlCnt) = drTeam(2)
                nlCnt += 1
            End If
            cnt += 1
        End While
        drTeam.Close()

        ' The two MAX values are taken independently, so the newest ID and the newest date need
        ' not come from the same game row.
        SQL = "SELECT MAX(ＩＤ),MAX(日付) FROM 試合日程"
        cmdGame = New SqlCommand(SQL, cn)
        drGame = cmdGame.ExecuteReader()
        While drGame.Read()
            LatestID = drGame(0)
            LatestDate = drGame(1)
        End While
        drGame.Close()

        ' Only rows with the newest record date are kept, and GROUP BY collapses duplicate pairs.
        ' If several distinct pairs remain, the read loop keeps the last one.
        SQL = "SELECT ＭａｘＩＤ,ＬａｔｅｓｔＤａｔｅ FROM 成績集計Ｉｎｄｅｘ "
        SQL &= " WHERE 記録日 = (SELECT MAX(記録日) FROM 成績集計Ｉｎｄｅｘ)"
        SQL &= " GROUP BY ＭａｘＩＤ,ＬａｔｅｓｔＤａｔｅ"
        cmdIndex = New SqlCommand(SQL, cn)
        drIndex = cmdIndex.ExecuteReader()
        ' With no index rows, SumDate keeps this default and SumID stays 0, so any existing
        ' schedule counts as newer.
        SumDate = "1990/01/01"
        While drIndex.Read()
            SumID = drIndex(0)
            SumDate = drIndex(1)
        End While
        drIndex.Close()
        Finally
            cn.Close()
        End Try

        ' If either the schedule ID or the date is ahead, UpdateFlag1 is set; for example,
        ' LatestID 500 against SumID 480 sets it. Otherwise the markers are replaced with the
        ' index values. The flag is never cleared here.
        If LatestID > SumID Or LatestDate > SumDate Then
            UpdateFlag1 = True
        Else
            LatestID = SumID
            LatestDate = SumDate
        End If
    End Sub

End Class
