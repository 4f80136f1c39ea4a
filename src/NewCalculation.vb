' A Windows Forms dialog laid out with many radio buttons, a few command buttons and some input
' fields. On load it gathers every RadioButton on the form into the shared Radio array in tree
' order, sets the Weight entries to 1, and attaches hover hints. It then ticks RegBatCount and
' runs DataCollection, DataLoad and Data2Load in that order. Each radio button's MouseDown is
' routed to SetRadiTips, and a Click handler added during collection calls UndoMonoFlip. Button2
' clears every collected button and Button1 closes the form.
Imports MLBDataEdit.Itembase
Imports Microsoft.Office.Interop

Partial Public Class NewCalculation
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These controls are declared WithEvents so that methods can attach to their events through
    ''' Handles clauses.
    ''' </summary>
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Cal_b As System.Windows.Forms.Button
    Friend WithEvents RadioButton22 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton21 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton23 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton25 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton24 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton27 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton26 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton30 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton29 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton28 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton34 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton33 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton32 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton31 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton37 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton36 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton35 As System.Windows.Forms.RadioButton
    Friend WithEvents RegBatCount As System.Windows.Forms.CheckBox
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents ItemD_a As System.Windows.Forms.TextBox
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ItemD_s As System.Windows.Forms.TextBox
    Friend WithEvents Ope3_cmb As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label

    Private Sub NewCalculation_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' RadioColect runs first so that Radio is filled and the Click handlers are attached
        ' before the user can reach any button.
        RadioColect()

        Dim nn As Integer = 0

        ' The loop bound is inclusive, so MaxRadio + 1 entries, indices 0 to MaxRadio, start at
        ' weight 1; for example, MaxRadio = 36 sets 37 entries.
        For nn = 0 To MaxRadio
            Weight(nn) = 1
        Next

        ' ShowAlways makes the hints appear even when the form is not the active window, and one
        ' ToolTip carries the text for every button given a hint here.
        Dim T As ToolTip = New ToolTip()
        T.ShowAlways = True
        T.SetToolTip(RadioButton3, "２塁打、３塁打、本塁打も含まれています。")
        T.SetToolTip(RadioButton10, "敬遠も含まれています。")
        T.SetToolTip(RadioButton26, "三振です。")
        T.SetToolTip(RadioButton27, "三振です。")
        T.SetToolTip(RadioButton28, "ゴロアウトです。")
        T.SetToolTip(RadioButton29, "ゴロアウトです。")
        T.SetToolTip(RadioButton30, "ゴロアウトです。")
        T.SetToolTip(RadioButton31, "ゴロアウトです。")
        T.SetToolTip(RadioButton32, "フライアウトです。")
        T.SetToolTip(RadioButton33, "フライアウトです。")
        T.SetToolTip(RadioButton34, "フライアウトです。")
        T.Active = True

        ' RegBatCount starts ticked each time the form loads.
        RegBatCount.Checked = True

        ' The three loaders run after the radio setup and the default tick, in this fixed order.
        DataCollection()
        DataLoad()
        Data2Load()


    End Sub

    ''' <summary>
    ''' Returns every descendant of top, but not top itself, in depth-first pre-order, so a
    ''' container comes before its children. For a form holding Panel P, which contains buttons A
    ''' and B, followed by button C, the result is P, A, B, C. A control with no children yields an
    ''' empty array, which ends the recursion.
    ''' </summary>
    Public Function GetAllControls(ByVal top As Control) As Control()

        Dim all As ArrayList = New ArrayList()

        Dim c As Control

        For Each c In top.Controls

            all.Add(c)

            ' Recursing right after adding c keeps each control's children directly after it in
            ' the list, and that order fixes the indices RadioColect assigns.
            all.AddRange(GetAllControls(c))

        Next

        ' ToArray with a type argument builds a true Control() rather than Object(), which is why
        ' the DirectCast succeeds.
        Return DirectCast(all.ToArray(GetType(Control)), Control())

    End Function

    ''' <summary>
    ''' Walks the flattened control tree and stores each RadioButton in Radio at the next free
    ''' index. Radio(0) is therefore the first radio button found in tree order, not necessarily
    ''' RadioButton1. Load is the only caller shown, so each button gets one Click handler.
    ''' </summary>
    Private Sub RadioColect()
        Dim ctl() As Control
        Dim ctl_cnt As Integer = 0

        ctl = GetAllControls(Me)

        Dim cont As Control
        For Each cont In ctl
            If TypeOf cont Is RadioButton Then
                'コントロールの分だけループ

                Radio(ctl_cnt) = cont
                ' SetRadiTips ticks on MouseDown; this keeps Mono's flip on the click from undoing it.
                AddHandler cont.Click, AddressOf UndoMonoFlip
                ' ctl_cnt advances only on radio buttons, so the indices stay contiguous from 0
                ' while other controls are skipped.
                ctl_cnt += 1
            End If
        Next

    End Sub


    ''' <summary>
    ''' Closes the dialog without any further processing.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Unchecks each collected button from index 0 to MaxRadio inclusive, across all containers.
    ''' Setting Checked to False does not check a sibling, so afterwards no button is selected. This
    ''' relies on RadioColect having filled Radio during Load.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim nn As Integer

        For nn = 0 To MaxRadio
            Radio(nn).Checked = False
        Next
    End Sub

    Private Sub Panel1_MouseHover(sender As Object, e As EventArgs) Handles Panel1.MouseHover

    End Sub

    ''' <summary>
    ''' Each MouseDown handler passes its sender on unchanged, so SetRadiTips can tell from it which
    ''' button was pressed. The handlers differ only in the control named by Handles.
    ''' </summary>
    Private Sub RadioButton1_MouseDown(sender As Object, e As MouseEventArgs) Handles RadioButton1.MouseDown
        SetRadiTips(sender, e)
    End Sub

    Private Sub RadioButton2_MouseDown(sender As Object, e As MouseEventArgs) Handles RadioButton2.MouseDown
        SetRadiTips(sender, e)
    End Sub

    Private Sub RadioButton3_MouseDown(sender As Object, e As MouseEventArgs) Handles RadioButton3.MouseDown
        SetRadiTips(sender, e)
    End Sub

    Private Sub RadioButton4_MouseDown(sender As Object, e As MouseEventArgs) Handles RadioButton4.MouseDown
        SetRadiTips(sender, e)
    End Sub


    Private Sub RadioButton5_MouseDown(sender As Object, e As MouseEventArgs) Handles RadioButton5.MouseDown
        SetRadiTips(sender, e)
    End Sub

    Private Sub RadioButton6_MouseDown(sender As Object, e As MouseEventArgs) Handles RadioButton6.MouseDown
        SetRadiTips(sender, e)
    End Sub

    Private Sub RadioButton7_MouseDown(sender As Object, e As MouseEventArgs) Handles RadioButton7.MouseDown
        SetRadiTips(sender, e)
    End Sub

    Private Sub RadioButton8_MouseDown(sender As Object, e As MouseEventArgs) Handles RadioButton8.MouseDown
        SetRadiTips(sender, e)
    End Sub

    Private Sub RadioButton9_MouseDown(sender As Object, e As MouseEventArgs) Handles RadioButton9.MouseDown
        SetRadiTips(sender, e)
    End Sub

    Private Sub RadioButton10_MouseDown(sender As Object, e As MouseEventArgs) Handles RadioButton10.MouseDown
        SetRadiTips(sender, e)
    End Sub

    Private Sub RadioButton11_MouseDown(sender As Object, e As MouseEventArgs) Handles RadioButton11.MouseDown
        SetRadiTips(sender, e)
    End Sub

    Private Sub RadioButton12_MouseDown(sender As Object, e As MouseEventArgs) Handles RadioButton12.MouseDown
        SetRadiTips(sender, e)
    End Sub

    Private Sub RadioButton13_MouseDown(sender As Object, e As MouseEventArgs) Handles RadioButton13.MouseDown
        SetRadiTips(sender, e)
    End Sub

    Private Sub RadioButton14_MouseDown(sender As Object, e As MouseEventArgs) Handles RadioButton14.MouseDown
        SetRadiTips(sender, e)
    End Sub

    Private Sub RadioButton15_MouseDown(sender As Object, e As MouseEventArgs) Handles RadioButton15.MouseDown
        SetRadiTips(sender, e)
    End Sub

    Private Sub RadioButton16_MouseDown(sender As Object, e As MouseEventArgs) Handles RadioButton16.MouseDown
        SetRadiTips(sender, e)
    End Sub

    Private Sub RadioButton17_MouseDown(sender As Object, e As MouseEventArgs) Handles RadioButton17.MouseDown
        SetRadiTips(sender, e)
    End Sub

    Private Sub RadioButton18_MouseDown(sender As Object, e As MouseEventArgs) Handles RadioButton18.MouseDown
        SetRadiTips(sender, e)
    End Sub

    Private Sub RadioButton19_MouseDown(sender As Object, e As MouseEventArgs) Handles RadioButton19.MouseDown
        SetRadiTips(sender, e)
    End Sub

    Private Sub RadioButton20_MouseDown(sender As Object, e As MouseEventArgs) Handles RadioButton20.MouseDown
        SetRadiTips(sender, e)
    End Sub

    Private Sub RadioButton21_MouseDown(sender As Object, e As MouseEventArgs) Handles RadioButton21.MouseDown
        SetRadiTips(sender, e)
    End Sub

    Private Sub RadioButton22_MouseDown(sender As Object, e As MouseEventArgs) Handles RadioButton22.MouseDown
        SetRadiTips(sender, e)
    End Sub

    Private Sub RadioButton23_MouseDown(sender As Object, e As MouseEventArgs) Handles RadioButton23.MouseDown
        SetRadiTips(sender, e)
    End Sub

    Private Sub RadioButton24_MouseDown(sender As Object, e As MouseEventArgs) Handles RadioButton24.MouseDown
        SetRadiTips(sender, e)
    End Sub

    Private Sub RadioButton25_MouseDown(sender As Object, e As MouseEventArgs) Handles RadioButton25.MouseDown
        SetRadiTips(sender, e)
    End Sub

    Private Sub RadioButton26_MouseDown(sender As Object, e As MouseEventArgs) Handles RadioButton26.MouseDown
        SetRadiTips(sender, e)
    End Sub

    Private Sub RadioButton27_MouseDown(sender As Object, e As MouseEventArgs) Handles RadioButton27.MouseDown
        SetRadiTips(sender, e)
    End Sub

    Private Sub RadioButton28_MouseDown(sender As Object, e As MouseEventArgs) Handles RadioButton28.MouseDown
        SetRadiTips(sender, e)
    End Sub

    Private Sub RadioButton29_MouseDown(sender As Object, e As MouseEventArgs) Handles RadioButton29.MouseDown
        SetRadiTips(sender, e)
    End Sub

    Private Sub RadioButton30_MouseDown(sender As Object, e As MouseEventArgs) Handles RadioButton30.MouseDown
        SetRadiTips(sender, e)
    End Sub

    Private Sub RadioButton31_MouseDown(sender As Object, e As MouseEventArgs) Handles RadioButton31.MouseDown
        SetRadiTips(sender, e)
    End Sub

    Private Sub RadioButton32_MouseDown(sender As Object, e As MouseEventArgs) Handles RadioButton32.MouseDown
        SetRadiTips(sender, e)
    End Sub

    Private Sub RadioButton33_MouseDown(sender As Object, e As MouseEventArgs) Handles RadioButton33.MouseDown
        SetRadiTips(sender, e)
    End Sub

    Private Sub RadioButton34_MouseDown(sender As Object, e As MouseEventArgs) Handles RadioButton34.MouseDown
        SetRadiTips(sender, e)
    End Sub

    Private Sub RadioButton35_MouseDown(sender As Object, e As MouseEventArgs) Handles RadioButton35.MouseDown
        SetRadiTips(sender, e)
    End Sub

    Private Sub RadioButton36_MouseDown(sender As Object, e As MouseEventArgs) Handles RadioButton36.MouseDown
        SetRadiTips(sender, e)
    End Sub

    ''' <summary>
    ''' RadioButton37 ends the run of identical handlers from RadioButton1 to RadioButton37. A new
    ''' radio button needs its own handler like these to reach SetRadiTips, although RadioColect
    ''' adds it to Radio and gives it the Click handler automatically.
    ''' </summary>
    Private Sub RadioButton37_MouseDown(sender As Object, e As MouseEventArgs) Handles RadioButton37.MouseDown
        SetRadiTips(sender, e)
    End Sub


End Class
