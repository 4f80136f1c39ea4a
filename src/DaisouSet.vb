' Lets the user choose players for the occupied bases from a list read from the database. Before
' the form loads, the caller sets BaseRunner (Target as the table name, plus the three current
' runners) and fills PlayLine and LineIndex. Load reads the table into the grid, rewrites the
' three rating columns and hides every player named in PlayLine. It then enables only the controls
' for bases that have a runner. The base buttons copy the selected row into a box and a label, and
' the two closing buttons report back through InputData.BaseRunner with Target set to "OK" or
' "NG".
Imports System.Data.SqlClient

Public Class DaisouSet

    ''' <summary>
    ''' Holds the runner names on first, second and third base; Target carries the table name into
    ''' this form and the "OK"/"NG" result back out.
    ''' </summary>
    Structure BaseMen
        Friend FirstBase As String
        Friend SecondBase As String
        Friend ThirdBase As String
        Friend FirstDefs As String
        Friend SecondDefs As String
        Friend ThirdDefs As String
        Friend Target As String
    End Structure

    Friend BaseRunner As New BaseMen
    Dim MaxRow As Long
    ''' <summary>
    ''' Names to hide from the grid. Row i uses columns 0 through LineIndex(i), so LineIndex(0) = 2
    ''' checks PlayLine(0,0), PlayLine(0,1) and PlayLine(0,2).
    ''' </summary>
    Friend PlayLine(8, 8) As String
    Friend LineIndex(8) As Integer

    Private Sub DaisouSet_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        Dim sqlStr As String
        ' With no table name there is nothing to query, so the grid stays empty and the base
        ' controls keep their designer state.
        If BaseRunner.Target = "" Then Exit Sub
        i = 0
        sqlStr = ""
        Dim sqlCn As New SqlConnection(GlobalFunc.gConnection)
        sqlStr = "SELECT * FROM " & BaseRunner.Target & " order by Position,NAME;"

        Dim sqlDA As New SqlDataAdapter(sqlStr, sqlCn)
        Dim sqlDs As New DataSet()

        ' Fill opens the closed connection itself and closes it again afterwards.
        sqlDA.Fill(sqlDs, "Contact")
        Me.BindingSource1.DataSource = sqlDs '最初に束縛するデータソース
        Me.BindingSource1.DataMember = "Contact"  '上記データソース中のテーブル名 
        Me.DataGridView1.DataSource = BindingSource1 '実際に表示するデータ源に一覧表示する

        GridSet()
        ' The captions and widths assume the query returns at least five columns, in this order.
        Me.DataGridView1.Columns(0).HeaderText = "番号"
        Me.DataGridView1.Columns(1).HeaderText = "名前"
        Me.DataGridView1.Columns(2).HeaderText = "守備"
        Me.DataGridView1.Columns(3).HeaderText = "打撃"
        Me.DataGridView1.Columns(4).HeaderText = "送球"
        sqlCn.Close()
        Me.DataGridView1.ReadOnly = True
        ' This is the last row index; with no rows it is -1, and both row loops below are skipped.
        MaxRow = Me.DataGridView1.Rows.Count - 1
        For i = 0 To CInt(MaxRow)
            ' Each row's columns 2 to 4 are replaced in place by the text that the GlobalFunc
            ' conversions return.
            DataGridView1.Item(2, i).Value = GlobalFunc.EJhenkanB(CStr(DataGridView1.Item(2, i).Value))
            DataGridView1.Item(3, i).Value = GlobalFunc.EJhenkanB2(CStr(DataGridView1.Item(3, i).Value))
            DataGridView1.Item(4, i).Value = GlobalFunc.EJhenkanB3(CStr(DataGridView1.Item(4, i).Value))
        Next

        Dim rownum As Integer
        ' Rows are walked from last to first, and a row is hidden when its column-1 name equals
        ' any listed PlayLine entry. Exit For leaves only the column loop, so the remaining
        ' PlayLine rows are still checked for the same grid row.
        For rownum = CInt(MaxRow) To 0 Step -1
            ' On reaching row 1, the current cell is moved to row 2 or, if that throws, to the
            ' first visible row from index 3. This keeps it off rows 1 and 0, which may be hidden
            ' next.
            If rownum = 1 Then
                Try
                    DataGridView1.CurrentCell = DataGridView1(1, 2)
                Catch
                    For i = 3 To CInt(MaxRow)
                        If DataGridView1.Rows(i).Visible Then
                            DataGridView1.CurrentCell = DataGridView1(1, i)
                            Exit For
                        End If
                    Next
                End Try
            End If

            For i = 0 To 8
                Dim colnum As Integer
                For colnum = 0 To LineIndex(i)
                    If DataGridView1(1, rownum).Value = PlayLine(i, colnum) Then
                        ' Hiding the row that holds the current cell throws; the current cell then
                        ' moves to another visible row before the row is hidden.
                        Try
                            DataGridView1.Rows(rownum).Visible = False
                        Catch
                            For Each rw As DataGridViewRow In DataGridView1.Rows
                                If rw.Visible AndAlso Not rw.IsNewRow AndAlso rw.Index <> rownum Then
                                    DataGridView1.CurrentCell = rw.Cells(1)
                                    DataGridView1.Rows(rownum).Visible = False
                                    Exit For
                                End If
                            Next
                        End Try
                        Exit For
                    End If
                Next
            Next
        Next

        ' An empty base has no runner, so its box, pick button and clear button are disabled and
        ' nothing can be chosen for it.
        If BaseRunner.FirstBase = "" Then
            Me.FirstButton.Enabled = False
            Me.FirstBox.Enabled = False
            Me.clear1.Enabled = False
        Else
            Me.FirstBox.Text = BaseRunner.FirstBase
        End If

        If BaseRunner.SecondBase = "" Then
            Me.SecondButton.Enabled = False
            Me.SecondBox.Enabled = False
            Me.clear2.Enabled = False
        Else
            Me.SecondBox.Text = BaseRunner.SecondBase
        End If

        If BaseRunner.ThirdBase = "" Then
            Me.ThirdButton.Enabled = False
            Me.ThirdBox.Enabled = False
            Me.clear3.Enabled = False
        Else
            Me.ThirdBox.Text = BaseRunner.ThirdBase
        End If
    End Sub

    Private Sub GridSet()
        Me.DataGridView1.RowHeadersWidth = 20 '行ヘッダー幅変更
        Me.DataGridView1.Columns(0).Width = 30
        Me.DataGridView1.Columns(1).Width = 140
        Me.DataGridView1.Columns(2).Width = 45
        Me.DataGridView1.Columns(3).Width = 45
        Me.DataGridView1.Columns(4).Width = 45
        Exit Sub
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Cancelling writes only Target, and it writes it to InputData's BaseRunner, not to this
        ' form's.
        InputData.BaseRunner.Target = "NG"

        Me.Close()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' All three boxes are written back, including disabled or cleared ones, so an empty box
        ' returns an empty base.
        With InputData
            .BaseRunner.FirstBase = FirstBox.Text
            .BaseRunner.SecondBase = SecondBox.Text
            .BaseRunner.ThirdBase = ThirdBox.Text
            .BaseRunner.Target = "OK"
        End With
        Me.Close()
    End Sub

    Private Sub FirstButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FirstButton.Click
        Dim r As Integer
        ' Without a selection nothing changes. Otherwise the selected row's name (column 1) goes
        ' into the box and its column 2 goes into the label, and the current cell is left on
        ' column 2 of that row.
        If Me.DataGridView1.CurrentCell Is Nothing Then Exit Sub
        r = Me.DataGridView1.CurrentCell.RowIndex
        Me.DataGridView1.CurrentCell = Me.DataGridView1(1, r)
        Me.FirstBox.Text = CStr(Me.DataGridView1.CurrentCell.Value)
        Me.DataGridView1.CurrentCell = Me.DataGridView1(2, r)
        Me.Def1.Text = CStr(Me.DataGridView1.CurrentCell.Value)
    End Sub

    Private Sub SecondButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SecondButton.Click
        Dim r As Integer
        ' Same steps as FirstButton_Click, for second base.
        If Me.DataGridView1.CurrentCell Is Nothing Then Exit Sub
        r = Me.DataGridView1.CurrentCell.RowIndex
        Me.DataGridView1.CurrentCell = Me.DataGridView1(1, r)
        Me.SecondBox.Text = CStr(Me.DataGridView1.CurrentCell.Value)
        Me.DataGridView1.CurrentCell = Me.DataGridView1(2, r)
        Me.Def2.Text = CStr(Me.DataGridView1.CurrentCell.Value)
    End Sub

    Private Sub ThirdButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ThirdButton.Click
        Dim r As Integer
        ' Same steps as FirstButton_Click, for third base.
        If Me.DataGridView1.CurrentCell Is Nothing Then Exit Sub
        r = Me.DataGridView1.CurrentCell.RowIndex
        Me.DataGridView1.CurrentCell = Me.DataGridView1(1, r)
        Me.ThirdBox.Text = CStr(Me.DataGridView1.CurrentCell.Value)
        Me.DataGridView1.CurrentCell = Me.DataGridView1(2, r)
        Me.Def3.Text = CStr(Me.DataGridView1.CurrentCell.Value)
    End Sub

    Private Sub clear1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clear1.Click
        ' Only the name box is cleared, and Def1 keeps its text; OK then returns an empty first
        ' base.
        FirstBox.Text = ""
    End Sub

    Private Sub clear2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clear2.Click
        SecondBox.Text = ""
    End Sub

    Private Sub clear3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clear3.Click
        ThirdBox.Text = ""
    End Sub
End Class
