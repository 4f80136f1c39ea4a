Imports System.Data.SqlClient

Public Class DaidaSet

    Friend Team_DB As String            '球団マスタ（選手）テーブル
    Friend JobName As String            '代打 / 守備交代
    ''' <summary>
    ''' LineIndex(i) is the highest filled index of PlayLine row i. The caller must fill both arrays
    ''' before the form loads, because Load reads them.
    ''' </summary>
    Friend LineIndex(8) As Integer
    Friend PlayLine(8, 15) As String    '出場中・出場済の選手
    Friend PN As String = ""            '選んだ選手名
    Friend DF As String = ""            '選んだ選手の守備

    Private Sub DaidaSet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim cn As New SqlConnection(gConnection)
        Dim cmd As SqlCommand
        Dim dr As SqlDataReader
        Dim used As Boolean

        Label1.Text = JobName
        DataGridView1.Columns.Add("NAME", "名前")
        DataGridView1.Columns.Add("Position", "守備")
        DataGridView1.Columns(0).Width = 140
        DataGridView1.Columns(1).Width = 60

        ' The table name cannot be a parameter. It is bracket-quoted, and any "]" in it is
        ' doubled.
        cmd = New SqlCommand("SELECT NAME,Position FROM [" & Replace(Team_DB, "]", "]]") & "] order by Position,NAME", cn)
        cn.Open()
        dr = cmd.ExecuteReader()
        While dr.Read()
            '既に打順にいる選手は出さない
            used = False
            For i As Integer = 0 To 8
                For c As Integer = 0 To LineIndex(i)
                    ' The "(代)" prefix is stripped so a substitute still matches the plain name in
                    ' the master table. A name found in any entry of any slot hides that player.
                    If Replace(PlayLine(i, c), "(代)", "") = dr(0) Then used = True
                Next
            Next
            If used = False Then
                DataGridView1.Rows.Add(dr(0), EJhenkanB(gNVL(dr(1), "")))
            End If
        End While
        cn.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Owner is late-bound as Object, so the calling form has to expose Daida_N and Daida_D for
        ' the assignments below to work.
        Dim papa As Object = Me.Owner

        PN = DataGridView1.CurrentRow.Cells(0).Value
        DF = DataGridView1.CurrentRow.Cells(1).Value
        '呼出し元の画面に代打選手名・守備を返す
        papa.Daida_N = PN
        papa.Daida_D = DF
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
