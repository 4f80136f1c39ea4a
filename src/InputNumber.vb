''' <summary>
''' Shows the item name from Turget with " のウェイト" on load, and on OK writes the chosen number into
''' the owning NewCalculation's DataWeight, so it must be shown with that form as owner.
''' </summary>
Public Class InputNumber

    ' 設定する項目の表示テキスト（例 "打率(BA)"）
    Friend Turget As String

    Private Sub InputNumber_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label1.Text = Turget & " のウェイト"
    End Sub

    ' 入力したウェイトを呼び出し元の DataWeight に書く
    Private Sub OK_b_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_b.Click
        CType(Me.Owner, NewCalculation).DataWeight = NumericUpDown1.Value
        Me.Close()
    End Sub

End Class
