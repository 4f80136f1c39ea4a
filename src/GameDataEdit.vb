Imports System.Data.SqlClient

Public Class GameDataEdit

    '試合選択(DejaInputCheck)から受け取る試合日程の値
    Friend GameDay As String
    Friend ShiaiID As String
    Friend Stadium As String
    Friend SENKOU As String
    Friend KOUKOU As String
    Friend StartID As Integer
    Friend EndID As Integer
    Friend NitteiID As Integer

    '試合結果の項目（ＩＤは変更しない）
    Private Koumoku() As String = {"ＩＤ", "日付", "球場", "試合ＩＤ", "チーム", "回", "打順", "打者", "打種", "結果", "方向", "盗塁", "自死", "打点", "得点", "一塁", "二塁", "三塁", "ＬＯＢ", "ＯＵＴ数", "守備", "投手"}

    Private Sub GameDataEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Grid columns are named after the Koumoku entries, so column index c lines up with the
        ' field order of the SELECT and the column name of each UPDATE.
        For i As Integer = 0 To Koumoku.Length - 1
            DataGridView1.Columns.Add(Koumoku(i), Koumoku(i))
            DataGridView1.Columns(i).Width = 60
        Next
        ' Column 0 holds the ID used in the UPDATE's WHERE clause, so it stays read-only.
        DataGridView1.Columns(0).ReadOnly = True
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        '試合を選ぶ
        Dim frm As New DejaInputCheck
        ' StartID is reset to 0 so a cancelled selection can be detected. Unless the dialog writes
        ' a nonzero StartID back, the load is skipped and the grid keeps the previous game.
        StartID = 0
        frm.WORK = "DataInput"
        frm.ShowDialog(Me)
        frm.Dispose()
        If StartID = 0 Then Exit Sub

        Label1.Text = GameDay & "  " & ShiaiID & "  " & Stadium & "  " & SENKOU & " - " & KOUKOU
        DataLoad()
    End Sub

    Private Sub DataLoad()
        Dim cn As New SqlConnection(gConnection)
        Dim cmd As SqlCommand
        Dim dr As SqlDataReader
        Dim r As Integer

        DataGridView1.Rows.Clear()
        ' The column list comes from the fixed array, and the ID range is passed as parameters.
        ' For example, StartID 101 and EndID 180 load rows 101 through 180 in ID order.
        cmd = New SqlCommand("SELECT " & Join(Koumoku, ",") & " FROM 試合結果 WHERE ＩＤ >= @StartID AND ＩＤ <= @EndID order by ＩＤ", cn)
        cmd.Parameters.AddWithValue("@StartID", StartID)
        cmd.Parameters.AddWithValue("@EndID", EndID)
        cn.Open()
        dr = cmd.ExecuteReader()
        While dr.Read()
            r = DataGridView1.Rows.Add()
            For c As Integer = 0 To Koumoku.Length - 1
                '元の値をTagに残して変更を見分ける
                DataGridView1(c, r).Value = gNVL(dr(c), "")
                DataGridView1(c, r).Tag = DataGridView1(c, r).Value
            Next
        End While
        cn.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        '変更されたセルだけ書き戻す
        Dim cn As New SqlConnection(gConnection)
        Dim cmd As SqlCommand

        cn.Open()
        For r As Integer = 0 To DataGridView1.Rows.Count - 1
            ' The loop starts at 1 to skip the ID column. Values are compared as strings, and each
            ' changed cell sends its own UPDATE over one open connection, so two edits in one row
            ' mean two statements.
            For c As Integer = 1 To Koumoku.Length - 1
                If CStr(DataGridView1(c, r).Value) <> CStr(DataGridView1(c, r).Tag) Then
                    cmd = New SqlCommand("UPDATE 試合結果 SET " & Koumoku(c) & " = @Value WHERE ＩＤ = @ID", cn)
                    cmd.Parameters.AddWithValue("@Value", CStr(DataGridView1(c, r).Value))
                    cmd.Parameters.AddWithValue("@ID", DataGridView1(0, r).Value)
                    cmd.ExecuteNonQuery()
                    ' Updating Tag after each write means a later save sends only the cells
                    ' changed since then.
                    DataGridView1(c, r).Tag = DataGridView1(c, r).Value
                End If
            Next
        Next
        cn.Close()
        MsgBox("保存しました。")
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click
        Dim OD As New ShowHelp
        OD.WORK = "GEDIT"
        OD.ShowDialog(Me)
        OD.Dispose()
    End Sub
End Class
