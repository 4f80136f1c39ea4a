' Loads per-player batting data from the database into arrays indexed by player ID, and lets the
' user build formula item lists from a set of radio buttons. DataLoad reads the player master into
' these arrays, clears the counters, adds up ten result tables and passes the schedule's team
' pairs to GameCountSum. Data2Load fills the grounder, fly and tendency arrays, and DataCollection
' splits teams by league so FullToShort can map names to IDs. Radio and Weight are parallel by
' index: right-clicking a radio builds a one-item context menu whose click sets that item's
' weight. Each formula button turns the checked radios into a comma-separated mnemonic list
' through SetItemText.
Partial Public Class NewCalculation
    Inherits System.Windows.Forms.Form

    ' ******************************************************
    '
    '   Project Name : MLBDataEdit
    '   Class Name   : NewCalculation
    '   Summary      : 集計処理
    '
    ' ******************************************************
    Private Const MaxRadio As Integer = 36
    ''' <summary>
    ''' Indexes 0 to MaxRadio, so there are 37 slots; SearchRadioID, RadioText and SetItemText all
    ''' scan this full range.
    ''' </summary>
    Private Radio(MaxRadio) As RadioButton
    ''' <summary>
    ''' Parallel to Radio by index: Weight(i) is the multiplier for Radio(i), and SetItemText writes
    ''' it after the mnemonic whenever it is not exactly 1.
    ''' </summary>
    Private Weight(MaxRadio) As Decimal
    ''' <summary>
    ''' Slots 0 to 15, filled in read order by DataCollection; alTeam(i) pairs with alTeamID(i), and
    ''' nlTeam with nlTeamID the same way.
    ''' </summary>
    Private alTeam(15) As String
    Private nlTeam(15) As String
    Private alTeamID(15) As String
    Private nlTeamID(15) As String

    ' 成績集計マスタ
    Dim Player(2000) As String
    ''' <summary>
    ''' DataLoad sets this to the master row count minus one, so it counts rows and is not the
    ''' largest ID read; 750 rows give 749.
    ''' </summary>
    Dim MaxID As Integer
    Dim Team(2000) As String
    Dim Dasuu(2000) As Integer                      ' 打数
    Dim Gida(2000) As Integer
    Dim Gihi(2000) As Integer
    Dim Tokuten(2000) As Integer           ' 得点
    Dim RBI(2000) As Integer                         ' 打点
    Dim Hits(2000) As Integer                    ' ヒット
    Dim Niruida(2000) As Integer                 ' 2塁打
    Dim Sanruida(2000) As Integer               ' 3塁打
    Dim Honruida(2000) As Integer                ' ホームラン
    Dim Sansin(2000) As Integer
    Dim Tourui(2000) As Integer                    ' 盗塁
    Dim TouruiSi(2000) As Integer                   ' 盗塁死
    Dim Sikyuu(2000) As Integer                    ' 四球
    Dim GameSu(2000) As Integer                    ' ゲーム数

    ' 打撃傾向集計
    Dim Grounded(2000) As Integer                 ' ゴロ（GB）
    ''' <summary>
    ''' Like every per-player array here, this has 2001 slots and is indexed directly by the ID in
    ''' column 0 of each row, so IDs must stay within 0 to 2000.
    ''' </summary>
    Dim Flied(2000) As Integer
    Dim DoubleP(2000) As Integer          '併殺打
    Dim HitByP(2000) As Integer             '死球
    Dim Keien(2000) As Integer            '敬遠
    Dim SWI(2000) As Integer
    Dim LOK(2000) As Integer
    Dim LOB(2000) As Integer
    Dim INF(2000) As Integer

    'ゴロ・集計
    Dim GK1(2000) As Integer
    Dim GK2(2000) As Integer
    Dim GK3(2000) As Integer
    Dim GKS(2000) As Integer
    Dim GKC(2000) As Integer
    Dim GKP(2000) As Integer
    'フライ・集計
    Dim FKR(2000) As Integer          'ライト
    Dim FKC(2000) As Integer          'センターフライ
    Dim FKL(2000) As Integer          'レフト

    ''' <summary>
    ''' Handoff value: ContextMenuStrip1_Click copies it into Weight once the InputNumber dialog
    ''' closes, so whatever it holds at that moment becomes the weight.
    ''' </summary>
    Friend DataWeight As Decimal

    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents ItemA_a As System.Windows.Forms.TextBox
    Friend WithEvents ItemA_s As System.Windows.Forms.TextBox
    Friend WithEvents ItemB_a As System.Windows.Forms.TextBox
    Friend WithEvents ItemB_s As System.Windows.Forms.TextBox
    Friend WithEvents ItemC_a As System.Windows.Forms.TextBox
    Friend WithEvents ItemC_s As System.Windows.Forms.TextBox
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Label12 As System.Windows.Forms.Label

    ' ******************************************************
    '
    '   Function     : ContextMenuStrip1_Click
    '   Argment      : sender  As Object
    '                  e  As System.EventArgs
    '   ReturnValue  : なし
    '   Summary      : メニュークリック
    '
    ' ******************************************************
    Private Sub ContextMenuStrip1_Click(sender As Object, e As System.EventArgs) Handles ContextMenuStrip1.Click
        Dim ChangeDIC As InputNumber
        Dim Tmp As String
        Dim TmpID As Integer

        ' The menu's only item was built by SetRadiTips as the radio text, a full-width colon and
        ' a label; the text before the colon is the radio's display text.
        Tmp = sender.items.item(0).text
        Tmp = Mid(Tmp, 1, InStr(Tmp, "：") - 1)
        ' SearchRadioID matches on Text, not Name, which is why the display text is recovered
        ' above.
        TmpID = SearchRadioID(Tmp)
        ' Weights can be changed only for checked items; a right-click on an unchecked radio opens
        ' the menu, but clicking it does nothing.
        If Radio(TmpID).Checked Then
            ChangeDIC = New InputNumber
            ChangeDIC.Turget = Tmp
            ' ShowDialog is modal, so the next line runs only after the dialog has closed and
            ' DataWeight can be read.
            ChangeDIC.ShowDialog(Me)
            Weight(TmpID) = DataWeight
            ChangeDIC.Dispose()
        End If
    End Sub

    ' ******************************************************
    '
    '   Function     : RadioText
    '   Argment      : val  As String
    '   ReturnValue  : String
    '   Summary      : ラジオボタン名→表示テキストに変換
    '
    ' ******************************************************
    Private Function RadioText(ByVal val As String) As String
        ' Returns the Text of the first radio whose Name equals val; when none matches, the
        ' initial value is returned.
        Dim Tmp As String = 0
        Dim i As Integer

        For i = 0 To MaxRadio
            If val = Radio(i).Name Then
                Tmp = Radio(i).Text
                Exit For
            End If
        Next
        RadioText = Tmp
    End Function

    ' ******************************************************
    '
    '   Function     : SearchRadioID
    '   Argment      : val  As String
    '   ReturnValue  : Integer
    '   Summary      : 表示テキスト→ラジオボタンNoに変換
    '
    ' ******************************************************
    Private Function SearchRadioID(ByVal val As String) As Integer
        ' Returns the index of the first radio whose Text equals val; with no match the function's
        ' default result, 0, is returned.
        Dim i As Integer
        For i = 0 To MaxRadio
            If val = Radio(i).Text Then
                SearchRadioID = i
                Exit For
            End If
        Next
    End Function

    ''' <summary>
    ''' Left click flips Checked itself, so the radios act as independent toggles rather than a
    ''' single choice.
    ''' </summary>
    Private Sub SetRadiTips(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim Name As String
        Dim X As Integer
        Dim y As Integer

        If e.Button = Windows.Forms.MouseButtons.Left Then
            If sender.checked = False Then
                sender.checked = True
            Else
                sender.checked = False
            End If
        Else
            If e.Button = Windows.Forms.MouseButtons.Right Then
                ' MousePosition is in screen coordinates, as ContextMenuStrip.Show(x, y) expects;
                ' the 5-pixel offset puts the menu just right of the cursor.
                X = MousePosition.X + 5
                y = MousePosition.Y
                Name = RadioText(sender.name)
                ' Removing item 0 before adding keeps the menu at exactly one item, which
                ' ContextMenuStrip1_Click reads back; the menu must already hold one item or
                ' RemoveAt fails.
                ContextMenuStrip1.Items.RemoveAt(0)
                ContextMenuStrip1.Items.Add(Name & "：ウェイトの設定")
                ContextMenuStrip1.Show(X, y)
            End If
        End If

    End Sub

    ' ******************************************************
    '
    '   Function     : GetNumonic
    '   Argment      : val  As String
    '   ReturnValue  : String
    '   Summary      : 括弧内の略号を取得
    '
    ' ******************************************************
    Private Function GetNumonic(ByVal val As String) As String
        Dim Start As Integer
        Dim EndP As Integer
        Dim Tmp As String

        Tmp = ""
        ' Only ASCII parentheses are found, and only the first "(" and the first ")".
        Start = InStr(val, "(")
        EndP = InStr(val, ")")
        If Start = 0 Or EndP = 0 Then
        Else
            ' For "Hits(H)", Start is 5 and EndP is 7, so Mid takes 7 - 5 - 1 = 1 character from
            ' position 6, giving "H".
            Tmp = Mid(val, Start + 1, EndP - Start - 1)
        End If
        GetNumonic = Tmp
    End Function

    ' ******************************************************
    '
    '   Function     : TextBox7_MouseHover
    '   Argment      : なし
    '   ReturnValue  : なし
    '   Summary      : マウスホバー
    '
    ' ******************************************************
    Private Sub TextBox7_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox7.MouseHover
        ' Hovering over either TextBox7 or Label12 flips Label12's visibility, so each hover shows
        ' it or hides it in turn.
        If Label12.Visible = True Then
            Label12.Visible = False
        Else
            Label12.Visible = True
        End If
    End Sub

    Private Sub Label12_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label12.MouseHover
        If Label12.Visible = True Then
            Label12.Visible = False
        Else
            Label12.Visible = True
        End If
    End Sub

    ' ******************************************************
    '
    '   Function     : Button3_Click
    '   Argment      : sender  As System.Object
    '                  e  As System.EventArgs) Handles Button3.Click
    '   ReturnValue  : なし
    '   Summary      : 数式1（分子）セット
    '
    ' ******************************************************
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim Tmp As String

        ' Each formula button uses the same pattern: if no radio is checked, SetItemText returns
        ' an empty string and the box keeps its current text.
        Tmp = SetItemText()
        If Len(Tmp) = 0 Then
        Else
            ItemA_a.Text = Tmp
        End If
    End Sub

    ' ******************************************************
    '
    '   Function     : Button4_Click
    '   Argment      : sender  As System.Object
    '                  e  As System.EventArgs) Handles Button4.Click
    '   ReturnValue  : なし
    '   Summary      : 数式1（分母）セット
    '
    ' ******************************************************
    Private Sub Button4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim Tmp As String

        ' Same pattern for the denominator box of the first formula.
        Tmp = SetItemText()
        If Len(Tmp) = 0 Then
        Else
            ItemA_s.Text = Tmp
        End If
    End Sub

    ' ******************************************************
    '
    '   Function     : Button6_Click
    '   Argment      : sender  As System.Object
    '                  e  As System.EventArgs) Handles Button6.Click
    '   ReturnValue  : なし
    '   Summary      : 数式2（分子）セット
    '
    ' ******************************************************
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim Tmp As String

        ' Same pattern, writing the second formula's numerator box.
        Tmp = SetItemText()
        If Len(Tmp) = 0 Then
        Else
            ItemB_a.Text = Tmp
        End If
    End Sub

    ' ******************************************************
    '
    '   Function     : Button5_Click
    '   Argment      : sender  As System.Object
    '                  e  As System.EventArgs) Handles Button5.Click
    '   ReturnValue  : なし
    '   Summary      : 数式2（分母）セット
    '
    ' ******************************************************
    Private Sub Button5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim Tmp As String

        ' Same pattern, writing the second formula's denominator box.
        Tmp = SetItemText()
        If Len(Tmp) = 0 Then
        Else
            ItemB_s.Text = Tmp
        End If
    End Sub

    ' ******************************************************
    '
    '   Function     : Button8_Click
    '   Argment      : sender  As System.Object
    '                  e  As System.EventArgs) Handles Button8.Click
    '   ReturnValue  : なし
    '   Summary      : 数式3（分子）セット
    '
    ' ******************************************************
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Dim Tmp As String

        ' Same pattern, writing the third formula's numerator box.
        Tmp = SetItemText()
        If Len(Tmp) = 0 Then
        Else
            ItemC_a.Text = Tmp
        End If
    End Sub

    ' ******************************************************
    '
    '   Function     : Button7_Click
    '   Argment      : sender  As System.Object
    '                  e  As System.EventArgs) Handles Button7.Click
    '   ReturnValue  : なし
    '   Summary      : 数式3（分母）セット
    '
    ' ******************************************************
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Dim Tmp As String

        ' Same pattern, writing the third formula's denominator box.
        Tmp = SetItemText()
        If Len(Tmp) = 0 Then
        Else
            ItemC_s.Text = Tmp
        End If
    End Sub

    ' ******************************************************
    '
    '   Function     : Button12_Click
    '   Argment      : sender  As System.Object
    '                  e  As System.EventArgs) Handles Button12.Click
    '   ReturnValue  : なし
    '   Summary      : 数式4（分子）セット
    '
    ' ******************************************************
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        Dim Tmp As String

        ' Same pattern, writing the fourth formula's numerator box.
        Tmp = SetItemText()
        If Len(Tmp) = 0 Then
        Else
            ItemD_a.Text = Tmp
        End If
    End Sub

    ' ******************************************************
    '
    '   Function     : Button11_Click
    '   Argment      : sender  As System.Object
    '                  e  As System.EventArgs) Handles Button11.Click
    '   ReturnValue  : なし
    '   Summary      : 数式4（分母）セット
    '
    ' ******************************************************
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        Dim Tmp As String
        ' Same pattern, writing the fourth formula's denominator box.
        Tmp = SetItemText()
        If Len(Tmp) = 0 Then
        Else
            ItemD_s.Text = Tmp
        End If
    End Sub

    ' ******************************************************
    '
    '   Function     : Button9_Click
    '   Argment      : sender  As System.Object
    '                  e  As System.EventArgs) Handles Button9.Click
    '   ReturnValue  : なし
    '   Summary      : クリア
    '
    ' ******************************************************
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        ' Clears both boxes of all four formulas; the radio selections and weights are left as
        ' they are.
        ItemA_a.Text = ""
        ItemA_s.Text = ""
        ItemB_a.Text = ""
        ItemB_s.Text = ""
        ItemC_a.Text = ""
        ItemC_s.Text = ""
        ItemD_a.Text = ""
        ItemD_s.Text = ""
    End Sub

    ' ******************************************************
    '
    '   Function     : SetItemText
    '   Argment      : なし
    '   ReturnValue  : String
    '   Summary      : 項目のセット
    '
    ' ******************************************************
    Private Function SetItemText() As String
        Dim Tmp As String
        Dim Tmp2 As String
        Dim i As Integer

        Tmp = ""
        Tmp2 = ""
        ' Checked items are listed in index order, not click order.
        For i = 0 To MaxRadio
            If Radio(i).Checked = True Then
                Tmp2 = Tmp2 & GetNumonic(Radio(i).Text)
                ' Example: a checked "Hits(H)" with weight 1 and a checked "Runs(R)" with weight 2
                ' become "H," and then "R*2,".
                If Weight(i) <> 1 Then
                    Tmp2 = Tmp2 & "*" & Weight(i).ToString
                End If
                Tmp2 = Tmp2 & ","
            End If
        Next
        ' Drops the trailing comma, so the example above gives "H,R*2"; with nothing checked the
        ' string stays empty.
        If Len(Tmp2) > 0 Then
            Tmp2 = Mid(Tmp2, 1, Len(Tmp2) - 1)
        End If
        Tmp = Tmp2
        SetItemText = Tmp
    End Function

    ' ******************************************************
    '
    '   Function     : dataGridCreat
    '   Argment      : なし
    '   ReturnValue  : なし
    '   Summary      : データグリッドビューの設定
    '
    ' ******************************************************
    Private Sub dataGridCreat()
        Dim column As System.Windows.Forms.DataGridViewColumn

        ' Column order sets the indexes used below: 0 rank, 1 batter, 2 team, 3 data value.
        DataGridView1.Columns.Add("RK", "順")
        DataGridView1.Columns.Add("Player", "    打者")
        DataGridView1.Columns.Add("Team", "Team")
        DataGridView1.Columns.Add("data", "Data")

        column = DataGridView1.Columns.Item(0)
        column.Width = 25
        ' Freezing the rank and batter columns keeps them in view while the grid scrolls sideways.
        column.Frozen = True
        column.DefaultCellStyle.Alignment() = DataGridViewContentAlignment.MiddleRight
        column = DataGridView1.Columns.Item(1)
        column.Width = 100
        column.Frozen = True
        column = DataGridView1.Columns.Item(2)
        column.Width = 50
        column.DefaultCellStyle.Alignment() = DataGridViewContentAlignment.MiddleCenter
        column = DataGridView1.Columns.Item(3)
        column.Width = 45
        column.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
    End Sub

    Private Sub RemoveColumns()
        Dim endCol As Integer
        Dim cols As Integer

        cols = DataGridView1.Columns.Count
        endCol = cols - 1
        ' Removing from the last index down means each index passed to RemoveAt still exists after
        ' the previous removal.
        While (endCol >= 0)
            DataGridView1.Columns.RemoveAt(endCol)
            endCol -= 1
        End While
    End Sub

    Private Sub DataLoad()
        Dim SQL As String
        Dim MySQLValue As String
        Dim ID As Integer
        Dim Turn As Integer
        Dim sqlCmd As SqlClient.SqlCommand
        Dim MyConnection As SqlClient.SqlConnection
        Dim MyReader1 As SqlClient.SqlDataReader
        Dim MyConnectionString As String
        Dim dasuucntFlag As Integer
        Dim i As Integer
        Dim Km() As String
        Dim Km2() As String
        Dim tenNum As Integer
        Dim TenNumStr As String

        '現在の登録人数(0Start)を求める
        SQL = "SELECT * FROM 成績集計マスタ"
        MyConnectionString = gConnection
        MyConnection = New SqlClient.SqlConnection(MyConnectionString)
        Try
        sqlCmd = New SqlClient.SqlCommand(SQL, MyConnection)
        MyConnection.Open()
        ' Progress bar starts at 1 and steps once for each master row and each result row read.
        MyReader1 = sqlCmd.ExecuteReader()
        MainMenu.pBar1.Value = 1
        Turn = 0
        While MyReader1.Read()
            ' Column 0 is the player ID and is used directly as the array index, so every ID must
            ' fall within 0 to 2000.
            ID = MyReader1.Item(0)
            Player(ID) = MyReader1.Item(1)
            GameSu(ID) = MyReader1.Item(2)
            dasuucntFlag = MyReader1.Item(3)
            Team(ID) = MyReader1.Item(4)
            For i = 5 To 10
                MySQLValue = gNVL(MyReader1.Item(i), "")
            Next
            Turn = Turn + 1
            MainMenu.pBar1.PerformStep()
        End While
        MyReader1.Close()
        MaxID = Turn - 1
        ' Counters are cleared after the master is read and before the ten tables are added in;
        ' without this, loading again would add onto the previous totals.
        DataClear()
        For Turn = 0 To 9
            ' Str puts a leading space before non-negative numbers, so Trim is needed to form
            ' table names such as 成績集計結果3.
            TenNumStr = Trim(Str(Turn))
            SQL = "SELECT * FROM 成績集計結果" & TenNumStr
            sqlCmd = New SqlClient.SqlCommand(SQL, MyConnection)
            MyReader1 = sqlCmd.ExecuteReader()

            While MyReader1.Read()
                ID = MyReader1.Item(0)
                ' Values are added rather than assigned, so a player ID that appears in several of
                ' the ten tables ends up with the sum across all of them.
                Dasuu(ID) = Dasuu(ID) + MyReader1.Item(1)
                Gida(ID) = Gida(ID) + MyReader1.Item(2)
                Gihi(ID) = Gihi(ID) + MyReader1.Item(3)
                Tokuten(ID) = Tokuten(ID) + MyReader1.Item(4)
                RBI(ID) = RBI(ID) + MyReader1.Item(5)
                Hits(ID) = Hits(ID) + MyReader1.Item(6)
                Niruida(ID) = Niruida(ID) + MyReader1.Item(7)
                Sanruida(ID) = Sanruida(ID) + MyReader1.Item(8)
                Honruida(ID) = Honruida(ID) + MyReader1.Item(9)
                Sansin(ID) = Sansin(ID) + MyReader1.Item(10)
                Tourui(ID) = Tourui(ID) + MyReader1.Item(11)
                TouruiSi(ID) = TouruiSi(ID) + MyReader1.Item(12)
                Sikyuu(ID) = Sikyuu(ID) + MyReader1.Item(13)
                Grounded(ID) = Grounded(ID) + MyReader1.Item(14)
                Flied(ID) = Flied(ID) + MyReader1.Item(15)
                DoubleP(ID) = DoubleP(ID) + MyReader1.Item(16)
                HitByP(ID) = HitByP(ID) + MyReader1.Item(17)
                Keien(ID) = Keien(ID) + MyReader1.Item(18)

                MainMenu.pBar1.PerformStep()
            End While
            MyReader1.Close()

        Next
        ' The connection is closed and then reopened for the schedule query; closing also releases
        ' the earlier readers' hold on it.
        MyConnection.Close()
        ' Room for 2501 schedule rows, indexes 0 to 2500; Km holds the visiting team and Km2 the
        ' home team of the same row.
        ReDim Km(2500)
        ReDim Km2(2500)

        SQL = "SELECT 先攻Team,後攻Team FROM 試合日程"
        sqlCmd = New SqlClient.SqlCommand(SQL, MyConnection)
        MyConnection.Open()
        MyReader1 = sqlCmd.ExecuteReader()
        Turn = 0
        While MyReader1.Read()
            Km(Turn) = MyReader1.Item(0)
            Km2(Turn) = MyReader1.Item(1)
            Turn = Turn + 1
        End While
        ' GameCountSum receives the last filled index, not a count; 162 schedule rows give 161.
        tenNum = Turn - 1
        GameCountSum(Km, Km2, tenNum)
        Erase Km
        Erase Km2
        Finally
            ' Runs on every exit path, including after an exception from any query, so the
            ' connection is not left open.
            MyConnection.Close()
        End Try
    End Sub

    Private Sub DataClear()
        Dim I As Integer
        ' Covers the same 0 to 2000 range as the arrays; the player, team and game-count arrays
        ' and the Data2Load arrays are not touched here.
        For I = 0 To 2000
            Dasuu(I) = 0                      ' 打数
            Gida(I) = 0
            Gihi(I) = 0
            Tokuten(I) = 0            ' 得点
            RBI(I) = 0                        ' 打点
            Hits(I) = 0                       ' ヒット
            Niruida(I) = 0                     ' 2塁打
            Sanruida(I) = 0               ' 3塁打
            Honruida(I) = 0                   ' ホームラン
            Sansin(I) = 0
            Tourui(I) = 0                     ' 盗塁
            TouruiSi(I) = 0                   ' 盗塁死
            Sikyuu(I) = 0                     ' 四球

            ' 打撃傾向集計
            Grounded(I) = 0                 ' ゴロ
            Flied(I) = 0
            DoubleP(I) = 0          '併殺打
            HitByP(I) = 0          '死球
            Keien(I) = 0          '敬遠
        Next
    End Sub

    Private Sub Data2Load()
        ' Any runtime error jumps to ErrorHandler, which closes whatever was opened and shows the
        ' error text instead of raising it further.
        On Error GoTo ErrorHandler
        Dim MyConnection As SqlClient.SqlConnection
        Dim sqlCmd As SqlClient.SqlCommand
        Dim MyConnectionString As String
        Dim SQL As String
        Dim MyReader As SqlClient.SqlDataReader
        Dim I As Integer
        Dim ID As Integer
        Dim tmp As Integer


        MyConnectionString = gConnection
        MyConnection = New SqlClient.SqlConnection(MyConnectionString)
        SQL = "SELECT * FROM  打撃傾向集計"
        MyConnection.Open()
        sqlCmd = New SqlClient.SqlCommand(SQL, MyConnection)
        MyReader = sqlCmd.ExecuteReader()

        While MyReader.Read()
            ' Unlike DataLoad, values here are assigned rather than added, so loading again
            ' replaces the values for each ID read.
            ID = MyReader.Item(0)
            GK1(ID) = MyReader.Item(1)
            GK2(ID) = MyReader.Item(2)
            ' Column 3 goes to GKS and column 4 to GK3, so the column order differs from the field
            ' declaration order.
            GKS(ID) = MyReader.Item(3)
            GK3(ID) = MyReader.Item(4)
            GKC(ID) = MyReader.Item(5)
            GKP(ID) = MyReader.Item(6)
            FKR(ID) = MyReader.Item(7)
            FKC(ID) = MyReader.Item(8)
            FKL(ID) = MyReader.Item(9)
            tmp = MyReader.Item(10)
            tmp = MyReader.Item(11)
            tmp = MyReader.Item(12)
            tmp = MyReader.Item(13)
            tmp = MyReader.Item(14)
            tmp = MyReader.Item(15)
            ' Columns 16 to 19 fill the four tendency arrays; the columns read into tmp are not
            ' kept.
            SWI(ID) = MyReader.Item(16)
            LOK(ID) = MyReader.Item(17)
            LOB(ID) = MyReader.Item(18)
            INF(ID) = MyReader.Item(19)
            tmp = MyReader.Item(20)
            tmp = MyReader.Item(21)
            tmp = MyReader.Item(22)
            tmp = MyReader.Item(23)
            tmp = MyReader.Item(24)
            tmp = MyReader.Item(25)
            tmp = MyReader.Item(26)
            tmp = MyReader.Item(27)
            tmp = MyReader.Item(28)
        End While
        MyReader.Close()
        MyConnection.Close()
        Exit Sub
ErrorHandler:
        ' Either object may still be Nothing if the error came before it was created, hence the
        ' checks before Close.
        If MyReader IsNot Nothing Then MyReader.Close()
        If MyConnection IsNot Nothing Then MyConnection.Close()
        MsgBox(Err.Description)

    End Sub

    Private Sub DataCollection()
        Dim i As Integer
        Dim j As Integer
        Dim tmp As Integer
        Dim sqlCmd As SqlClient.SqlCommand
        Dim MyConnection As SqlClient.SqlConnection
        Dim MyReader As SqlClient.SqlDataReader
        Dim MyConnectionString As String
        Dim SQL As String

        SQL = ""

        MyConnection = New SqlClient.SqlConnection(gConnection)
        SQL = "SELECT TeamName,League,TeamID FROM 球団マスタ"
        sqlCmd = New SqlClient.SqlCommand(SQL, MyConnection)
        MyConnection.Open()
        MyReader = sqlCmd.ExecuteReader()
        i = 0
        j = 0
        tmp = 0

        While MyReader.Read()
            ' Only the exact value "AL" goes to the AL arrays; any other League value, including
            ' NL, goes to the NL arrays.
            If MyReader.Item(1) = "AL" Then
                alTeam(i) = MyReader.Item(0)
                alTeamID(i) = MyReader.Item(2)
                ' i and j count separately, so each league can hold at most 16 teams, indexes 0 to
                ' 15.
                i = i + 1
            Else
                nlTeam(j) = MyReader.Item(0)
                nlTeamID(j) = MyReader.Item(2)
                j = j + 1
            End If
            tmp = tmp + 1
        End While

        MyReader.Close()
        MyConnection.Close()
    End Sub

    Private Function FullToShort(ByVal val As String) As String
        Dim i As Integer
        Dim Tmp As String

        ' Starting from val means a name with no match is returned unchanged.
        Tmp = val
        For i = 0 To 15
            ' At each index the AL name is checked before the NL name, and the first match ends
            ' the search.
            If val = alTeam(i) Then
                Tmp = alTeamID(i)
                Exit For
            End If
            If val = nlTeam(i) Then
                Tmp = nlTeamID(i)
                Exit For
            End If
        Next
        FullToShort = Tmp
    End Function


End Class
