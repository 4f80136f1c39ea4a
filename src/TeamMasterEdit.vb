' Edits one team's roster in a grid and writes the changes back to that roster table and to the
' player master 選手マスタ. The table name must be set through MasterFN before the form loads. Load
' fills the grid and keeps per-row state in hidden columns: registration number (5), a change flag
' (6: 0 untouched, 1 update, 2 insert) and two previous teams (7, 8). Cell edits and LineAdd set
' that flag, and Registr_Click relies on it. Registr_Click validates with CheckInput, rewrites the
' roster table, sets each row's flag against the player master, then runs the matching UPDATE or
' INSERT.
Imports System.Data.SqlClient

Public Class TeamMasterEdit

    Private LineupDB As String
    ''' <summary>
    ''' Name of the roster table. It is concatenated straight into SQL text, so IsMasterTable is
    ''' checked before each such statement runs.
    ''' </summary>
    Private MasterDB As String
    Private ParenForm As String
    ''' <summary>
    ''' Number of player rows in the grid, not counting the trailing new-entry row. LineAdd and
    ''' LineDell use it as the bound of the editable rows.
    ''' </summary>
    Private PlayersNum As Integer
    ''' <summary>
    ''' Team name looked up in 球団マスタ at load. It becomes 所属球団 for every player the register step
    ''' updates or inserts.
    ''' </summary>
    Private TEAMNAME As String

    Public Property MasterFN() As String
        Get
            Return MasterDB
        End Get
        Set(ByVal Value As String)
            MasterDB = Value
        End Set
    End Property
    Public Property PapaForm() As String
        Get
            Return ParenForm
        End Get
        Set(ByVal Value As String)
            ParenForm = Value
        End Set
    End Property

    ''' <summary>
    ''' Builds the columns, loads the roster sorted by Position then NAME, and reads the team name.
    ''' With no table name set it returns before adding any column.
    ''' </summary>
    Private Sub TeamMasterEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim cm As SqlCommand
        Dim cm2 As SqlCommand
        Dim cn As SqlConnection
        Dim dr As SqlDataReader
        Dim dr2 As SqlDataReader
        Dim buf0 As String
        Dim buf As String = ""
        Dim buf2 As Integer
        Dim i As Integer

        If MasterDB = "" Then
            Return
        End If

        DataGridView1.Columns.Add("NO", "背番号")
        DataGridView1.Columns.Add("NAME", "名前")
        DataGridView1.Columns.Add("Position", "守備")
        DataGridView1.Columns.Add("Batting", "打撃")
        DataGridView1.Columns.Add("Throw", "送球")
        DataGridView1.Columns.Add("登録番号", "登録番号")
        ' Registration number is filled only during registration, from the player master.
        DataGridView1.Columns(5).Visible = False
        DataGridView1.Columns.Add("UpdateFlag", "Flag")                 '更新フラグ
        DataGridView1.Columns(6).Visible = False                        '非表示
        DataGridView1.Columns.Add("team2", "t2")
        DataGridView1.Columns(7).Visible = False                        '非表示
        DataGridView1.Columns.Add("team3", "t3")
        DataGridView1.Columns(8).Visible = False                        '非表示

        DataGridView1.Columns.Add("移籍", "移籍")

        Dim BoxEventsColumn As DataGridViewCheckBoxColumn
        BoxEventsColumn = New DataGridViewCheckBoxColumn()
        ' The checkbox column is inserted at the text column's position before the text column is
        ' removed. Column 9 therefore stays the transfer flag that the rest of the code indexes by
        ' number.
        DataGridView1.Columns.Insert(DataGridView1.Columns("移籍").Index, BoxEventsColumn)
        DataGridView1.Columns.Remove("移籍")
        BoxEventsColumn.Name = "移籍"


        cn = New SqlConnection(gConnection)
        buf = "SELECT * FROM " & MasterDB & " order by Position,NAME;"

        cn.Open()
        ' OBJECT_ID gives NULL for a name that is not an existing database object, so the SELECT
        ' that splices MasterDB in never runs then.
        If Not IsMasterTable(cn) Then
            cn.Close()
            Return
        End If
        cm = New SqlCommand(buf, cn)
        dr = cm.ExecuteReader

        i = 0
        ' RowCreat supplies row 0, so the loop adds a row only from the second record on.
        RowCreat()

        While dr.Read
            If i > 0 Then
                DataGridView1.Rows.Add()
            End If
            ' A NULL in the first column ends the load at that record.
            If TypeOf dr(0) Is DBNull Then
                Exit While
            End If
            DataGridView1(0, i).Value = dr(0)
            DataGridView1(1, i).Value = gNVL(dr(1), "")

            buf0 = gNVL(dr(2), "")
            DataGridView1(2, i).Value = EJhenkan(buf0)

            buf0 = gNVL(dr(3), "")
            DataGridView1(3, i).Value = EJhenkan2(buf0)

            buf0 = gNVL(dr(4), "")
            DataGridView1(4, i).Value = EJhenkan3(buf0)

            '移動選手の検索
            buf2 = gNVL(dr(5), 0)
            ' A NULL or 0 in the sixth field leaves the box unchecked; any other number checks it.
            If buf2 = 0 Then
                DataGridView1(9, i).Value = False
            Else
                DataGridView1(9, i).Value = True
            End If


            ' Every loaded row starts as untouched (0).
            DataGridView1(6, i).Value = 0

            i = i + 1
        End While

        cn.Close()
        Call GridSet()

        ' The row counter after the loop is the player count, e.g. 3 records read gives PlayersNum
        ' 3 and rows 0–2.
        PlayersNum = i
        登録数.Text = PlayersNum.ToString

        '球団名取得
        cn.Open()
        buf = "SELECT TeamName FROM 球団マスタ WHERE MasterDB = @MasterDB"
        cm2 = New SqlCommand(buf, cn)
        cm2.Parameters.AddWithValue("@MasterDB", MasterDB)
        dr2 = cm2.ExecuteReader()
        ' If several 球団マスタ rows match, the last one read wins. If none match, TEAMNAME keeps its
        ' previous value.
        While dr2.Read
            TEAMNAME = dr2(0)
        End While
        cn.Close()

        Label2.Text = TEAMNAME

    End Sub

    ''' <summary>
    ''' Adds the first grid row and swaps the Position, Batting and Throw text columns for drop-down
    ''' columns, keeping their indexes 2–4 by inserting each one before removing the old column.
    ''' </summary>
    Private Sub RowCreat()
        Dim iColumn As DataGridViewComboBoxColumn
        Dim iColumn2 As DataGridViewComboBoxColumn
        Dim iColumn3 As DataGridViewComboBoxColumn

        DataGridView1.Rows.Add()

        iColumn = New DataGridViewComboBoxColumn()
        iColumn.Items.Add("１塁手")
        iColumn.Items.Add("２塁手")
        iColumn.Items.Add("３塁手")
        iColumn.Items.Add("遊撃手")
        iColumn.Items.Add("左翼手")
        iColumn.Items.Add("右翼手")
        iColumn.Items.Add("中堅手")
        iColumn.Items.Add("捕手")
        iColumn.Items.Add("投手")
        iColumn.Items.Add("指名打者")
        iColumn.Items.Add("リリーフ")
        iColumn.Items.Add("先発")
        DataGridView1.Columns.Insert(DataGridView1.Columns("Position").Index, iColumn)
        DataGridView1.Columns.Remove("Position")
        iColumn.Name = "Position"

        iColumn2 = New DataGridViewComboBoxColumn()
        iColumn2.Items.Add("右打ち")
        iColumn2.Items.Add("左打ち")
        iColumn2.Items.Add("両打ち")
        DataGridView1.Columns.Insert(DataGridView1.Columns("Batting").Index, iColumn2)
        DataGridView1.Columns.Remove("Batting")
        iColumn2.Name = "Batting"

        iColumn3 = New DataGridViewComboBoxColumn()
        iColumn3.Items.Add("右投げ")
        iColumn3.Items.Add("左投げ")
        iColumn3.Items.Add("両投げ")
        DataGridView1.Columns.Insert(DataGridView1.Columns("Throw").Index, iColumn3)
        DataGridView1.Columns.Remove("Throw")
        iColumn3.Name = "Throw"

        ' New combo columns have no header text, so the headings are set again by index.
        DataGridView1.Columns(2).HeaderText = "守備"
        DataGridView1.Columns(3).HeaderText = "打撃"
        DataGridView1.Columns(4).HeaderText = "送球"

    End Sub

    Private Sub GridSet()
        DataGridView1.RowHeadersWidth = 25
        With DataGridView1.Columns(0)
            .Width = 40
        End With
        With DataGridView1.Columns(1)
            .Width = 140
        End With
        With DataGridView1.Columns(2)
            .Width = 80
        End With
        With DataGridView1.Columns(3)
            .Width = 70
        End With
        With DataGridView1.Columns(4)
            .Width = 70
        End With
        ' Column 9 is the transfer checkbox.
        With DataGridView1.Columns(9)
            .Width = 40
        End With
    End Sub

    Private Sub TeamMasterEdit_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

    End Sub

    Private Sub DataGridView1_CellErrorTextNeeded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellErrorTextNeededEventArgs) Handles DataGridView1.CellErrorTextNeeded

    End Sub

    ''' <summary>
    ''' Marks a row as edited (flag 1) when a visible cell changes. A row already flagged 2 keeps
    ''' that flag because only 0 is raised.
    ''' </summary>
    Private Sub DataGridView1_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged

        Dim CurX As Integer

        ' Focus() both moves focus to the grid and reports whether it could. While Load runs the
        ' form is not yet shown, so it returns False and the values written there do not flag
        ' rows.
        If Not DataGridView1.Focus Then
            Return
        End If

        ' Mono raises this event for the flag written on the new-entry row, where the flag reads
        ' back empty until the row is added, so the write would repeat without end.
        If e.ColumnIndex = 6 AndAlso DataGridView1.Rows(e.RowIndex).IsNewRow Then
            Return
        End If

        ' Hidden columns are only written from code, so they never mark a row as changed.
        If e.RowIndex < 0 OrElse Not DataGridView1.Columns(e.ColumnIndex).Visible Then
            Return
        End If

        CurX = e.RowIndex

        If DataGridView1(6, CurX).Value = 0 Then
            DataGridView1(6, CurX).Value = 1
        End If

    End Sub

    Private Sub DataGridView1_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError

        Dim myResult As Integer

        ' Any grid conversion error only shows a plain message; the return value is not used.
        myResult = MsgBox("ERROR")

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The new row lands just above the new-entry row at index PlayersNum - 1, e.g. with 3 players
    ''' it becomes row 3. Flag 2 marks it for insertion.
    ''' </summary>
    Private Sub LineAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LineAdd.Click
        DataGridView1.Rows.Add()
        PlayersNum = PlayersNum + 1
        登録数.Text = PlayersNum.ToString
        DataGridView1(6, PlayersNum - 1).Value = 2
    End Sub

    Private Sub LineDell_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LineDell.Click
        Dim HENSU As Integer = 0
        Dim CurY As Integer

        CurY = DataGridView1.CurrentCell.RowIndex

        ' Only rows below PlayersNum are removed, so the trailing new-entry row is never deleted.
        ' A deleted row simply is not re-inserted by the register step.
        If CurY <= PlayersNum - 1 Then
            DataGridView1.Rows.RemoveAt(CurY)
            PlayersNum = PlayersNum - 1
            登録数.Text = PlayersNum.ToString
        Else
            Return
        End If
    End Sub

    ''' <summary>
    ''' Registers the grid in four passes: rewrite the roster table, load the player master, set
    ''' each row's flag from it, then update or insert players. It closes the form on success.
    ''' </summary>
    Private Sub Registr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Registr.Click

        Dim cm1 As SqlCommand
        Dim cn As SqlConnection
        Dim dr2 As SqlDataReader
        Dim i As Integer
        Dim buf As String
        Dim buf2 As String
        Dim RowSu As Long
        Dim nPoint As Integer
        Dim nLast As Integer
        Dim tr As SqlTransaction

        If Not CheckInput() Then
            Return
        End If

        ' The roster table is emptied and then rebuilt from the grid, so rows removed from the
        ' grid disappear from it.
        buf = "DELETE FROM " & MasterDB

        buf2 = gConnection
        ' From here any runtime error jumps to ERRORHANDLING. If that happens before Commit,
        ' closing the connection there rolls the pending delete and inserts back together.
        On Error GoTo ERRORHANDLING

        cn = New SqlConnection(buf2)
        cm1 = New SqlCommand(buf, cn)
        cn.Open()
        If Not IsMasterTable(cn) Then
            cn.Close()
            Return
        End If
        tr = cn.BeginTransaction()
        cm1.Transaction = tr
        cm1.ExecuteNonQuery()

        ' Rows.Count - 2 is the last player row, skipping the new-entry row. An empty grid gives
        ' -1, so no rows are inserted.
        RowSu = DataGridView1.Rows.Count - 2
        For i = 0 To CInt(RowSu)
            buf = "INSERT INTO " & MasterDB
            buf = buf & "(NO,NAME,Position,Batting,Throw,移籍) "
            ' Str turns the number into text with a leading space for non-negative values, which
            ' SQL accepts.
            buf = buf & "VALUES (" & Str(DataGridView1(0, i).Value)
            buf = buf & ",@NAME"

            buf = buf & ",@Position"
            buf = buf & ",@Batting"
            buf = buf & ",@Throw"

            If DataGridView1(9, i).Value Then
                buf = buf & ", 1"
            Else
                buf = buf & ", 0"
            End If

            buf = buf & ")"
            cm1 = New SqlCommand(buf, cn, tr)
            cm1.Parameters.AddWithValue("@NAME", CStr(DataGridView1(1, i).Value) & "")
            cm1.Parameters.AddWithValue("@Position", JEhenkan(DataGridView1(2, i).Value) & "")
            cm1.Parameters.AddWithValue("@Batting", JEhenkan2(DataGridView1(3, i).Value) & "")
            cm1.Parameters.AddWithValue("@Throw", JEhenkan3(DataGridView1(4, i).Value) & "")
            cm1.ExecuteNonQuery()
        Next
        tr.Commit()
        cn.Close()


        ' Each array starts with indices 0 to 2000 and grows while the player master is read.
        Dim SQLstr(2000) As String
        Dim SQLstr2(2000) As String
        Dim SQLstr3(2000) As String
        Dim nTOURAI(2000) As Integer
        Dim nMasterNUM As Integer
        Dim strTEXT As String
        Dim flag As Boolean
        Dim PNam(2000) As String

        flag = False

        buf = "SELECT フルネーム,所属球団,所属球団２,所属球団３,登録番号 FROM 選手マスタ order by フルネーム"

        cm1 = New SqlCommand(buf, cn)
        cn.Open()
        dr2 = cm1.ExecuteReader()

        i = 0
        While dr2.Read
            ' When the index passes the upper bound, all five arrays are grown together to twice
            ' the index. For example, record 2001 grows them to an upper bound of 4002.
            If i > UBound(PNam) Then
                ReDim Preserve PNam(i * 2)
                ReDim Preserve SQLstr(i * 2)
                ReDim Preserve SQLstr2(i * 2)
                ReDim Preserve SQLstr3(i * 2)
                ReDim Preserve nTOURAI(i * 2)
            End If
            PNam(i) = dr2(0)
            SQLstr(i) = dr2(1)
            SQLstr2(i) = gNVL(dr2(2), "")
            SQLstr3(i) = gNVL(dr2(3), "")
            nTOURAI(i) = dr2(4)
            i = i + 1
        End While

        cn.Close()
        ' With an empty player master this is -1, so the name search below never matches and every
        ' row becomes an insert.
        nMasterNUM = i - 1

        ' Each grid row is matched by full name against the first master record with that name.
        For i = 0 To CInt(RowSu)

            strTEXT = DataGridView1(1, i).Value
            flag = False

            For j = 0 To nMasterNUM

                If PNam(j) = strTEXT Then

                    ' A player whose master team differs from this team, and whose transfer box is
                    ' unchecked, gets his teams shifted. The old team goes to column 7, the old
                    ' second team to column 8, and the row is flagged for update.
                    If TEAMNAME <> SQLstr(j) And DataGridView1(9, i).Value = False Then
                        DataGridView1(7, i).Value = SQLstr(j)
                        DataGridView1(8, i).Value = SQLstr2(j)
                        DataGridView1(6, i).Value = 1
                        DataGridView1(5, i).Value = nTOURAI(j)
                    Else
                        ' Otherwise previous teams 2 and 3 are written back unchanged; the row
                        ' updates only if it was edited or added (he is in the master already).
                        DataGridView1(7, i).Value = SQLstr2(j)
                        DataGridView1(8, i).Value = SQLstr3(j)
                        DataGridView1(5, i).Value = nTOURAI(j)
                        If DataGridView1(6, i).Value = 2 Then DataGridView1(6, i).Value = 1
                    End If
                    flag = True
                    Exit For

                End If

            Next
            ' No master record with this name means the row is inserted, whatever its flag was.
            If flag = False Then
                DataGridView1(6, i).Value = 2
            End If

        Next


        cn.Open()
        For i = 0 To CInt(RowSu)
            ' Every row still flagged 1 matched a master record above, so column 5 holds a
            ' registration number for the WHERE clause. These commands run outside the committed
            ' transaction.
            If DataGridView1(6, i).Value = 1 Then

                buf = "UPDATE 選手マスタ "
                buf = buf & " SET "
                buf = buf & " 守備 = @Position,"
                buf = buf & " 打撃 = @Batting,"
                buf = buf & " 送球 = @Throw,"
                buf = buf & " 背番号 = " & Str(DataGridView1(0, i).Value) & ","
                buf = buf & " 所属球団 = @Team,"
                buf = buf & " 所属球団２ = @Team2,"
                buf = buf & " 所属球団３ = @Team3"
                buf = buf & " WHERE ("
                buf = buf & " フルネーム = @FullName"
                buf = buf & " AND 登録番号 = " & DataGridView1(5, i).Value.ToString & ")"
                cm1 = New SqlCommand(buf, cn)
                cm1.Parameters.AddWithValue("@Position", JEhenkan(DataGridView1(2, i).Value) & "")
                cm1.Parameters.AddWithValue("@Batting", JEhenkan2(DataGridView1(3, i).Value) & "")
                cm1.Parameters.AddWithValue("@Throw", JEhenkan3(DataGridView1(4, i).Value) & "")
                cm1.Parameters.AddWithValue("@Team", TEAMNAME & "")
                cm1.Parameters.AddWithValue("@Team2", DataGridView1(7, i).Value & "")
                cm1.Parameters.AddWithValue("@Team3", DataGridView1(8, i).Value & "")
                cm1.Parameters.AddWithValue("@FullName", CStr(DataGridView1(1, i).Value) & "")
                cm1.ExecuteNonQuery()

            End If
        Next i
        cn.Close()

        cn.Open()
        For i = 0 To CInt(RowSu)
            If DataGridView1(6, i).Value = 2 Then
                strTEXT = DataGridView1(1, i).Value
                ' The second name is everything after the second space, or after the first if
                ' there is none. For example, "A B C D" gives "C D", "A B" gives "B", and a name
                ' without spaces stays whole.
                nPoint = InStr(strTEXT, " ")
                nLast = InStr(nPoint + 1, strTEXT, " ")
                If nLast < Len(strTEXT) And nLast > 0 Then
                    strTEXT = Mid(strTEXT, nLast + 1, Len(strTEXT) - nLast)
                Else
                    If nPoint > 0 Then
                        strTEXT = Mid(strTEXT, nPoint + 1, Len(strTEXT) - nPoint)
                    End If
                End If

                buf = "INSERT INTO 選手マスタ "
                buf = buf & "(セカンドネーム,フルネーム,守備,打撃,送球,背番号,所属球団) "
                buf = buf & "VALUES (@SecondName,"
                buf = buf & "@FullName,"
                buf = buf & "@Position,"
                buf = buf & "@Batting,"
                buf = buf & "@Throw,"
                buf = buf & Str(DataGridView1(0, i).Value) & ","
                buf = buf & "@Team)"
                cm1 = New SqlCommand(buf, cn)
                cm1.Parameters.AddWithValue("@SecondName", strTEXT & "")
                cm1.Parameters.AddWithValue("@FullName", CStr(DataGridView1(1, i).Value) & "")
                cm1.Parameters.AddWithValue("@Position", JEhenkan(DataGridView1(2, i).Value) & "")
                cm1.Parameters.AddWithValue("@Batting", JEhenkan2(DataGridView1(3, i).Value) & "")
                cm1.Parameters.AddWithValue("@Throw", JEhenkan3(DataGridView1(4, i).Value) & "")
                cm1.Parameters.AddWithValue("@Team", TEAMNAME & "")
                cm1.ExecuteNonQuery()
            End If
        Next

        cn.Close()

        Me.Close()

        Return
