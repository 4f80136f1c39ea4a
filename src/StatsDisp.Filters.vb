' Filters and annotates a statistics grid on the form. GameCountSum and the lookup helpers work
' over the parallel 16-slot AL and NL team tables (alTeam/nlTeam, alTeamID/nlTeamID,
' alGameCount/nlGameCount). The control handlers set TeamFilter or DasekiLimitFlag and then call
' DoWriteList to redraw; the combo-box TextChanged handlers snap free text back to a listed item
' or clear it. The second layout is built by DeleteColumns, CreatDataGrid2 and GridSet2 in that
' order, because GridSet2 addresses columns 0 to 23 by index. The scroll handler keeps offsetX so
' that right-clicks on headers can be matched to fixed pixel ranges and answered with an
' explanation box.
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel

Partial Public Class StatsDisp
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' For each index 0 to Max inclusive, finds senkou(i) and koukou(i) in the AL and NL name
    ''' tables and adds one to the matching count slot, so every game credits both sides. Both
    ''' arrays need at least Max+1 entries. Counts are never reset here, so a second call adds to
    ''' the first. A name found in neither table is skipped. Example: senkou(0)=alTeam(3),
    ''' koukou(0)=nlTeam(5), Max=0 gives alGameCount(3)+1 and nlGameCount(5)+1.
    ''' </summary>
    Private Sub GameCountSum(ByVal senkou() As String, ByVal koukou() As String, ByVal Max As Integer)

        Dim i As Integer
        For i = 0 To Max
            Dim j As Integer
            For j = 0 To 15
                ' At each j the AL slot is tested before the NL slot, and Exit For stops at the
                ' first match, so each side of a game is counted at most once.
                If senkou(i) = alTeam(j) Then
                    alGameCount(j) = alGameCount(j) + 1
                    Exit For
                End If
                If senkou(i) = nlTeam(j) Then
                    nlGameCount(j) = nlGameCount(j) + 1
                    Exit For
                End If
            Next

            For j = 0 To 15
                If koukou(i) = alTeam(j) Then
                    alGameCount(j) = alGameCount(j) + 1
                    Exit For
                End If
                If koukou(i) = nlTeam(j) Then
                    nlGameCount(j) = nlGameCount(j) + 1
                    Exit For
                End If
            Next
        Next

    End Sub

    ''' <summary>
    ''' Reads back the total that GameCountSum accumulated for a team name. A name in neither table
    ''' returns 0, because Count keeps its default value.
    ''' </summary>
    Private Function GameCountSearch(ByVal Team As String) As Integer

        Dim Count As Integer
        Dim j As Integer
        For j = 0 To 15
            If Team = alTeam(j) Then
                Count = alGameCount(j)
                Exit For
            End If
            If Team = nlTeam(j) Then
                Count = nlGameCount(j)
                Exit For
            End If
        Next
        GameCountSearch = Count

    End Function

    ''' <summary>
    ''' Checks the AL table only when val is exactly "AL". Any other value, including an empty
    ''' string, checks the NL table instead.
    ''' </summary>
    Private Function LeagueDistinct(ByVal val As String, ByVal TemN As String) As Boolean

        Dim i As Integer
        Dim flg As Boolean = False
        If val = "AL" Then
            For i = 0 To 15
                If TemN = alTeam(i) Then
                    flg = True
                    Exit For
                End If
            Next
        Else
            For i = 0 To 15
                If TemN = nlTeam(i) Then
                    flg = True
                    Exit For
                End If
            Next
        End If
        LeagueDistinct = flg

    End Function

    ''' <summary>
    ''' Returns True only when teID is found in an ID table and the name at the same index equals
    ''' TeamN. A matching AL ID returns at once and never falls through to the NL table. An ID found
    ''' in neither table returns False.
    ''' </summary>
    Private Function TeamDistinct(ByVal teID As String, ByVal TeamN As String) As Boolean

        Dim i As Integer
        Dim flg As Boolean = False
        For i = 0 To 15
            If teID = alTeamID(i) Then
                If alTeam(i) = TeamN Then
                    flg = True
                End If
                Return flg
            End If
        Next

        For i = 0 To 15
            If teID = nlTeamID(i) Then
                If nlTeam(i) = TeamN Then
                    flg = True
                End If
                Exit For
            End If
        Next

        Return flg

    End Function

    Private Sub ShortNameSearch()

    End Sub

    Private Sub Daseki_n_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Daseki_n.TextChanged

        ' Setting Text to 0 raises TextChanged again with "0". That pass is numeric, so it goes on
        ' to the redraw check.
        If Not IsNumeric(Daseki_n.Text) Then
            Daseki_n.Text = 0
            Exit Sub
        End If

        ' Redraws only when the grid holds more than one row.
        If DataGridView1.Rows.Count > 1 Then
            DoWriteList()
        End If

    End Sub

    ''' <summary>
    ''' After a header click, renumbers column 0 from 1 in the current display order. The loop stops
    ''' at Rows.Count - 2, so the last row is left unnumbered; for example, with 5 rows, rows 0 to 3
    ''' get 1 to 4.
    ''' </summary>
    Private Sub DataGridView1_ColumnHeaderMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.ColumnHeaderMouseClick

        Dim myRowCount As Integer
        Dim myRow As Integer
        myRowCount = DataGridView1.Rows.Count - 1
        For myRow = 0 To myRowCount - 1
            DataGridView1(0, myRow).Value = myRow + 1
        Next

    End Sub

    Private Sub DataGridView1_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseClick

    End Sub

    ''' <summary>
    ''' Adds the horizontal scroll offset to the click X to get a position across the whole grid,
    ''' and acts only on right clicks. valY &lt; 37 limits hits to the header band. DispMode 1
    ''' checks one range and DispMode 2 checks ten; a match sets valX, and Select Case shows that
    ''' column's explanation. Example: DispMode=2, offsetX=100, e.X=530 gives totalX=630, which
    ''' falls in 629–665, so valX=4.
    ''' </summary>
    Private Sub DataGridView1_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseDown

        Dim valX As Integer
        Dim valY As Integer
        Dim totalX As Integer

        ' When the grid is wider than 781 pixels, the stored scroll offset is discarded, and
        ' totalX becomes the raw click position.
        If DataGridView1.Width > 781 Then
            offsetX = 0
        End If
        totalX = offsetX + e.X

        valY = e.Y
        If e.Button <> Windows.Forms.MouseButtons.Right Then
            Exit Sub
        End If

        ' valX 0 means no range matched, and Select Case has no branch for it, so nothing is
        ' shown. Both range ends are exclusive, so a click at exactly 688 matches nothing. The
        ' ranges within a mode do not overlap, so at most one If sets valX.
        valX = 0
        If totalX > 688 And totalX < 724 And valY < 37 And DispMode = 1 Then
            valX = 1
        End If
        If totalX > 189 And totalX < 207 And valY < 37 And DispMode = 2 Then
            valX = 2
        End If
        If totalX > 582 And totalX < 616 And valY < 37 And DispMode = 2 Then
            valX = 3
        End If
        If totalX > 629 And totalX < 665 And valY < 37 And DispMode = 2 Then
            valX = 4
        End If
        If totalX > 674 And totalX < 712 And valY < 37 And DispMode = 2 Then
            valX = 5
        End If
        If totalX > 723 And totalX < 756 And valY < 37 And DispMode = 2 Then
            valX = 6
        End If
        If totalX > 769 And totalX < 806 And valY < 37 And DispMode = 2 Then
            valX = 7
        End If
        If totalX > 817 And totalX < 851 And valY < 37 And DispMode = 2 Then
            valX = 8
        End If
        If totalX > 863 And totalX < 900 And valY < 37 And DispMode = 2 Then
            valX = 9
        End If
        If totalX > 910 And totalX < 946 And valY < 37 And DispMode = 2 Then
            valX = 10
        End If
        If totalX > 957 And totalX < 994 And valY < 37 And DispMode = 2 Then
            valX = 11
        End If

        Select Case valX
            Case 1
                MsgBox("出塁率＋長打率です。" & Chr(13) & "その打者の「怖さ＋確実性」を表しています。")
            Case 2
                MsgBox("塁打数です。")
            Case 3
                MsgBox("長打率－打率です。" & Chr(13) & "打者の純粋なパワーを示します。")
            Case 4
                MsgBox("打率から、長打の要素を抽出したものです。" & Chr(13) & "長打の多い打者の成績をみる指標になります。 ")
            Case 5
                MsgBox("1シーズンで何点の得点を生み出したか、という数字です。")
            Case 6
                MsgBox("その選手が9人並んでいたら、1試合で何点取れるかを示します。")
            Case 7
                MsgBox("１三振を喫するに要する打席数です。")
            Case 8
                MsgBox("安打以外での出塁率です。" & Chr(13) & "選球眼をみるための指標で、1割を超えると優秀といわれています。")
            Case 9
                MsgBox("本塁打を打てて、かつ、盗塁もできるという選手を評価する指標です。" & Chr(13) & "数値が大きいほど、PowerとSpeedを兼ね備えたバッターであるとのことです。 ")
            Case 10
                MsgBox("OPSの改良版です。出塁率を重視してます。")
            Case 11
                MsgBox("OPSの改良版です。出塁率を重視してますが、NOIほど大きくありません。")
        End Select

    End Sub

    ''' <summary>
    ''' Only horizontal scrolling updates offsetX, which MouseDown adds to click positions. Vertical
    ''' scrolling leaves it unchanged.
    ''' </summary>
    Private Sub DataGridView1_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles DataGridView1.Scroll

        If e.ScrollOrientation = System.Windows.Forms.ScrollOrientation.HorizontalScroll Then
            offsetX = e.NewValue
            offsetXold = e.OldValue
        End If
        Debug.Print(e.NewValue & "#" & e.ScrollOrientation.ToString)

    End Sub

    Private Sub DataGridView1_Sorted(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.Sorted

    End Sub

    Private Sub League_cmb_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles League_cmb.SelectedIndexChanged

        ' Returns early when the grid is empty or the league text is blank. This early return also
        ' covers the blank text set by Team_cmb_SelectedIndexChanged.
        If DataGridView1.Rows.Count = 0 Then
            Exit Sub
        End If
        If League_cmb.Text = "" Then
            Exit Sub
        End If
        ' TeamFilter must be set before DoWriteList so the redraw filters by league. Team_cmb is
        ' blanked afterwards so only one filter shows; any events that raises return early on the
        ' empty text.
        TeamFilter = "Le"
        DoWriteList()
        Team_cmb.Text = ""
        DataGridView1.Focus()


    End Sub

    Private Sub Team_cmb_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Team_cmb.SelectedIndexChanged

        If DataGridView1.Rows.Count = 0 Then
            Exit Sub
        End If
        If Team_cmb.Text = "" Then
            Exit Sub
        End If
        ' Mirrors the league handler: the "Te" filter is set before the redraw, then the league
        ' box is blanked.
        TeamFilter = "Te"
        DoWriteList()
        League_cmb.Text = ""
        DataGridView1.Focus()

    End Sub

    ''' <summary>
    ''' Text that matches no item is replaced with "MLB". An empty item list or empty text is left
    ''' alone. Setting Text raises TextChanged once more, and that pass exits on the match if "MLB"
    ''' is an item.
    ''' </summary>
    Private Sub League_cmb_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles League_cmb.TextChanged

        Dim nums As Integer = League_cmb.Items.Count
        If nums = 0 Then
            Exit Sub
        End If
        If League_cmb.Text = "" Then
            Exit Sub
        End If

        Dim j As Integer
        Dim wkstr As String = League_cmb.Text
        Dim flagOK As Boolean = False
        For j = 0 To nums - 1
            If League_cmb.Items(j) = wkstr Then
                flagOK = True
                Exit For
            End If
        Next
        If flagOK Then
            Exit Sub
        End If
        League_cmb.Text = "MLB"

    End Sub

    ''' <summary>
    ''' Unlike the league box, unknown text is cleared. With no items the loop does not run, so any
    ''' non-empty text is cleared.
    ''' </summary>
    Private Sub Team_cmb_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Team_cmb.TextChanged
        Dim nums As Integer = Team_cmb.Items.Count
        If Team_cmb.Text = "" Then
            Exit Sub
        End If

        Dim j As Integer
        Dim wkstr As String = Team_cmb.Text
        Dim flagOK As Boolean = False
        For j = 0 To nums - 1
            If Team_cmb.Items(j) = wkstr Then
                flagOK = True
                Exit For
            End If
        Next
        If flagOK Then
            Exit Sub
        End If
        Team_cmb.Text = ""
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        ' While PROCESS is "BUSY", the redraw request is dropped rather than queued.
        If PROCESS = "BUSY" Then
            Exit Sub
        End If
        DoWriteList()

    End Sub

    ''' <summary>
    ''' Flips RegBatCount.Checked and DasekiLimitFlag together, then redraws. Turning the limit on
    ''' also sets Daseki_n to 0. If its text changes and the grid has rows, Daseki_n_TextChanged
    ''' redraws once before the DoWriteList here.
    ''' </summary>
    Private Sub RegBatCount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegBatCount.Click

        If PROCESS = "BUSY" Then
            Exit Sub
        End If
        If RegBatCount.Checked Then
            RegBatCount.Checked = False
            DasekiLimitFlag = False
            DoWriteList()
            Exit Sub
        End If
        RegBatCount.Checked = True
        DasekiLimitFlag = True
        Daseki_n.Text = 0
        DoWriteList()

    End Sub

    Private Sub Defens_cmb_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Defens_cmb.SelectedIndexChanged

        ' Redraws for any non-empty position. Unlike the team and league handlers, it does not
        ' check the BUSY flag or the row count.
        If Defens_cmb.Text = "" Then
            Exit Sub
        End If
        DoWriteList()

    End Sub

    ''' <summary>
    ''' Same cleanup as Team_cmb: text that is not an item is cleared rather than replaced.
    ''' </summary>
    Private Sub Defens_cmb_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Defens_cmb.TextChanged

        Dim nums As Integer = Defens_cmb.Items.Count
        If Defens_cmb.Text = "" Then
            Exit Sub
        End If

        Dim j As Integer
        Dim wkstr As String = Defens_cmb.Text
        Dim flagOK As Boolean = False
        For j = 0 To nums - 1
            If Defens_cmb.Items(j) = wkstr Then
                flagOK = True
                Exit For
            End If
        Next
        If flagOK Then
            Exit Sub
        End If
        Defens_cmb.Text = ""


    End Sub

    Private Sub Label5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label5.Click

        ' TeamSelection is cleared before the dialog opens, so an empty value afterwards means
        ' nothing was chosen and the filters stay as they are.
        Dim TS As TeamSelect = My.Forms.TeamSelect
        TS.TeamSelection = ""
        TS.ShowDialog(Me)
        TS.Dispose()
        If TS.TeamSelection = "" Then
            Exit Sub
        End If
        TeamFilter = "Te"
        ' The dialog returns a full team name, and the team box shows the ID, so the name goes
        ' through FullToShort first.
        Team_cmb.Text = FullToShort(TS.TeamSelection)
        DoWriteList()
        League_cmb.Text = ""

    End Sub

    ''' <summary>
    ''' Maps a full team name to the ID at the same index in alTeamID or nlTeamID. A name in neither
    ''' table is returned unchanged.
    ''' </summary>
    Private Function FullToShort(ByVal val As String) As String

        Dim NewVal As String = val
        Dim j As Integer
        For j = 0 To 15
            If val = alTeam(j) Then
                NewVal = alTeamID(j)
                Exit For
            End If
            If val = nlTeam(j) Then
                NewVal = nlTeamID(j)
                Exit For
            End If
        Next
        FullToShort = NewVal

    End Function

    Private Sub DeleteColumns()
        Dim clmns As Integer
        Dim i As Integer

        clmns = DataGridView1.Columns.Count()
        ' Removes columns from the last index down, so each RemoveAt index stays valid as the
        ' collection shrinks.
        For i = clmns - 1 To 0 Step -1
            DataGridView1.Columns.RemoveAt(i)
        Next
    End Sub

    ''' <summary>
    ''' Adds 24 columns in a fixed order. GridSet2 indexes them 0 to 23, so it must run after this.
    ''' </summary>
    Private Sub CreatDataGrid2()

        DataGridView1.Columns.Add("RK", "順位")
        DataGridView1.Columns.Add("Player", "打者")
        DataGridView1.Columns.Add("Team", "ﾁｰﾑ")
        DataGridView1.Columns.Add("TB", "TB")
        DataGridView1.Columns.Add("DobP", "併殺")
        DataGridView1.Columns.Add("LongH", "長打")
        DataGridView1.Columns.Add("HitP", "死球")
        DataGridView1.Columns.Add("FourB", "四球")
        DataGridView1.Columns.Add("IntB", "敬遠")
        DataGridView1.Columns.Add("BBRate", "四球率")
        DataGridView1.Columns.Add("SacB", "犠打")
        DataGridView1.Columns.Add("SacF", "犠飛")
        DataGridView1.Columns.Add("Ground", "ゴロ")
        DataGridView1.Columns.Add("Fly", "ﾌﾗｲ")
        DataGridView1.Columns.Add("GFRate", "ｺﾞﾛ比")
        DataGridView1.Columns.Add("ISOP", "ISOP")
        DataGridView1.Columns.Add("SecA", "SecA")
        DataGridView1.Columns.Add("RC", "RC")
        DataGridView1.Columns.Add("RC27", "RC27")
        DataGridView1.Columns.Add("PAKRate", "PA/K")
        DataGridView1.Columns.Add("IsoD", "IsoD")
        DataGridView1.Columns.Add("PS", "P-S")
        DataGridView1.Columns.Add("NOI", "NOI")
        DataGridView1.Columns.Add("GPA", "GPA")

    End Sub

    ''' <summary>
    ''' Sizes and aligns the 24 columns by position. Columns 0 and 1 are frozen, so rank and player
    ''' stay visible while the rest scrolls horizontally. Ten columns (3 and 15 to 23) get a
    ''' right-click tooltip, the same number as DispMode 2's ranges in MouseDown.
    ''' </summary>
    Private Sub GridSet2()

        With DataGridView1.Columns(0)
            .Width = 30
            .Frozen = True
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End With

        With DataGridView1.Columns(1)
            .Width = 100
            .Frozen = True
        End With

        With DataGridView1.Columns(2)
            .Width = 50
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        End With

        With DataGridView1.Columns(3)
            .Width = 30
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .HeaderCell.ToolTipText = "右クリック"
        End With

        With DataGridView1.Columns(4)
            .Width = 30
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End With

        With DataGridView1.Columns(5)
            .Width = 30
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End With

        With DataGridView1.Columns(6)
            .Width = 30
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End With

        With DataGridView1.Columns(7)
            .Width = 30
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End With

        With DataGridView1.Columns(8)
            .Width = 30
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End With

        With DataGridView1.Columns(9)
            .Width = 47
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End With

        With DataGridView1.Columns(10)
            .Width = 30
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End With

        With DataGridView1.Columns(11)
            .Width = 30
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End With

        With DataGridView1.Columns(12)
            .Width = 30
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End With

        With DataGridView1.Columns(13)
            .Width = 30
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End With


        With DataGridView1.Columns(14)
            .Width = 47
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End With

        With DataGridView1.Columns(15)
            .Width = 47
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .HeaderCell.ToolTipText = "右クリック"
        End With

        With DataGridView1.Columns(16)
            .Width = 47
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .HeaderCell.ToolTipText = "右クリック"
        End With

        With DataGridView1.Columns(17)
            .Width = 47
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .HeaderCell.ToolTipText = "右クリック"
        End With

        With DataGridView1.Columns(18)
            .Width = 47
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .HeaderCell.ToolTipText = "右クリック"
        End With

        With DataGridView1.Columns(19)
            .Width = 47
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .HeaderCell.ToolTipText = "右クリック"
        End With

        With DataGridView1.Columns(20)
            .Width = 47
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .HeaderCell.ToolTipText = "右クリック"
        End With

        With DataGridView1.Columns(21)
            .Width = 47
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .HeaderCell.ToolTipText = "右クリック"
        End With

        With DataGridView1.Columns(22)
            .Width = 47
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .HeaderCell.ToolTipText = "右クリック"
        End With

        With DataGridView1.Columns(23)
            .Width = 47
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .HeaderCell.ToolTipText = "右クリック"
        End With

        ' A rebuilt grid starts unscrolled, so the saved offset is reset; otherwise MouseDown
        ' would add an old scroll position to header clicks.
        offsetX = 0

    End Sub

End Class
