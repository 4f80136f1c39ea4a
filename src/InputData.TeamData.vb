' Loads and refreshes each team's pitchers and batting order for the scoring form from SQL Server.
' The shared WORK flag ("SAKI" or "ATO") picks which team's combos, arrays and table names each
' routine uses; some branches also check for "START". TeamDataGet reads the team's master and
' lineup table names from 球団マスタ, fills the pitcher combo from the master table, reads the lineup
' rows and copies them into column 0 of the sakiLine/sakiDefs or atoLine/atoDefs grids. The label
' handlers open LineupSet or TeamMasterEdit modally, set WORK, and then rerun TeamDataGet and the
' pitcher search so the form shows the edits. OmoteUra ("表" or "裏") decides whose names go into
' the Batter, Defens and Pitcher boxes.
Imports System
Imports System.Data
Imports System.Data.SqlClient

Partial Public Class InputData
    Inherits System.Windows.Forms.Form

    'モジュールレベル変数宣言

    Private Sub Label4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label4.Click
        '未選択なら処理しない
        If (MDF2 = "" Or LDF2 = "") Then
            ' The dialog needs both the master and lineup table names, so nothing happens until
            ' TeamDataGet has filled MDF2 and LDF2.
            Exit Sub
        End If
        'ライナップ画面を呼ぶ
        Dim frm As LineupSet
        frm = New LineupSet
        frm.LineupFN = LDF2
        frm.MasterFN = MDF2
        frm.ShowDialog(Me)
        '戻りのラインアップファイルからテーブルを作る
        For i As Integer = 0 To 8
            ' Only column 0 of each of the nine slots is replaced from the dialog's
            ' one-dimensional arrays; later columns, where substitutes are stored, are left as
            ' they were.
            atoLine(i, 0) = frm.atoLine(i)
            atoDefs(i, 0) = frm.atoDefs(i)
        Next i
        frm.Dispose()
        ' WORK must be set before TeamDataGet, because it decides which combos are cleared and
        ' whether MDF/LDF or MDF2/LDF2 are used.
        WORK = "ATO"
        TeamDataGet()      '球団データを取得する
        If OmoteUra = "裏" Then
            AtackNm.Text = AtoBat_cmb.Text
            ' AtoDaseki counts from 1, so 1 is subtracted for the slot, and atoBatIndex gives the
            ' newest column for that slot; e.g. AtoDaseki 3 with atoBatIndex(2) = 1 reads
            ' atoLine(2, 1).
            Batter.Text = atoLine(AtoDaseki - 1, atoBatIndex(AtoDaseki - 1))
            Defens.Text = atoDefs(AtoDaseki - 1, atoBatIndex(AtoDaseki - 1))
        End If
        '頭のデータを作成する
        LineReDisp("裏")
        atoPitcherLineSet()
    End Sub

    Private Sub Label5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label5.Click
        'Multiform実験用･･･（単票検索）先攻球団マスタ編集画面を呼出
        '未選択なら処理しない
        If (MDF = "" Or LDF = "") Then
            Exit Sub
        End If
        '先攻球団マスタ編集画面を呼ぶ
        Dim frm As TeamMasterEdit
        frm = New TeamMasterEdit
        frm.MasterFN = MDF
        frm.PapaForm = Me.Name
        frm.ShowDialog(Me)
        frm.Dispose()
        ' Setting "SAKI" makes TeamDataGet reload the side whose table names are MDF and LDF.
        WORK = "SAKI"
        TeamDataGet()      '球団データを取得する
        sakiPitcherLineSet()
    End Sub

    Private Sub Label6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label6.Click
        'Multiform実験用･･･（単票検索）後攻球団マスタ編集画面を呼出
        '未選択なら処理しない
        If (MDF2 = "" Or LDF2 = "") Then
            Exit Sub
        End If
        '後攻球団マスタ編集画面を呼ぶ
        Dim frm As TeamMasterEdit
        frm = New TeamMasterEdit
        frm.MasterFN = MDF2
        frm.PapaForm = Me.Name
        frm.ShowDialog(Me)
        frm.Dispose()
        WORK = "ATO"
        TeamDataGet()      '球団データを取得する
        atoPitcherLineSet()
    End Sub

    ''' <summary>
    ''' Scans the nine batting slots, each from column 0 up to its sakiBatIndex, and takes the first
    ''' entry whose position is one of the four pitcher labels. The combo is always set, but
    ''' Pitcher.Text only in the 裏 half, when this side is fielding.
    ''' </summary>
    Private Sub sakiPitcherLineSet()
        Dim flag As Boolean
        Dim i As Integer
        Dim j As Integer
        Dim wBatI As Integer
        '打順をサーチしてポジションが投手のやつを投手に設定する
        flag = False
        For i = 0 To 8
            wBatI = sakiBatIndex(i)
            For j = 0 To wBatI
                If sakiDefs(i, j) = "投手" Or sakiDefs(i, j) = "先発" Or sakiDefs(i, j) = "救援" Or sakiDefs(i, j) = "リリーフ" Then
                    If OmoteUra = "裏" Then
                        Pitcher.Text = sakiLine(i, j)
                    End If
                    SakiPitch_cmb.Text = sakiLine(i, j)
                    flag = True
                    Exit For
                End If
            Next j
            ' Exit For inside the inner loop leaves only that loop, so the flag is needed to stop
            ' the outer search at the first match.
            If flag = True Then
                Exit For
            End If
        Next i
    End Sub

    ''' <summary>
    ''' Same search as sakiPitcherLineSet on the ato grids; Pitcher.Text is set only in the 表 half,
    ''' when this side is fielding.
    ''' </summary>
    Private Sub atoPitcherLineSet()
        Dim flag As Boolean
        Dim i As Integer
        Dim j As Integer
        Dim wBatI As Integer

        '打順をサーチしてポジションが投手のやつを投手に設定する
        flag = False
        For i = 0 To 8
            wBatI = atoBatIndex(i)
            For j = 0 To wBatI
                If atoDefs(i, j) = "投手" Or atoDefs(i, j) = "先発" Or atoDefs(i, j) = "救援" Or atoDefs(i, j) = "リリーフ" Then
                    If OmoteUra = "表" Then
                        Pitcher.Text = atoLine(i, j)
                    End If
                    AtoPitch_cmb.Text = atoLine(i, j)
                    flag = True
                    Exit For
                End If
            Next j
            If flag = True Then
                Exit For
            End If
        Next i
    End Sub

    '
    Private Function TeamDataGet() As Boolean
        'データベースから先攻、後攻球団の選手を取得する
        Dim TableName As String
        Dim NTableName As String
        Dim i As Integer
        Dim idx As Integer
        Dim personColumn() As String
        Dim lineColumn() As String
        Dim throwColumn() As String
        Dim sql As String
        Dim lineup(,) As String
        Dim lineDef(,) As String
        Dim cmd As SqlCommand
        Dim cn As SqlConnection
        Dim dr As SqlDataReader
        Dim temp As String
        Dim frm As LineupSet
        Dim mfrm As TeamMasterEdit

        TableName = ""
        NTableName = ""
        ' Both arrays are 9 by 1 (rows 0 to 8, column 0 only); rows that are never read stay
        ' Nothing.
        ReDim lineup(8, 0)
        ReDim lineDef(8, 0)

        ' The combos are cleared before the early exits below, so an empty team selection leaves
        ' them blank.
        If WORK = "ATO" Then
            AtoLine_cmb.Items.Clear()
            AtoPitch_cmb.Items.Clear()
            AtoLine_cmb.Text = ""
            AtoPitch_cmb.Text = ""
        Else
            SakiLine_cmb.Items.Clear()
            SakiPitch_cmb.Items.Clear()
            SakiLine_cmb.Text = ""
            SakiPitch_cmb.Text = ""
        End If
        If WORK = "ATO" Then
            If AtoBat_cmb.Text = "" Then
                Exit Function
            End If
        Else
            If SakiBat_cmb.Text = "" Then
                Exit Function
            End If
        End If

        'マスターファイル名とラインナップファイル名を取出す
        temp = ""
        ' The team name is passed as a parameter; if several rows match, the last one read wins,
        ' and if none match, MDF/LDF keep their earlier values.
        cn = New SqlConnection(gConnection)
        temp = "SELECT MasterDB,lineupDB FROM 球団マスタ"
        temp = temp & " WHERE TeamName = @TeamName;"
        cmd = New SqlCommand(temp, cn)
        If WORK = "ATO" Then
            cmd.Parameters.AddWithValue("@TeamName", AtoBat_cmb.Text)
        Else
            cmd.Parameters.AddWithValue("@TeamName", SakiBat_cmb.Text)
        End If
        cn.Open()
        dr = cmd.ExecuteReader()
        Do While dr.Read()
            If WORK <> "ATO" Then
                MDF = dr(0)
                LDF = dr(1)
            Else
                MDF2 = dr(0)
                LDF2 = dr(1)
            End If
        Loop
        cn.Close()
        '
        If WORK <> "ATO" Then
            TableName = MDF
        Else
            TableName = MDF2
        End If
        ' Without a master table name nothing is loaded and the in-memory lineup is not touched.
        If TableName = "" Then
            Exit Function
        End If
        ' Room for 51 pitchers (indices 0 through 50).
        ReDim personColumn(50)
        ReDim lineColumn(50)
        ReDim throwColumn(50)

        'マスターレコード取得(投手)
        If WORK <> "ATO" Then
            TableName = MDF
        Else
            TableName = MDF2
        End If
        ' The table name is bracketed with any ] doubled so it is read as a single quoted
        ' identifier; only rows with position RP or SP are read.
        sql = "SELECT NAME,Position,Throw FROM [" & Replace(TableName, "]", "]]") & "]"
        sql = sql & " WHERE Position = 'RP' OR Position = 'SP';"

        'データストア
        cn.Open()
        Try
            cmd = New SqlCommand(sql, cn)
            dr = cmd.ExecuteReader
            i = 0
            While dr.Read()
                personColumn(i) = gNVL(dr(0), "")     '選手名
                lineColumn(i) = gNVL(dr(1), "") 'ポジション
                throwColumn(i) = gNVL(dr(2), "")      '利き手
                i = i + 1
            End While
            ' No pitchers found in an existing table opens the master editor modally so players
            ' can be entered; a "START" run stops here after the editor closes.
            If i = 0 Then
                If WORK <> "ATO" Then
                    TableName = MDF
                Else
                    TableName = MDF2
                End If
                If IsTable(TableName) = True Then
                    mfrm = New TeamMasterEdit
                    mfrm.MasterFN = TableName
                    mfrm.PapaForm = Me.Name
                    mfrm.ShowDialog(Me)
                    mfrm.Dispose()
                    If WORK = "START" Then
                        Exit Function
                    End If
                End If
            End If
        Catch
            ' A failing pitcher query is handled by creating both tables when the master table
            ' does not exist; the editor is then shown modelessly through the form's default
            ' instance.
            cn.Close()
            If WORK <> "ATO" Then
                TableName = MDF
            Else
                TableName = MDF2
            End If
            'IsTable(MDF)をチェックしてテーブル存在しない時作成する
            If IsTable(TableName) = False Then
                If CreatMasterTable() = True Then
                    TeamMasterEdit.MasterFN = TableName
                    TeamMasterEdit.PapaForm = Me.Name
                    TeamMasterEdit.Show()
                End If
            End If
        End Try
        cn.Close()

        'マスターコンボ再設定(投手のみ)
        For idx = 0 To i
            If throwColumn(idx) = "R" Then
                temp = "右"
            ElseIf throwColumn(idx) = "L" Then
                temp = "左"
            ElseIf throwColumn(idx) = "B" Then
                temp = "両"
            Else
                Exit For
            End If
            If WORK = "ATO" Then
                ' The "(右)"/"(左)"/"(両)" suffix added here is stripped again in
                ' SakiPitch_cmb_SelectedIndexChanged.
                AtoPitch_cmb.Items.Add(personColumn(idx) & "(" & temp & ")")
            Else
                SakiPitch_cmb.Items.Add(personColumn(idx) & "(" & temp & ")")
            End If
        Next idx

        'ラインアップレコード取得
        If WORK <> "ATO" Then
            TableName = LDF
        Else
            TableName = LDF2
        End If
        ' SELECT * with no ORDER BY: rows come in the server's order, and column 1 is read as the
        ' player and column 2 as the position, matching the BatNo, Player, DefensPos layout made
        ' by CreatMasterTable.
        sql = "SELECT * FROM [" & Replace(TableName, "]", "]]") & "]"
        cn.Open()
        Try
            cmd = New SqlCommand(sql, cn)
            dr = cmd.ExecuteReader
            i = 0
            While dr.Read()
                If TypeOf dr(1) Is DBNull Then
                    lineup(i, 0) = ""
                Else
                    lineup(i, 0) = dr(1)
                End If
                If TypeOf dr(2) Is DBNull Then
                    lineDef(i, 0) = ""
                Else
                    lineDef(i, 0) = EJhenkanB(dr(2))      'ポジション
                End If
                i = i + 1
            End While
            cn.Close()
            ' Fewer than eight rows, or an empty ninth slot, counts as an incomplete lineup.
            ' Example: eight rows give i = 8, which passes the first test, but lineup(8, 0) is
            ' still Nothing, so the dialog opens. A "START" run skips the dialog.
            If i < 8 Or lineup(8, 0) = "" Then
                If WORK = "START" Then
                    Exit Function
                End If
                frm = New LineupSet
                If WORK <> "ATO" Then
                    TableName = LDF
                    NTableName = MDF
                Else
                    TableName = LDF2
                    NTableName = MDF2
                End If
                frm.LineupFN = TableName
                frm.MasterFN = NTableName
                frm.ShowDialog(Me)
                ' Only an "OK" result sets i to 9, which later refills the lineup combo; on any
                ' other result the combo stays empty, but the partial arrays are still copied to
                ' memory.
                If frm.NGflag = "OK" Then
                    i = 9
                    For j As Integer = 0 To 8
                        lineup(j, 0) = frm.atoLine(j)
                        lineDef(j, 0) = frm.atoDefs(j)
                    Next j
                End If
                frm.Dispose()
            End If
        Catch
            ' If the lineup query fails and the master table exists, the function returns without
            ' copying anything. Otherwise both tables are created, and the function returns if the
            ' lineup table now exists.
            cn.Close()
            If WORK <> "ATO" Then
                TableName = MDF
            Else
                TableName = MDF2
            End If
            'IsTable(Tablename)をチェックしてテーブル存在しない時作成する
            If IsTable(TableName) = True Then
                Exit Function
            Else
                If CreatMasterTable() = True Then
                    TeamMasterEdit.MasterFN = TableName
                    TeamMasterEdit.PapaForm = Me.Name
                    TeamMasterEdit.Show()
                End If
            End If
            If WORK <> "ATO" Then
                TableName = LDF
            Else
                TableName = LDF2
            End If
            If IsTable(TableName) = True Then
                Exit Function
            End If
        End Try
        cn.Close()

        ' i of 9 or more marks a complete lineup: the nine names fill the combo in slot order, the
        ' first batter is shown, and the pitcher is found again.
        If i >= 9 Then
            'ラインアップコンボ再設定
            If WORK = "ATO" Then
                i = 0
                Do While i <= 8
                    AtoLine_cmb.Items.Add(lineup(i, 0))
                    i = i + 1
                Loop
                AtoLine_cmb.Text = lineup(0, 0)
                atoPitcherLineSet()
            Else
                i = 0
                Do While i <= 8
                    SakiLine_cmb.Items.Add(lineup(i, 0))
                    i = i + 1
                Loop
                SakiLine_cmb.Text = lineup(0, 0)
                sakiPitcherLineSet()
            End If
        End If

        'メモリへ展開
        If WORK <> "ATO" Then
            ' Copying runs even when the lineup was incomplete. Only column 0 of each slot is
            ' overwritten, so substitute columns are kept.
            For i = 0 To 8
                sakiLine(i, 0) = lineup(i, 0)
                sakiDefs(i, 0) = lineDef(i, 0)
            Next i
        Else
            For i = 0 To 8
                atoLine(i, 0) = lineup(i, 0)
                atoDefs(i, 0) = lineDef(i, 0)
            Next i
        End If

    End Function

    ''' <summary>
    ''' Creates the master and lineup tables for the current WORK side over one connection. NAME is
    ''' the primary key, so duplicate player names are rejected. Any exception returns False, and if
    ''' the first CREATE fails the lineup table is not attempted.
    ''' </summary>
    Private Function CreatMasterTable() As Boolean
        'マスターテーブル作成
        Dim Ret As Boolean
        Dim SqlStr As String
        Dim TableName As String
        Dim NTableName As String
        Dim Scommand As SqlCommand
        Dim Connect As SqlConnection
        Dim ConnectionString As String

        TableName = ""
        NTableName = ""

        Ret = True
        Try
            ConnectionString = gConnection
            Connect = New SqlConnection(ConnectionString)
            If WORK <> "ATO" Then
                TableName = MDF
                NTableName = LDF
            Else
                TableName = MDF2
                NTableName = LDF2
            End If
            SqlStr = "CREATE TABLE [dbo].[" & Replace(TableName, "]", "]]") & "]("
            SqlStr = SqlStr & "[NO] [int] NULL,"
            SqlStr = SqlStr & "[NAME] [varchar](30) NOT NULL,"
            SqlStr = SqlStr & "[Position] [varchar](30) NULL,"
            SqlStr = SqlStr & "[Batting] [varchar](10) NULL,"
            SqlStr = SqlStr & "[Throw] [varchar](50) NULL,"
            SqlStr = SqlStr & "[移籍] [int] NULL,"
            SqlStr = SqlStr & " CONSTRAINT [PK_" & Replace(TableName, "]", "]]") & "] "
            SqlStr = SqlStr & "PRIMARY KEY CLUSTERED ([Name]Asc) "
            SqlStr = SqlStr & "WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF,"
            SqlStr = SqlStr & "ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"
            Scommand = New SqlCommand(SqlStr, Connect)
            Connect.Open()
            Scommand.ExecuteNonQuery()

            ' Lineup table layout: BatNo, Player, DefensPos; TeamDataGet reads Player and
            ' DefensPos by position.
            SqlStr = "CREATE TABLE [dbo].[" & Replace(NTableName, "]", "]]") & "]("
            SqlStr = SqlStr & "[BatNo] [int] NULL,"
            SqlStr = SqlStr & "[Player] [varchar](30) NULL,"
            SqlStr = SqlStr & "[DefensPos] [varchar](30) NULL) ON [PRIMARY]"
            Scommand = New SqlCommand(SqlStr, Connect)
            Scommand.ExecuteNonQuery()
            Connect.Close()
        Catch ex As Exception
            If Connect IsNot Nothing Then Connect.Close()
            Ret = False
        End Try
        Return (Ret)
    End Function

    '
    Private Function IsTable(ByVal val As String) As Boolean
        'テーブルの存在チェック
        Dim TableName As String
        ' object_id resolves the name in the connection's current database, and ObjectProperty
        ' limits the match to user tables. Any returned row fills TableName with its first column,
        ' so True means a user table of that name exists.
        Dim sql As String
        Dim cn As SqlConnection
        Dim cmd As SqlCommand
        Dim dr As SqlDataReader

        TableName = ""
        sql = ""
        'データストア
        cn = New SqlConnection(gConnection)
        sql = "SELECT * FROM sysobjects "
        sql = sql & "WHERE "
        sql = sql & "ID = object_id(@val)"
        sql = sql & "AND ObjectProperty(ID,'IsUserTable')=1"
        cmd = New SqlCommand(sql, cn)
        ' A Nothing argument is sent as an empty string, which matches no object.
        cmd.Parameters.AddWithValue("@val", If(val, ""))
        cn.Open()
        dr = cmd.ExecuteReader
        Do While dr.Read()
            TableName = dr(0)
        Loop
        cn.Close()

        If TableName = "" Then
            Return (False)
        Else
            Return (True)
        End If
    End Function

    Private Sub Play1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Play1.Click
        Dim iRet As Integer
        ' WORK is switched to "SAKI" even when the user cancels or the half is already 表.
        WORK = "SAKI"
        If OmoteUra = "表" Then
            OmoteUra = "表"
        Else
            ' Changing from 裏 to 表 needs confirmation. After ChangeShori the batting side's team
            ' and lineup combos and the fielding side's pitcher combo are highlighted yellow, and
            ' the rest are reset to white.
            iRet = MsgBox("本当によろしいですか？", MsgBoxStyle.YesNo)
            If iRet = vbYes Then
                ChangeShori()
                SakiBat_cmb.BackColor = Color.Yellow
                SakiLine_cmb.BackColor = Color.Yellow
                AtoPitch_cmb.BackColor = Color.Yellow
                AtoBat_cmb.BackColor = Color.White
                AtoLine_cmb.BackColor = Color.White
                SakiPitch_cmb.BackColor = Color.White
            End If
        End If
    End Sub

    Private Sub Play2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Play2.Click
        Dim iRet As Integer
        ' Mirror of Play1_Click for the ato side: WORK is set first, and the switch from 表 to 裏
        ' needs confirmation.
        WORK = "ATO"
        If OmoteUra = "裏" Then
            OmoteUra = "裏"
        Else
            iRet = MsgBox("本当によろしいですか？", MsgBoxStyle.YesNo)
            If iRet = vbYes Then
                ChangeShori()
                AtoBat_cmb.BackColor = Color.Yellow
                AtoLine_cmb.BackColor = Color.Yellow
                SakiPitch_cmb.BackColor = Color.Yellow
                SakiBat_cmb.BackColor = Color.White
                SakiLine_cmb.BackColor = Color.White
                AtoPitch_cmb.BackColor = Color.White
            End If
        End If
    End Sub

    Private Sub ChangeReSet()
        ' Fills the at-bat header from the side now batting, using that slot's newest column.
        ' Rounds goes up only when the half is 裏.
        If OmoteUra = "表" Then
            AtackNm.Text = SakiBat_cmb.Text
            Batter.Text = sakiLine(SakiDaseki - 1, sakiBatIndex(SakiDaseki - 1))
            Pitcher.Text = AtoPitch_cmb.Text
            LineNo.Text = SakiDaseki
            Defens.Text = sakiDefs(SakiDaseki - 1, sakiBatIndex(SakiDaseki - 1))
        Else
            AtackNm.Text = AtoBat_cmb.Text
            Batter.Text = atoLine(AtoDaseki - 1, atoBatIndex(AtoDaseki - 1))
            Pitcher.Text = SakiPitch_cmb.Text
            LineNo.Text = AtoDaseki
            Defens.Text = atoDefs(AtoDaseki - 1, atoBatIndex(AtoDaseki - 1))
            Rounds = Rounds + 1
        End If
        '最後に回数を再表示する
        Round.Text = Rounds
        ' All per-at-bat and per-half inputs, including the out count, are reset before the box
        ' score for the new half is drawn.
        OutCount.Text = 0
        RBI.Text = 0
        Steal.Text = "なし"
        Batting.Text = ""
        Result.Text = ""
        Direct.Text = ""
        RadioButton1.Checked = False
        RadioButton2.Checked = False
        RadioButton3.Checked = False
        Run_.Checked = False
        RBI.Text = 0
        OutCounts = 0
        BoxScoreName(OmoteUra)
        DispBoxScore(OmoteUra)

    End Sub

    Private Sub SakiLine_cmb_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SakiLine_cmb.SelectedIndexChanged
        '先攻打順
        If OmoteUra = "表" Then
            ' Shows the newest position stored for the chosen slot, and only while this side is
            ' batting.
            Defens.Text = sakiDefs(SakiLine_cmb.SelectedIndex, sakiBatIndex(SakiLine_cmb.SelectedIndex))
            Batter.Text = SakiLine_cmb.Text
        End If
    End Sub

    Private Sub AtoLine_cmb_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AtoLine_cmb.SelectedIndexChanged
        '後攻打順
        If OmoteUra = "裏" Then
            Defens.Text = atoDefs(AtoLine_cmb.SelectedIndex, atoBatIndex(AtoLine_cmb.SelectedIndex))
            Batter.Text = AtoLine_cmb.Text
        End If
    End Sub

    ''' <summary>
    ''' While 裏 (this side fielding), changing the pitcher records a substitution. The old pitcher's
    ''' name is found in the lineup grid, and the new one is appended as a new column in that slot
    ''' with position 投手.
    ''' </summary>
    Private Sub SakiPitch_cmb_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SakiPitch_cmb.SelectedIndexChanged
        'ピッチャー選手再選択（裏の場合（先攻）変更された時）
        If OmoteUra = "表" Then
            Exit Sub
        End If
        Dim flag As Boolean
        Dim temp As String
        Dim i As Integer
        Dim j As Integer
        Dim wBatI As Integer
        '打順をサーチしてポジションが投手のやつを投手に設定する
        flag = False
        ' The old pitcher's name is saved before Pitcher.Text is overwritten, so it can be
        ' searched for below.
        temp = Pitcher.Text
        Pitcher.Text = SakiPitch_cmb.Text
        ' Only the first matching hand suffix is removed; e.g. "name(右)" becomes "name", which is
        ' the plain form stored in sakiLine.
        If InStr(temp, "(右)") > 0 Then
            temp = Replace(temp, "(右)", "")
        ElseIf InStr(temp, "(左)") > 0 Then
            temp = Replace(temp, "(左)", "")
        ElseIf InStr(temp, "(両)") > 0 Then
            temp = Replace(temp, "(両)", "")
        End If
        If InStr(Pitcher.Text, "(右)") > 0 Then
            Pitcher.Text = Replace(Pitcher.Text, "(右)", "")
        ElseIf InStr(Pitcher.Text, "(左)") > 0 Then
            Pitcher.Text = Replace(Pitcher.Text, "(左)", "")
        ElseIf InStr(Pitcher.Text, "(両)") > 0 Then
            Pitcher.Text = Replace(Pitcher.Text, "(両)", "")
        End If
        For i = 0 To 8
            wBatI = sakiBatIndex(i)
            For j = 0 To wBatI
                ' Example: the old pitcher found at slot 8, column 0 makes sakiBatIndex(8) equal 1
                ' and stores the new pitcher at sakiLine(8, 1). If the old name is not found, only
                ' the display changes.
                If temp = sakiLine(i, j) Then   '元データと一致したら入れ替える
                    sakiBatIndex(i) = sakiBatIndex(i) + 1
                    sakiLine(i, sakiBatIndex(i)) = Pitcher.Text
                    sakiDefs(i, sakiBatIndex(i)) = "投手"
                    flag = True
                    Exit For
                End If
            Next j
            If flag = True Then
                Exit For
            End If
        Next i
        LineReDisp("表")
    End Sub
End Class
