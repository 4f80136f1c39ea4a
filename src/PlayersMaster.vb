' Keeps the 選手マスタ player table in an editable grid and matches player names stored in 試合結果 against
' it. Load builds the grid, fills it from the table and reads the 球団マスタ teams into AL and NL
' arrays, which feed the team filter combo. Edits set a hidden per-row flag through
' CellValueChanged, Button4 and Button5, and Button2 turns those flags into UPDATE, DELETE and
' INSERT statements. MaxRow and the name arrays follow grid rows by index, so every pass loops 0
' To MaxRow, and the arrays are refreshed from the grid before any name matching.
Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Interop


Public Class PlayersMaster

    Dim MasterDB As String
    ''' <summary>
    ''' Index of the last grid row that holds player data. MasterLoad sets it to the record count
    ''' minus one, so an empty table gives -1 while Load's row 0 still exists; Button4 and Button5
    ''' move it as rows are added or removed.
    ''' </summary>
    Dim MaxRow As Integer
    ''' <summary>
    ''' Name arrays are indexed like grid rows, with 2001 slots. Button3 and DataChyushutu reload
    ''' them from grid columns 1 to 3 before matching, so unsaved edits take part.
    ''' </summary>
    Dim SecondName(2000) As String
    Dim FullName(2000) As String
    Dim ShortName(2000) As String
    ''' <summary>
    ''' Team columns 8 to 10 as MasterLoad read them. Unlike the name arrays they are not refreshed
    ''' from the grid, so Button3's team check uses the values loaded from the table.
    ''' </summary>
    Dim BelogTeam(2000), BelogTeam2(2000), BelogTeam3(2000) As String
    ''' <summary>
    ''' DataCollection fills these per league at matching indexes. TeamDistinct and FullToShort rely
    ''' on alTeam(I) pairing with alTeamID(I), and likewise for NL.
    ''' </summary>
    Dim alTeam(16), nlTeam(16) As String
    Dim alTeamID(30), nlTeamID(30) As String

    Friend sakiLine(8, 15) As String
    Friend sakiBatIndex(8) As Integer
    Friend atoLine(8, 15) As String
    Friend atoBatIndex(8) As Integer
    ''' <summary>
    ''' Button6 reads the arrays only when this is nonzero after the dialog closes, and then resets
    ''' it to 0.
    ''' </summary>
    Friend GetNumber As Integer = 0
    

    ''' <summary>
    ''' Builds the 13 columns and then loads the data. The calls must run in this order because
    ''' CreatTeamCombo reads the arrays that DataCollection fills.
    ''' </summary>
    Private Sub PlayersMaster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim Wkcombo As CalendarColumn
        Dim Tmp_col, Tmp_col2, Tmp_col3 As DataGridViewColumn
        Dim LastUpdate As String = ""

        DataGridView1.Columns.Add("登録番号", "登録")
        DataGridView1.Columns.Add("NAME", "名前")
        DataGridView1.Columns.Add("SHORT", "略称")
        DataGridView1.Columns.Add("SECOND", "姓名")
        DataGridView1.Columns.Add("Position", "守備")
        DataGridView1.Columns.Add("Batting", "打撃")
        DataGridView1.Columns.Add("Throw", "送球")
        DataGridView1.Columns.Add("NO", "背番号")
        DataGridView1.Columns.Add("TEAM", "チーム")
        DataGridView1.Columns.Add("TEAM2", "チーム2")
        DataGridView1.Columns.Add("TEAM3", "チーム3")
        DataGridView1.Columns.Add("BIRTH", "誕生日")
        ' Hidden flag column read by Button2: 0 means unchanged, 1 edited, 2 new and -1 deleted.
        DataGridView1.Columns.Add("UpdateFlag", "Flag")


        Tmp_col = DataGridView1.Columns(0)
        Tmp_col.Width = 45
        Tmp_col.ReadOnly = True
        Tmp_col = DataGridView1.Columns(1)
        Tmp_col.Width = 135
        Tmp_col = DataGridView1.Columns(2)
        Tmp_col.Width = 70
        Tmp_col = DataGridView1.Columns(3)
        Tmp_col.Width = 60
        Tmp_col = DataGridView1.Columns(4)
        Tmp_col.Width = 60
        Tmp_col = DataGridView1.Columns(5)
        Tmp_col.Width = 60
        Tmp_col = DataGridView1.Columns(6)
        Tmp_col.Width = 60
        Tmp_col = DataGridView1.Columns(7)
        Tmp_col.Width = 60
        Tmp_col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Tmp_col = DataGridView1.Columns(8)
        Tmp_col.Width = 130
        Tmp_col2 = DataGridView1.Columns(9)
        Tmp_col2.Width = 130
        Tmp_col3 = DataGridView1.Columns(10)
        Tmp_col3.Width = 130
        Tmp_col = DataGridView1.Columns(11)
        Tmp_col.Width = 70
        Tmp_col = DataGridView1.Columns(12)
        Tmp_col.Width = 60
        Tmp_col.Visible = False

        ' Swaps the plain BIRTH column for a CalendarColumn at the same index, so the birthday
        ' stays at cell index 11 for MasterLoad and Button2. The name and header are set again
        ' because the new column starts without them.
        Wkcombo = New CalendarColumn()
        DataGridView1.Columns.Insert(DataGridView1.Columns("BIRTH").Index, Wkcombo)
        DataGridView1.Columns.Remove("BIRTH")
        Wkcombo.Name = "BIRTH"
        Wkcombo.HeaderText = "誕生日"

        ' Row 0 is created here, and MasterLoad fills it in place with the first record; the 12345
        ' remains only when the table is empty.
        DataGridView1.Rows.Add()
        DataGridView1.Item(0, 0).Value = 12345

        Call MasterLoad()
        Call DataCollection()
        Call CreatTeamCombo()

    End Sub

    ''' <summary>
    ''' Reads every player, ordered by full name, into the grid and the parallel arrays, one grid
    ''' row per record.
    ''' </summary>
    Private Sub MasterLoad()

        Dim SelCom As SqlCommand
        Dim SysConnection As SqlConnection = New SqlConnection(gConnection)
        Dim GetData As SqlDataReader
        Dim SqlNan As String
        Dim I As Integer

        SqlNan = "SELECT * FROM 選手マスタ order by フルネーム;"
        ' DBを開く
        SysConnection.Open()
        SelCom = New SqlCommand(SqlNan, SysConnection)
        GetData = SelCom.ExecuteReader()
        I = 0
        Do Until Not GetData.Read()

            ' Row 0 already exists from Load, so a row is added only from the second record
            ' onward.
            If I > 0 Then
                DataGridView1.Rows.Add()
            End If
            ' Reader ordinals differ from grid order: field 1 goes to column 3, field 2 to column
            ' 1 and field 12 to column 11. Field 11 is not read.
            DataGridView1.Item(0, I).Value = GetData(0)   '登録
            DataGridView1.Item(1, I).Value = GetData(2)   '名前
            FullName(I) = CStr(GetData(2))   '名前
            DataGridView1.Item(2, I).Value = gNVL(GetData(3), "")   'SHORT
            ShortName(I) = CStr(gNVL(GetData(3), ""))   'SHORT
            DataGridView1.Item(3, I).Value = gNVL(GetData(1), "")   'セカンドネーム
            SecondName(I) = CStr(gNVL(GetData(1), ""))   'セカンドネーム
            ' Stored values pass through EJhenkan, EJhenkan2 and EJhenkan3 for display. Button2
            ' passes the grid text through JEhenkan, JEhenkan2 and JEhenkan3 before writing it
            ' back.
            DataGridView1.Item(4, I).Value = EJhenkan(CStr(GetData(4)))    '守備
            DataGridView1.Item(5, I).Value = EJhenkan2(CStr(GetData(5)))   '打撃
            DataGridView1.Item(6, I).Value = EJhenkan3(CStr(GetData(6)))   '送球
            DataGridView1.Item(7, I).Value = GetData(7)   '背番号
            DataGridView1.Item(8, I).Value = GetData(8)    '所属球団
            DataGridView1.Item(9, I).Value = GetData(9)   '所属球団２
            DataGridView1.Item(10, I).Value = GetData(10)   '所属球団３
            BelogTeam(I) = CStr(GetData(8))   '所属球団
            BelogTeam2(I) = CStr(gNVL(GetData(9), ""))   '所属球団２
            BelogTeam3(I) = CStr(gNVL(GetData(10), ""))   '所属球団３
            DataGridView1.Item(11, I).Value = gNVL(GetData(12), "")  '生年月日
            ' Mono's Focus is True during Load, so the writes above flagged the row; it is unchanged.
            DataGridView1.Item(12, I).Value = 0
            I = I + 1
        Loop
        SysConnection.Close()
        ' Two records give MaxRow 1; no records give -1.
        MaxRow = I - 1

    End Sub

    ''' <summary>
    ''' Closes without writing, so no flags set since loading are saved.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Writes flagged rows back in three passes over rows 0 To MaxRow, all on one open connection:
    ''' updates first, then deletes, then inserts.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Dim SysConnection As SqlConnection = New SqlConnection(gConnection)
        Dim SqlNan As String
        Dim I As Integer

        ' Any failure jumps to CatchErr, which shows the message, closes the connection and leaves
        ' the form open. Statements already run stay applied because no transaction wraps them.
        On Error GoTo CatchErr
        SqlNan = "SELECT * FROM 選手マスタ order by フルネーム;"


        '--書き換え----------------------------------------------------------
        SysConnection.Open()

        For I = 0 To MaxRow
            If DataGridView1.Item(12, I).Value = 1 Then
                ' Rows flagged 1 whose name is blank are not updated.
                If DataGridView1.Item(1, I).Value <> "" Then
                    SqlNan = "UPDATE 選手マスタ "
                    SqlNan = SqlNan + " SET "
                    SqlNan = SqlNan + " フルネーム = @FullName,"
                    SqlNan = SqlNan + " 略称 = @ShortName,"
                    SqlNan = SqlNan + " セカンドネーム = @SecondName,"
                    SqlNan = SqlNan + " 守備 = @Position,"
                    SqlNan = SqlNan + " 打撃 = @Batting,"
                    SqlNan = SqlNan + " 送球 = @Throw,"
                    ' The shirt number and the WHERE key are spliced in with Str, which turns 7
                    ' into " 7". All the other values go in as NVarChar parameters.
                    SqlNan = SqlNan + " 背番号 = " + Str(DataGridView1.Item(7, I).Value) + ","
                    SqlNan = SqlNan + " 所属球団 = @Team,"
                    SqlNan = SqlNan + " 所属球団２ = @Team2,"
                    SqlNan = SqlNan + " 所属球団３ = @Team3,"
                    SqlNan = SqlNan + " 生年月日 = @Birth"
                    SqlNan = SqlNan + " WHERE "
                    SqlNan = SqlNan + " 登録番号 = " + Str(DataGridView1.Item(0, I).Value)

                    Dim SelCom2 As SqlCommand = New SqlCommand(SqlNan, SysConnection)
                    AddTextParameter(SelCom2, "@FullName", CStr(DataGridView1.Item(1, I).Value))
                    AddTextParameter(SelCom2, "@ShortName", CStr(DataGridView1.Item(2, I).Value))
                    AddTextParameter(SelCom2, "@SecondName", CStr(DataGridView1.Item(3, I).Value))
                    AddTextParameter(SelCom2, "@Position", JEhenkan(CStr(DataGridView1.Item(4, I).Value)))
                    AddTextParameter(SelCom2, "@Batting", JEhenkan2(CStr(DataGridView1.Item(5, I).Value)))
                    AddTextParameter(SelCom2, "@Throw", JEhenkan3(CStr(DataGridView1.Item(6, I).Value)))
                    AddTextParameter(SelCom2, "@Team", CStr(gNVL(DataGridView1.Item(8, I).Value, "")))
                    AddTextParameter(SelCom2, "@Team2", CStr(gNVL(DataGridView1.Item(9, I).Value, "")))
                    AddTextParameter(SelCom2, "@Team3", CStr(gNVL(DataGridView1.Item(10, I).Value, "")))
                    AddTextParameter(SelCom2, "@Birth", CStr(gNVL(DataGridView1.Item(11, I).Value, "")))
                    SelCom2.ExecuteNonQuery()
                End If
            End If
        Next I

        ' Rows flagged -1 are the ones Button5 hid; they are still in the grid and are deleted
        ' here by registration number.
        For I = 0 To MaxRow
            If DataGridView1.Item(12, I).Value = -1 Then
                SqlNan = "DELETE FROM 選手マスタ "
                SqlNan = SqlNan + " WHERE "
                SqlNan = SqlNan + " 登録番号 = " + Str(DataGridView1.Item(0, I).Value)

                Dim SelCom2 As SqlCommand = New SqlCommand(SqlNan, SysConnection)
                SelCom2.ExecuteNonQuery()
            End If
        Next I

        '--------------------------------------------------------------------
        For I = 0 To MaxRow
            ' New rows from Button4 are inserted without 略称, 所属球団２, 所属球団３ or a registration
            ' number, so the grid values in those columns are not saved by this pass.
            If DataGridView1.Item(12, I).Value = 2 Then

                SqlNan = "INSERT INTO 選手マスタ "
                SqlNan = SqlNan + "(セカンドネーム,フルネーム,守備,打撃,送球,背番号,所属球団,生年月日) "
                SqlNan = SqlNan + "VALUES (@SecondName,"
                SqlNan = SqlNan + "@FullName,"
                SqlNan = SqlNan + "@Position,"
                SqlNan = SqlNan + "@Batting,"
                SqlNan = SqlNan + "@Throw,"
                SqlNan = SqlNan + Str(DataGridView1.Item(7, I).Value) + ","
                SqlNan = SqlNan + "@Team,"
                SqlNan = SqlNan + "@Birth)"

                Dim SelCom2 As SqlCommand = New SqlCommand(SqlNan, SysConnection)
                AddTextParameter(SelCom2, "@SecondName", CStr(DataGridView1.Item(3, I).Value))
                AddTextParameter(SelCom2, "@FullName", CStr(DataGridView1.Item(1, I).Value))
                AddTextParameter(SelCom2, "@Position", JEhenkan(CStr(DataGridView1.Item(4, I).Value)))
                AddTextParameter(SelCom2, "@Batting", JEhenkan2(CStr(DataGridView1.Item(5, I).Value)))
                AddTextParameter(SelCom2, "@Throw", JEhenkan3(CStr(DataGridView1.Item(6, I).Value)))
                AddTextParameter(SelCom2, "@Team", CStr(gNVL(DataGridView1.Item(8, I).Value, "")))
                AddTextParameter(SelCom2, "@Birth", CStr(gNVL(DataGridView1.Item(11, I).Value, "")))
                SelCom2.ExecuteNonQuery()
            End If
        Next I

        SysConnection.Close()

        ' The form closes only after a full save; the CatchErr path leaves it open.
        Me.Close()

        Exit Sub

