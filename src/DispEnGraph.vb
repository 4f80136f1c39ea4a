''' <summary>
''' Draws a pie chart with a legend straight onto the form on each paint, from the numbers in EnData
''' and the labels in EndataTitle. The caller fills those arrays and sets WORK and Turget before
''' showing the form. Load copies Turget into the caption. Paint reads WORK to use four entries for
''' "OUT" or six for "HIT", and sums them. It then sweeps the slices clockwise from twelve o'clock
''' and writes each large slice's label and share inside it. Last, it lists each used entry below
''' the pie with its colour, count and share.
''' </summary>
Public Class DispEnGraph
    ''' <summary>
    ''' Six entries, indexes 0 to 5; in "OUT" mode only the first four are summed and drawn.
    ''' </summary>
    Friend EnData(5) As Decimal  ' 各人物データ
    Friend EndataTitle(5) As String
    Friend Turget As String     ' タイトル
    Friend WORK As String      ' 計算用
    Private Sub DispEnGraph_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = Turget
    End Sub
    Private Sub DispEnGraph_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim bWidth As Integer = 300 ' glaph 幅
        Dim iA As Integer = 4
        Dim sngDeg As Single        ' 開始率 (360 / 100% )
        Dim audeg As Integer        ' グラフ描画角度計算値
        Dim iHeight As Integer = 0  ' 画面の高さ
        Dim C As Integer = 0        ' カウンタ
        Dim RATE As Decimal         ' 合計数
        Dim iTitleHeight As Integer ' タイトル部の高さ

        ' Any other WORK value keeps four slices but leaves the total at zero, so the guard below
        ' makes it 1 and the raw values become fractions of a full turn.
        If WORK = "OUT" Then
            iA = 4
        ElseIf WORK = "HIT" Then
            iA = 6
        End If

        RATE = 0
        Dim fontBody As New Font("Verdana", 10)
        Dim fontTitle As New Font("Verdana", 15, FontStyle.Bold)
        ' The legend gets one body-font line per slice, so "HIT" mode makes it taller than "OUT".
        Dim iBodyHeight As Integer = fontBody.Height * iA
        iTitleHeight = fontTitle.Height + 15

        ' Pie square (300) plus legend plus title band plus a 15 px margin; the legend frame is
        ' placed at iHeight - iBodyHeight, so it sits directly under the pie.
        iHeight = bWidth + iBodyHeight + iTitleHeight + 15 ' height
        Dim iRectWidth As Integer = bWidth
        Dim iRectHeight As Integer = iRectWidth
        ' The pie's square starts at x = 30 just under the title band, so its centre is (180,
        ' iTitleHeight + 150), which the label maths below relies on.
        Dim rect As New Rectangle(30, iTitleHeight, bWidth, iRectHeight)
        Dim RectColor As New Collections.ArrayList
        Dim rnd As New Random
        Dim brush As SolidBrush

        ' 色の設定
        RectColor.Add(New SolidBrush(Color.Red))
        ' Brush index matches data index, and six brushes cover all six "HIT" slices.
        RectColor.Add(New SolidBrush(Color.PaleGreen))
        RectColor.Add(New SolidBrush(Color.Yellow))
        RectColor.Add(New SolidBrush(Color.Lime))
        RectColor.Add(New SolidBrush(Color.Blue))
        RectColor.Add(New SolidBrush(Color.Ivory))


        ' The bitmap is never shown; its Graphics exists only so MeasureString can size the slice
        ' labels.
        Dim graphImage As New Bitmap(bWidth, iHeight)
        Dim graphImageGLAF As Graphics = Graphics.FromImage(graphImage)
        brush = New SolidBrush(Color.White)
        ' GDI+ angles run clockwise from three o'clock, so -90 starts the first slice at the top.
        sngDeg = -90

        ' 合計ヒット数
        RATE = 0
        If WORK = "OUT" Then
            For i As Integer = 0 To 3
                RATE = RATE + EnData(i)
            Next
        ElseIf WORK = "HIT" Then
            For j As Integer = 0 To 5
                RATE = RATE + EnData(j)
            Next
        Else
        End If
        ' No data (the OUT chart of a batter with no outs): the shares are taken of 1, so no slice
        ' is drawn and the legend shows 0 and 0.00%.
        If RATE = 0 Then RATE = 1

        ' 選手のヒット 率にてGLAF描画
        For C = 0 To iA - 1
            Dim iRate As Single
            iRate = EnData(C)
            ' The sweep is stored as an Integer and so rounded; for {3, 1, 0, 0} in "OUT" mode the
            ' total is 4, giving 270 and 90 degrees, the second slice starting at 180.
            audeg = (iRate / RATE) * 360
            e.Graphics.FillPie(RectColor.Item(C), rect, sngDeg, audeg)
            sngDeg = sngDeg + audeg
        Next

        ''// 内部文字の描画
        sngDeg = -90
        For C = 0 To iA - 1
            Dim iRate As Single
            iRate = EnData(C)
            audeg = (iRate / RATE) * 360
            Dim DegGra As Integer
            DegGra = ((iRate / RATE) * 360) / 2
            Dim ab As Integer


            ' Midpoint of the slice: for a 270 degree slice from -90, DegGra is 135 and ab is 45.
            ab = sngDeg + audeg - DegGra


            Dim HIT As String = iRate.ToString("n0")
            Dim fnt As New Font("Arial", 10)
            Dim StrSize As New SizeF
            StrSize = graphImageGLAF.MeasureString(EndataTitle(C), fnt)
            ' Labels sit 100 px from the centre, two thirds of the 150 px radius; for ab = 45, X =
            ' 180 + 100·cos 45° ≈ 251.
            Dim X As Integer = CInt(30 + bWidth / 2 + (bWidth / 2 - bWidth / 2 / 3) * System.Math.Cos(ab * System.Math.PI / 180))
            Dim Y As Integer = CInt(iRectHeight / 2 + iTitleHeight + (iRectHeight / 2 - iRectHeight / 2 / 3) * System.Math.Sin(ab * System.Math.PI / 180))
            Dim dAB As Decimal
            Dim dABRate As Decimal
            dAB = CDec(EnData(C))   ' 各選手の打数
            dABRate = dAB / RATE     ' 打率
            Dim St As String = dABRate.ToString("P")
            ' Slices under 5% of the total get no inside label; the legend still lists them.
            If dABRate >= "0.05" Then
                e.Graphics.DrawString(EndataTitle(C), fnt, Brushes.Black, New PointF(X - StrSize.Width / 2, Y - StrSize.Height / 2))
                ' The share goes 17 px below the title, offset by the title's measured size rather
                ' than its own.
                e.Graphics.DrawString(St, fnt, Brushes.Black, New PointF(X - StrSize.Width / 2, Y - StrSize.Height / 2 + 17))

            End If
            sngDeg = sngDeg + audeg
        Next
        Dim format As New StringFormat()
        format.Alignment = StringAlignment.Center
        Dim layoutRect As New RectangleF(0, 0, bWidth, iTitleHeight)
        e.Graphics.DrawRectangle(New Pen(Color.White, 2), 30, iHeight - iBodyHeight, bWidth, iBodyHeight)

        For c = 0 To iA - 1
            ' データ指定
            Dim dHIT As Decimal
            dHIT = CDec(EnData(c))
            Dim dHITRate As Decimal
            dHITRate = dHIT / RATE
            Dim strRate As String = dHITRate.ToString("P")

            Dim STs As String = dHIT.ToString("n0")
            ' 数字の表示
            Dim YF As Single = CInt(iHeight - iBodyHeight + (fontBody.Height * c) + 1)
            Dim YF2 As Single = CInt(iHeight - iBodyHeight + (fontBody.Height * c) + 1)
            Dim XF As Single = CInt(0)

            ' The count is right-aligned to x = 240 and the share (below) to x = 298, giving two
            ' columns.
            Dim layoutRect1 As New RectangleF(XF, YF, bWidth - 60, YF2)
            Dim StrFormat1 As New StringFormat()
            StrFormat1.Alignment = StringAlignment.Far

            Dim layoutRect2 As New RectangleF(XF, YF, bWidth - 2, YF2)
            Dim StrFormat2 As New StringFormat()
            StrFormat2.Alignment = StringAlignment.Far

            ' カラー矩形を表示
            e.Graphics.FillRectangle(RectColor.Item(C), 35, iHeight - iBodyHeight + (fontBody.Height * c) + 5, 10, 10)
            ' タイトルの表示
            e.Graphics.DrawString(EndataTitle(C), fontBody, brush, 50, iHeight - iBodyHeight + (fontBody.Height * c) + 1)
            ' 数字の表示
            e.Graphics.DrawString(STs, New Font("Verdana", 10), Brushes.Red, layoutRect1, StrFormat1)
            ' 率の表示
            e.Graphics.DrawString(strRate, fontBody, Brushes.Gray, layoutRect2, StrFormat2)
        Next


        ' Only the measuring bitmap and its Graphics are released; all drawing went to e.Graphics.
        graphImage.Dispose()
        graphImageGLAF.Dispose()
    End Sub

End Class