' Closes the connection and shows the error text. The form stays open so the user can try again.
ERRORHANDLING:

        cn.Close()
        MsgBox(Err.Description, MsgBoxStyle.OkOnly)
        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' True when MasterDB names an existing database object. The connection must already be open.
    ''' </summary>
    Private Function IsMasterTable(ByVal cn As SqlConnection) As Boolean
        Using cmd As New SqlCommand("SELECT OBJECT_ID(@Name)", cn)
            cmd.Parameters.AddWithValue("@Name", MasterDB)
            Return Not TypeOf cmd.ExecuteScalar() Is DBNull
        End Using
    End Function

    ''' <summary>
    ''' Returns False, with a message and the offending cell selected, at the first empty cell in
    ''' columns 0–4 or the first repeated number or name. An empty grid passes.
    ''' </summary>
    Private Function CheckInput() As Boolean

        Dim i As Integer
        Dim j As Integer
        Dim RowSu As Long
        Dim myResult
        Dim [char] As String
        Dim flag As Boolean
        Dim k As Integer

        RowSu = DataGridView1.Rows.Count - 2
        [char] = ""
        CheckInput = True

        For i = 0 To RowSu
            For j = 0 To 4
                ' Numeric values go through Str, which never yields an empty string. Other values
                ' are compared as strings, where a cell holding Nothing equals "" and counts as
                ' empty.
                flag = IsNumeric(DataGridView1(j, i).Value)
                If flag Then
                    [char] = Str(DataGridView1(j, i).Value)
                Else
                    [char] = DataGridView1(j, i).Value
                End If
                If [char] = "" Then
                    myResult = MsgBox("未入力のセルがあります。", MsgBoxStyle.Critical)
                    DataGridView1.CurrentCell = DataGridView1.Item(j, i)
                    CheckInput = False
                    Return CheckInput
                End If
            Next
        Next

        ' Each pair of rows is compared once, number first and then name. The later row's cell is
        ' selected, e.g. rows 0 and 3 both with number 7 select cell (0, 3).
        For i = 0 To RowSu - 1
            For j = 0 To 1
                For k = i + 1 To RowSu
                    If DataGridView1(j, i).Value = DataGridView1(j, k).Value Then
                        myResult = MsgBox("重複するデータがあります。", MsgBoxStyle.Critical)
                        DataGridView1.CurrentCell = DataGridView1.Item(j, k)
                        CheckInput = False
                        Return CheckInput
                    End If
                Next
            Next
        Next
    End Function

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click
        ' Passes the same roster table name to the AutoTeamEdit form before showing it.
        AutoTeamEdit.MasterFN = MasterDB
        AutoTeamEdit.Show()
    End Sub

    Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label3.Click
        Dim OD As New ShowHelp
        OD.WORK = "TEAMEDIT"

        OD.ShowDialog(Me)
        OD.Dispose()

    End Sub

    Private Sub DataGridView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyDown
        Dim curX As Long

        ' Back or Delete clears the current cell, except in column 0. The cleared value fires
        ' CellValueChanged, which flags the row as edited.
        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Then
            curX = DataGridView1.CurrentCell.RowIndex

            If DataGridView1.CurrentCell.ColumnIndex = 0 Then
                Return
            End If

            DataGridView1.CurrentCell.Value = ""
        End If
    End Sub

End Class
