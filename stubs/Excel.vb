' Stand-in for Microsoft Excel's COM automation (Microsoft.Office.Interop.Excel), which is not
' there under Mono: only the members StatsDisp.Excel.vb and NewCalculation.Ranking.vb call. It keeps the
' cells it is given; when the export lets go of its workbook (Marshal.ReleaseComObject below),
' each sheet is written as tab-separated text beside the program (Excel's part: showing the sheet).
Imports System.IO
Imports System.Text

Namespace Global.Microsoft.Office.Interop.Excel

    Public Enum XlHAlign
        xlHAlignCenterAcrossSelection = 7
    End Enum

    Public Enum Constants
        xlCenter = -4108
    End Enum

    Public Class Application
        Public Property Visible As Boolean
        Public ReadOnly Workbooks As New Workbooks

        Public ReadOnly Property ActiveSheet() As Object
            Get
                Return Workbooks.Last.Sheets(1)
            End Get
        End Property
    End Class

    Public Class ApplicationClass
        Inherits Application
    End Class

    Public Class Workbooks
        Inherits List(Of Workbook)
        Private Shared Made As Integer

        Public Overloads Function Add(Optional ByVal Template As Object = Nothing) As Workbook
            Made += 1
            Dim wb As New Workbook With {.Name = "Book" & Made}
            wb.Sheets.Add(New Worksheet With {.Name = "Sheet1"})
            MyBase.Add(wb)
            Return wb
        End Function
    End Class

    Public Class Workbook
        Public Name As String
        Public ReadOnly Sheets As New Sheets

        ''' <summary>Shows the user each sheet: a tab-separated text file beside the program.</summary>
        Friend Sub Show()
            Dim dir As String = Path.GetDirectoryName(GetType(Workbook).Assembly.Location)
            For Each ws As Worksheet In Sheets
                File.WriteAllText(Path.Combine(dir, Name & "_" & ws.Name & ".txt"), ws.Text(), Encoding.UTF8)
            Next
        End Sub
    End Class

    Public Class Sheets
        Inherits List(Of Worksheet)

        'Sheets(1) is the first sheet
        Default Public Shadows ReadOnly Property Item(ByVal Index As Integer) As Worksheet
            Get
                Return MyBase.Item(Index - 1)
            End Get
        End Property
    End Class

    Public Class Worksheet
        Public Name As String
        Friend ReadOnly Values As New Dictionary(Of Point, Object)
        Friend ReadOnly Merged As New List(Of Rectangle)

        Public ReadOnly Property Cells() As Range
            Get
                Return New Range(Me, New Rectangle(1, 1, 16384, 1048576))
            End Get
        End Property

        Public ReadOnly Property Range(ByVal Cell1 As Object) As Range
            Get
                Dim parts() As String = CStr(Cell1).Split(":"c)
                Dim a As Point = Address(parts(0)), b As Point = Address(parts(parts.Length - 1))
                Return New Range(Me, New Rectangle(a.X, a.Y, b.X - a.X + 1, b.Y - a.Y + 1))
            End Get
        End Property

        '"AB12" -> column 28, row 12
        Private Shared Function Address(ByVal s As String) As Point
            Dim col As Integer = 0, i As Integer = 0
            s = s.Replace("$", "").ToUpper()
            While Char.IsLetter(s(i))
                col = col * 26 + AscW(s(i)) - AscW("A"c) + 1
                i += 1
            End While
            Return New Point(col, CInt(s.Substring(i)))
        End Function

        Friend Function Text() As String
            Dim sb As New StringBuilder
            If Values.Count = 0 Then Return ""
            Dim maxRow As Integer = Values.Keys.Max(Function(p) p.Y)
            Dim maxCol As Integer = Values.Keys.Max(Function(p) p.X)
            For r As Integer = 1 To maxRow
                Dim cols As New List(Of String)
                For c As Integer = 1 To maxCol
                    Dim v As Object = Nothing
                    Values.TryGetValue(New Point(c, r), v)
                    cols.Add(If(v Is Nothing, "", v.ToString()))
                Next
                sb.Append(String.Join(vbTab, cols)).Append(vbCrLf)
            Next
            Return sb.ToString()
        End Function
    End Class

    Public Class Range
        Private ReadOnly Sheet As Worksheet
        Private ReadOnly Area As Rectangle
        ''' <summary>
        ''' These formatting properties are only kept and change nothing in the written text, unlike
        ''' Excel, where they change the sheet.
        ''' </summary>
        Public Property ColumnWidth As Object
        Public Property HorizontalAlignment As Object
        Public Property VerticalAlignment As Object
        Public Property WrapText As Object
        Public Property Orientation As Object
        Public Property AddIndent As Object
        Public Property IndentLevel As Object
        Public Property ShrinkToFit As Object

        Friend Sub New(ByVal ws As Worksheet, ByVal r As Rectangle)
            Sheet = ws
            Area = r
        End Sub

        'Cells(row, column), counted from the range's first cell
        Default Public Property Item(ByVal RowIndex As Object, Optional ByVal ColumnIndex As Object = 1) As Object
            Get
                Return New Range(Sheet, New Rectangle(Area.X + CInt(ColumnIndex) - 1, Area.Y + CInt(RowIndex) - 1, 1, 1))
            End Get
            Set(ByVal value As Object)
                CType(Item(RowIndex, ColumnIndex), Range).Value = value
            End Set
        End Property

        Public Property Value() As Object
            Get
                ' A range of several cells gives only its first cell's value here, where Excel
                ' gives a two-dimensional array.
                Dim v As Object = Nothing
                Sheet.Values.TryGetValue(Area.Location, v)
                Return v
            End Get
            Set(ByVal v As Object)
                If TypeOf v Is Range Then v = CType(v, Range).Value
                '結合セルは左上のセルだけが値を持つ
                If Sheet.Merged.Contains(Area) Then
                    Sheet.Values(Area.Location) = v
                    Return
                End If
                For c As Integer = Area.Left To Area.Right - 1
                    For r As Integer = Area.Top To Area.Bottom - 1
                        Sheet.Values(New Point(c, r)) = v
                    Next
                Next
            End Set
        End Property

        Public Property MergeCells() As Object
            Get
                ' True here only for the exact rectangle that was merged, so a cell inside it
                ' gives False, where Excel gives True.
                Return Sheet.Merged.Contains(Area)
            End Get
            Set(ByVal v As Object)
                ' Merging keeps the other cells' values, which still show in the written text,
                ' while Excel keeps only the upper-left one.
                If CBool(v) Then Sheet.Merged.Add(Area) Else Sheet.Merged.Remove(Area)
            End Set
        End Property

        Public Function [Select]() As Object
            Return True
        End Function
    End Class

End Namespace

Namespace Global.System.Runtime.InteropServices

    ''' <summary>
    ''' Covers Marshal.ReleaseComObject for the Excel stand-in's objects (Mono throws for objects
    ''' that are not COM). Letting go of a workbook shows its sheets, as Excel keeps them open.
    ''' </summary>
    Public NotInheritable Class Marshal
        ''' <summary>
        ''' Any object is accepted and 0 is always returned, while the real method throws
        ''' ArgumentException for an object that is not COM.
        ''' </summary>
        Public Shared Function ReleaseComObject(ByVal o As Object) As Integer
            If TypeOf o Is Global.Microsoft.Office.Interop.Excel.Workbook Then
                CType(o, Global.Microsoft.Office.Interop.Excel.Workbook).Show()
            End If
            Return 0
        End Function
    End Class

End Namespace
