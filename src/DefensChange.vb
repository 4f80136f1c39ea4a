''' <summary>
''' Lets the user change the fielding assignments of the current lineup. Each of the ten positions,
''' including designated hitter and pitcher, has one player label, one position combo and one
''' batting-slot box. The caller fills DefensMan, PlayLine and LineIndex before the form loads, and
''' Load shows each fielder and finds his batting slot by searching the current entries of PlayLine.
''' Clicking a player label opens a DaidaSet dialog with a copy of the lineup; a chosen name
''' replaces the label and unlocks that label's slot box. The confirm button validates with
''' CheckInput, writes each position and name into InputData's LineDefs and PlayLine at the chosen
''' slot, and sets InputData.DefensMan.Result to "OK", while the cancel button sets it to "NG".
''' </summary>
Public Class DefensChange
    ''' <summary>
    ''' The Load handler reads the fielding names and KoutaiDialog passes TeamDB to the dialog, so
    ''' these fields must be set before the form is shown.
    ''' </summary>
    Friend DefensMan As DefensMen

    Friend Structure DefensMen
        Friend First As String
        Friend Second As String
        Friend Third As String
        Friend ShortStop As String
        Friend Right As String
        Friend Center As String
        Friend Left As String
        Friend Catcher As String
        Friend Pitcher As String
        Friend DeHitter As String
        Friend Result As String
        Friend TeamDB As String
        Friend JobName As String
    End Structure

    ''' <summary>
    ''' Nine batting rows by nine columns. For row r, column LineIndex(r) holds the player now in
    ''' that slot, and lower columns hold earlier players in it.
    ''' </summary>
    Friend PlayLine(2 + 6, 8) As String
    ''' <summary>
    ''' Each value must stay within 0 to 8, because DajunSearch and KoutaiDialog use it as a column
    ''' index into PlayLine.
    ''' </summary>
    Friend LineIndex(2 + 6) As Integer

    '代打審判用のプロパティ定義
    Friend DaidaName As String
    Friend DaidaDefens As String

    Private Sub DefensChange_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Each slot box shows the one-based batting row. A fielder who is not found gives -1 + 1,
        ' so the box shows "0", which CheckInput later rejects.
        FirstMan.Text = DefensMan.First
        FirstCombo.Text = "１塁"
        TextBox1.Text = DajunSearch(DefensMan.First) + 1
        SecondMan.Text = DefensMan.Second
        SecondCombo.Text = "２塁"
        TextBox2.Text = DajunSearch(DefensMan.Second) + 1
        ThirdMan.Text = DefensMan.Third
        ThirdCombo.Text = "３塁"
        TextBox3.Text = DajunSearch(DefensMan.Third) + 1
        ShortMan.Text = DefensMan.ShortStop
        ShortCombo.Text = "遊撃"
        TextBox4.Text = DajunSearch(DefensMan.ShortStop) + 1
        LeftMan.Text = DefensMan.Left
        LeftCombo.Text = "左翼"
        TextBox5.Text = DajunSearch(DefensMan.Left) + 1
        CenterMan.Text = DefensMan.Center
        CenterCombo.Text = "中堅"
        TextBox6.Text = DajunSearch(DefensMan.Center) + 1
        RightMan.Text = DefensMan.Right
        RightCombo.Text = "右翼"
        TextBox7.Text = DajunSearch(DefensMan.Right) + 1
        CatcherMan.Text = DefensMan.Catcher
        CatcherCombo.Text = "捕手"
        TextBox8.Text = DajunSearch(DefensMan.Catcher) + 1
        DHMan.Text = DefensMan.DeHitter
        DHCombo.Text = "指名"
        ' The DH and the pitcher may be outside the batting order, so their boxes are filled only
        ' when the player is found. Otherwise the box keeps its text, and Button2 and CheckInput
        ' treat an empty box as blank.
        If DajunSearch(DefensMan.DeHitter) >= 0 Then
            TextBox10.Text = DajunSearch(DefensMan.DeHitter) + 1
        End If
        PitcherMan.Text = DefensMan.Pitcher
        PitcherCombo.Text = "投手"
        If DajunSearch(DefensMan.Pitcher) >= 0 Then
            TextBox9.Text = DajunSearch(DefensMan.Pitcher) + 1
        End If
        ' The slot boxes stay locked until a substitute is picked for that position, so unchanged
        ' players keep the slots that were found for them.
        TextBox1.Enabled = False
        TextBox2.Enabled = False
        TextBox3.Enabled = False
        TextBox4.Enabled = False
        TextBox5.Enabled = False
        TextBox6.Enabled = False
        TextBox7.Enabled = False
        TextBox8.Enabled = False
        TextBox9.Enabled = False
        TextBox10.Enabled = False
    End Sub
    ''' <summary>
    ''' Scans all nine rows and compares val only with each row's current entry; if several rows
    ''' match, the last one wins. For example, if val is the current entry of row 3 only, the result
    ''' is 3 and Load shows slot 4.
    ''' </summary>
    Private Function DajunSearch(ByVal val As String) As Integer
        Dim n As Integer
        Dim ret As Integer

        ret = -1
        For n = 0 To 2 + 6
            If val = PlayLine(n, LineIndex(n)) Then
                ret = n
            End If
        Next
        Return ret
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' This is the cancel path, and it writes the result into InputData's DefensMan rather than
        ' into this form's DefensMan.
        InputData.DefensMan.Result = "NG"
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim JobData As InputData

        ' Stops before any write, so a rejected entry leaves InputData unchanged.
        If CheckInput() = False Then
            MsgBox("選手・守備に重複があります。", vbCritical)
            Exit Sub
        End If

        JobData = InputData
        ' The slot text is converted implicitly, so slot "4" writes index 3. CheckInput has
        ' already made sure these eight boxes hold numbers from 1 to 9.
        JobData.LineDefs(TextBox1.Text - 1) = FirstCombo.Text
        JobData.PlayLine(TextBox1.Text - 1) = FirstMan.Text
        JobData.LineDefs(TextBox2.Text - 1) = SecondCombo.Text
        JobData.PlayLine(TextBox2.Text - 1) = SecondMan.Text
        JobData.LineDefs(TextBox3.Text - 1) = ThirdCombo.Text
        JobData.PlayLine(TextBox3.Text - 1) = ThirdMan.Text
        JobData.LineDefs(TextBox4.Text - 1) = ShortCombo.Text
        JobData.PlayLine(TextBox4.Text - 1) = ShortMan.Text
        JobData.LineDefs(TextBox7.Text - 1) = RightCombo.Text
        JobData.PlayLine(TextBox7.Text - 1) = RightMan.Text
        JobData.LineDefs(TextBox6.Text - 1) = CenterCombo.Text
        JobData.PlayLine(TextBox6.Text - 1) = CenterMan.Text
        JobData.LineDefs(TextBox5.Text - 1) = LeftCombo.Text
        JobData.PlayLine(TextBox5.Text - 1) = LeftMan.Text
        JobData.LineDefs(TextBox8.Text - 1) = CatcherCombo.Text
        JobData.PlayLine(TextBox8.Text - 1) = CatcherMan.Text

        ' A blank DH or pitcher slot sends that entry to index 9, the place after the nine batting
        ' slots, instead of to a batting slot. The pitcher write runs after the DH write.
        If TextBox10.Text <> "" Then
            JobData.LineDefs(TextBox10.Text - 1) = DHCombo.Text
            JobData.PlayLine(TextBox10.Text - 1) = DHMan.Text
        Else
            JobData.LineDefs(9) = DHCombo.Text
            JobData.PlayLine(9) = DHMan.Text
        End If

        If TextBox9.Text <> "" Then
            JobData.LineDefs(TextBox9.Text - 1) = PitcherCombo.Text
            JobData.PlayLine(TextBox9.Text - 1) = PitcherMan.Text
        Else
            JobData.LineDefs(9) = PitcherCombo.Text
            JobData.PlayLine(9) = PitcherMan.Text
        End If

        JobData = Nothing
        InputData.DefensMan.Result = "OK"
        Me.Close()
    End Sub
    Private Function CheckInput() As Boolean
        Dim positions() As String
        Dim players() As String
        Dim slots() As Integer
        Dim ret As Boolean = True
        Dim cnt1 As Integer
        Dim cnt2 As Integer

        ' The three arrays line up by index, one entry per position, so the pair (i, j) compares
        ' the same two positions in all three arrays.
        positions = New String() {FirstCombo.Text, SecondCombo.Text, ThirdCombo.Text, ShortCombo.Text, LeftCombo.Text, CenterCombo.Text, RightCombo.Text, CatcherCombo.Text, DHCombo.Text, PitcherCombo.Text}
        players = New String() {FirstMan.Text, SecondMan.Text, ThirdMan.Text, ShortMan.Text, LeftMan.Text, CenterMan.Text, RightMan.Text, CatcherMan.Text, DHMan.Text, PitcherMan.Text}
        ' Indexes 8 and 9 here come from TextBox9 and TextBox10, while positions and players hold DH
        ' at 8 and pitcher at 9. A blank slot gets 99 or 98, which differ from each other and from
        ' 0 to 8, so a blank never counts as a duplicate. Slot text that is not a number from 1
        ' to 9 fails the check.
        slots = New Integer() {SlotIndex(TextBox1.Text), SlotIndex(TextBox2.Text), SlotIndex(TextBox3.Text), SlotIndex(TextBox4.Text), SlotIndex(TextBox5.Text), SlotIndex(TextBox6.Text), SlotIndex(TextBox7.Text), SlotIndex(TextBox8.Text), 99, 98}
        If TextBox9.Text = "" Then
            slots(8) = 99
        Else
            slots(8) = SlotIndex(TextBox9.Text)
        End If
        If TextBox10.Text = "" Then
            slots(9) = 98
        Else
            slots(9) = SlotIndex(TextBox10.Text)
        End If
        ' Any slot outside 1 to 9 fails the whole check, including the "0" that Load shows for a
        ' fielder who was not found.
        For cnt1 = 0 To 9
            If slots(cnt1) < 0 Then
                ret = False
            End If
        Next

        ' Compares every pair once. A shared position name, player name or slot fails the check
        ' unless the earlier position's text is "投手". Exit For leaves only the inner loop, but ret
        ' is already False by then.
        For cnt1 = 0 To 8
            For cnt2 = cnt1 + 1 To 9
                If positions(cnt1) = positions(cnt2) Or players(cnt1) = players(cnt2) Or slots(cnt1) = slots(cnt2) Then
                    If positions(cnt1) <> "投手" Then
                        ret = False
                        Exit For
                    End If
                End If
            Next
        Next
        CheckInput = ret
    End Function

    ''' <summary>
    ''' Maps slot text "1" to "9" onto indexes 0 to 8, so "7" gives 6. Anything else, such as "",
    ''' "0", "10" or "abc", returns -1.
    ''' </summary>
    Private Function SlotIndex(ByVal txt As String) As Integer
        Dim v As Integer
        If Integer.TryParse(txt, v) AndAlso v >= 1 AndAlso v <= 9 Then
            Return v - 1
        End If
        Return -1
    End Function

    ''' <summary>
    ''' Each label handler follows the same steps: it opens the dialog, and only if a name came back
    ''' does it replace the label and unlock the slot box so the new player's slot can be entered.
    ''' </summary>
    Private Sub FirstMan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FirstMan.Click
        Call KoutaiDialog()
        If DaidaName <> "" Then
            FirstMan.Text = DaidaName
            TextBox1.Enabled = True
        End If
    End Sub

    Private Sub SecondMan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SecondMan.Click
        Call KoutaiDialog()
        If DaidaName <> "" Then
            SecondMan.Text = DaidaName
            TextBox2.Enabled = True
        End If
    End Sub

    Private Sub ThirdMan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ThirdMan.Click
        Call KoutaiDialog()
        If DaidaName <> "" Then
            ThirdMan.Text = DaidaName
            TextBox3.Enabled = True
        End If
    End Sub

    Private Sub ShortMan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShortMan.Click
        Call KoutaiDialog()
        If DaidaName <> "" Then
            ShortMan.Text = DaidaName
            TextBox4.Enabled = True
        End If
    End Sub

    Private Sub LeftMan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LeftMan.Click
        Call KoutaiDialog()
        If DaidaName <> "" Then
            LeftMan.Text = DaidaName
            TextBox5.Enabled = True
        End If
    End Sub

    Private Sub CenterMan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CenterMan.Click
        Call KoutaiDialog()
        If DaidaName <> "" Then
            CenterMan.Text = DaidaName
            TextBox6.Enabled = True
        End If
    End Sub

    Private Sub RightMan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RightMan.Click
        Call KoutaiDialog()
        If DaidaName <> "" Then
            RightMan.Text = DaidaName
            TextBox7.Enabled = True
        End If
    End Sub

    Private Sub CatcherMan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CatcherMan.Click
        Call KoutaiDialog()
        If DaidaName <> "" Then
            CatcherMan.Text = DaidaName
            TextBox8.Enabled = True
        End If
    End Sub

    Private Sub PitcherMan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PitcherMan.Click
        Call KoutaiDialog()
        If DaidaName <> "" Then
            PitcherMan.Text = DaidaName
            TextBox9.Enabled = True
        End If
    End Sub

    Private Sub DHMan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DHMan.Click
        Call KoutaiDialog()
        If DaidaName <> "" Then
            DHMan.Text = DaidaName
            TextBox10.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Gives DaidaSet the team database, the job name and a copy of each row's columns up to its
    ''' current index. It clears the previous pick, shows the dialog modally, and then reads the
    ''' picked name and position from PN and DF. An empty PN means nothing was picked, which the
    ''' click handlers check.
    ''' </summary>
    Private Sub KoutaiDialog()
        Dim DbForm As New DaidaSet
        Dim r As Integer
        Dim c As Integer

        DbForm.Team_DB = DefensMan.TeamDB

        '現在の出場選手リストをDaidaSetに渡す
        For r = 0 To 2 + 6
            DbForm.LineIndex(r) = LineIndex(r)
            For c = 0 To LineIndex(r)
                DbForm.PlayLine(r, c) = PlayLine(r, c)
            Next
        Next

        '処理名設定
        DbForm.JobName = "守備交代"

        '選手名、守備位置情報ﾘｾｯﾄ
        DaidaName = ""
        DaidaDefens = ""

        DbForm.ShowDialog(Me)

        '代打選手名、守備位置取得/設定
        DaidaName = DbForm.PN
        DaidaDefens = DbForm.DF

        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
        ' after PN and DF have been read.
        DbForm.Dispose()
    End Sub
    ''' <summary>
    ''' Exposes DaidaName to code outside the form for reading and writing, and Daida_D does the
    ''' same for DaidaDefens.
    ''' </summary>
    Public Property Daida_N() As String
        Get
            Return DaidaName
        End Get
        Set(ByVal value As String)
            DaidaName = value
        End Set
    End Property
    Public Property Daida_D() As String
        Get
            Return DaidaDefens
        End Get
        Set(ByVal value As String)
            DaidaDefens = value
        End Set
    End Property
End Class
