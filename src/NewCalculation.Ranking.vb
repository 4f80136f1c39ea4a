' Lists players in a ranking grid, exports that grid to Excel and opens a help dialog. WriteList
' keeps each player whose four summed counts exceed a threshold, writes name, short team name and
' Calc value, then sorts the grid descending through DataSorter and numbers the rows. When
' RegBatCount is checked, the threshold comes from the team game tallies in alGameCount and
' nlGameCount. GameCountSum must fill those tallies first, and GameCountSearch reads them.
' Button10 sends the grid's data rows to ExcelWrite.
Imports System.Data.OleDb
Imports Microsoft.Office


Partial Public Class NewCalculation
    Inherits System.Windows.Forms.Form


#Region "変数"


    ''' <summary>
    ''' Game tallies per team slot, matching the indexes of alTeam and nlTeam from 0 to 15.
    ''' GameCountSum only adds to them, so calling it twice doubles every count.
    ''' </summary>
    Dim alGameCount(15) As Integer
    Dim nlGameCount(15) As Integer


    '選手


#End Region

#Region "サブルーチン"

    ''' <summary>
    ''' Rows are written at index ccnt starting from 0, so the grid is expected to hold no data rows
    ''' on entry.
    ''' </summary>
    Private Sub WriteList()
        Dim Kijun As Integer = 0    '基準出場試合数
        Dim i, j, cnt, ccnt As Integer
        ccnt = 0
        For cnt = 0 To MaxID
            If RegBatCount.Checked Then
                ' For a team with 144 games, 144 * 3.1 = 446.4 and CInt gives a threshold of 446.
                ' A team that GameCountSearch cannot find gets 0.
                Kijun = CInt(GameCountSearch(Team(cnt)) * 3.1)
            Else
                Kijun = 0
            End If
            j = Dasuu(cnt) + Sikyuu(cnt) + Gida(cnt) + Gihi(cnt)
            ' Sikyuu already holds the hit-by-pitches, so they are counted once.
            ' A strict comparison is used, so a player exactly at the threshold is left out.
            ' With the box unchecked, only players whose four counts sum to zero are dropped.
            If j > Kijun Then
                DataGridView1.Rows.Add()
                DataGridView1(1, ccnt).Value = Player(cnt)
                DataGridView1(2, ccnt).Value = FullToShort(Team(cnt))
                ' The width is chosen from the largest Calc of all players, listed or not, so
                ' every row shares one format. A maximum of 0.350 gives "0.000", 45 gives "00.00"
                ' and 120 gives "000.0".
                If MaxDataValue() < 10 Then
                    DataGridView1(3, ccnt).Value = Format(Calc(cnt), "0.000")
                ElseIf MaxDataValue() < 100 Then
                    DataGridView1(3, ccnt).Value = Format(Calc(cnt), "00.00")
                Else
                    DataGridView1(3, ccnt).Value = Format(Calc(cnt), "000.0")
                End If

                ccnt += 1
            End If
        Next
        i = ccnt - 1
        ' The sort runs before the rank numbers are written, so column 0 follows the sorted order.
        ' Tied values still get distinct consecutive ranks.
        DataGridView1.Sort(New DataSorter(DataGridView1.Columns.Item("data"), AddressOf DataGridView1_SortCompare))
        For cnt = 0 To i
            DataGridView1(0, cnt).Value = cnt + 1
        Next
    End Sub


    ''' <summary>
    ''' Copies indexes 0 to 2000, so both arrays need at least 2001 elements.
    ''' </summary>
    Private Sub ArryCopy(ByVal arr() As Decimal, ByVal Turget() As Decimal)
        For cnt = 0 To 2000
            Turget(cnt) = arr(cnt)
        Next
    End Sub

    ''' <summary>
    ''' Starts from 0, so when every Calc is negative the result is 0 and the "0.000" format is
    ''' used.
    ''' </summary>
    Private Function MaxDataValue() As Decimal
        Dim cnt As Integer
        Dim Ms As Decimal = 0
        For cnt = 0 To MaxID
            If Ms < Calc(cnt) Then
                Ms = Calc(cnt)
            End If
        Next
        Return Ms
    End Function

    ''' <summary>
    ''' For each game from 0 to Max, adds one to the tally of both the senkou and the koukou team.
    ''' Each lookup stops at the first slot matching either league, and a name found in neither list
    ''' is skipped.
    ''' </summary>
    Private Sub GameCountSum(ByVal senkou() As String, ByVal koukou() As String, ByVal Max As Integer)
        Dim cnt, cnt2 As Integer 'For分カウント
        For cnt = 0 To Max
            For cnt2 = 0 To 15
                If senkou(cnt) = alTeam(cnt2) Then
                    alGameCount(cnt2) += 1
                    Exit For
                ElseIf senkou(cnt) = nlTeam(cnt2) Then
                    nlGameCount(cnt2) += 1
                    Exit For
                End If
            Next
            For cnt2 = 0 To 15
                If koukou(cnt) = alTeam(cnt2) Then
                    alGameCount(cnt2) += 1
                    Exit For
                ElseIf koukou(cnt) = nlTeam(cnt2) Then
                    nlGameCount(cnt2) += 1
                    Exit For
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' When the team is in neither list, the loop ends without a Return and the function yields the
    ''' Integer default, 0.
    ''' </summary>
    Private Function GameCountSearch(ByVal Team As String) As Integer
        Dim cnt As Integer '分カウント
        For cnt = 0 To 15
            If Team = alTeam(cnt) Then
                Return alGameCount(cnt)
            ElseIf Team = nlTeam(cnt) Then
                Return nlGameCount(cnt)
            End If
        Next
    End Function

    Private Sub DataGridView1_SortCompare(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewSortCompareEventArgs) Handles DataGridView1.SortCompare

        '一旦全て数値にする（数値データvs文字列データの対策）
        Dim temp1 As Decimal = Val(e.CellValue1)
        ' Val reads the leading numeric text, so "0.350" becomes 0.35 and an empty cell becomes 0.
        Dim temp2 As Decimal = Val(e.CellValue2)

        Dim temp As Decimal
        temp = temp1 - temp2

        '数値データを実際に比較する
        If temp < 0 Then
            e.SortResult = -1
        ElseIf temp > 0 Then
            e.SortResult = 1
        Else
            e.SortResult = 0
        End If

        ' Handled makes the grid's own sort use SortResult. DataSorter reads SortResult either
        ' way.
        e.Handled = True

    End Sub

    Private Sub ExcelWrite(ByVal maxRow As Integer)
        Dim objExcel As New Microsoft.Office.Interop.Excel.Application
        Dim objBooks As Microsoft.Office.Interop.Excel.Workbooks = Nothing
        Dim objBook As Microsoft.Office.Interop.Excel.Workbook = Nothing
        Dim objSheets As Microsoft.Office.Interop.Excel.Sheets = Nothing
        Dim objSheet As Microsoft.Office.Interop.Excel.Worksheet = Nothing
        Dim objCell As Microsoft.Office.Interop.Excel.Range = Nothing

        Dim col, row As Integer

        Try

            ' Excel is shown and is never quit here, so the new workbook stays open for the user
            ' after the references are released.
            objExcel.Visible = True
            '新規Bookオブジェクト
            objBooks = objExcel.Workbooks
            objBook = objBooks.Add
            objSheet = objExcel.ActiveSheet

            With objSheet
                'set column-width 
                .Cells(1, 1).columnWidth = 4.5
                .Cells(1, 2).columnWidth = 16
                .Cells(1, 3).columnwidth = 7
                .Cells(1, 4).columnwidth = 6

                .Range("A1").Value = DataGridView1.Columns(0).HeaderText
                .Range("B1").Value = DataGridView1.Columns(1).HeaderText
                .Range("C1").Value = DataGridView1.Columns(2).HeaderText
                .Range("D1").Value = DataGridView1.Columns(3).HeaderText

                For row = 0 To maxRow
                    For col = 0 To 3
                        ' Sheet rows are offset by 2, so grid row 0 lands in sheet row 2, beneath
                        ' the headers.
                        .Cells(row + 2, col + 1) = DataGridView1(col, row).Value
                    Next
                Next
            End With

        Finally

            '終了処理 
            GC.Collect()
            ' Collecting first lets the temporary wrappers created by the Cells and Range calls be
            ' finalized before the named objects are released.
            GC.WaitForPendingFinalizers()
            If objSheet IsNot Nothing Then
                System.Runtime.InteropServices.Marshal.ReleaseComObject(objSheet)
            End If
            If objBook IsNot Nothing Then
                System.Runtime.InteropServices.Marshal.ReleaseComObject(objBook)
            End If
            If objBooks IsNot Nothing Then
                System.Runtime.InteropServices.Marshal.ReleaseComObject(objBooks)
            End If
            ' objExcel is assigned by New at its declaration, so it needs no Nothing check.
            System.Runtime.InteropServices.Marshal.ReleaseComObject(objExcel)
        End Try

    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        Dim RmaxRow

        If DataGridView1.Rows.Count < 2 Then
            Exit Sub
        End If

        ' The last grid row is left out. With a Count of 5, rows 0 to 3 are exported.
        RmaxRow = DataGridView1.Rows.Count - 2

        ExcelWrite(RmaxRow)
    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click
        ' The dialog is modal and owned by this form, and it is disposed once closed.
        Dim Frm As New ShowHelp
        Frm.WORK = "CALC"
        Frm.ShowDialog(Me)
        Frm.Dispose()
    End Sub

