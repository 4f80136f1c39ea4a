' Lists scheduled games from the 試合日程 table in a grid, optionally filtered to one team, so the
' user can pick a game and hand its details to the GameDataEdit form. On load the form builds the
' grid columns, loads the games, and then reads the 球団マスタ table into AL and NL arrays that fill
' the team combo. The combo shows team IDs. FullName turns the chosen ID into the team name that
' the game query matches. SearchDate is shared by the usedDate property, the masked date box and
' DataLoad.
Imports System.Data.Sql
Imports System.Data.SqlClient

Public Class DejaInputCheck

    ''' <summary>
    ''' Filled by DataCollection from 球団マスタ.TeamID and read by CreatTeamCombo and FullName. Slots
    ''' never filled stay Nothing, which VB string comparison treats as equal to "".
    ''' </summary>
    Dim alTeamID(30) As String
    Dim nlTeamID(30) As String
    ''' <summary>
    ''' Team names that match the ID arrays index for index, so alTeam(i) names alTeamID(i).
    ''' </summary>
    Dim alTeam(16) As String
    Dim nlTeam(16) As String
    Dim SearchDate As String
    ''' <summary>
    ''' Set by the caller before showing the form. Only the value "DataInput" makes Button1 copy the
    ''' chosen row into GameDataEdit.
    ''' </summary>
    Friend WORK As String = ""

    ''' <summary>
    ''' A caller can set this before the form loads to choose the start date. If it is left empty,
    ''' Load sets it to one month before today.
    ''' </summary>
    Public Property usedDate() As String
        Get
            Return SearchDate
        End Get
        Set(ByVal Value As String)
            SearchDate = Value
        End Set
    End Property

    ''' <summary>
    ''' The order of calls matters here. DataLoad runs before DataCollection and CreatTeamCombo, so
    ''' the combo is still empty and the first listing has no team filter.
    ''' </summary>
    Private Sub DejaInputCheck_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '＊＊＊　カラムヘッダー作成　＊＊＊
        DataGridView1.Columns.Add("No", "No")
        DataGridView1.Columns.Add("Hizuke", "日付")
        DataGridView1.Columns.Add("sakiTeam", "先攻")
        DataGridView1.Columns.Add("sakiTen", "得点")
        DataGridView1.Columns.Add("atoTen", "得点")
        DataGridView1.Columns.Add("atoTeam", "後攻")
        DataGridView1.Columns.Add("ID", "ID")
        DataGridView1.Columns.Add("球場", "球場")
        DataGridView1.Columns.Add("start", "start")
        DataGridView1.Columns.Add("end", "end")
        DataGridView1.Columns.Add("ID", "ID")

        With DataGridView1.Columns(0)
            .Width = 25
        End With
        With DataGridView1.Columns(1)
            .Width = 80
        End With
        With DataGridView1.Columns(2)
            .Width = 95
        End With
        With DataGridView1.Columns(3)
            .Width = 25
        End With
        With DataGridView1.Columns(4)
            .Width = 25
        End With
        With DataGridView1.Columns(5)
            .Width = 95
        End With
        ' Columns 6 to 10 are hidden. They hold the game ID, stadium, start ID, end ID and
        ' schedule ID that Button1 reads back by column index.
        With DataGridView1.Columns(6)
            .Width = 50
            .Visible = False
        End With
        With DataGridView1.Columns(7)
            .Width = 50
            .Visible = False
        End With
        With DataGridView1.Columns(8)
            .Width = 30
            .Visible = False
        End With
        With DataGridView1.Columns(9)
            .Width = 30
            .Visible = False
        End With
        With DataGridView1.Columns(10)
            .Width = 30
            .Visible = False
        End With

        If SearchDate = "" Then
            SearchDate = Format(DateAdd(DateInterval.Month, -1, Now), "yyyy/MM/dd")
        End If

        DataLoad()                      ' データグリッドにデータ表示

        ' Assigning the text raises TextChanged, which writes the same value back through
        ' usedDate.
        MaskedTextBox1.Text = SearchDate

        DataCollection()                ' チームデータ取得

        CreatTeamCombo()                ' チームコンボ表示

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim r As Integer

        ' The row of the current cell decides which game is returned.
        r = DataGridView1.CurrentCell.RowIndex

        If r = 0 Then
            Me.Close()
        End If

        ' Copies the visible date and the two team columns plus the hidden ID columns from the
        ' chosen row. The column indexes here must match the order set in DataLoad.
        If WORK = "DataInput" Then
            GameDataEdit.GameDay = DataGridView1(1, r).Value
            GameDataEdit.ShiaiID = DataGridView1(6, r).Value
            GameDataEdit.Stadium = DataGridView1(7, r).Value
            GameDataEdit.SENKOU = DataGridView1(2, r).Value
            GameDataEdit.KOUKOU = DataGridView1(5, r).Value
            GameDataEdit.StartID = DataGridView1(8, r).Value
            GameDataEdit.EndID = DataGridView1(9, r).Value
            GameDataEdit.NitteiID = DataGridView1(10, r).Value
        End If

        Me.Close()
    End Sub

    '＊＊＊　データグリッドにデータ表示　＊＊＊＊＊＊＊＊＊＊＊＊
    Private Sub DataLoad()

        Dim EraseCount As Integer       ' 行削除用
        Dim strSQL As String
        Dim strConnection As String

        Dim pHIZUKE(3000) As String     ' 試合日付
        Dim pCHm(3000) As String     ' チームマスタ位置
        Dim pCid(3000) As String     ' チームID位置
        Dim pSENten(3000) As Integer     ' 先攻得点位置
        Dim pBANten(3000) As Integer     ' 後攻得点位置
        Dim pGameID() As String       ' 試合日程ID位置

        Dim pKaiID(3000) As Integer       ' 開始ＩＤ位置
        Dim pShuID(3000) As Integer       ' 終了ＩＤ位置
        Dim pNitID() As String        ' ID位置
        Dim pNitteiID() As String

        Dim myTeamName As String          ' 作業用
        Dim i As Integer

        Dim strHIZUKE() As String
        Dim strBAN() As String

        Dim r As Integer
        Dim pTenjiID As Integer

        r = 0
        myTeamName = Team_cmb.SelectedItem

        ' Rows.Count minus one leaves out the new-row placeholder at the end. Removing from the
        ' highest index down keeps the lower indexes valid while rows are deleted.
        EraseCount = DataGridView1.Rows.Count - 1
        If EraseCount > 0 Then
            For i = EraseCount - 1 To 0 Step -1
                DataGridView1.Rows.RemoveAt(i)
            Next
        End If


        strSQL = "SELECT 日付,先攻Team,後攻Team,先攻得点,後攻得点,試合ＩＤ,球場, "
        strSQL = strSQL & "開始ＩＤ,終了ＩＤ,ＩＤ FROM 試合日程 "

        strSQL = strSQL & " WHERE 日付 >= @SearchDate"

        ' The team filter is added only when the combo text is not blank. The " " item, once
        ' trimmed, gives the full list again.
        If Trim(Team_cmb.Text) <> "" Then
            strSQL = strSQL & " AND (先攻Team = @TeamName"
            strSQL = strSQL & " OR 後攻Team = @TeamName)"
        End If

        strSQL = strSQL & " order by 日付"

        strConnection = gConnection

        Dim objConnection As New SqlConnection(strConnection)
        Dim objCommand As New SqlCommand(strSQL, objConnection)
        objCommand.Parameters.AddWithValue("@SearchDate", SearchDate)
        If Trim(Team_cmb.Text) <> "" Then
            ' The combo holds a team ID, and FullName maps it to the name stored in the 先攻Team and
            ' 後攻Team columns. An unknown ID becomes "", so no game matches.
            objCommand.Parameters.AddWithValue("@TeamName", FullName(myTeamName))
        End If
        objConnection.Open()
        Dim objDataReader As SqlDataReader = Nothing
        Try

        objDataReader = objCommand.ExecuteReader()

        ' r counts the rows read and is the next free index in every array.
        r = 0
        ' These three arrays start with indexes 0 to 2500. All arrays are enlarged in the read loop
        ' when more games are read.
        ReDim pGameID(2500)
        ReDim pNitID(2500)
        ReDim pNitteiID(2500)

        Do While objDataReader.Read()
            ' All ten arrays grow together to twice the current count. For example, when r reaches
            ' 2501 (past the upper bound 2500) each array is resized to 5002, and the next growth
            ' happens at r = 5003.
            If r > UBound(pGameID) Then
                ReDim Preserve pHIZUKE(r * 2), pCHm(r * 2), pCid(r * 2), pSENten(r * 2), pBANten(r * 2), pGameID(r * 2), pNitID(r * 2), pKaiID(r * 2), pShuID(r * 2), pNitteiID(r * 2)
            End If
            ' Reader indexes follow the SELECT order. pCHm gets 先攻Team and pCid gets 後攻Team.
            pHIZUKE(r) = objDataReader(0)
            pCHm(r) = objDataReader(1)
            pCid(r) = objDataReader(2)
            pSENten(r) = objDataReader(3)
            pBANten(r) = objDataReader(4)
            pGameID(r) = objDataReader(5)
            pNitID(r) = objDataReader(6)

            pKaiID(r) = objDataReader(7)
            pShuID(r) = objDataReader(8)
            pNitteiID(r) = objDataReader(9)
            r += 1

        Loop

        ' With no rows read this is -1, so the fill loop below does not run and the grid stays
        ' empty.
        pTenjiID = r - 1

        For r = 0 To pTenjiID
            DataGridView1.Rows.Add()

            ' Column 0 shows a 1-based row number, so the first game shows 1.
            DataGridView1(0, r).Value = r + 1
            DataGridView1(1, r).Value = pHIZUKE(r)
            DataGridView1(2, r).Value = pCHm(r)
            DataGridView1(3, r).Value = pSENten(r)
            DataGridView1(4, r).Value = pBANten(r)
            DataGridView1(5, r).Value = pCid(r)

            DataGridView1(6, r).Value = pGameID(r)
            DataGridView1(7, r).Value = pNitID(r)

            DataGridView1(8, r).Value = pKaiID(r)
            DataGridView1(9, r).Value = pShuID(r)
            DataGridView1(10, r).Value = pNitteiID(r)

        Next


        Finally
            ' The Finally block closes the reader and connection even if reading or filling the
            ' grid throws.
            If objDataReader IsNot Nothing Then objDataReader.Close()
            objConnection.Close()
        End Try

        strHIZUKE = Nothing
        strBAN = Nothing


    End Sub

    ' ＊＊＊　表示ボタン押下　＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        DataLoad()

    End Sub


    ' ＊＊＊　マスク(日付）　＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊
    Private Sub MaskedTextBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MaskedTextBox1.Enter
    End Sub

    Private Sub MaskedTextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MaskedTextBox1.TextChanged
        ' An unfilled mask is skipped so a blank entry keeps the previous SearchDate. Partly
        ' filled text is still passed on. Mono's text keeps the prompts ("____/__/__" before the
        ' designer sets the space prompt, then "    /  /  "), so they are read as trailing spaces.
        If RTrim(Replace(MaskedTextBox1.Text, "_", " ")) = "    /  /" Then
            Exit Sub
        ElseIf MaskedTextBox1.Text = vbNullString Then
            Exit Sub
        End If

        ' Only stores the date. The grid does not change until Button2 calls DataLoad again.
        usedDate = MaskedTextBox1.Text

    End Sub

    ' ＊＊＊「全チーム」コンボ表示　＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊
    Private Sub CreatTeamCombo()
        Dim i As Integer

        ' The blank first entry lets the user clear the team filter.
        Team_cmb.Items.Add(" ")

        ' Adds AL IDs until the first unfilled slot, then NL IDs the same way.
        For i = 0 To 16
            If alTeamID(i) = "" Then            'AL足りなくて12球団のとき
                Exit For
            End If
            Team_cmb.Items.Add(alTeamID(i))
        Next i

        For i = 0 To 16
            If nlTeamID(i) = "" Then
                Exit For
            End If
            Team_cmb.Items.Add(nlTeamID(i))
        Next i

    End Sub

    ' ＊＊＊　チームData取得　＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊
    Private Sub DataCollection()
        Dim sqlSelect As String
        Dim SenDate As String
        Dim PlNo As Integer
        Dim TeamNo As Integer
        Dim ToTeamNo As Integer
        Dim r As Integer
        Dim objDataReader As SqlDataReader

        ' パラメーター取得＆表示

        SenDate = ""

        '***********************************
        'データリーダー準備
        Dim objConnection As New SqlConnection(gConnection)

        ' Rows are split on League. "AL" goes to the AL arrays and any other value goes to the NL
        ' arrays, each filled in reader order.
        sqlSelect = "SELECT TeamName,League,TeamID FROM 球団マスタ"

        Dim objCommand As New SqlCommand(sqlSelect, objConnection)
        objConnection.Open()

        Try
        objDataReader = objCommand.ExecuteReader()
        TeamNo = 0
        PlNo = 0
        ToTeamNo = 0

        Do While objDataReader.Read()
            If objDataReader(1) = "AL" Then
                alTeam(TeamNo) = objDataReader(0)
                alTeamID(TeamNo) = objDataReader(2)
                TeamNo = TeamNo + 1
            Else
                nlTeam(PlNo) = objDataReader(0)
                nlTeamID(PlNo) = objDataReader(2)
                PlNo = PlNo + 1
            End If

            ToTeamNo = ToTeamNo + 1 'チーム数

        Loop
        Finally
            If objDataReader IsNot Nothing Then objDataReader.Close()
            objConnection.Close()
        End Try
        Exit Sub

    End Sub

    ' ＊＊＊「Team_cmb」選択　＊＊＊＊＊＊＊＊＊＊＊＊＊
    Private Sub Team_cmb_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Team_cmb.TextChanged
        Dim flg As Boolean = False
        Dim CmbCount As Integer
        Dim i As Integer
        Dim myTeam As String

        CmbCount = Team_cmb.Items.Count

        ' An empty combo means no filter, so it is left alone.
        If Team_cmb.Text = "" Then
            Exit Sub
        End If

        myTeam = Team_cmb.Text

        ' Text typed into the combo is kept only if it exactly matches an existing item. Otherwise
        ' it is cleared below, so DataLoad never filters on a free-typed value.
        For i = 0 To CmbCount - 1
            If Team_cmb.Items(i) = myTeam Then
                flg = True
                Exit For
            End If
        Next

        If flg = True Then
            Exit Sub
        End If

        Team_cmb.Text = ""

    End Sub

    ''' <summary>
    ''' Searches the AL IDs first and then the NL IDs, and returns the name at the matching index.
    ''' An empty or unmatched ID returns "".
    ''' </summary>
    Private Function FullName(ByVal tID As String) As String
        Dim i As Integer
        FullName = ""

        If tID = "" Then
            Exit Function
        End If


        'チーム名をIDから見つける
        For i = 0 To 16
            If tID = alTeamID(i) Then
                FullName = alTeam(i)
                Exit Function
            End If
        Next

        For i = 0 To 16

            If tID = nlTeamID(i) Then
                FullName = nlTeam(i)
                Exit For
            End If
        Next

    End Function

    ''' <summary>
    ''' Closes without copying anything to GameDataEdit.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Team_cmb_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Team_cmb.SelectedIndexChanged

    End Sub
End Class
