' Edits the 球場 table in a grid. Load builds the columns and fills one row per record. The button
' handlers and the cell-change handler then mark each row in the hidden Upflg column: 1 for
' update, 2 for insert, -1 for delete and -2 for a row inserted then deleted. MaxRow tracks the
' last row index the saves cover. Button2 walks rows 0 through MaxRow three times over one open
' connection, sending UPDATEs, then INSERTs, then DELETEs according to those marks. Rows are
' hidden rather than removed, so grid indices stay aligned with MaxRow and the marks.
Imports System.Data.SqlClient

Public Class StadiumEdit
    ''' <summary>
    ''' Index of the last grid row the save loops visit. DataLoad sets it to -1 for an empty table,
    ''' so each save loop then runs zero times; adding or typing a row raises it.
    ''' </summary>
    Dim MaxRow As Integer

    Private Sub StadiumEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call CreatGrid()
        Call DataLoad()
    End Sub

    ''' <summary>
    ''' Builds seven columns whose indices the rest of the form uses by number: 0 ID, 1 Stadium, 2
    ''' Team, 3 City, 4 Surface, 5 Roof and 6 the flag.
    ''' </summary>
    Private Sub CreatGrid()
        '列の作成
        Me.DataGridView1.Columns.Add("ID", "ID")
        Me.DataGridView1.Columns("ID").ReadOnly = True
        Me.DataGridView1.Columns.Add("Stadium", "Stadium")
        Me.DataGridView1.Columns.Add("Team", "Team")
        Me.DataGridView1.Columns.Add("City", "City")
        Me.DataGridView1.Columns.Add("Surface", "Surface")

        ''''   Surface のプルダウンの設定
        Dim cmb As New DataGridViewComboBoxColumn
        cmb.Items.Add("Grass")
        cmb.Items.Add("Turf")
        ' The combo column takes the text column's slot. The text column is then removed by name
        ' before the combo column gets that name, so the removal cannot hit the combo column, and
        ' Surface stays at index 4.
        Dim myColIdx As Integer = Me.DataGridView1.Columns("Surface").Index
        Me.DataGridView1.Columns.Insert(myColIdx, cmb)
        Me.DataGridView1.Columns.Remove("Surface")
        cmb.Name = "Surface"

        Me.DataGridView1.Columns.Add("Roof", "Roof")
        '   Roof のプルダウンの設定
        Dim cmb2 As New DataGridViewComboBoxColumn
        cmb2.Items.Add("Open")
        cmb2.Items.Add("Dome")
        Dim myColIdx2 As Integer = Me.DataGridView1.Columns("Roof").Index
        Me.DataGridView1.Columns.Insert(myColIdx2, cmb2)
        Me.DataGridView1.Columns.Remove("Roof")
        cmb2.Name = "Roof"

        ' Column 6 holds the row flag that the button handlers and CellValueChanged read and
        ' write; being hidden, it never shows to the user.
        Me.DataGridView1.Columns.Add("Upflg", "Upflg")
        Me.DataGridView1.Columns("Upflg").Visible = False

        '列の幅
        With Me.DataGridView1.Columns(0)
            .Width = 30
        End With
        With Me.DataGridView1.Columns(1)
            .Width = 160
        End With
        With Me.DataGridView1.Columns(2)
            .Width = 120
        End With
        With Me.DataGridView1.Columns(3)
            .Width = 120
        End With
        With Me.DataGridView1.Columns(4)
            .Width = 70
        End With
        With Me.DataGridView1.Columns(5)
            .Width = 70
        End With
        With Me.DataGridView1.Columns(6)
            .Width = 50
        End With

    End Sub

    ''' <summary>
    ''' Copies the first six fields of each record into columns 0 to 5 by position, so the table's
    ''' column order must match the grid's. The flag cell stays empty, which every save loop skips.
    ''' </summary>
    Private Sub DataLoad()
        Dim strselect As String = ""
        Dim cn As SqlConnection
        Dim cm As SqlCommand
        Dim dr As SqlDataReader
        cn = New SqlConnection(gConnection)
        strselect = "SELECT * FROM 球場 ORDER BY ID "
        cm = New SqlCommand(strselect, cn)
        cn.Open()
        dr = cm.ExecuteReader()
        Dim idx As Integer = 0
        While dr.Read
            Me.DataGridView1.Rows.Add()
            Me.DataGridView1(0, idx).Value = dr(0)
            Me.DataGridView1(1, idx).Value = dr(1)
            Me.DataGridView1(2, idx).Value = dr(2)
            Me.DataGridView1(3, idx).Value = dr(3)
            Me.DataGridView1(4, idx).Value = dr(4)
            Me.DataGridView1(5, idx).Value = dr(5)
            idx += 1
        End While
        dr.Close()
        cn.Close()
        ' Example: three records fill rows 0 to 2 and leave MaxRow at 2, while no records leave it
        ' at -1.
        MaxRow = idx - 1

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each loop tests the flag with VB's loose comparison, where an empty flag counts as 0 and
    ''' matches none of the marks, so untouched loaded rows send nothing.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim i As Integer = 0
        Dim str As String = "UPDATE 球場 "
        Dim cn = New SqlConnection(gConnection)
        cn.Open()

        '1:Update, 2:Insert, -1:Delete
        For i = 0 To MaxRow
            ' The update loop runs before the insert loop, so rows that the insert loop re-marks
            ' as 1 are not updated again in the same save.
            If Me.DataGridView1(6, i).Value = 1 Then      '更新の場合
                str = "UPDATE 球場 "
                str += " SET "
                str += " Stadium = @Stadium"
                str += " ,Team = @Team"
                str += " ,City = @City"
                str += " ,Surface = @Surface"
                str += " ,Roof = @Roof"
                str += " WHERE ID = @ID"
                Dim cmd As New SqlCommand(str, cn)
                cmd.Parameters.AddWithValue("@Stadium", Convert.ToString(Me.DataGridView1(1, i).Value))
                cmd.Parameters.AddWithValue("@Team", Convert.ToString(Me.DataGridView1(2, i).Value))
                cmd.Parameters.AddWithValue("@City", Convert.ToString(Me.DataGridView1(3, i).Value))
                cmd.Parameters.AddWithValue("@Surface", Convert.ToString(Me.DataGridView1(4, i).Value))
                cmd.Parameters.AddWithValue("@Roof", Convert.ToString(Me.DataGridView1(5, i).Value))
                cmd.Parameters.AddWithValue("@ID", Me.DataGridView1(0, i).Value.ToString)
                cmd.ExecuteNonQuery()
            End If
        Next

        '挿入の場合
        For i = 0 To MaxRow
            If Me.DataGridView1(6, i).Value = 2 Then
                str = "INSERT INTO 球場"
                str += " (Stadium,Team,City,Surface,Roof) "
                ' OUTPUT INSERTED.ID makes ExecuteScalar return the ID the database assigned,
                ' which replaces the number Button3 put in column 0. The row is then marked 1, so
                ' a later save updates it instead of inserting it again.
                str += " OUTPUT INSERTED.ID "
                str += "VALUES("
                str += " @Stadium"
                str += " ,@Team"
                str += " ,@City"
                str += " ,@Surface"
                str += " ,@Roof)"
                Dim cmd As New SqlCommand(str, cn)
                cmd.Parameters.AddWithValue("@Stadium", Convert.ToString(Me.DataGridView1(1, i).Value))
                cmd.Parameters.AddWithValue("@Team", Convert.ToString(Me.DataGridView1(2, i).Value))
                cmd.Parameters.AddWithValue("@City", Convert.ToString(Me.DataGridView1(3, i).Value))
                cmd.Parameters.AddWithValue("@Surface", Convert.ToString(Me.DataGridView1(4, i).Value))
                cmd.Parameters.AddWithValue("@Roof", Convert.ToString(Me.DataGridView1(5, i).Value))
                Me.DataGridView1(0, i).Value = cmd.ExecuteScalar()
                Me.DataGridView1(6, i).Value = 1
            End If
        Next

        '削除の場合
        For i = 0 To MaxRow
            If Me.DataGridView1(6, i).Value = -1 Then
                str = "DELETE FROM 球場"
                str += " WHERE ID = @ID"
                Dim cmd As New SqlCommand(str, cn)
                cmd.Parameters.AddWithValue("@ID", Me.DataGridView1(0, i).Value.ToString)
                cmd.ExecuteNonQuery()
            End If
        Next
        cn.Close()

        MsgBox("保存しました。")
    End Sub


    ''' <summary>
    ''' Example: with rows 0 to 4 loaded, MaxRow becomes 5 and the new row is marked 2 for insert.
    ''' The cursor moves to its Stadium cell, and column 0 shows 6 until a save writes the database
    ''' ID.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.DataGridView1.Rows.Add()
        MaxRow = MaxRow + 1
        Me.DataGridView1(6, MaxRow).Value = 2
        Me.DataGridView1.CurrentCell = Me.DataGridView1(1, MaxRow)
        Me.DataGridView1(0, MaxRow).Value = MaxRow + 1
    End Sub

    ''' <summary>
    ''' Marks the current row for deletion and hides it instead of removing it, so later row indices
    ''' and MaxRow stay valid.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim i As Integer = 0
        Dim RowNo As Integer

        RowNo = Me.DataGridView1.CurrentCell.RowIndex

        ' A cursor past MaxRow sits on a row that is not tracked yet, such as the blank entry row,
        ' so nothing is marked.
        If RowNo > MaxRow Then
            Exit Sub
        End If

        ' An unsaved insert becomes -2, so it is dropped rather than deleted by ID.
        If Me.DataGridView1(6, RowNo).Value = 2 Then
            Me.DataGridView1(6, RowNo).Value = -2
        Else
            Me.DataGridView1(6, RowNo).Value = -1
        End If

        Me.DataGridView1.Rows(RowNo).Visible = False

    End Sub

    Private Sub DataGridView1_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged
        Dim idx As Integer
        ' Focus returns False while the grid cannot take focus, as during Load when DataLoad fills
        ' it, so loaded values do not mark rows as changed.
        If Me.DataGridView1.Focus = False Then
            Exit Sub
        End If
        ' The flag write raises this event again; Mono raises it for an equal value too, and on the
        ' new-entry row the flag reads back empty until the row is added, so it never ends.
        If e.ColumnIndex = 0 Or e.ColumnIndex = 6 Then
            Exit Sub
        End If

        idx = e.RowIndex
        ' Typing into the blank bottom row gives it an index past MaxRow; raising MaxRow brings
        ' that row into the save loops.
        If idx > MaxRow Then MaxRow = idx
        ' Rows already marked for insert or delete keep that mark, so edits never turn them back
        ' into updates. A loaded row's empty flag counts as none of these values and becomes 1; a
        ' row typed into the blank bottom row has no ID yet and becomes 2.
        If Me.DataGridView1(6, idx).Value <> 2 And Me.DataGridView1(6, idx).Value <> -1 And Me.DataGridView1(6, idx).Value <> -2 And Me.DataGridView1(6, idx).Value <> 1 Then

            Me.DataGridView1(6, idx).Value = If(Me.DataGridView1(0, idx).Value Is Nothing, 2, 1)
        End If
    End Sub
End Class
