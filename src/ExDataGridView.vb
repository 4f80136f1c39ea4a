' Extends DataGridView so that column headers can be painted in two tiers, with runs of adjacent
' columns sharing one merged caption above their own header text. The ドッキングセル list says which
' columns start a run and how many columns it spans, and FullHedTxt supplies the captions by start
' column. Every CellPainting call goes through ヘッダー結合. That method first raises HedPaint, whose
' handler sets the header height for one or two tiers. It then paints header cells itself and
' marks them handled. HedTxtSet flattens the same settings into one caption per column.
Option Explicit On

Public Class ExDataGridView
    Inherits DataGridView

    'マルチヘッダー用カスタムイベント
    Public Delegate Sub HedPaintEventHandler()
    'イベント作成
    Public Event HedPaint As HedPaintEventHandler


    'マルチヘッダー用プロパティ
    '境界線のカラー
    Public pBorderColor As Color = SystemColors.ControlDark
    ''' <summary>
    ''' Indexed by column: a value n greater than 1 at index i merges columns i through i+n-1, and 0
    ''' means no run starts there. A value of 1 is painted as an ordinary single-tier column. Each
    ''' nonzero entry must end within ColumnCount, because the width totals read Columns(i) up to
    ''' the end of the run.
    ''' </summary>
    Public pDokCell As New List(Of Integer)
    ''' <summary>
    ''' Indexed by the start column of a run for merged captions, and by column index for unmerged
    ''' columns. Nothing or an empty entry falls back to the column's own header text.
    ''' </summary>
    Public pHedTXT() As String

    'ヘッダーテキスト配置
    Public HTAlign As Boolean = True

    'ヘッダーBackColor
    Public HBColor As Color = Color.AliceBlue

    'コンストラクタ
    Sub New()
        MyBase.New()
    End Sub

    <System.ComponentModel.Category("カスタム"), _
    System.ComponentModel.Description("境界線のカラー")> _
    Public Property BorderColor() As Color
        Get
            Return pBorderColor
        End Get
        Set(ByVal value As Color)
            pBorderColor = value
        End Set
    End Property

    '汚名回復　”ドッキングセル”　スペルを間違えるとプロパティ帰ってこなく見える
    '2011/02/24
    <System.ComponentModel.Category("カスタム"), _
    System.ComponentModel.Description("結合するヘッダーを設定する値　設定する値は１列目から２列分、４列目から３列分結合であれば　2,0,0,3というふうに設定  Generic.List型 ")> _
    Public Property ドッキングセル() As List(Of Integer)
        Get
            Return pDokCell
        End Get
        Set(ByVal value As List(Of Integer))
            pDokCell = value
        End Set
    End Property

    <System.ComponentModel.Category("カスタム"), _
    System.ComponentModel.Description("上部ヘッダーテキストです 1列目から２列分結合した部分のテキストを""Ａ""４列目から３列分結合させた部分のテキストを""Ｂ""とする場合　Ａ、空白、空白、Ｂ　というふうに設定　空白に設定している列は元のヘッダーテキストが表示される")> _
    Public Property FullHedTxt() As String()
        Get
            Return pHedTXT
        End Get
        Set(ByVal value As String())
            pHedTXT = value
        End Set
    End Property

    Public Property HeaderTextAlignCenter() As Boolean
        Get
            Return HTAlign
        End Get
        Set(ByVal value As Boolean)
            HTAlign = value
        End Set
    End Property

    Public Property HeaderBackColor() As Color
        Get
            Return HBColor
        End Get
        Set(ByVal value As Color)
            HBColor = value
        End Set
    End Property

    ''' <summary>
    ''' Runs for every cell painted, data cells included, so HedPaint is raised just as often.
    ''' </summary>
    Private Sub Me_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles Me.CellPainting
        ヘッダー結合(e, pDokCell)
    End Sub


    ''' <summary>
    ''' Returns one caption per column, overlaying each run's columns with FullHedTxt at its start
    ''' index. Example: with 6 columns, ドッキングセル {2,0,0,3} and FullHedTxt {"A","","","B"}, the result
    ''' is {A, A, header 2, B, B, B}.
    ''' </summary>
    Public Function HedTxtSet() As ArrayList

        Dim rtnAL As New ArrayList
        Dim flgAL As New ArrayList
        For i As Integer = 0 To Me.ColumnCount - 1
            rtnAL.Add(Me.Columns(i).HeaderText)
        Next
        '汚名復活　dgv.ドッキングセル　は　List(Of Integer)型だったのです。
        '2011/02/02
        For Dia As Integer = 0 To Me.ドッキングセル.Count - 1
            ' A 0 entry gives an empty range, so that column keeps its HeaderText. A 1 entry
            ' replaces only its own column.
            For i As Integer = Dia To Dia + Me.ドッキングセル(Dia) - 1
                ' Indices past the end of FullHedTxt, or a Nothing array, leave the header text in
                ' place.
                If Me.FullHedTxt IsNot Nothing AndAlso Dia < Me.FullHedTxt.Length Then
                    rtnAL(i) = Me.FullHedTxt(Dia)
                End If
            Next
        Next
        Return rtnAL
    End Function


    '上段ヘッダー
    Private Sub ExDataGridView_HedPaint() Handles Me.HedPaint
        '上段ヘッダードッキング有無処理
        Dim flg As Integer = 0
        ' Switches to a fixed 36-pixel, two-tier header only when some entry exceeds 1. Otherwise
        ' it restores an 18-pixel resizable header. Entries equal to 1 do not count.
        If Me.ドッキングセル IsNot Nothing Then
            For Each Dia In Me.ドッキングセル
                If Dia > 1 Then
                    flg = 1
                End If
            Next
        End If
        If flg = 1 Then
            Me.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            Me.ColumnHeadersHeight = 36
        Else
            Me.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
            Me.ColumnHeadersHeight = 18
        End If
    End Sub

    ''' <summary>
    ''' Header cells fall into three cases. The last column of a run draws the merged caption across
    ''' the whole run. A column in no run is drawn full height. Any other column in a run draws only
    ''' its lower tier.
    ''' </summary>
    Private Sub ヘッダー結合(ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs, ByVal Dokcell As List(Of Integer))

        ' Raised before the Nothing check, so the height is adjusted even when no merge list is
        ' set.
        RaiseEvent HedPaint()

        If Dokcell Is Nothing Then
            Return
        End If

        Dim Pen As Drawing.Pen
        Dim Rect As Drawing.Rectangle
        Dim Rectangle1 As Drawing.Rectangle
        'テキストサイズ取得に
        Dim stin As SizeF
        Dim UvHdTxt As String
        '終端カウント
        Dim ロンド As Integer
        '○列目
        Dim Retu As Integer
        Dim ReInt As Integer
        '結合元の列番号
        Dim DokNo As Integer
        '上部ヘッダーテキストの数
        Dim FullHedLen As Integer
        ' Only column header cells are painted here. The row-header corner and data cells are left
        ' to the default painting.
        If e.ColumnIndex >= 0 AndAlso e.RowIndex = -1 Then
            'ヘッダー領域だよ
            '結合したセルの幅一覧
            Dim hashOn As New Hashtable
            ' Maps the last column of each run to the summed width of its columns. With {2,0,0,3}
            ' and widths of 100, key 1 maps to 200 and key 5 maps to 300.
            For cno As Integer = 0 To Dokcell.Count - 1
                Dim wcnt As Integer = 0
                If Dokcell(cno) = 0 Then
                Else
                    '結合する列の幅をトータルする
                    For mcno = cno To cno + Dokcell(cno) - 1
                        wcnt = wcnt + Me.Columns(mcno).Width
                    Next
                    '結合部分の最後のカラムをキーにする
                    hashOn(cno + Dokcell(cno) - 1) = wcnt
                End If '結合項目に0あるね
            Next
            UvHdTxt = e.Value
            '結合部分の最後の列番号一覧
            Dim UvHedHshOnKeyAl As New ArrayList
            '結合部分に含まれる列番号一覧
            Dim kakunouKeyAl As New ArrayList
            '結合元のヘッダーテキスト
            Dim UvHedHshOn As New Hashtable
            '上部ヘッダーテキスト
            Dim FullHedHsh As New Hashtable
            ' DokNo counts positions in the list, so it equals the start column of each run.
            ' UvHedHshOnKeyAl collects run end columns, kakunouKeyAl collects every column inside
            ' a run, and the two tables hold each run's fallback and merged caption keyed by its
            ' end column.
            For Each Dia In Dokcell
                If Dia > 1 Then
                    ロンド = DokNo + Dia - 1
                    UvHedHshOnKeyAl.Add(ロンド)
                    UvHedHshOn(ロンド) = Me.Columns(DokNo).HeaderCell.Value
                    If FullHedTxt IsNot Nothing Then
                        FullHedLen = FullHedTxt.Length
                    End If
                    ' FullHedLen stays 0 when FullHedTxt is Nothing, so no caption is read from
                    ' it.
                    If DokNo < FullHedLen Then
                        FullHedHsh(ロンド) = FullHedTxt(DokNo)
                    End If
                    If Dia > 1 Then
                        Dim katudou As Integer
                        For katudou = DokNo To DokNo + Dia - 1
                            kakunouKeyAl.Add(katudou)
                        Next
                    End If
                End If
                DokNo = DokNo + 1
            Next

            Retu = e.ColumnIndex
            Dim XLeft As Integer = e.CellBounds.X
            Dim YTop As Integer = e.CellBounds.Y
            ' The division gives a Double that Visual Basic rounds when converting to Integer, so
            ' a 36-pixel header splits into 18 and 18.
            Dim TopHanHei As Integer = e.CellBounds.Height / 2
            Dim Wide As Integer = e.CellBounds.Width

            Dim brush As New System.Drawing.SolidBrush(HBColor)
            '色付きヘッダー網掛け
            Dim CellBoundsRec As New System.Drawing.Rectangle(e.CellBounds.X, e.CellBounds.Y, e.CellBounds.Width - 1, e.CellBounds.Height - 1)
            Dim brush1 As New System.Drawing.SolidBrush(e.CellStyle.BackColor)
            '罫線
            Dim LineCr As New System.Drawing.SolidBrush(Me.GridColor)
            Dim pen2 As New System.Drawing.Pen(LineCr)
            Pen = New Drawing.Pen(BorderColor)
            'テキストサイズ調査
            stin = New SizeF
            Dim FontSample As System.Drawing.Font
            ' Built from the cell font's name and size only, and used just to measure caption
            ' width.
            FontSample = New System.Drawing.Font(e.CellStyle.Font.Name, e.CellStyle.Font.Size)
            '結合してる部分
            Rect = New Drawing.Rectangle(XLeft - 1, YTop + TopHanHei, Wide, TopHanHei - 1)
            Try
                ' Only the last column of a run reaches here. Its merged rectangle extends left
                ' over the upper halves of the earlier run columns, which case three filled with
                ' the header colour.
                If UvHedHshOnKeyAl.Contains(Retu) Then
                    e.Graphics.FillRectangle(brush, e.CellBounds)
                    Rectangle1 = New Drawing.Rectangle(XLeft - 1, YTop + TopHanHei - 1, Wide, TopHanHei)
                    '下段に元のヘッダーテキスト
                    e.Graphics.DrawString(e.Value, e.CellStyle.Font, System.Drawing.Brushes.Black, XLeft + 2, YTop + TopHanHei + 2, System.Drawing.StringFormat.GenericDefault)
                    e.Graphics.DrawLine(System.Drawing.Pens.White, XLeft, YTop + TopHanHei, XLeft, YTop + TopHanHei + TopHanHei - 1)
                    e.Graphics.DrawLine(System.Drawing.Pens.White, XLeft, YTop + TopHanHei, XLeft + Wide - 1, YTop + TopHanHei)
                    ' A missing or empty caption falls back to the header value of the run's first
                    ' column.
                    UvHdTxt = FullHedHsh(Retu)
                    '副ヘッダー取得
                    If UvHdTxt Is Nothing OrElse UvHdTxt = "" Then
                        UvHdTxt = UvHedHshOn(Retu)
                    End If
                    '結合幅
                    ReInt = hashOn(Retu)
                    '表示タイトル位置を特定のため左にスライド
                    XLeft = XLeft - (ReInt - Wide)
                    ' XLeft moves back by the rest of the run's width. For example, painting
                    ' column 5 of a 300-pixel run with Wide 100 moves XLeft back by 200, to column
                    ' 3's left edge, and the top rectangle is drawn 300 wide from there.
                    Rect = New Drawing.Rectangle(XLeft - 1, YTop, ReInt, TopHanHei - 1)
                    stin = e.Graphics.MeasureString(UvHdTxt, FontSample)
                    '左端　
                    Dim TextLeft As Integer
                    ' Centres the text across the whole run. A 300 run with 80-pixel text gives an
                    ' offset of 110, and text wider than the run is clamped to 0.
                    TextLeft = Int((hashOn(Retu) - stin.Width) / 2)
                    If TextLeft < 0 Then
                        TextLeft = 0
                    End If
                    If HTAlign = True Then
                        '中央寄せ
                        TextLeft = (XLeft + TextLeft)
                    Else
                        '左寄せ
                        TextLeft = XLeft + 2
                    End If
                    With e.Graphics
                        .DrawRectangle(Pen, Rect)
                        .DrawRectangle(Pen, Rectangle1)
                        'キャプションの一段目
                        .DrawString(UvHdTxt, e.CellStyle.Font, System.Drawing.Brushes.Black, TextLeft, YTop + 2, System.Drawing.StringFormat.GenericDefault)
                        .DrawLine(System.Drawing.Pens.White, XLeft, YTop + 1, XLeft, YTop + TopHanHei - 1)
                        .DrawLine(System.Drawing.Pens.White, XLeft, YTop + 1, XLeft + ReInt - 1, YTop + 1)
                    End With
                    e.Handled = True
                ElseIf kakunouKeyAl.Contains(Retu) = False Then
                    ' Column in no run: one full-height box, with its text drawn from the top edge
                    ' rather than the lower tier.
                    e.Graphics.FillRectangle(brush, e.CellBounds)
                    Rect = New Drawing.Rectangle(XLeft - 1, YTop, Wide, (TopHanHei * 2) - 1)
                    e.Graphics.DrawRectangle(Pen, Rect)
                    Dim FullHedTxtLen As Integer = 0
                    If FullHedTxt IsNot Nothing Then
                        FullHedTxtLen = FullHedTxt.Length
                    End If
                    Dim FullTXT As String = Nothing
                    ' Guards the lookup so a FullHedTxt shorter than the column count falls back
                    ' to e.Value.
                    If Retu < FullHedTxtLen Then
                        FullTXT = FullHedTxt(Retu)
                    End If
                    If FullTXT IsNot Nothing AndAlso FullTXT <> "" Then
                        UvHdTxt = FullTXT
                    Else
                        UvHdTxt = e.Value
                    End If
                    stin = e.Graphics.MeasureString(UvHdTxt, FontSample)
                    '左端　
                    Dim TextLeft As Integer
                    TextLeft = Int((Wide - stin.Width) / 2)
                    If TextLeft < 0 Then
                        TextLeft = 0
                    End If
                    If HTAlign = True Then
                        '中央寄せ
                        TextLeft = (XLeft + TextLeft)
                    Else
                        '左寄せ
                        TextLeft = XLeft + 2
                    End If
                    With e.Graphics
                        .DrawString(UvHdTxt, e.CellStyle.Font, System.Drawing.Brushes.Black, TextLeft, YTop + 2, System.Drawing.StringFormat.GenericDefault)
                        .DrawLine(System.Drawing.Pens.White, XLeft, YTop + 1, XLeft, YTop + TopHanHei * 2 - 1)
                        .DrawLine(System.Drawing.Pens.White, XLeft, YTop + 1, XLeft + Wide - 1, YTop + 1)
                    End With
                    e.Handled = True
                Else
                    ' Column inside a run but not its last: the whole cell is filled, but only the
                    ' lower tier gets a border and text. The upper half is left for the run's last
                    ' column to draw over.
                    Rect = New Drawing.Rectangle(XLeft - 1, YTop + TopHanHei - 1, Wide, TopHanHei)
                    stin = e.Graphics.MeasureString(UvHdTxt, FontSample)
                    '左端　
                    Dim TextLeft As Integer
                    TextLeft = Int((Wide - stin.Width) / 2)
                    If TextLeft < 0 Then
                        TextLeft = 0
                    End If
                    If HTAlign = True Then
                        '中央寄せ
                        TextLeft = (XLeft + TextLeft)
                    Else
                        '左寄せ
                        TextLeft = XLeft + 2
                    End If
                    With e.Graphics
                        .FillRectangle(brush, e.CellBounds)
                        .DrawRectangle(Pen, Rect)
                        .DrawString(e.Value, e.CellStyle.Font, System.Drawing.Brushes.Black, TextLeft, YTop + TopHanHei + 2, System.Drawing.StringFormat.GenericDefault)
                        .DrawLine(System.Drawing.Pens.White, XLeft, YTop + TopHanHei, XLeft, YTop + TopHanHei * 2)
                        .DrawLine(System.Drawing.Pens.White, XLeft, YTop + TopHanHei, XLeft + Wide - 1, YTop + TopHanHei)
                    End With
                    e.Handled = True
                End If
            Finally
                ' Releases every GDI object created above on all three paths, including when
                ' drawing throws.
                Pen.Dispose()
                brush1.Dispose()
                pen2.Dispose()
                LineCr.Dispose()
                brush.Dispose()
                FontSample.Dispose()
            End Try
        End If
    End Sub


End Class
