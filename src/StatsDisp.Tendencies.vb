' Builds per-player batting-tendency tallies and opens a player's detail dialog from the stats
' grid. BattingKind reads each player's rows from the game-results table and adds into shared
' per-player arrays indexed by the player's position in Player(), which IDSearch also uses.
' ThrowRL maps a pitcher name to its throwing-hand value, feeding the split at-bat and hit counts.
' The grid click handler runs PreBattingKind and then BattingKind once, guarded by Data3LoadSumi,
' before opening PersonalData. Hover handlers toggle the Explain panel, and Button6 passes grid
' bounds to ExcelWrite.
Partial Public Class StatsDisp
    Inherits System.Windows.Forms.Form

    Private Sub BattingKind()
        Dim hit As String
        Dim result As String
        Dim hou As String
        Dim pos As String

        Dim fm As Integer

        Dim coms As String
        Dim cn As SqlClient.SqlConnection
        Dim cmd As SqlClient.SqlCommand
        Dim dr As SqlClient.SqlDataReader

        Dim PP As String

        ' Without calculated data, Data2Load runs instead and no tallies are added on this call.
        If UpdateFlag2 = False Then     '計算データがない場合の対応
            Data2Load()
            Exit Sub
        End If

        pBar1.Visible = True
        Label6.Visible = True
        Label6.Refresh()

        pBar1.Step = 100
        ' One connection serves every player's query and is closed only after the loop; each
        ' reader must be closed before the next command runs on it.
        coms = gConnection
        cn = New SqlClient.SqlConnection(coms)
        cn.Open()

        ' fm runs 0 to MaxID inclusive, so every tally array must hold at least MaxID + 1 entries;
        ' the counters are only added to here, never reset, so calling this again adds to the
        ' existing totals.
        For fm = 0 To MaxID
            Dim SQLstr5 As String = "SELECT 打種,結果,方向,ＬＯＢ,投手 FROM 試合結果 "
            SQLstr5 += " WHERE "
            SQLstr5 += " 打者 = @Batter"
            cmd = New SqlClient.SqlCommand(SQLstr5, cn)
            ' A Nothing name is sent as an empty string, since a Nothing parameter value would not
            ' be sent as a usable argument.
            cmd.Parameters.AddWithValue("@Batter", If(Player(fm), ""))
            dr = cmd.ExecuteReader
            While dr.Read
                hit = CType(dr(0), String)       '打種
                result = CType(dr(1), String)       '結果
                hou = CType(dr(2), String)     '方向
                ' dr(3) is added without conversion, so a non-numeric or DBNull column value would
                ' throw here.
                LOB(fm) += dr(3)        '出塁
                PP = CType(dr(4), String)     '投手

                ' Outs are counted by fielder on grounders and pops, and by outfield spot on
                ' flies; an error, fielder's choice, double or triple play counts as an out, and a
                ' direction outside the listed cases is not counted.
                If hit = "ゴロ" Then
                    If result = "アウト" Or result = "敵失出" Or result = "野選" Or result = "併殺" Or result = "三重殺" Then
                        pos = hou
                        Select Case pos
                            Case "１ｓｔ"
                                GK1(fm) += 1
                            Case "２ｎｄ"
                                GK2(fm) += 1
                            Case "３ｒｄ"
                                GK3(fm) += 1
                            Case "遊撃", "三遊間"
                                GKS(fm) += 1
                            Case "投手"
                                GKP(fm) += 1
                            Case "捕手"
                                GKC(fm) += 1
                        End Select
                    End If
                    ' Hits on grounders, flies, liners, unknown and pops share one mapping: any
                    ' infield direction goes to INF, and an outfield spot and its over-the-fielder
                    ' variant go to the same bucket.
                    If result = "安打" Or result = "２塁打" Or result = "３塁打" Or result = "本塁打" Then
                        pos = hou
                        Select Case pos
                            Case "１ｓｔ", "２ｎｄ", "３ｒｄ", "遊撃", "投手", "捕手", "三遊間"
                                INF(fm) += 1
                            Case "右翼", "右翼越え"
                                RHit(fm) += 1
                            Case "右中間", "右中間越え"
                                RCHit(fm) += 1
                            Case "中堅", "中堅越え"
                                CHit(fm) += 1
                            Case "左中間", "左中間越え"
                                LCHit(fm) += 1
                            Case "左翼", "左翼越え"
                                LHit(fm) += 1
                        End Select
                    End If
                End If
                If hit = "フライ" Then
                    If result = "アウト" Or result = "敵失出" Or result = "野選" Or result = "併殺" Or result = "三重殺" Then
                        pos = hou
                        Select Case pos
                            Case "右翼"
                                FKR(fm) += 1
                            Case "中堅"
                                FKC(fm) += 1
                            Case "左翼"
                                FKL(fm) += 1
                        End Select
                    End If
                    If result = "安打" Or result = "２塁打" Or result = "３塁打" Or result = "本塁打" Then
                        pos = hou
                        Select Case pos
                            Case "１ｓｔ", "２ｎｄ", "３ｒｄ", "遊撃", "投手", "捕手", "三遊間"
                                INF(fm) += 1
                            Case "右翼", "右翼越え"
                                RHit(fm) += 1
                            Case "右中間", "右中間越え"
                                RCHit(fm) += 1
                            Case "中堅", "中堅越え"
                                CHit(fm) += 1
                            Case "左中間", "左中間越え"
                                LCHit(fm) += 1
                            Case "左翼", "左翼越え"
                                LHit(fm) += 1
                        End Select
                    End If
                End If
                If hit = "ポップ" Then
                    If result = "アウト" Or result = "敵失出" Or result = "野選" Or result = "併殺" Or result = "三重殺" Then
                        pos = hou
                        Select Case pos
                            Case "１ｓｔ"
                                PK1(fm) += 1
                            Case "２ｎｄ"
                                PK2(fm) += 1
                            Case "３ｒｄ"
                                PK3(fm) += 1
                            Case "遊撃", "三遊間"
                                PKS(fm) += 1
                            Case "投手"
                                PKP(fm) += 1
                            Case "捕手"
                                PKC(fm) += 1
                        End Select
                    End If
                End If
                ' Pop outs are handled above, so a pop is counted here only when the result is a
                ' hit.
                If hit = "ライナー" Or hit = "不明" Or hit = "ポップ" Then
                    If result = "安打" Or result = "２塁打" Or result = "３塁打" Or result = "本塁打" Then
                        pos = hou
                        Select Case pos
                            Case "１ｓｔ", "２ｎｄ", "３ｒｄ", "遊撃", "投手", "捕手", "三遊間"
                                INF(fm) += 1
                            Case "右翼", "右翼越え"
                                RHit(fm) += 1
                            Case "右中間", "右中間越え"
                                RCHit(fm) += 1
                            Case "中堅", "中堅越え"
                                CHit(fm) += 1
                            Case "左中間", "左中間越え"
                                LCHit(fm) += 1
                            Case "左翼", "左翼越え"
                                LHit(fm) += 1
                        End Select
                    End If
                End If
                ' Swinging and called strikeouts are told apart by the hit kind field, not the
                ' result.
                If hit = "空振り" Then
                    SWI(fm) += 1
                End If
                If hit = "見逃し" Then
                    LOK(fm) += 1
                End If
                ' The pitcher name is trimmed before lookup; "NG" means no match was found, so
                ' that row adds to neither split.
                PP = ThrowRL(Trim(PP))
                If PP = "R" Then
                    ' At-bats against this hand count hits, strikeouts, outs, double and triple
                    ' plays, fielder's choices, dropped third strikes and errors; a sacrifice bunt
                    ' or fly that reached this point is taken back off, so it adds nothing.
                    If result = "安打" Or result = "２塁打" Or result = "３塁打" Or result = "本塁打" Or result = "三振" Or result = "アウト" _
                                Or result = "併殺" Or result = "野選" Or result = "振逃げ" Or result = "敵失出" Or result = "三重殺" Then
                        R_AB(fm) += 1
                        If hit = "犠打" Or hit = "犠飛" Then
                            R_AB(fm) -= 1
                        End If
                    End If
                    If result = "安打" Or result = "２塁打" Or result = "３塁打" Or result = "本塁打" Then
                        RPBA(fm) += 1
                    End If
                ElseIf PP = "L" Then
                    If result = "安打" Or result = "２塁打" Or result = "３塁打" Or result = "本塁打" Or result = "三振" Or result = "アウト" _
                                Or result = "併殺" Or result = "野選" Or result = "振逃げ" Or result = "敵失出" Or result = "三重殺" Then
                        L_AB(fm) += 1
                        If hit = "犠打" Or hit = "犠飛" Then
                            L_AB(fm) -= 1
                        End If
                    End If
                    If result = "安打" Or result = "２塁打" Or result = "３塁打" Or result = "本塁打" Then
                        LPBA(fm) += 1
                    End If
                ElseIf PP = "NG" Then      '対戦なし
                End If
            End While
            dr.Close()
            pBar1.PerformStep()
        Next
        cn.Close()
        pBar1.Visible = False
        Label6.Visible = False
    End Sub
    ''' <summary>
    ''' Returns Throwing(i) for the first roster pitcher that matches pn, or "NG" if none does. A
    ''' match is an exact trimmed name, or the same text after the last space plus the same one or
    ''' two leading characters when pn's first space is at position 2 or 3.
    ''' </summary>
    Private Function ThrowRL(ByVal pn As String) As String
        Dim pn2 As String
        Dim pn3 As String
        Dim i As Integer
        Dim k As Integer
        Dim [throw] As String = "NG"

        ' With no space, k is 0 and pn2 is the whole name.
        k = InStrRev(pn, " ")
        pn2 = Mid(pn, k + 1, Len(pn) - k)
        For i = 0 To P_dataMax
            ' Pitcher(i) is trimmed for the exact match but not for the suffix check below.
            ' Example: pn "A Bcd" and Pitcher(i) "Ax Bcd" differ here, both suffixes are "Bcd",
            ' pn's space is at 2, and the first letters "A" agree, so that pitcher's hand is
            ' returned.
            If pn = Trim(Pitcher(i)) Then
                [throw] = Throwing(i)
                Exit For
            End If
            k = InStrRev(Pitcher(i), " ")
            pn3 = Mid(Pitcher(i), k + 1, Len(Pitcher(i)) - k)
            If pn2 = pn3 Then
                k = InStr(pn, " ")
                If k = 2 Then
                    If Mid(pn, 1, 1) = Mid(Pitcher(i), 1, 1) Then
                        [throw] = Throwing(i)
                        Exit For
                    End If
                End If
                If k = 3 Then
                    If Mid(pn, 1, 2) = Mid(Pitcher(i), 1, 2) Then
                        [throw] = Throwing(i)
                        Exit For
                    End If
                End If
            End If
        Next
        Return [throw]
    End Function
    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        Dim f As PersonalData
        Dim columnIndex As Integer = e.ColumnIndex
        Dim rowIndex As Integer = e.RowIndex
        Dim SendVal As String = ""
        Dim SendID As String = ""

        ' Only clicks on column 1 within player rows 0..MaxID open the dialog; header clicks give
        ' row -1 and are ignored.
        If columnIndex = 1 And rowIndex <= MaxID And rowIndex > -1 Then
            SendVal = DataGridView1.Item(1, rowIndex).Value
            ' IDSearch returns the player's array index, or -1 if the name is not in Player(); the
            ' number is stored here as text.
            SendID = IDSearch(SendVal)
        Else
            Exit Sub
        End If
        ' The tendency tallies are built at most once per form, on the first qualifying click, and
        ' saved right after; if UpdateFlag2 is still false after PreBattingKind, they are not
        ' built and the flag stays unset for the next click.
        If Data3LoadSumi = False Then
            PreBattingKind()
            If UpdateFlag2 = True Then
                Me.Cursor = Cursors.WaitCursor
                BattingKind()
                Data3LoadSumi = True
                CalculatedData1_Save()
                CalculatedData2_Save()
                Me.Cursor = Cursors.Default
            End If
        End If

        ' The dialog is shown modally and disposed once it closes, so a new instance is created
        ' for each click.
        f = New PersonalData
        f.PersonalPlayerName = SendVal
        f.PersonalPlayerID = SendID
        Me.Cursor = Cursors.WaitCursor
        f.ShowDialog(Me)
        f.Dispose()
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Linear search by exact name; with duplicate names the lowest index wins.
    ''' </summary>
    Private Function IDSearch(ByVal val As String) As Integer
        Dim i As Integer, c As Integer
        c = -1
        For i = 0 To MaxID
            If val = Player(i) Then
                c = i
                Exit For
            End If
        Next
        Return c
    End Function
    ''' <summary>
    ''' Each hover event flips visibility, so repeated hovers alternate the panel on and off.
    ''' </summary>
    Private Sub Explain_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles Explain.MouseHover
        If Explain.Visible = True Then
            Explain.Visible = False
        Else
            Explain.Visible = True
        End If
    End Sub
    Private Sub TextBox1_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.MouseHover
        If Explain.Visible = True Then
            Explain.Visible = False
        Else
            Explain.Visible = True
        End If
    End Sub
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim i As Object
        Dim j As Object

        ' With fewer than two rows the row index below would be negative, so the export is
        ' skipped.
        If DataGridView1.Rows.Count < 2 Then Exit Sub

        ' Passes the index one below the last row, with the last column index, as the export
        ' bounds.
        i = DataGridView1.Rows.Count - 2
        j = DataGridView1.Columns.Count - 1
        ExcelWrite(i, j)
    End Sub
End Class
