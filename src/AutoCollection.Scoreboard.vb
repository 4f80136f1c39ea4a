' Drives a form that loads a results page in an embedded browser and scrapes each game's teams,
' scores and two linked page addresses from the page HTML into parallel arrays, then lists them in
' a checkbox grid. The DocumentCompleted handler copies each loaded page's body into the shared
' wHtml string, which the search and game-list handlers then parse, and PROGRESS gates the
' game-list button. After games are checked, DoSelect walks the checked rows in order, opening
' each game's box page and then its play page. ReturnHome resets the selection and reallocates the
' play-data arrays for a new round.
Imports System.Data.SqlClient
Imports Microsoft.Office.Interop

Partial Public Class AutoCollection
    Inherits System.Windows.Forms.Form

    ' SARUせいせき(Ver2)用プログラム 2008/04/15
    ' AutoCollection 2008/10/20

    ' 機能 : 得た情報のスコアボード準備

    ' 該当する試合の一覧を取りだす
    Private Sub AutoCollection_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' 球場の取得
        TheStadium()
        ' The stadium list is read from the database before the first navigation, and PROGRESS
        ' starts as COMPLETE so the game-list button is usable at once. Button7 stays disabled
        ' until DoSelect reaches a play page.
        WebBrowser1.Navigate(HomeUrl)
        TsukiHi.Text = ""
        Button7.Enabled = False
        PROGRESS = "COMPLETE"

    End Sub

    ' 今日の試合データHTMLを取得
    Private Sub WebBrowser1_DocumentCompleted( _
            ByVal sender As Object, _
            ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) _
            Handles WebBrowser1.DocumentCompleted
        ' Every navigation overwrites wHtml, including the waits inside the search and DoSelect,
        ' so the parsers read the page loaded last. Setting COMPLETE here releases the game-list
        ' button after the search handler left it BUSY.
        wHtml = WebBrowser1.Document.Body.InnerHtml.ToString
        PROGRESS = "COMPLETE"
    End Sub

    ' 確認用

    ' 検索ボタン
    Private Sub Kensaku_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Kensaku.Click
        Dim inp As String
        Dim ip As Integer
        Dim buff As String
        Dim db1 As Integer
        Dim db2 As Integer
        Dim i As Integer
        Dim j As Integer
        Dim ret As Object

        ' Visits each listed game's play page in turn and reports every occurrence of the typed
        ' text. There are at most 21 games, and the loop stops at the first empty away-team slot.
        ' The DoEvents loop waits until the browser finishes, so wHtml holds that game's page.
        If TextBox1.Text = "" Then Exit Sub
        buff = TextBox1.Text
        ip = 1
        For i = 0 To 20
            If sakiTeam(i) = "" Then Exit For
            WebBrowser1.Navigate(PlayUrl(i))
            Do Until WebBrowser1.ReadyState = WebBrowserReadyState.Complete
                System.Windows.Forms.Application.DoEvents()
            Loop
            ip = InStr(ip, wHtml, buff, CompareMethod.Binary)
            j = 0
            Do While ip < Len(wHtml) And ip > 1
                If ip > 1 Then
                    db1 = InStrRev(wHtml, ">", ip, CompareMethod.Binary)
                    db2 = InStr(ip, wHtml, "<", CompareMethod.Binary)
                    ' The text shown is the whole text node around the match. For example, a match
                    ' at 1200 with the previous ">" at 1190 and the next "<" at 1215 gives
                    ' Mid(wHtml, 1191, 24).
                    inp = Mid(wHtml, db1 + 1, db2 - db1 - 1)
                    ret = MsgBox(inp, 1, sakiTeam(i) & "-" & atoTeam(i) & "   " & Str(j))
                    ' Exit For leaves the outer loop, so Cancel ends the search for all remaining
                    ' games.
                    If ret = vbCancel Then Exit For
                    ' Searching resumes from the end of the text node, so the same node is not
                    ' reported twice.
                    ip = db2
                    ip = InStr(ip, wHtml, buff, CompareMethod.Binary)
                End If
                j = j + 1
            Loop
            ip = 1
        Next
        TextBox1.Text = ""
        ' With PROGRESS at BUSY and wHtml empty, the game-list button stays blocked until the home
        ' page finishes loading and DocumentCompleted restores COMPLETE.
        PROGRESS = "BUSY"
        wHtml = ""
        WebBrowser1.Navigate(HomeUrl)

    End Sub

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click
        WebBrowser1.GoBack()
    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click
        WebBrowser1.GoForward()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim ret As Object

        ' 実行中 OR 終了時の呼び出しはNG
        If DataGridView2.Rows.Count > 40 Then
            ' Confirmation is asked only when the second grid holds more than 40 rows; otherwise
            ' the form closes at once.
            ret = MsgBox("現在の試合データを削除しますか？", vbYesNo)
            If ret = vbNo Then Exit Sub
        End If
        Close()
    End Sub

    Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label3.Click
        Dim inp As String
        inp = WebBrowser1.Url.ToString
        ' The last eight characters of the current address become the TsukiHi text.
        inp = Microsoft.VisualBasic.Right(inp, 8)
        TsukiHi.Text = inp

    End Sub

    Private Sub TheStadium()
        Dim sql As String
        Dim sqlCmd As SqlCommand
        Dim strConn As String
        Dim sqlConn As SqlConnection
        Dim rReader As SqlDataReader
        Dim ip As Integer

        '  読み込みSQL文を設定
        sql = "SELECT Stadium FROM 球場 "
        ' Stadiums is filled from index 0 with the first column of each row, in the order the
        ' reader returns them.
        strConn = gConnection
        sqlConn = New SqlConnection(strConn)
        sqlCmd = New SqlCommand(sql, sqlConn)
        sqlConn.Open()
        rReader = sqlCmd.ExecuteReader
        ip = 0
        Do While rReader.Read
            Stadiums(ip) = rReader(0)
            ip += 1
        Loop
        sqlConn.Close()
    End Sub

    ' 今日の試合データの取得ボタン
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim buf As String
        Dim ip As Integer
        Dim pos As Integer
        Dim db1 As Integer
        Dim db2 As Integer
        Dim i As Integer
        Dim j As Integer
        Dim ret As Boolean

        ip = 1
        i = 0
        ' 未完了の場合は実行しない
        If PROGRESS = "COMPLETE" Then
            ' Only one run at a time: the flag stays BUSY until a page load completes or
            ' ReturnHome resets it.
            PROGRESS = "BUSY"
        Else
            Exit Sub
        End If
        ' ReDim empties the away-team names, which every loop below treats as the end-of-list
        ' marker. The other arrays are overwritten slot by slot.
        ReDim sakiTeam(21)
        SelectGameIndex = -1
        SelectGameCount = 0

        If wHtml = "" Then
        Else
            db1 = InStr(wHtml, "g_date", CompareMethod.Binary)
            ' Eight characters are copied, starting nine past the g_date marker; a marker at 100
            ' gives characters 109 to 116.
            buf = Mid(wHtml, db1 + 9, 8)
            TsukiHi.Text = buf
            pos = InStr(wHtml, "gameContainer", CompareMethod.Binary)
            ' Tittle部分のスキップ
            ip = pos
            ret = True
            ' Each pass reads one game: two teamLine markers give the away and home names, then
            ' come the run totals and the box-page link. ret stays True only when the game has its
            ' own play link and no postponement marker. Only then does i advance; otherwise the
            ' slot is cleared and reused.
            Do While pos > 0
                ret = True
                ' 先攻チーム名を、データのある間だけ取得
                pos = InStr(ip, wHtml, "teamLine", CompareMethod.Binary)
                If pos = 0 Then Exit Do
                ip = pos + 17
                j = InStr(pos, wHtml, "postpone", CompareMethod.Binary)
                Dim k As Integer
                k = InStrRev(wHtml, "Postpone", pos, CompareMethod.Binary)
                ' A capitalised Postpone within the 50 characters before the away marker marks the
                ' game as not played.
                If k > pos - 50 Then
                    ret = False
                End If
                ' ip sits 17 characters past the marker, and the name is the text between the
                ' first ">" after that point and the next "<".
                db1 = InStr(ip, wHtml, ">", CompareMethod.Binary)
                db2 = InStr(db1 + 1, wHtml, "<", CompareMethod.Binary)
                sakiTeam(i) = Mid(wHtml, db1 + 1, db2 - db1 - 1)

                ' 後攻チーム名を取得
                pos = InStr(ip, wHtml, "teamLine", CompareMethod.Binary)
                If pos = 0 Then Exit Do
                ip = pos + 17
                db1 = InStr(ip, wHtml, ">", CompareMethod.Binary)
                db2 = InStr(db1 + 1, wHtml, "<", CompareMethod.Binary)
                atoTeam(i) = Mid(wHtml, db1 + 1, db2 - db1 - 1)
                ' 先攻得点を取得
                pos = InStr(ip, wHtml, "awayRunsTotal", CompareMethod.Binary)
                ip = pos
                db1 = InStr(ip, wHtml, ">", CompareMethod.Binary)
                db2 = InStr(db1 + 1, wHtml, "<", CompareMethod.Binary)
                sakiTen(i) = Mid(wHtml, db1 + 1, db2 - db1 - 1)
                ' 後攻得点を取得
                pos = InStr(ip, wHtml, "homeRunsTotal", CompareMethod.Binary)
                ip = pos
                db1 = InStr(ip, wHtml, ">", CompareMethod.Binary)
                db2 = InStr(db1 + 1, wHtml, "<", CompareMethod.Binary)
                atoTen(i) = Mid(wHtml, db1 + 1, db2 - db1 - 1)

                ' スコアボードのURL
                pos = InStr(ip, wHtml, "boxscore", CompareMethod.Binary)
                ' Without a box-page link the names are cleared and pos is 0, so the loop ends.
                If pos > 0 Then
                    ' スコアボードURLの取得（完成）
                    db1 = InStrRev(wHtml, "<", pos, CompareMethod.Binary)
                    db2 = InStr(pos, wHtml, ">", CompareMethod.Binary)
                    BoxUrl(i) = CheckEspn(Mid(wHtml, db1 + 1, db2 - db1 - 1))

                    ' プレーバイプレーURL（入れば試合前ではない）
                    pos = InStr(ip, wHtml, "playbyplay", CompareMethod.Binary)
                    ' The game is rejected in three cases: no play link is found, the first play
                    ' link lies beyond the next teamLine marker and so belongs to a later game, or
                    ' a lowercase postpone marker falls between the away marker and the end of the
                    ' box-page tag.
                    If pos = 0 Then
                        ret = False
                    End If
                    Dim nx As Integer
                    nx = InStr(ip, wHtml, "teamLine", CompareMethod.Binary)
                    If nx > 0 And pos > nx Then
                        ret = False
                    End If
                    If j < db2 And j > 0 Then
                        ret = False
                    End If

                    ' イベント中止、延期判定
                    If pos > 0 And ret = True Then
                        db1 = InStrRev(wHtml, "<", pos, CompareMethod.Binary)
                        db2 = InStr(pos, wHtml, ">", CompareMethod.Binary)
                        PlayUrl(i) = CheckEspn(Mid(wHtml, db1 + 1, db2 - db1 - 1))

                        ' データ格納
                        i = i + 1
                    Else
                        ' Clearing the away name hides this slot from the grid. Setting pos to 1
                        ' keeps the loop going past a postponed game, while a missing play link
                        ' leaves pos at 0 and ends it.
                        sakiTeam(i) = ""
                        If j < db2 And j > 0 Then
                            pos = 1
                        End If
                    End If
                Else
                    '  postponeの場合
                    sakiTeam(i) = ""
                    atoTeam(i) = ""
                End If
            Loop

            ' Rows are added in slot order until the first empty away name, so grid row i matches
            ' array slot i, which the other buttons rely on.
            MakeGrid()
            For i = 0 To 20
                If sakiTeam(i) <> "" And i < 21 Then
                    DataGridView1.Rows.Add()
                    DataGridView1(1, i).Value = sakiTeam(i)
                    DataGridView1(2, i).Value = atoTeam(i)
                    DataGridView1(3, i).Value = sakiTen(i)
                    DataGridView1(4, i).Value = atoTen(i)

                Else
                    Exit For
                End If
            Next
            ' Clearing wHtml means a second press without a new page load has nothing to parse.
            wHtml = ""
        End If
    End Sub

    Private Sub MakeGrid()
        ' Set properties of each column
        If DataGridView1.Columns.Count > 0 Then
            ' Rows are removed from the end down to index 0, leaving the row at index Count - 1 in
            ' place.
            For i As Integer = DataGridView1.Rows.Count - 2 To 0 Step -1
                DataGridView1.Rows.RemoveAt(i)
            Next
        Else
            ' A text column named check only fixes the position and is then swapped for a checkbox
            ' column. The checkbox is named after the text column is removed, so the names never
            ' clash.
            DataGridView1.Columns.Add("check", "")
            DataGridView1.Columns.Add("sakiTeam", "先攻")
            DataGridView1.Columns.Add("atoTeam", "後攻")
            DataGridView1.Columns.Add("sakiTen", "得点")
            DataGridView1.Columns.Add("atoTen", "得点")
            Dim checkColum As New DataGridViewCheckBoxColumn
            'チェックボックス列を挿入する
            DataGridView1.Columns.Insert(DataGridView1.Columns("check").Index, checkColum)
            '「check」列を削除する
            DataGridView1.Columns.Remove("check")
            '「check」列に名前とヘッダ名を設定する
            checkColum.Name = "check"
            checkColum.HeaderText = "v"
        End If

        ' Only column 0, the checkbox, is editable; team names and scores are read-only.
        Dim CheckC As DataGridViewColumn = DataGridView1.Columns(0)
        CheckC.Width = 25
        CheckC.ReadOnly = False

        Dim column1 As DataGridViewColumn = DataGridView1.Columns(1)
        column1.Width = 85
        column1.ReadOnly = True

        Dim column2 As DataGridViewColumn = DataGridView1.Columns(2)
        column2.Width = 85
        column2.ReadOnly = True

        Dim column3 As DataGridViewColumn = DataGridView1.Columns(3)
        column3.Width = 30
        column3.ReadOnly = True

        Dim column4 As DataGridViewColumn = DataGridView1.Columns(4)
        column4.Width = 30
        column4.ReadOnly = True

    End Sub

    Public Function CheckEspn(ByVal val As String) As String
        Dim ret As String
        Dim ip As Integer

        ret = val
        ' Input with no double quote is returned unchanged. Otherwise the first quoted value is
        ' appended to a fixed site prefix, so href="/x/y" yields the prefix followed by /x/y.
        If InStr(val, """", CompareMethod.Binary) = 0 Then
        Else
            ip = InStr(val, """", CompareMethod.Binary)
            ret = "http://sports.espn.go.com" & Mid(val, ip + 1, InStr(ip + 1, val, """", CompareMethod.Binary) - ip - 1)
        End If
        Return ret
    End Function

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' 全チェック
        Dim i As Integer
        ' Sets the checkbox of each listed game, stopping at the first empty away-team slot.
        For i = 0 To 20
            If sakiTeam(i) = "" Then Exit For
            DataGridView1(0, i).Value = True
        Next

    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ' 全クリア
        Dim i As Integer
        ' Same bounds as the check-all button, but clears the boxes instead.
        For i = 0 To 20
            If sakiTeam(i) = "" Then Exit For
            DataGridView1(0, i).Value = False
        Next

    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        ReturnHome()
    End Sub

    Private Sub ReturnHome()
        ' チェックを外す
        Dim i As Integer
        ' Bounded by the grid's row count, this clears both the cell and the cached CheckValue.
        For i = 0 To 20
            If i > DataGridView1.Rows.Count - 1 Then Exit For
            DataGridView1(0, i).Value = False
            CheckValue(i) = False
        Next

        ' コントロール解放
        Button4.Enabled = True
        Button3.Enabled = True
        DataGridView1.Columns(0).ReadOnly = False

        ' ゲーム列の削除
        If DataGridView2.Rows.Count > 1 Then
            For i = DataGridView2.Rows.Count - 2 To 0 Step -1
                DataGridView2.Rows.RemoveAt(i)
            Next
        End If
        ' ReDim without Preserve discards all collected play data. rTest and rLnID get 301 slots,
        ' the other arrays 201, and DataCounts restarts at 0.
        ReDim rTest(300)                     ' 試合数
        ReDim rLnID(300)
        ReDim DataNo(200)
        ReDim Attack(200)
        ReDim Round(200)
        ReDim Dajun(200)
        ReDim Batter(200)
        ReDim Batting(200)
        ReDim Result(200)
        ReDim Direct(200)
        ReDim Steal(200)
        ReDim Death(200)
        ReDim Daten(200)
        ReDim Tokuten(200)
        ReDim Ichirui(200)
        ReDim Nirui(200)
        ReDim Sanrui(200)
        ReDim OutCount(200)
        ReDim Defens(200)
        ReDim Pitcher(200)
        DataCounts = 0

        PROGRESS = "COMPLETE"
        ' An index of -1 makes the next DoSelect start scanning at row 0.
        SelectGameIndex = -1
        SelectGameCount = 0
        Button7.Enabled = False
    End Sub
    ' 選試合について読みたいの呼び出し
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim i As Integer
        Dim c As Integer
        Dim ret
        c = 0
        ' A checkbox cell that was never touched holds Nothing, which CBool turns into False.
        For i = 0 To 20
            If sakiTeam(i) = "" Then Exit For
            ' チェックンになっているのかな？
            CheckValue(i) = CBool(DataGridView1(0, i).Value)
            If CheckValue(i) = True Then c = c + 1
        Next
        If c = 0 Then ' 何も選択されていない
        Else
            ' Once games are chosen, the grid and both list buttons stay locked until ReturnHome
            ' releases them. The answer to the prompt is kept in AutoSaveMode.
            SelectGameCount = c
            DataGridView1.Columns(0).ReadOnly = True
            Button4.Enabled = False
            Button3.Enabled = False
            GameName.Text = "第1試合"
            ret = MsgBox("DataCheckがＯＫなら、問い合わせなしで保存してもいいですか？", vbYesNo)
            If ret = vbYes Then
                AutoSaveMode = True
            Else
                AutoSaveMode = False
            End If

            ' スコアボードを開く
            DoSelect()
        End If

    End Sub

    ' 今日、選択された試合テキストデータをつくる
    Private Sub DoSelect()
        Dim i As Integer

        ' The scan starts one row after the last game handled, so each call moves on to the next
        ' checked game.
        For i = SelectGameIndex + 1 To DataGridView1.Rows.Count - 1
            If CheckValue(i) = True Then
                PlayTeams.Text = sakiTeam(i) + " - " + atoTeam(i)
                Senkou = sakiTeam(i)
                Koukou = atoTeam(i)
                WebBrowser1.Navigate(BoxUrl(i))
                SelectGameIndex = i
                DataGridView1.CurrentCell = DataGridView1(0, i)
                Do Until WebBrowser1.ReadyState = WebBrowserReadyState.Complete
                    System.Windows.Forms.Application.DoEvents()
                Loop

                ' The box page must yield a non-empty stadium before the play page is opened. An
                ' empty result skips the row, and SelectGameIndex has already advanced past it.
                Stadium.Text = GetStadium()

                If Stadium.Text <> "" Then
                    WebBrowser1.Navigate(PlayUrl(i))
                    Do Until WebBrowser1.ReadyState = WebBrowserReadyState.Complete
                        System.Windows.Forms.Application.DoEvents()
                    Loop

                    ' Button7 becomes usable only here, and Exit For limits each call to one game.
                    Button7.Enabled = True
                    GetPlayData()
                    Exit For
                End If
            End If
        Next

    End Sub

End Class
