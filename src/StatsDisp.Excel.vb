' Copies the form's DataGridView into a new, visible Excel workbook through COM interop, and opens
' a help dialog when a label is clicked. ExcelWrite sets column widths, then writes the header row
' and each grid cell in turn. When DispMode is 3, the grid starts one row lower so that row 1 can
' hold merged group captions over fixed column spans. A Finally block releases every COM reference
' it obtained but leaves Excel running for the user. The method reads the form's DispMode and
' DataGridView1.
Imports Microsoft.Office.Interop


Partial Public Class StatsDisp
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' maxRow and maxColumn are inclusive zero-based last indexes into DataGridView1, not counts; a
    ''' grid of 10 rows and 28 columns would be exported with 9 and 27, and they must not exceed the
    ''' grid's own last indexes.
    ''' </summary>
    Private Sub ExcelWrite( _
        ByVal maxRow As Integer, _
        ByVal maxColumn As Integer)
        ' The application is created before the Try so the Finally can release it unconditionally,
        ' while the other references start as Nothing so the Finally can tell which ones were
        ' actually obtained.
        Dim XLApp As New Excel.ApplicationClass
        Dim WBS As Excel.Workbooks = Nothing
        Dim WBK As Excel.Workbook = Nothing
        Dim Wks As Excel.Worksheet = Nothing

        Try
            'Visibleプロパティを設定する（省略可能、初期値：False）
            '(初期値である非表示の状態でもマクロは実行可能)
            XLApp.Visible = True

            'ブックの集合を取得する
            WBS = XLApp.Workbooks
            'ブックを追加する
            WBK = WBS.Add()

            'アクティブシートを取得する
            Wks = _
                DirectCast(XLApp.ActiveSheet, Excel.Worksheet)

            '列幅の設定
            WKS.Cells(1, 1).columnWidth = 4.5
            ' The first three sheet columns get fixed widths, and the loop below sizes columns 4
            ' through maxColumn+1, because grid column index i lands in sheet column i+1; with
            ' maxColumn 27 that covers D through AB.
            WKS.Cells(1, 2).columnWidth = 16
            WKS.Cells(1, 3).columnwidth = 6
            Dim h As Integer
            For h = 4 To maxColumn + 1
                WKS.Cells(1, h).columnWidth = 5.5
            Next

            'A1セルから順に書きこむ
            Dim i As Integer
            Dim j As Integer
            ' startRow is the sheet row for the header texts, and grid row 0 goes directly beneath
            ' it: row 2 normally, or row 3 when DispMode is 3.
            Dim startRow As Object = 1

            ' Mode 3 shifts everything down one row to leave row 1 free for the merged captions
            ' written after the data.
            If DispMode = 3 Then
                startRow = 2
            End If

            For i = 0 To maxColumn
                WKS.Cells(startRow, i + 1) = DataGridView1.Columns(i).HeaderText
            Next

            For i = 0 To maxRow
                For j = 0 To maxColumn
                    ' The grid indexer takes (column, row), so j picks the column; grid cell (j=0,
                    ' i=0) goes to sheet row 1+startRow, column 1. Each assignment is a separate
                    ' COM call, so export time grows with rows times columns.
                    WKS.Cells(i + 1 + startRow, j + 1) = DataGridView1(j, i).Value
                Next

            Next

            ' Each block merges a fixed span of row 1 (D–I, J–L, M–R, S–T, V–AA, AB–AC, with U
            ' left unmerged) and centres it, then writes the caption. These spans do not depend on
            ' maxColumn.
            If DispMode = 3 Then
                WKS.Range("D1:I1").Select()
                With WKS.Range("D1:I1")
                    'HorizontalAlignmentプロパティ
                    .HorizontalAlignment = Excel.XlHAlign.xlHAlignCenterAcrossSelection
                    'VerticalAlignmentプロパティ
                    .VerticalAlignment = Excel.Constants.xlCenter
                    'WrapTextプロパティ
                    .WrapText = False
                    'Orientationプロパティ
                    .Orientation = 0
                    'AddIndentプロパティ
                    .AddIndent = False
                    'IndentLevelプロパティ
                    .IndentLevel = 0
                    'ShrinkToFitプロパティ
                    .ShrinkToFit = False
                    'MergeCellsプロパティ
                    .MergeCells = True
                End With

                'D1～I1　マージ後値設定
                WKS.Range("D1").Value = "ゴロアウト"

                ' After a merge, the caption is written to the span's first cell, the cell whose
                ' value a merged area displays.
                WKS.Range("J1:L1").Select()
                With WKS.Range("J1:L1")
                    'HorizontalAlignmentプロパティ
                    .HorizontalAlignment = Excel.XlHAlign.xlHAlignCenterAcrossSelection
                    'WrapTextプロパティ
                    .WrapText = False
                    'Orientationプロパティ
                    .Orientation = 0
                    'AddIndentプロパティ
                    .AddIndent = False
                    'IndentLevelプロパティ
                    .IndentLevel = 0
                    'ShrinkToFitプロパティ
                    .ShrinkToFit = False
                    'MergeCellsプロパティ
                    .MergeCells = True
                End With

                'J1～L1　マージ後値設定
                WKS.Range("J1").Value = "フライアウト"

                WKS.Range("M1:R1").Select()
                With WKS.Range("M1:R1")
                    'HorizontalAlignmentプロパティ
                    .HorizontalAlignment = Excel.XlHAlign.xlHAlignCenterAcrossSelection
                    'WrapTextプロパティ
                    .WrapText = False
                    'Orientationプロパティ
                    .Orientation = 0
                    'AddIndentプロパティ
                    .AddIndent = False
                    'IndentLevelプロパティ
                    .IndentLevel = 0
                    'ShrinkToFitプロパティ
                    .ShrinkToFit = False
                    'MergeCellsプロパティ
                    .MergeCells = True
                End With

                'M1～R1　マージ後値設定
                WKS.Range("M1").Value = "ポップアウト"

                WKS.Range("S1:T1").Select()
                With WKS.Range("S1:T1")
                    'HorizontalAlignmentプロパティ
                    .HorizontalAlignment = Excel.XlHAlign.xlHAlignCenterAcrossSelection
                    'WrapTextプロパティ
                    .WrapText = False
                    'Orientationプロパティ
                    .Orientation = 0
                    'AddIndentプロパティ
                    .AddIndent = False
                    'IndentLevelプロパティ
                    .IndentLevel = 0
                    'ShrinkToFitプロパティ
                    .ShrinkToFit = False
                    'MergeCellsプロパティ
                    .MergeCells = True
                End With

                'S1～T1　マージ後値設定
                WKS.Range("S1").Value = "三振"

                WKS.Range("V1:AA1").Select()
                With WKS.Range("V1:AA1")
                    'HorizontalAlignmentプロパティ
                    .HorizontalAlignment = Excel.XlHAlign.xlHAlignCenterAcrossSelection
                    'WrapTextプロパティ
                    .WrapText = False
                    'Orientationプロパティ
                    .Orientation = 0
                    'AddIndentプロパティ
                    .AddIndent = False
                    'IndentLevelプロパティ
                    .IndentLevel = 0
                    'ShrinkToFitプロパティ
                    .ShrinkToFit = False
                    'MergeCellsプロパティ
                    .MergeCells = True
                End With

                'V1～AA1　マージ後値設定
                WKS.Range("V1").Value = "ヒット"

                WKS.Range("AB1:AC1").Select()
                With WKS.Range("AB1:AC1")
                    'HorizontalAlignmentプロパティ
                    .HorizontalAlignment = Excel.XlHAlign.xlHAlignCenterAcrossSelection
                    'WrapTextプロパティ
                    .WrapText = False
                    'Orientationプロパティ
                    .Orientation = 0
                    'AddIndentプロパティ
                    .AddIndent = False
                    'IndentLevelプロパティ
                    .IndentLevel = 0
                    'ShrinkToFitプロパティ
                    .ShrinkToFit = False
                    'MergeCellsプロパティ
                    .MergeCells = True
                End With

                'AB1～AC1　マージ後値設定
                WKS.Range("AB1:AC1").Value = "投手"
            End If

        Finally
            ' Collecting and waiting for finalizers first lets the runtime release wrappers for
            ' intermediate COM objects, such as the Cells and Range results, that were never kept
            ' in variables.
            GC.Collect()
            GC.WaitForPendingFinalizers()
            ' Each reference is checked separately because an exception partway through the Try
            ' leaves the later ones as Nothing.
            If Wks IsNot Nothing Then
                System.Runtime.InteropServices.Marshal.ReleaseComObject(Wks)
            End If
            If WBK IsNot Nothing Then
                System.Runtime.InteropServices.Marshal.ReleaseComObject(WBK)
            End If
            If WBS IsNot Nothing Then
                System.Runtime.InteropServices.Marshal.ReleaseComObject(WBS)
            End If
            ' The sheet, the workbook, the collection and the application are released in reverse order of
            ' creation. Quit is never called, so Excel stays open and visible with the new sheet
            ' for the user.
            System.Runtime.InteropServices.Marshal.ReleaseComObject(XLApp)
        End Try

    End Sub


    ''' <summary>
    ''' Opens ShowHelp modally, owned by this form, with WORK set to "STATS" before it is shown. It
    ''' is disposed explicitly afterwards because a form shown with ShowDialog is not disposed when
    ''' it closes.
    ''' </summary>
    Private Sub Label7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label7.Click

        Dim SHFRM As New ShowHelp()

        SHFRM.WORK = "STATS"
        SHFRM.ShowDialog(Me)
        SHFRM.Dispose()

    End Sub

End Class