#End Region

End Class

' Mono's DataGridView.Sort(column, direction) never raises SortCompare and compares the texts as
' whole numbers (0.500 and 1.000 stay unsorted): grids are sorted on a column through this comparer
' instead, descending, by the form's SortCompare handler if given, else as .NET's Sort compares the
' values (an empty cell below any text, equal values in row order).
Friend Class DataSorter
    Implements IComparer
    Private ReadOnly Col As DataGridViewColumn
    Private ReadOnly Handler As DataGridViewSortCompareEventHandler

    Public Sub New(ByVal c As DataGridViewColumn, Optional ByVal h As DataGridViewSortCompareEventHandler = Nothing)
        Col = c
        Handler = h
    End Sub

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        ' The event args carry both rows' values from Col, so the form's SortCompare handler can
        ' be reused unchanged.
        Dim e As New DataGridViewSortCompareEventArgs(Col, x.Cells(Col.Index).Value, y.Cells(Col.Index).Value, x.Index, y.Index)
        If Handler IsNot Nothing Then
            Handler(Col.DataGridView, e)
        Else
            e.SortResult = Comparer.Default.Compare(e.CellValue1, e.CellValue2)
            ' Equal values keep their row order. This tie-break is returned before the negation,
            ' so it stays ascending.
            If e.SortResult = 0 Then Return x.Index - y.Index
        End If
        ' Negating gives descending order. For 0.300 against 0.350 the handler sets -1, this
        ' returns 1, and 0.350 comes first.
        Return -e.SortResult
    End Function
End Class
