Imports System.Data.SqlClient

''' <summary>
''' Edits a nine-slot batting order: fills nine player combos from the master table, loads the
''' stored lineup into them, and on save rewrites the lineup table and hands the result back through
''' atoLine, atoDefs and NGflag.
''' </summary>
Public Class LineupSet

    Friend LineupFN As String       'ラインアップテーブル
    Friend MasterFN As String       '球団マスタ（選手）テーブル
    Friend atoLine(8) As String     '打順の選手名
    Friend atoDefs(8) As String     '打順の守備（日本語略称）
    ''' <summary>
    ''' NGflag becomes "OK" only after a save finishes, so callers check it after ShowDialog before
    ''' taking atoLine and atoDefs.
    ''' </summary>
    Friend NGflag As String = "NG"

    Private Players() As ComboBox
    Private Defs() As ComboBox

    Private Sub LineupSet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim cn As New SqlConnection(gConnection)
        Dim cmd As SqlCommand
        Dim dr As SqlDataReader
        Dim i As Integer

        Players = New ComboBox() {Player1, Player2, Player3, Player4, Player5, Player6, Player7, Player8, Player9}
        Defs = New ComboBox() {Defs1, Defs2, Defs3, Defs4, Defs5, Defs6, Defs7, Defs8, Defs9}

        '選手一覧
        cmd = New SqlCommand("SELECT NAME FROM [" & Replace(MasterFN, "]", "]]") & "] order by NO,NAME", cn)
        cn.Open()
        dr = cmd.ExecuteReader()
        ' Each name is added to all nine combos, so every slot offers the same players, ordered by
        ' NO and then NAME.
        While dr.Read()
            For i = 0 To 8
                Players(i).Items.Add(dr(0))
            Next
        End While
        cn.Close()

        '現在のラインアップ
        cmd = New SqlCommand("SELECT BatNo,Player,DefensPos FROM [" & Replace(LineupFN, "]", "]]") & "] order by BatNo", cn)
        cn.Open()
        dr = cmd.ExecuteReader()
        While dr.Read()
            ' BatNo 1 to 9 maps to slot 0 to 8; for example, BatNo 3 fills Player3 and Defs3, and
            ' a later row with the same BatNo overwrites it.
            i = gNVL(dr(0), 0) - 1
            atoLine(i) = gNVL(dr(1), "")
            atoDefs(i) = EJhenkanB(gNVL(dr(2), ""))
            Players(i).Text = atoLine(i)
            Defs(i).Text = atoDefs(i)
        End While
        cn.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim cn As New SqlConnection(gConnection)
        Dim cmd As SqlCommand
        Dim i As Integer

        cn.Open()
        ' The table is emptied and exactly nine rows are written back, including slots whose
        ' combos are blank.
        cmd = New SqlCommand("DELETE FROM [" & Replace(LineupFN, "]", "]]") & "]", cn)
        cmd.ExecuteNonQuery()
        For i = 0 To 8
            cmd = New SqlCommand("INSERT INTO [" & Replace(LineupFN, "]", "]]") & "](BatNo,Player,DefensPos) VALUES (@BatNo,@Player,@DefensPos)", cn)
            cmd.Parameters.AddWithValue("@BatNo", i + 1)
            cmd.Parameters.AddWithValue("@Player", Players(i).Text)
            cmd.Parameters.AddWithValue("@DefensPos", JEhenkanB(Defs(i).Text))
            cmd.ExecuteNonQuery()
            atoLine(i) = Players(i).Text
            ' The round trip through JEhenkanB and EJhenkanB gives atoDefs the same form that Load
            ' builds from the stored value.
            atoDefs(i) = EJhenkanB(JEhenkanB(Defs(i).Text))
        Next
        cn.Close()

        NGflag = "OK"
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Cancelling leaves the table unchanged, but atoLine and atoDefs may still hold the values
        ' loaded at start.
        NGflag = "NG"
        Me.Close()
    End Sub

    Private Sub Label10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label10.Click
        Dim OD As New ShowHelp
        OD.WORK = "LINE"
        OD.ShowDialog(Me)
        OD.Dispose()
    End Sub
End Class
