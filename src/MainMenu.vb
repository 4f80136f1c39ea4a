''' <summary>
''' Loads the database source and, when NowDB is not empty, the connection name from settings, then
''' runs the licence check. When both the licence flag and the trial flag are "NG", every button
''' placed directly on the form is disabled, and then database setup, readme and close are enabled
''' again. Each other button opens one feature as a modal dialog and disposes it after it closes.
''' InputData, GameDataEdit and PlayersMaster are shown through their default form instances, while
''' the rest create a new form for each click.
''' </summary>
Public Class MainMenu

    Private Sub MainMenu_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ENGINE = My.Settings.DBSource
        If My.Settings.NowDB <> "" Then
            CONNECT = My.Settings.NowDB
        End If
        Call UserLicence()

        '試用期間終了
        If gLicenceOK = "NG" And gTestPeriod = "NG" Then
            Label2.Text = "試用期間は終了しました"
            For Each ctl As Control In Me.Controls
                If TypeOf ctl Is Button Then ctl.Enabled = False
            Next
            DBSet_b.Enabled = True
            ReadMe_b.Enabled = True
            Close_b.Enabled = True
        End If

    End Sub

    Private Sub Input_b_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Input_b.Click
        InputData.ShowDialog(Me)
        InputData.Dispose()
    End Sub

    Private Sub Auto_b_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Auto_b.Click
        Dim frm As New AutoCollection
        frm.ShowDialog(Me)
        frm.Dispose()
    End Sub

    Private Sub Calc_b_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Calc_b.Click
        Dim frm As New NewCalculation
        frm.ShowDialog(Me)
        frm.Dispose()
    End Sub

    Private Sub GameEdit_b_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GameEdit_b.Click
        GameDataEdit.ShowDialog(Me)
        GameDataEdit.Dispose()
    End Sub

    Private Sub Players_b_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Players_b.Click
        My.Forms.PlayersMaster.ShowDialog(Me)
        My.Forms.PlayersMaster.Dispose()
    End Sub

    Private Sub Stats_b_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Stats_b.Click
        Dim frm As New StatsDisp
        frm.ShowDialog(Me)
        frm.Dispose()
    End Sub

    Private Sub Stadium_b_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Stadium_b.Click
        Dim frm As New StadiumEdit
        frm.ShowDialog(Me)
        frm.Dispose()
    End Sub

    Private Sub DBSet_b_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DBSet_b.Click
        Dim frm As New DBSetting
        frm.ShowDialog(Me)
        frm.Dispose()
    End Sub

    Private Sub ReadMe_b_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReadMe_b.Click
        Dim frm As New ReadMeShow
        frm.ShowDialog(Me)
        frm.Dispose()
    End Sub

    Private Sub Label1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label1.Click
        Dim frm As New ShowHelp
        frm.WORK = "MENU"
        frm.ShowDialog(Me)
        frm.Dispose()
    End Sub

    Private Sub Close_b_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Close_b.Click
        Me.Close()
    End Sub

End Class
