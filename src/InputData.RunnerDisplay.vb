' Counts runners left on base for one plate appearance and keeps three base-runner labels in step
' with three radio buttons. CalcLOB combines the checked state of RadioButton1 to RadioButton3
' with columns 5, 6 and 10 of a DataGridView1 row. RunnerDisp and the three CheckedChanged
' handlers write the first four characters of the class fields FirstMan, SecondMan and ThirdMan to
' the labels, or blank a label when its button is unchecked. The three structures group runner,
' base and fielder names as plain strings.
Partial Public Class InputData
    Inherits System.Windows.Forms.Form

    'スコアボードへの書き込み用変数

    Private Function CalcLOB(ByVal id As Integer) As Integer
        Dim playType As String
        Dim ans As Integer = 0
        Dim result As String
        Dim runner As Integer = 0
        '各ランナーのチェック状態
        If (RadioButton1.Checked = True) Then
            ' Each checked button adds one, so the count equals the number of checked base
            ' buttons.
            runner += 1 '１塁ランナー
        End If
        If (RadioButton2.Checked = True) Then
            runner += 1 '２塁ランナー
        End If
        If (RadioButton3.Checked = True) Then
            runner += 1 '３塁ランナー
        End If
        '結果
        playType = DataGridView1.Item(5, id).Value
        ' Column 5 holds the play type and column 6 the result text. A hit, reaching base, a
        ' sacrifice bunt or fly, or an intentional walk leaves ans at 0.
        result = DataGridView1.Item(6, id).Value
            '出塁結果なら何もしない
            If result = "安打" _
                Or result = "２塁打" _
                Or result = "３塁打" _
                Or result = "本塁打" _
                Or result = "出塁" _
                Or playType = "犠打" _
                Or playType = "犠飛" _
                Or result = "敬遠" Then
            '何もしない
            Else
                'DP,TP の考慮チェック無いから追加
                runner = runner - DataGridView1.Item(10, id).Value
                ' Column 10 is converted implicitly to a number and subtracted. For example, two
                ' checked bases and a value of 1 give 1, while a value of 3 gives -1, which is
                ' clamped to 0.
                If runner < 0 Then runner = 0
                ans = runner
        End If
        CalcLOB = ans
    End Function

    Friend Structure Runners '出塁者データ
        Friend FirstBase As String 'runner
        Friend SecondBase As String
        Friend ThirdBase As String
        Friend Pre1Batter As String
        Friend Pre2Batter As String
        Friend Pre3Batter As String
        Friend Pre4Batter As String
        Friend Pre5Batter As String
        Friend Target As String
    End Structure

    Friend Structure BaseMen
        Friend FirstBase As String 'by default
        Friend SecondBase As String
        Friend ThirdBase As String
        Friend FirstDefs As String 'by defence
        Friend SecondDefs As String
        Friend ThirdDefs As String
        Friend Target As String
    End Structure

    Friend Structure DefensMen
        Friend First As String
        Friend Second As String
        Friend Third As String
        Friend ShortStop As String
        Friend Right As String
        Friend Center As String
        Friend Left As String
        Friend Catcher As String
        Friend Pitcher As String
        Friend DeHitter As String
        Friend Result As String
        Friend TeamDB As String
        Friend JobName As String
    End Structure

    ''' <summary>
    ''' Refreshes all three labels at once from the current button states.
    ''' </summary>
    Private Sub RunnerDisp()
        '1塁ランナー
        If RadioButton1.Checked = True Then
            ' Mid from position 1 with length 4 shows at most four characters of the name.
            Firstman_l.Text = Mid(FirstMan, 1, 4)
        ElseIf RadioButton1.Checked = False Then
            Firstman_l.Text = ""
        End If

        '2塁ランナー
        If RadioButton2.Checked = True Then
            Secondman_l.Text = Mid(SecondMan, 1, 4)
        ElseIf RadioButton2.Checked = False Then
            Secondman_l.Text = ""
        End If

        '3塁ランナー
        If RadioButton3.Checked = True Then
            Thirdman_l.Text = Mid(ThirdMan, 1, 4)
        ElseIf RadioButton3.Checked = False Then
            Thirdman_l.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Each handler repeats one base of RunnerDisp, so its label follows the button as soon as the
    ''' checked state changes.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        '1塁ランナー
        If RadioButton1.Checked = True Then Firstman_l.Text = Mid(FirstMan, 1, 4)
        If RadioButton1.Checked = False Then Firstman_l.Text = ""
    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        '2塁ランナー
        If RadioButton2.Checked = True Then Secondman_l.Text = Mid(SecondMan, 1, 4)
        If RadioButton2.Checked = False Then Secondman_l.Text = ""
    End Sub

    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        '3塁ランナー
        If RadioButton3.Checked = True Then Thirdman_l.Text = Mid(ThirdMan, 1, 4)
        If RadioButton3.Checked = False Then Thirdman_l.Text = ""
    End Sub
End Class
