' Saves one parsed game from the play-by-play grid DataGridView2 to SQL Server. It also checks the
' grid's totals and lets the user insert, delete or clear grid cells. TableWrite asks for
' confirmation unless AutoSaveMode is set, checks the lineup and reserves a new block of row IDs
' from the highest stored ID. It stops if the schedule already has this game, otherwise it writes
' every grid row plus one schedule row in a single transaction. It then moves to the next selected
' game or home. The row buttons keep column 0 numbered 1..DataCounts, and TableWrite adds that
' number to the ID block base.
Imports System.Data.SqlClient

Partial Public Class AutoCollection
    Inherits System.Windows.Forms.Form

    '検算数字・先攻

    '検算数字・後攻

    Private Sub TableWrite()                                            '保存

        ' With fewer than 10 grid rows the method returns without saving or any message.
        If DataGridView2.Rows.Count < 10 Then
            Exit Sub
        End If
        '新しい試合ＩＤの取得
        Dim NewGameID As Integer
        Dim sCheck As String
        Dim gMsg As Object
        Dim sUpdate As String
        Dim cMax As SqlCommand

        Dim cNew As SqlCommand
        Dim cNew2 As SqlCommand
        Dim yConnection As SqlConnection
        Dim tran As SqlTransaction = Nothing
        Dim rMax As SqlDataReader

        Dim sBallpark As String

        Dim iPitch As Integer

        Dim sY As String
        Dim sM As String
        Dim sD As String

        ' In AutoSaveMode the confirmation prompt is skipped.
        If AutoSaveMode = False Then        '対話モード
            gMsg = MsgBox("これらのデータを保存しますか？BoxScoreでよく確認してください。", MsgBoxStyle.OkCancel)
            If gMsg = vbCancel Then
                Exit Sub
            End If
        End If

        '２．ラインナップチェック
        If LineUpCheck() = False Then
            Exit Sub
        End If


        '試合ＩＤのマックス取得
        sUpdate = "SELECT MAX(ＩＤ) FROM 試合結果"
        sCheck = gConnection
        yConnection = New SqlConnection(sCheck)
        cMax = New SqlCommand(sUpdate, yConnection)
        yConnection.Open()
        rMax = cMax.ExecuteReader()
        '読みだす
        Do While rMax.Read()
            ' Only the first row is read; gNVL turns the NULL that MAX returns on an empty table
            ' into 0.
            NewGameID = CInt(gNVL(rMax(0), 0))
            Exit Do
        Loop
        ' Rounds down to the hundred and adds 100, e.g. MAX 12345 gives 12400, MAX 12400 gives
        ' 12500, and an empty table gives 100.
        NewGameID = CInt(Int(NewGameID / 100) * 100 + 100)
        ' The same connection object is reopened for the duplicate check and again for the
        ' transaction.
        yConnection.Close()

        Dim saveStep As String
        Dim c As SqlCommand

        ' Only errors from here on reach Err1; a failure in the MAX query above is not handled
        ' here. saveStep names the current stage so the error message shows where it stopped.
        On Error GoTo Err1

        saveStep = "TourokuKakunin"

        ' TsukiHi.Text is taken as yyyymmdd and rebuilt as yyyy/mm/dd for the 日付 column.
        sY = Mid(TsukiHi.Text, 1, 4)
        sM = Mid(TsukiHi.Text, 5, 2)
        sD = Mid(TsukiHi.Text, 7, 2)
        sY = (sY & "/" & sM & "/" & sD)
        sBallpark = Stadium.Text

        ' Double ampersands in the stadium text are collapsed to one before storing.
        If InStr(sBallpark, "&&") > 0 Then
            sBallpark = Replace(sBallpark, "&&", "&")
        End If
        '登録済データがあるか？あれば再登録・修正への道へ

        yConnection.Open()

        sUpdate = ""
        Dim rCheck As SqlDataReader

        ' A schedule row is treated as a duplicate when the date, game ID text and both teams
        ' match.
        sUpdate = "SELECT 試合ＩＤ FROM 試合日程"
        sUpdate = sUpdate & " WHERE "
        sUpdate = sUpdate & " 日付 = @Date"
        sUpdate = sUpdate & " AND  試合ＩＤ = @GameName"
        sUpdate = sUpdate & " AND  先攻Team = @Senkou"
        sUpdate = sUpdate & " AND  後攻Team = @Koukou"

        c = New SqlCommand(sUpdate, yConnection)
        c.Parameters.AddWithValue("@Date", sY)
        c.Parameters.AddWithValue("@GameName", GameName.Text)
        c.Parameters.AddWithValue("@Senkou", Senkou)
        c.Parameters.AddWithValue("@Koukou", Koukou)

        rCheck = c.ExecuteReader()

        Dim i As Integer

        i = 0

        sCheck = ""
        Do While rCheck.Read()
            sCheck = CStr(rCheck(0))
            Exit Do
        Loop
        yConnection.Close()

        sCheck = CStr(gNVL(sCheck, ""))

        ' Every path through this block ends the method without writing anything. If the user
        ' answers Yes with a matching ID, AutoSaveMode is also cleared.
        If sCheck <> "" Then
            gMsg = MsgBox(sCheck & "このゲームは既に入力済です。？" & vbCr & "本当に保存しますか？", MsgBoxStyle.YesNo)
            If gMsg = MsgBoxResult.Yes Then
                ' Text comparison ignores case when deciding whether the game ID must be changed.
                If StrComp(sCheck, GameName.Text, CompareMethod.Text) = 0 Then
                    MsgBox("試合IDを変更してください。")
                    Exit Sub
                End If
            Else
                MsgBox("入力済データは修正画面で修正できます。")
                Exit Sub
            End If
            AutoSaveMode = False        '必要あり
            Exit Sub
        End If

        ' All inserts below share this transaction, so they commit together, or Err1 rolls them
        ' back.
        yConnection.Open()
        tran = yConnection.BeginTransaction()

        saveStep = "DataSave"

        For i = 0 To DataCounts - 1
            sUpdate = "INSERT INTO 試合結果"
            sUpdate = sUpdate & "(ＩＤ,日付,球場,試合ＩＤ,チーム,回,打順,打者,打種,結果,方向,盗塁,自死 ,打点,得点,一塁,二塁,三塁,ＬＯＢ,ＯＵＴ数,守備,投手) "
            ' Each row's ID is the block base plus its column 0 number, e.g. 12400 + 1 = 12401 for
            ' the first row.
            sUpdate = sUpdate & "VALUES (" & Str(NewGameID + DataGridView2(0, i).Value)      '新ＩＤ
            sUpdate = sUpdate & ",@Date"                                                         '日付
            sUpdate = sUpdate & ",@Ballpark"
            sUpdate = sUpdate & ",@GameName"                                                  '試合ＩＤ
            sUpdate = sUpdate & ",@Team"                             'チーム
            ' Inning, batting order and the numeric columns are embedded as quoted literals built
            ' with Str, not parameters.
            sUpdate = sUpdate & ",'" & Str(DataGridView2(2, i).Value) & "'"                                 '回
            sUpdate = sUpdate & ",'" & Str(DataGridView2(3, i).Value) & "'"                                 '打順

            ' CheckQuot is applied to the batter and pitcher text because these two values are
            ' concatenated into the SQL.
            sUpdate = sUpdate & ",'" & CheckQuot(CStr(DataGridView2(4, i).Value)) & "'"                  '打者
            sUpdate = sUpdate & ",@BatType"                             '打種
            sUpdate = sUpdate & ",@Result"                             '結果

            sUpdate = sUpdate & ",@Direction"                             '方向

            ' A non-numeric stolen-base cell is stored as 0.
            If IsNumeric(DataGridView2(8, i).Value) = True Then
                iPitch = DataGridView2(8, i).Value
            Else
                iPitch = 0
            End If

            sUpdate = sUpdate & ",'" & Str(iPitch) & "'"
            ' rNVL defaults empty cells in columns 9 to 16 to 0.
            sUpdate = sUpdate & ",'" & Str(rNVL(DataGridView2(9, i).Value, 0)) & "'"

            sUpdate = sUpdate & ",'" & Str(rNVL(DataGridView2(10, i).Value, 0)) & "'"
            sUpdate = sUpdate & ",'" & Str(rNVL(DataGridView2(11, i).Value, 0)) & "'"
            sUpdate = sUpdate & ",'" & Str(rNVL(DataGridView2(12, i).Value, 0)) & "'"

            sUpdate = sUpdate & ",'" & Str(rNVL(DataGridView2(13, i).Value, 0)) & "'"
            sUpdate = sUpdate & ",'" & Str(rNVL(DataGridView2(14, i).Value, 0)) & "'"
            sUpdate = sUpdate & ",'" & Str(rNVL(DataGridView2(15, i).Value, 0)) & "'"

            sUpdate = sUpdate & ",'" & Str(rNVL(DataGridView2(16, i).Value, 0)) & "'"
            sUpdate = sUpdate & ",@Fielding"

            sUpdate = sUpdate & ",'" & CheckQuot(CStr(DataGridView2(18, i).Value)) & "')"
            ' The command must carry tran, because ADO.NET rejects commands on a connection with a
            ' pending transaction unless they are enlisted in it.
            cNew = New SqlCommand(sUpdate, yConnection, tran)
            cNew.Parameters.AddWithValue("@Date", sY)
            cNew.Parameters.AddWithValue("@Ballpark", sBallpark)
            cNew.Parameters.AddWithValue("@GameName", GameName.Text)
            cNew.Parameters.AddWithValue("@Team", Convert.ToString(DataGridView2(1, i).Value))
            cNew.Parameters.AddWithValue("@BatType", Convert.ToString(DataGridView2(5, i).Value))
            cNew.Parameters.AddWithValue("@Result", Convert.ToString(DataGridView2(6, i).Value))
            cNew.Parameters.AddWithValue("@Direction", Convert.ToString(DataGridView2(7, i).Value))
            cNew.Parameters.AddWithValue("@Fielding", Convert.ToString(DataGridView2(17, i).Value))
            cNew.ExecuteNonQuery()


        Next i

        saveStep = "DataIndex"

        '試合日程シートの更新
        sUpdate = "INSERT INTO 試合日程"
        sUpdate = sUpdate & "(日付,試合ＩＤ,球場,先攻Team,後攻Team,先攻得点,後攻得点,開始ＩＤ,終了ＩＤ) "
        sUpdate = sUpdate & "VALUES ("
        sUpdate = sUpdate & "@Date"                              '日付
        sUpdate = sUpdate & ",@GameName"                 '試合ＩＤ
        sUpdate = sUpdate & ",@Ballpark"                      '球場
        sUpdate = sUpdate & ",@Senkou"                        '先攻TEAM
        sUpdate = sUpdate & ",@Koukou"                        '後攻TEAM
        sUpdate = sUpdate & ",@SakiTen"     '先攻得点
        sUpdate = sUpdate & ",@AtoTen"      '後攻得点

        ' The start and end IDs span NewGameID+1 to NewGameID+DataCounts, e.g. 12401 to 12485 for
        ' 85 rows. This matches the row IDs only while column 0 runs 1..DataCounts.
        sUpdate = sUpdate & "," & (NewGameID + 1).ToString
        sUpdate = sUpdate & "," & (NewGameID + DataCounts).ToString & ")"      '終了ID

        cNew2 = New SqlCommand(sUpdate, yConnection, tran)
        cNew2.Parameters.AddWithValue("@Date", sY)
        cNew2.Parameters.AddWithValue("@GameName", GameName.Text)
        cNew2.Parameters.AddWithValue("@Ballpark", sBallpark)
        cNew2.Parameters.AddWithValue("@Senkou", Senkou)
        cNew2.Parameters.AddWithValue("@Koukou", Koukou)
        ' Final scores come from the per-game arrays at SelectGameIndex.
        cNew2.Parameters.AddWithValue("@SakiTen", sakiTen(SelectGameIndex).ToString)
        cNew2.Parameters.AddWithValue("@AtoTen", atoTen(SelectGameIndex).ToString)
        cNew2.ExecuteNonQuery()
        tran.Commit()
        ' Clearing tran after the commit keeps Err1 from rolling back a committed transaction.
        tran = Nothing

        yConnection.Close()
        If AutoSaveMode = False Then
            MsgBox("保存しました。")
        End If
        '保存ボタン不可とする。
        Button7.Enabled = False
        ' SelectGameCount counts the selected games still to save; the next one is loaded or the
        ' form returns home.
        SelectGameCount = SelectGameCount - 1

        If SelectGameCount > 0 Then
            DoSelect()
        Else
            ReturnHome()
        End If
        Exit Sub