CatchErr:
        MsgBox(Err.Description)
        On Error GoTo 0
        SysConnection.Close()

    End Sub

    ''' <summary>
    ''' Matches names in 試合結果 against the master, batters first and then pitchers, and offers to
    ''' rewrite each matched name to the master full name. A matched player with a blank 略称 also
    ''' gets the game name in column 2 and is flagged for the next save.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        Dim SelCom As SqlCommand
        Dim SelCom2 As SqlCommand
        Dim SysConnection As SqlConnection = New SqlConnection(gConnection)
        Dim SqlNan As String
        Dim GetData As SqlDataReader
        Dim I, J As Integer
        Dim NameKetsu(2000) As String
        Dim NameKetsu2(2000) As String
        Dim WKKetsu(100) As String
        Dim WKKetsuCnt As Integer
        Dim kuhaku As Integer
        Dim nakaguro As String
        Dim Henkan As String
        Dim WkBatter As String
        Dim WkTeam As String
        Dim OutMessage As String
        Dim KetsuCount As Integer
        Dim TeamSearch As Integer
        Dim AnsYesNo
        Dim NameShort As String
        Dim Namefirst As String


        'データから選手抽出

        SqlNan = "SELECT 打者,チーム FROM 試合結果 order by 打者;"
        ' 接続
        SysConnection.Open()
        SelCom = New SqlCommand(SqlNan, SysConnection)
        GetData = SelCom.ExecuteReader()
        I = 0
        WKKetsuCnt = 0

        '名前をセット
        For I = 0 To MaxRow
            ' Refreshes the name arrays from the grid so that unsaved edits take part in matching.
            FullName(I) = DataGridView1.Item(1, I).Value
            ShortName(I) = DataGridView1.Item(2, I).Value
            SecondName(I) = DataGridView1.Item(3, I).Value
        Next I

        '打者を抽出（試合データをすべて調べる）
        I = 0
        Do Until Not GetData.Read()
            WkBatter = CStr(GetData(0))
            ' Splits the name at its last space. For "A Bcd", kuhaku is 2, nakaguro is "A",
            ' NameShort is "Bcd" and Namefirst is "A".
            kuhaku = InStrRev(WkBatter, " ", Len(WkBatter), CompareMethod.Binary)
            nakaguro = Mid(WkBatter, 1, kuhaku - 1)
            NameShort = Mid(WkBatter, kuhaku + 1, Len(WkBatter) - kuhaku)
            Namefirst = Mid(WkBatter, 1, 1)
            WkTeam = CStr(GetData(1))
            TeamSearch = 0

            For J = 0 To MaxRow '選手マスタから探す
                ' Only names whose part before the last space is one character get past this test.
                ' "AB Cde" gives nakaguro "AB" against Namefirst "A", so it is never matched.
                If nakaguro = Namefirst Then
                    ' The first word of the master full name supplies the initial that is compared
                    ' with Namefirst.
                    kuhaku = InStr(FullName(J), " ", CompareMethod.Binary)
                    Henkan = Mid(FullName(J), 1, kuhaku - 1)
                    If SecondName(J) = NameShort Then
                        If Namefirst = Mid(Henkan, 1, 1) Then
                            ' A batter match also needs the game's team to equal 所属球団 as it was
                            ' loaded.
                            If WkTeam = BelogTeam(J) Then
                                If I > UBound(NameKetsu) Then ReDim Preserve NameKetsu(I * 2), NameKetsu2(I * 2)
                                ' Both branches record the pair of game name and master full name.
                                ' A blank 略称 is also filled with the game name, and that row is
                                ' flagged 1.
                                If ShortName(J) = "" Then
                                    DataGridView1.Item(2, J).Value = WkBatter
                                    DataGridView1.Item(12, J).Value = 1
                                    NameKetsu2(I) = WkBatter
                                    NameKetsu(I) = FullName(J)
                                    I = I + 1
                                Else
                                    NameKetsu2(I) = WkBatter
                                    NameKetsu(I) = FullName(J)
                                    I = I + 1
                                End If
                            End If
                        Else
                            ' A matching surname with a different initial counts as unresolved.
                            ' TeamSearch is not reset between master rows, so later surname
                            ' matches for the same game name also reach the list check below.
                            TeamSearch = TeamSearch + 1
                        End If
                        If TeamSearch > 0 Then
                            ' Adds the name only when it differs from the last one added. The
                            ' query is sorted by batter, so repeats arrive together; three rows of
                            ' "A Bcd" list it once.
                            If WKKetsuCnt = 0 OrElse WKKetsu(WKKetsuCnt - 1) <> WkBatter Then
                                WKKetsu(WKKetsuCnt) = WkBatter
                                WKKetsuCnt = WKKetsuCnt + 1
                            End If
                        End If
                    End If
                End If
            Next J
        Loop
        SysConnection.Close()
        GetData.Close()

        ' The query is not DISTINCT, so KetsuCount counts one pair per matching game row, and the
        ' number in the prompt can exceed the number of distinct players.
        KetsuCount = I
        OutMessage = ""
        For I = 0 To WKKetsuCnt - 1
            OutMessage = OutMessage + WKKetsu(I) + Chr(13)
        Next I
        WKKetsu = Nothing
        If WKKetsuCnt > 0 Then
            MsgBox(OutMessage + Chr(13) + "個別に調べて入力して下さい。")
        End If

        '欠け打者が見つかった時は試合結果を更新
        If KetsuCount > 0 Then
            AnsYesNo = MsgBox(KetsuCount.ToString + "人抽出しました（打者）。" + Chr(13) + _
                            "これを試合データに反映させていいですか？" + Chr(13) + _
                            "集計がより精密になります。", MsgBoxStyle.YesNo)

            ' Answering No leaves the method, so the pitcher pass below does not run either.
            If AnsYesNo <> MsgBoxResult.Yes Then
                Exit Sub
            End If

            SysConnection.Open()
            Me.Cursor = Cursors.WaitCursor

            ' Each pair updates every 試合結果 row that holds the old name. A repeated pair finds no
            ' rows left once the first has run.
            For I = 0 To KetsuCount - 1
                SqlNan = "UPDATE 試合結果"
                SqlNan = SqlNan + " SET 打者 = @NewName"
                SqlNan = SqlNan + " WHERE 打者 = @OldName"
                SelCom2 = New SqlCommand(SqlNan, SysConnection)
                AddTextParameter(SelCom2, "@NewName", NameKetsu(I))
                AddTextParameter(SelCom2, "@OldName", NameKetsu2(I))
                SelCom2.ExecuteNonQuery()
            Next I

            Me.Cursor = Cursors.Default
        End If

        SysConnection.Close()

        '---------------------------------投手
        SqlNan = "SELECT DISTINCT 投手 FROM 試合結果 order by 投手;"
        ' 接続
        SysConnection.Open()
        ' The pitcher pass repeats the batter logic on distinct, trimmed pitcher names, skips
        ' blanks and does no team check.
        SelCom = New SqlCommand(SqlNan, SysConnection)
        GetData = SelCom.ExecuteReader()
        I = 0
        WKKetsuCnt = 0
        ReDim WKKetsu(100)

        '投手を抽出（試合データをすべて調べる）
        I = 0
        KetsuCount = 0
        Do Until Not GetData.Read()
            WkBatter = Trim(CStr(GetData(0)))
            If WkBatter = "" Then
            Else
                kuhaku = InStrRev(WkBatter, " ", Len(WkBatter), CompareMethod.Binary)
                nakaguro = Mid(WkBatter, 1, kuhaku - 1)
                NameShort = Trim(Mid(WkBatter, kuhaku + 1, Len(WkBatter) - kuhaku))
                Namefirst = Mid(WkBatter, 1, 1)
                TeamSearch = 0

                For J = 0 To MaxRow '選手マスタから探す
                    If nakaguro = Namefirst Then
                        kuhaku = InStr(FullName(J), " ", CompareMethod.Binary)
                        Henkan = Mid(FullName(J), 1, kuhaku - 1)
                        If SecondName(J) = NameShort Then
                            If Namefirst = Mid(Henkan, 1, 1) Then
                                If ShortName(J) = "" Then
                                    DataGridView1.Item(2, J).Value = WkBatter
                                    DataGridView1.Item(12, J).Value = 1
                                    NameKetsu2(I) = WkBatter
                                    NameKetsu(I) = FullName(J)
                                    I = I + 1
                                Else
                                    NameKetsu2(I) = WkBatter
                                    NameKetsu(I) = FullName(J)
                                    I = I + 1
                                End If
                            Else
                                TeamSearch = TeamSearch + 1
                            End If
                            If TeamSearch > 0 Then
                                If WKKetsuCnt = 0 OrElse WKKetsu(WKKetsuCnt - 1) <> WkBatter Then
                                    WKKetsu(WKKetsuCnt) = WkBatter
                                    WKKetsuCnt = WKKetsuCnt + 1
                                End If
                            End If
                        End If
                    End If
                Next J
            End If
        Loop
        SysConnection.Close()
        GetData.Close()

        '欠け投手が見つかった時は試合結果を更新

        KetsuCount = I
        OutMessage = ""
        For I = 0 To WKKetsuCnt - 1
            OutMessage = OutMessage + WKKetsu(I) + Chr(13)
        Next I
        WKKetsu = Nothing
        If WKKetsuCnt > 0 Then
            MsgBox(OutMessage + Chr(13) + "個別に調べて入力して下さい。")
        End If

        ' When no pitcher pairs were found, nothing else happens.
        If KetsuCount = 0 Then
        Else

            AnsYesNo = MsgBox(KetsuCount.ToString + "人抽出しました(投手)。" + Chr(13) + _
                            "これを試合データに反映させていいですか？" + Chr(13) + _
                            "集計がより精密になります。", MsgBoxStyle.YesNo)

            If AnsYesNo <> MsgBoxResult.Yes Then
                Exit Sub
            End If

            SysConnection.Open()
            Me.Cursor = Cursors.WaitCursor

            For I = 0 To KetsuCount - 1
                SqlNan = "UPDATE 試合結果"
                SqlNan = SqlNan + " SET 投手 = @NewName"
                SqlNan = SqlNan + " WHERE 投手 = @OldName"
                SelCom2 = New SqlCommand(SqlNan, SysConnection)
                AddTextParameter(SelCom2, "@NewName", NameKetsu(I))
                AddTextParameter(SelCom2, "@OldName", NameKetsu2(I))
                SelCom2.ExecuteNonQuery()
            Next I

            Me.Cursor = Cursors.Default
            SysConnection.Close()
            NameKetsu = Nothing
            NameKetsu2 = Nothing
        End If


    End Sub

    ''' <summary>
    ''' Adds a named NVarChar parameter; a Nothing value is sent as an empty string, not a database
    ''' null.
    ''' </summary>
    Private Shared Sub AddTextParameter(ByVal cmd As SqlCommand, ByVal name As String, ByVal value As String)
        cmd.Parameters.Add(name, SqlDbType.NVarChar).Value = If(value, "")
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

        ' Rows.Add returns the new row's index, which becomes MaxRow (on an empty master it follows
        ' Load's row 0, so it is not MaxRow + 1); flag 2 makes Button2 insert it.
        MaxRow = DataGridView1.Rows.Add()

        DataGridView1.Item(12, MaxRow).Value = 2

    End Sub

    ''' <summary>
    ''' A row added by Button4 and not yet saved is removed outright and MaxRow shrinks by one. Any
    ''' other row is hidden and flagged -1, so that Button2 deletes it.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim RowIndex

        RowIndex = DataGridView1.CurrentRow.Index
        If DataGridView1.Item(12, RowIndex).Value = 2 Then
            DataGridView1.Rows.RemoveAt(RowIndex)
            MaxRow = MaxRow - 1
        Else
            DataGridView1.Item(12, RowIndex).Value = -1
            DataGridView1.Rows(RowIndex).Visible = False
        End If

    End Sub



    ''' <summary>
    ''' Flags a row as edited (1) when any column other than the flag changes, unless the row is
    ''' already new (2) or deleted (-1).
    ''' </summary>
    Private Sub DataGridView1_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged

        Dim RowIndex
        If e.RowIndex < 0 Then Exit Sub
        ' Writing the flag column raises this event again (Mono raises it even for an equal value).
        If e.ColumnIndex = 12 Then Exit Sub

        ' Focus() tries to give the grid input focus and returns False when it cannot; in that
        ' case the change is not flagged.
        If DataGridView1.Focus = False Then
            Exit Sub
        End If

        RowIndex = e.RowIndex

        If Not (DataGridView1.Item(12, RowIndex).Value = 2 Or DataGridView1.Item(12, RowIndex).Value = -1) Then
            DataGridView1.Item(12, RowIndex).Value = 1
            ' A blank name sets the flag back to 0.
            If DataGridView1.Item(1, RowIndex).Value = "" Then
                DataGridView1.Item(12, RowIndex).Value = 0
            End If
        End If

    End Sub

    ''' <summary>
    ''' Opens WebSearcher, then runs each name held in sakiLine and atoLine through DataChyushutu.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim I, J As Integer
        Dim KansenBado As WebSearcher
        Dim line As String

        ' Fresh arrays before the dialog mean that entries from an earlier run are never read
        ' again.
        sakiLine = New String(8, 15) {}
        sakiBatIndex = New Integer(8) {}
        atoLine = New String(8, 15) {}
        atoBatIndex = New Integer(8) {}

        KansenBado = WebSearcher
        KansenBado.ShowDialog(Me)
        KansenBado.Dispose()

        If GetNumber = 0 Then Exit Sub

        For I = 0 To 8
            ' J runs up to and including sakiBatIndex(I), so an index of 0 still processes entry
            ' 0. Unfilled entries equal "" in Visual Basic comparison, so DataChyushutu returns at
            ' once for them.
            For J = 0 To sakiBatIndex(I)
                line = sakiLine(I, J)
                Call DataChyushutu(line)
            Next J
        Next I


        For I = 0 To 8
            For J = 0 To atoBatIndex(I)
                line = atoLine(I, J)
                Call DataChyushutu(line)
            Next J
        Next I

        GetNumber = 0

    End Sub

    ''' <summary>
    ''' For one name in "initial surname" form, fills the blank 略称 of each master row whose surname
    ''' and full-name initial match, and flags that row 1 for the next save. Unlike Button3, it
    ''' changes no 試合結果 data and checks no team.
    ''' </summary>
    Private Sub DataChyushutu(ByVal Player As String)
        Dim WKKetsu(100) As String
        Dim KetsuCnt As Integer
        Dim KetsuCount As Integer
        Dim I, J As Integer
        Dim OutMessage, NameKetsu As String
        Dim kuhaku As Integer
        Dim nakaguro, NameShort, Namefirst, Henkan As String
        Dim TeamSearch As Integer


        If Player = "" Then Exit Sub

        ' Refreshes the name arrays from the grid before matching, as Button3 does.
        For I = 0 To MaxRow
            FullName(I) = DataGridView1.Item(1, I).Value
            ShortName(I) = DataGridView1.Item(2, I).Value
            SecondName(I) = DataGridView1.Item(3, I).Value
        Next I

        NameKetsu = Player
        ' Same split as in Button3: "A Bcd" gives nakaguro "A", NameShort "Bcd" and Namefirst "A".
        kuhaku = InStrRev(NameKetsu, " ", Len(NameKetsu), CompareMethod.Binary)
        nakaguro = Mid(NameKetsu, 1, kuhaku - 1)
        NameShort = Mid(NameKetsu, kuhaku + 1, Len(NameKetsu) - kuhaku)
        Namefirst = Mid(NameKetsu, 1, 1)
        TeamSearch = 0

        For J = 0 To MaxRow '選手マスタから探す
            If nakaguro = Namefirst Then
                kuhaku = InStr(FullName(J), " ", CompareMethod.Binary)
                Henkan = Mid(FullName(J), 1, kuhaku - 1)
                If SecondName(J) = NameShort Then
                    If Namefirst = Mid(Henkan, 1, 1) Then
                        If ShortName(J) = "" Then
                            DataGridView1.Item(2, J).Value = NameKetsu
                            DataGridView1.Item(12, J).Value = 1
                            I = I + 1
                        End If
                    Else
                        TeamSearch = TeamSearch + 1
                    End If

                    If WKKetsu(KetsuCnt) = NameKetsu Then
                        KetsuCnt = KetsuCnt + 1
                    End If
                End If
            End If
        Next J

        KetsuCount = I
        OutMessage = ""
        For I = 0 To KetsuCnt - 1
            OutMessage = OutMessage + WKKetsu(I) + Chr(13)
        Next I
        WKKetsu = Nothing
        If KetsuCnt > 0 Then
            MsgBox(OutMessage + Chr(13) + "個別に調べて入力して下さい。")
        End If


    End Sub

    ''' <summary>
    ''' Loads 球団マスタ into the league arrays. Rows whose League is "AL" go to alTeam and alTeamID, and
    ''' every other row to nlTeam and nlTeamID, each from index 0 in read order.
    ''' </summary>
    Private Sub DataCollection()

        Dim SqlNan As String
        Dim myKyuuCom As SqlCommand
        Dim SysConnection As SqlConnection
        Dim GetData As SqlDataReader

        Dim I, J, K As Integer

        SqlNan = ""

        SysConnection = New SqlConnection(gConnection)

        '基本情報を取得
        SqlNan = "SELECT TeamName,League,TeamID FROM 球団マスタ"

        '接続
        myKyuuCom = New SqlCommand(SqlNan, SysConnection)
        SysConnection.Open()
        GetData = myKyuuCom.ExecuteReader()

        I = 0
        J = 0
        K = 0
        Do Until Not GetData.Read()
            If GetData(1) = "AL" Then
                alTeam(I) = CStr(GetData(0))
                alTeamID(I) = CStr(GetData(2))
                I = I + 1
            Else
                nlTeam(J) = CStr(GetData(0))
                nlTeamID(J) = CStr(GetData(2))
                J = J + 1
            End If
            K = K + 1
        Loop


        SysConnection.Close()

    End Sub


    ''' <summary>
    ''' Fills the filter combo with a blank entry, which DispTeamPlayer treats as "show all",
    ''' followed by the AL IDs and then the NL IDs. Each list stops at its first unfilled slot,
    ''' since a Nothing element equals "" in Visual Basic comparison.
    ''' </summary>
    Private Sub CreatTeamCombo()   'コンボにセット

        Dim I, J As Integer

        Team_cmb.Items.Add("")
        For I = 0 To 16
            If alTeamID(I) = "" Then Exit For
            Team_cmb.Items.Add(alTeamID(I))
        Next I

        For J = 0 To 16
            If nlTeamID(J) = "" Then Exit For
            Team_cmb.Items.Add(nlTeamID(J))
        Next J

    End Sub

    ''' <summary>
    ''' Returns True when teID names the team TeamN. The first AL slot whose ID equals teID decides
    ''' the result without looking at NL; otherwise the first matching NL slot decides, and an
    ''' unknown ID gives False. With alTeamID(2) = "X" and alTeam(2) = "Y", ("X","Y") gives True and
    ''' ("X","Z") gives False.
    ''' </summary>
    Private Function TeamDistinct(ByVal teID As String, ByVal TeamN As String) As Boolean

        Dim FSearch As Boolean
        Dim I As Integer

        FSearch = False
        For I = 0 To 15
            If teID = alTeamID(I) Then
                If alTeam(I) = TeamN Then
                    FSearch = True
                End If
                TeamDistinct = FSearch
                Exit Function
            End If
        Next I

        For I = 0 To 15
            If teID = nlTeamID(I) Then
                If nlTeam(I) = TeamN Then
                    FSearch = True
                End If
                Exit For
            End If
        Next I

        TeamDistinct = FSearch

    End Function

    Private Sub Team_cmb_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Team_cmb.SelectedIndexChanged

        DispTeamPlayer()

    End Sub

    ''' <summary>
    ''' Lets the user pick a team in TeamSelect, converts the returned name to its ID for the combo,
    ''' and then filters the grid.
    ''' </summary>
    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click

        Dim TeamSelectForm As TeamSelect

        TeamSelectForm = TeamSelect
        ' Cleared first, so a dialog closed without a choice leaves it blank and nothing changes.
        TeamSelectForm.TeamSelection = ""
        TeamSelectForm.ShowDialog(Me)
        TeamSelectForm.Dispose()
        If TeamSelectForm.TeamSelection = "" Then Exit Sub

        Team_cmb.Text = FullToShort(CStr(TeamSelectForm.TeamSelection))

        DispTeamPlayer() '表示

    End Sub

    ''' <summary>
    ''' Maps a team name to its ID by scanning AL and NL slots 0 to 15 side by side; a name that is
    ''' not found is returned unchanged.
    ''' </summary>
    Private Function FullToShort(ByVal val As String) As String
        Dim I As Integer

        FullToShort = val

        For I = 0 To 15
            If val = alTeam(I) Then
                FullToShort = alTeamID(I)
                Exit For
            End If
            If val = nlTeam(I) Then
                FullToShort = nlTeamID(I)
                Exit For
            End If
        Next I

    End Function

    ''' <summary>
    ''' Shows only rows whose 所属球団 belongs to the team ID in the combo, or every row when the combo
    ''' is blank.
    ''' </summary>
    Private Sub DispTeamPlayer()

        Dim I As Integer
        Dim Tname As String
        Dim TeamSear As String

        Tname = Team_cmb.Text
        ' With MaxRow below 2, meaning fewer than three loaded rows, no filtering is done.
        If MaxRow < 2 Then Exit Sub

        ' A blank selection also shows again the rows Button5 hid. Their -1 flag is kept, so
        ' Button2 still deletes them.
        If Tname = "" Then
            For I = 0 To MaxRow
                DataGridView1.Rows(I).Visible = True
            Next
        Else
            For I = 0 To MaxRow
                ' Only the first team column takes part in the filter.
                TeamSear = DataGridView1.Item(8, I).Value
                If TeamDistinct(Tname, TeamSear) Then
                    DataGridView1.Rows(I).Visible = True

                Else
                    DataGridView1.Rows(I).Visible = False
                End If
            Next I
        End If

    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

        Dim WK As String = DataGridView1.CurrentCell.Value
    End Sub

    ''' <summary>
    ''' Opens the help form with WORK set to "PLAYER".
    ''' </summary>
    Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label3.Click
        Dim HelpForm As ShowHelp = New ShowHelp

        HelpForm.WORK = "PLAYER"
        HelpForm.ShowDialog(Me)
        HelpForm.Dispose()
    End Sub
End Class
