Partial Public Class AutoCollection
    Inherits System.Windows.Forms.Form

    '先攻チーム名、後攻チーム名
    '先攻　計
    '後攻　計
    'LOB
    'Excelからのデータ数（部分）


    Private Sub SyuukeiCalc()

        Dim i As Object, j As Integer
        Dim TempStr As String

        'DataGridの行数を取得
        i = DataGridView2.Rows.Count - 1
        ' The counters are reset on every call, so recalculating after an edit gives fresh totals
        ' rather than adding to the previous ones.
        sHit = 0 : sRBI = 0 : sTokuten = 0 : sLOB = 0
        aHit = 0 : aRBI = 0 : aTokuten = 0 : aLOB = 0

        ' Only the play rows are summed, so the totals block at row DataCounts and below never
        ' feeds back into itself. Column 1 is the team, 6 the result, 10 RBI, 11 runs and 15 LOB,
        ' as laid out in Grid2Creat.
        For j = 0 To DataCounts - 1
            TempStr = DataGridView2.Item(6, j).Value 'Format:結果
            '先攻チームがtrueならば
            If DataGridView2.Item(1, j).Value = Senkou Then
                ' Each of the four results (single, double, triple, home run) adds one hit, and
                ' any other result adds none.
                If TempStr = "安打" Then
                    sHit += 1
                End If
                If TempStr = "２塁打" Then
                    sHit += 1
                End If
                If TempStr = "３塁打" Then
                    sHit += 1
                End If
                If TempStr = "本塁打" Then
                    sHit += 1
                End If

                ' Runs, RBI and LOB are added for every row of this team, whatever its result.
                sTokuten += DataGridView2.Item(11, j).Value '得点
                sRBI += DataGridView2.Item(10, j).Value 'RBI
                sLOB += DataGridView2.Item(15, j).Value 'LOB
            End If
            '後攻チームがtrueならば
            If DataGridView2.Item(1, j).Value = Koukou Then
                If TempStr = "安打" Then
                    aHit += 1
                End If
                If TempStr = "２塁打" Then
                    aHit += 1
                End If
                If TempStr = "３塁打" Then
                    aHit += 1
                End If
                If TempStr = "本塁打" Then
                    aHit += 1
                End If

                aTokuten += DataGridView2.Item(11, j).Value '得点
                aRBI += DataGridView2.Item(10, j).Value 'RBI        
                aLOB += DataGridView2.Item(15, j).Value 'LOB        
            End If
        Next

        ' The grid's last row is not counted, which matches Grid2Creat leaving its last row in
        ' place. For example, with DataCounts = 30 and 31 rows, i = 30, so five rows are added for
        ' the block. Once the block exists there are 36 rows, i = 35, nothing is added and the old
        ' block is overwritten.
        If i = DataCounts Then '行が変化していなかったら（計が入力済みの状態）行追加

            DataGridView2.Rows.Add()
            DataGridView2.Rows.Add()
            DataGridView2.Rows.Add()
            DataGridView2.Rows.Add()
            DataGridView2.Rows.Add()
        End If
        '合計を入力、計判定
        DataGridView2.Item(5, DataCounts).Value = "先攻計"
        DataGridView2.Item(6, DataCounts).Value = "後攻計"
        DataGridView2.Item(7, DataCounts).Value = "Box先"
        DataGridView2.Item(8, DataCounts).Value = "Box後"

        '項目入力
        DataGridView2.Item(4, DataCounts + 1).Value = "Hits"
        DataGridView2.Item(4, DataCounts + 2).Value = "RBI"
        DataGridView2.Item(4, DataCounts + 3).Value = "Runs"
        DataGridView2.Item(4, DataCounts + 4).Value = "LOB"
        '先攻方合計
        DataGridView2.Item(5, DataCounts + 1).Value = sHit
        DataGridView2.Item(5, DataCounts + 2).Value = sRBI
        DataGridView2.Item(5, DataCounts + 3).Value = sTokuten
        DataGridView2.Item(5, DataCounts + 4).Value = sLOB
        '後攻方合計
        DataGridView2.Item(6, DataCounts + 1).Value = aHit
        DataGridView2.Item(6, DataCounts + 2).Value = aRBI
        DataGridView2.Item(6, DataCounts + 3).Value = aTokuten
        DataGridView2.Item(6, DataCounts + 4).Value = aLOB

        '先攻Box数
        DataGridView2.Item(7, DataCounts + 1).Value = sakiSumH
        DataGridView2.Item(7, DataCounts + 2).Value = sakiSumRBI
        DataGridView2.Item(7, DataCounts + 3).Value = sakiSumR
        DataGridView2.Item(7, DataCounts + 4).Value = sakiSumLOB
        '後攻Box数
        DataGridView2.Item(8, DataCounts + 1).Value = atoSumH
        DataGridView2.Item(8, DataCounts + 2).Value = atoSumRBI
        DataGridView2.Item(8, DataCounts + 3).Value = atoSumR
        DataGridView2.Item(8, DataCounts + 4).Value = atoSumLOB

    End Sub

    Private Sub Grid2Creat()

        Dim i As Integer

        ' Deleting from the end keeps the remaining indices valid. The loop starts at Count-2, so
        ' the final row stays.
        If DataGridView2.Rows.Count > 1 Then
            For i = DataGridView2.Rows.Count - 2 To 0 Step -1
                DataGridView2.Rows.RemoveAt(i)
            Next i
        End If
        ' Columns are added only while fewer than 19 exist, so repeated calls keep one set. Their
        ' order fixes the indices used by SyuukeiCalc and GridSet.
        If DataGridView2.Columns.Count() < 19 Then
            DataGridView2.Columns.Add("ＩＤ", "ＩＤ") ' 0
            DataGridView2.Columns("ＩＤ").ReadOnly = True
            DataGridView2.Columns.Add("チーム", "チーム")
            DataGridView2.Columns.Add("回", "回")
            DataGridView2.Columns.Add("打順", "打順")
            DataGridView2.Columns.Add("打者", "打者")
            DataGridView2.Columns.Add("打種", "打種")
            DataGridView2.Columns.Add("結果", "結果")
            DataGridView2.Columns.Add("方向", "方向")
            DataGridView2.Columns.Add("盗塁", "盗塁")
            DataGridView2.Columns.Add("自死", "自死")
            DataGridView2.Columns.Add("打点", "打点")
            DataGridView2.Columns.Add("得点", "得点")
            DataGridView2.Columns.Add("一塁", "一塁")
            DataGridView2.Columns.Add("二塁", "二塁")
            DataGridView2.Columns.Add("三塁", "三塁")
            DataGridView2.Columns.Add("ＬＯＢ", "LOB")
            DataGridView2.Columns.Add("OUT数", "OUT数")
            DataGridView2.Columns.Add("守備", "守備")
            DataGridView2.Columns.Add("投手", "投手")

            GridSet()

            DataGridView2.Columns(0).ReadOnly = True

        End If
    End Sub
    ''' <summary>
    ''' Widths are set by index, so this must run only after all 19 columns exist, as Grid2Creat
    ''' ensures.
    ''' </summary>
    Private Sub GridSet()

        DataGridView2.RowHeadersWidth = 20

        DataGridView2.Columns(0).Width = 30
        DataGridView2.Columns(1).Width = 100
        DataGridView2.Columns(2).Width = 30
        DataGridView2.Columns(3).Width = 30
        DataGridView2.Columns(4).Width = 100
        DataGridView2.Columns(5).Width = 50
        DataGridView2.Columns(6).Width = 50
        DataGridView2.Columns(7).Width = 50
        DataGridView2.Columns(8).Width = 29
        DataGridView2.Columns(9).Width = 29
        DataGridView2.Columns(10).Width = 29
        DataGridView2.Columns(11).Width = 29
        DataGridView2.Columns(12).Width = 29
        DataGridView2.Columns(13).Width = 29
        DataGridView2.Columns(14).Width = 29
        DataGridView2.Columns(15).Width = 29
        DataGridView2.Columns(16).Width = 29
        DataGridView2.Columns(17).Width = 48
        DataGridView2.Columns(18).Width = 100

    End Sub

End Class