Err1:
        ' A rollback happens only if a transaction was started and is still open. An error before
        ' BeginTransaction leaves tran as Nothing.
        If Not tran Is Nothing AndAlso Not tran.Connection Is Nothing Then
            tran.Rollback()
        End If
        yConnection.Close()
        ' The stage name is appended so the message shows whether the failure came during the
        ' duplicate check, row inserts or schedule insert.
        MsgBox(Err.Description & saveStep)
        On Error GoTo 0

    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click         '[数字チェック]
        CheckData()
    End Sub

    Private Sub CheckData()                                         '数字チェック

        ' With no data rows there is nothing to check.
        If DataCounts = 0 Then
            Exit Sub
        End If

        ' The comparisons below match the sakiSum/atoSum values against sHit, aHit, sRBI and the
        ' other recorded totals. Any mismatch clears AutoSaveMode, which forces the message below
        ' and the confirmation prompt in TableWrite.
        SyuukeiCalc()                                   '集計計算

        Dim asH As String
        Dim asRBI As String
        Dim asR As String
        Dim asLOB As String

        Dim asH2 As String
        Dim asRBI2 As String
        Dim asR2 As String
        Dim asLOB2 As String

        '先攻の数字チェック

        If sakiSumH <> sHit Then
            AutoSaveMode = False
            asH2 = "先攻のヒット数：×数字が一致してません。"
        Else
            asH2 = "先攻のヒット数：○問題ありません。"
        End If

        If atoSumH <> aHit Then
            AutoSaveMode = False
            asH = "後攻のヒット数：×数字が一致してません。"
        Else
            asH = "後攻のヒット数：○問題ありません。"
        End If

        If sakiSumRBI <> sRBI Then
            AutoSaveMode = False
            asRBI2 = "先攻の打点数：×数字が一致してません。"
        Else
            asRBI2 = "先攻の打点数：○問題ありません。"
        End If

        If atoSumRBI <> aRBI Then
            AutoSaveMode = False
            asRBI = "後攻の打点数：×数字が一致してません。"
        Else
            asRBI = "後攻の打点数：○問題ありません。"
        End If

        If sakiSumR <> sTokuten Then
            AutoSaveMode = False
            asR2 = "先攻の得点数：×数字が一致してません。"
        Else
            asR2 = "先攻の得点数：○問題ありません。"
        End If

        If atoSumR <> aTokuten Then
            AutoSaveMode = False
            asR = "後攻の得点数：×数字が一致してません。"
        Else
            asR = "後攻の得点数：○問題ありません。"
        End If

        If sakiSumLOB <> sLOB Then
            AutoSaveMode = False
            asLOB = "先攻の残塁数：×数字が一致してません。"
        Else
            asLOB = "先攻の残塁数：○問題ありません。"
        End If

        If atoSumLOB <> aLOB Then
            AutoSaveMode = False
            asLOB2 = "後攻の残塁数：×数字が一致してません。"
        Else
            asLOB2 = "後攻の残塁数：○問題ありません。"
        End If

        'ボックルスコア判定（ここでは対話モードのみ表示）
        If AutoSaveMode = False Then
            ' Lines are shown visitor first, then home, for hits, RBI, runs and LOB. The message
            ' appears whenever AutoSaveMode is off, including when a mismatch above just turned it
            ' off.
            MsgBox(asH2 & vbCr & asH & vbCr & asRBI2 & vbCr & asRBI & vbCr & asR2 & vbCr & asR & vbCr & asLOB & vbCr & asLOB2 & vbCr & "残塁数はプレイの状況によります。")
        End If

    End Sub

    ''' <summary>
    ''' Inserts a blank row above the current row, then renumbers column 0.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button9.Click
        Dim rIndex As Object
        Dim i As Integer

        rIndex = Me.DataGridView2.CurrentRow.Index           'データｇｒｉｄｖｉｅｗの行番号

        ' Inserting is refused when the current row is one of the last four, e.g. with 100 rows
        ' indexes 96 to 99 are rejected.
        If rIndex > DataGridView2.Rows.Count - 5 Then
            Exit Sub
        End If

        DataGridView2.Rows.Insert(rIndex)
        DataCounts = DataCounts + 1
        ' Renumbering keeps column 0 running 1..DataCounts, which TableWrite relies on for row IDs
        ' and the end ID.
        For i = 0 To DataCounts - 1
            DataGridView2.Item(0, i).Value = i + 1
        Next i

    End Sub


    ''' <summary>
    ''' Deletes the current row, then renumbers column 0.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button10.Click          '[ｐ行削除]
        Dim rIndex As Object
        Dim i As Integer

        rIndex = Me.DataGridView2.CurrentRow.Index           'データｇｒｉｄｖｉｅｗの行番号

        ' The bottom grid row is never deleted here.
        If rIndex = DataGridView2.Rows.Count - 1 Then       '最下行は削除行動では除外（上は一行目）
            Exit Sub
        End If

        DataGridView2.Rows.RemoveAt(rIndex)                                     ''グリッドビューの行を削除
        DataCounts = DataCounts - 1

        For i = 0 To DataCounts - 1
            DataGridView2.Item(0, i).Value = i + 1
        Next i

    End Sub


    ''' <summary>
    ''' Opens DejaInputCheck modally with WORK set to "AutoCollect" and disposes it once the dialog
    ''' closes.
    ''' </summary>
    Private Sub Button11_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button11.Click          '[入力状況]
        Dim yForm As New DejaInputCheck
        yForm.WORK = "AutoCollect"
        yForm.ShowDialog(Me)
        yForm.Dispose()
    End Sub


    ''' <summary>
    ''' Backspace or Delete empties the current cell.
    ''' </summary>
    Private Sub DataGridView2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView2.KeyDown

        Dim gyou As Long

        If e.KeyCode() = Keys.Back Or e.KeyCode() = Keys.Delete Then

            gyou = DataGridView2.CurrentCell.RowIndex()
            ' Column 0 holds the row number used as the ID offset, so it is left untouched.
            If DataGridView2.CurrentCell.ColumnIndex = 0 Then       'データナンバは操作しない
                Exit Sub
            End If
            DataGridView2.CurrentCell.Value = ""
            DataGridView2.CurrentCell.Selected = True

        End If
    End Sub


End Class
