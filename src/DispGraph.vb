' Draws a line chart of two rate series onto the form on each paint: Graphdata as a white line and
' Ruikei as a yellow one, over a 400 by 290 pixel plot with a .100 to .400 vertical scale. Term,
' set by the caller, chooses how many intervals split the horizontal axis and which countdown
' labels run along it. Load only copies Turget into the caption. Both series are clamped in place
' to the range .050 to .400 before plotting. The last yellow point decides whether the legend goes
' top right or bottom right.
Imports System.Drawing.Drawing2D
Public Class DispGraph
    ''' <summary>
    ''' Indexes 0 to Term - 1 are read; each point is drawn at the middle of its interval.
    ''' </summary>
    Friend Graphdata(4) As Decimal  ' 個人別打率クラス
    ''' <summary>
    ''' Read at indexes 0 to Term, one point more than Graphdata, drawn on the tick positions
    ''' themselves.
    ''' </summary>
    Friend Ruikei(5) As Decimal     ' 通算打率クラス
    Friend Turget As String     ' タイトル
    ''' <summary>
    ''' Only 5, 10 and 15 get horizontal axis labels; other values still draw the lines.
    ''' </summary>
    Friend Term As Integer = 5 ' グラフ描画の期間設定
    Private Sub DipGraph_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = Turget
    End Sub
    Private Sub DipGraph_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        ' ペンオブジェクト生成
        Dim glafPen As New Pen(Color.White)
        Dim penStyle As DashStyle
        Dim Drawstyle As StringFormat
        glafPen.Width = 2
        glafPen.Color = Color.White
        ' Ｙ軸とＸ軸
        e.Graphics.DrawLine(glafPen, CInt(40), CInt(10), CInt(40), CInt(300))
        e.Graphics.DrawLine(glafPen, CInt(40), CInt(300), CInt(440), CInt(300))
        ' 目盛単位線
        glafPen.Width = 1
        glafPen.DashPattern = New Single() {4, 2}
        glafPen.DashStyle = DashStyle.Custom
        ' The dashed gridline at y = 100 is where .300 maps (340 − 0.3 × 800), next to the ".300"
        ' label.
        e.Graphics.DrawLine(glafPen, CSng(40), CSng(100), CSng(440), CSng(100))
        ' Width and solid style are restored so both series draw as 2 px solid lines rather than
        ' dashed.
        glafPen.Width = 2
        glafPen.DashStyle = DashStyle.Solid
        ' 単位数値の算出
        Dim sngTard As Integer = 400 / Term
        ' Y軸の目盛りの値
        e.Graphics.DrawString(".400", Font, Brushes.White, 13, 15, Drawstyle.GenericDefault)
        e.Graphics.DrawString(".300", Font, Brushes.White, 13, 95, Drawstyle.GenericDefault)
        e.Graphics.DrawString(".200", Font, Brushes.White, 13, 175, Drawstyle.GenericDefault)
        e.Graphics.DrawString(".100", Font, Brushes.White, 13, 255, Drawstyle.GenericDefault)
        ' X軸の目盛りの値
        If Term = 5 Then
            e.Graphics.DrawString("50", Font, Brushes.White, CInt(40), CInt(305), Drawstyle.GenericDefault)           '40
            e.Graphics.DrawString("40", Font, Brushes.White, CInt(40 + sngTard), CInt(305), Drawstyle.GenericDefault) '80
            e.Graphics.DrawString("30", Font, Brushes.White, CInt(40 + sngTard * 2), CInt(305), Drawstyle.GenericDefault)
            e.Graphics.DrawString("20", Font, Brushes.White, CInt(40 + sngTard * 3), CInt(305), Drawstyle.GenericDefault)
            e.Graphics.DrawString("10", Font, Brushes.White, CInt(40 + sngTard * 4), CInt(305), Drawstyle.GenericDefault)
            e.Graphics.DrawString("0", Font, Brushes.White, CInt(40 + sngTard * 5), CInt(305), Drawstyle.GenericDefault)
        ElseIf Term = 10 Then
            e.Graphics.DrawString("100", Font, Brushes.White, CInt(40), CInt(305), Drawstyle.GenericDefault)
            e.Graphics.DrawString("90", Font, Brushes.White, CInt(40 + sngTard), CInt(305), Drawstyle.GenericDefault)
            e.Graphics.DrawString("80", Font, Brushes.White, CInt(40 + sngTard * 2), CInt(305), Drawstyle.GenericDefault)
            e.Graphics.DrawString("70", Font, Brushes.White, CInt(40 + sngTard * 3), CInt(305), Drawstyle.GenericDefault)
            e.Graphics.DrawString("60", Font, Brushes.White, CInt(40 + sngTard * 4), CInt(305), Drawstyle.GenericDefault)
            e.Graphics.DrawString("50", Font, Brushes.White, CInt(40 + sngTard * 5), CInt(305), Drawstyle.GenericDefault)
            e.Graphics.DrawString("40", Font, Brushes.White, CInt(40 + sngTard * 6), CInt(305), Drawstyle.GenericDefault)
            e.Graphics.DrawString("30", Font, Brushes.White, CInt(40 + sngTard * 7), CInt(305), Drawstyle.GenericDefault)
            e.Graphics.DrawString("20", Font, Brushes.White, CInt(40 + sngTard * 8), CInt(305), Drawstyle.GenericDefault)
            e.Graphics.DrawString("10", Font, Brushes.White, CInt(40 + sngTard * 9), CInt(305), Drawstyle.GenericDefault)
            e.Graphics.DrawString("0", Font, Brushes.White, CInt(40 + sngTard * 10), CInt(305), Drawstyle.GenericDefault)
        ElseIf Term = 15 Then
            e.Graphics.DrawString("150", Font, Brushes.White, CInt(40), CInt(305), Drawstyle.GenericDefault)
            e.Graphics.DrawString("140", Font, Brushes.White, CInt(40 + sngTard), CInt(305), Drawstyle.GenericDefault)
            e.Graphics.DrawString("130", Font, Brushes.White, CInt(40 + sngTard * 2), CInt(305), Drawstyle.GenericDefault)
            e.Graphics.DrawString("120", Font, Brushes.White, CInt(40 + sngTard * 3), CInt(305), Drawstyle.GenericDefault)
            e.Graphics.DrawString("110", Font, Brushes.White, CInt(40 + sngTard * 4), CInt(305), Drawstyle.GenericDefault)
            e.Graphics.DrawString("100", Font, Brushes.White, CInt(40 + sngTard * 5), CInt(305), Drawstyle.GenericDefault)
            e.Graphics.DrawString("90", Font, Brushes.White, CInt(40 + sngTard * 6), CInt(305), Drawstyle.GenericDefault)
            e.Graphics.DrawString("80", Font, Brushes.White, CInt(40 + sngTard * 7), CInt(305), Drawstyle.GenericDefault)
            e.Graphics.DrawString("70", Font, Brushes.White, CInt(40 + sngTard * 8), CInt(305), Drawstyle.GenericDefault)
            e.Graphics.DrawString("60", Font, Brushes.White, CInt(40 + sngTard * 9), CInt(305), Drawstyle.GenericDefault)
            e.Graphics.DrawString("50", Font, Brushes.White, CInt(40 + sngTard * 10), CInt(305), Drawstyle.GenericDefault)
            e.Graphics.DrawString("40", Font, Brushes.White, CInt(40 + sngTard * 11), CInt(305), Drawstyle.GenericDefault)
            e.Graphics.DrawString("30", Font, Brushes.White, CInt(40 + sngTard * 12), CInt(305), Drawstyle.GenericDefault)
            e.Graphics.DrawString("20", Font, Brushes.White, CInt(40 + sngTard * 13), CInt(305), Drawstyle.GenericDefault)
            e.Graphics.DrawString("10", Font, Brushes.White, CInt(40 + sngTard * 14), CInt(305), Drawstyle.GenericDefault)
            e.Graphics.DrawString("0", Font, Brushes.White, CInt(40 + sngTard * 15), CInt(305), Drawstyle.GenericDefault)
        Else
        End If
        ''SERIESの作成 個人成績
        ' 個々のグラフデータのチェック
        Dim iPointX1 As Single
        Dim iPointX2 As Single

        ' グラフの描画時の 補正
        Dim DiffTargetHosei As Single
        ' Half an interval, so Graphdata point i sits at the centre of interval i; with Term 5 at
        ' x = 80, 160, 240, 320, 400.
        DiffTargetHosei = sngTard / 2

        ' Each pass draws the segment from point Cnt to Cnt + 1, so Term - 1 segments join Term
        ' points.
        For Cnt = 0 To Term - 2
            Dim iCnt1 As Integer = Cnt
            Dim iCnt2 As Integer = Cnt + 1
            ' Clamping writes back into the field, so the altered values remain for later repaints
            ' and any other reader of the array.
            If Graphdata(iCnt1) < 0.05 Then
                Graphdata(iCnt1) = 0.05
            End If
            If Graphdata(iCnt2) < 0.05 Then
                Graphdata(iCnt2) = 0.05
            End If
            If Graphdata(iCnt1) > 0.4 Then
                Graphdata(iCnt1) = 0.4
            End If
            If Graphdata(iCnt2) > 0.4 Then
                Graphdata(iCnt2) = 0.4
            End If
            ' y = 340 − v × 800 maps 0.05 to 300 (the horizontal axis) and 0.4 to 20; iPointX1 and
            ' iPointX2 hold these vertical coordinates.
            iPointX1 = 340 - (Graphdata(iCnt1) * 800)
            iPointX2 = 340 - (Graphdata(iCnt2) * 800)
            ' 線グラフ
            e.Graphics.DrawLine(glafPen, CSng(40 + (DiffTargetHosei) + (sngTard * Cnt)), iPointX1, CSng(40 + (DiffTargetHosei) + (sngTard * (Cnt + 1))), iPointX2)
        Next


        ''SERIESの作成 通算成績
        glafPen.Color = Color.Yellow
        ' Term segments run from Ruikei(0) at x = 40 to Ruikei(Term) at 40 + sngTard × Term.
        For Cnt = 0 To Term - 1
            Dim iCnt1 As Integer = Cnt
            Dim iCnt2 As Integer = Cnt + 1
            If Ruikei(iCnt1) < 0.05 Then
                Ruikei(iCnt1) = 0.05
            End If
            If Ruikei(iCnt2) < 0.05 Then
                Ruikei(iCnt2) = 0.05
            End If
            If Ruikei(iCnt1) > 0.4 Then
                Ruikei(iCnt1) = 0.4
            End If
            If Ruikei(iCnt2) > 0.4 Then
                Ruikei(iCnt2) = 0.4
            End If
            iPointX1 = 340 - (Ruikei(iCnt1) * 800)
            iPointX2 = 340 - (Ruikei(iCnt2) * 800)

            e.Graphics.DrawLine(glafPen, CSng(40 + (sngTard * Cnt)), iPointX1, CSng(40 + (sngTard * (Cnt + 1))), iPointX2)
        Next
        Dim legendFont As New Font("MS UI Gothic", 8)
        ' iPointX2 still holds the y of the last Ruikei point; above 100 means a final value under
        ' .300, so the line ends low and the legend goes top right. For example, a final 0.25
        ' gives y = 140. Otherwise the legend goes bottom right.
        If iPointX2 > 100 Then
            ' The pen is still yellow here, so this sample sits beside the second label; the white
            ' one beside the first label follows.
            e.Graphics.DrawLine(glafPen, 400, 20, 420, 20)
            glafPen.Color = Color.White
            e.Graphics.DrawLine(glafPen, 400, 10, 420, 10)
            e.Graphics.DrawString("10日間毎の成績", legendFont, Brushes.White, CSng(425), 2, Drawstyle.GenericDefault)
            e.Graphics.DrawString("通算成績", legendFont, Brushes.White, CSng(425), CSng(15), Drawstyle.GenericDefault)
        Else
            e.Graphics.DrawLine(glafPen, 400, 290, 420, 290)
            glafPen.Color = Color.White
            e.Graphics.DrawLine(glafPen, 400, 280, 420, 280)
            e.Graphics.DrawString("10日間毎の成績", legendFont, Brushes.White, CSng(425), CSng(272), Drawstyle.GenericDefault)
            e.Graphics.DrawString("通算成績", legendFont, Brushes.White, CSng(425), CSng(285), Drawstyle.GenericDefault)
        End If
        ' Releases the font and pen made in this handler; the brushes used are shared system ones.
        legendFont.Dispose()
        glafPen.Dispose()
    End Sub

End Class
