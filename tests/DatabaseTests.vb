Public Class DatabaseTests

    Private Shared Function Grid(ByVal f As StadiumEdit) As List(Of String)
        Return f.DataGridView1.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow) _
            .Select(Function(r) CStr(r.Cells(1).Value & "/" & r.Cells(2).Value & "/" & r.Cells(4).Value)).ToList()
    End Function

    <Fact>
    Public Sub StadiumMasterAddChangeDeleteSave()
        Gui.Run(Sub()
                    TestDb.Fresh()
                    Dim f As New StadiumEdit
                    f.Show()
                    For Each name In {"Fenway Park", "Wrigley Field", "Coors Field"}
                        Gui.Click(f, "Button3_Click")
                        f.DataGridView1.CurrentRow.Cells(1).Value = name
                        f.DataGridView1.CurrentRow.Cells(2).Value = "Team"
                        f.DataGridView1.CurrentRow.Cells(4).Value = "Grass"
                    Next
                    Gui.Click(f, "Button2_Click")
                    Gui.Click(f, "Button2_Click")
                    Assert.Equal({"保存しました。", "保存しました。"}, Gui.Messages)
                    f.Close()

                    f = New StadiumEdit
                    f.Show()
                    Assert.Equal({"Fenway Park/Team/Grass", "Wrigley Field/Team/Grass", "Coors Field/Team/Grass"}, Grid(f))
                    f.DataGridView1.Focus()
                    f.DataGridView1(4, 1).Value = "Turf"
                    f.DataGridView1.CurrentCell = f.DataGridView1(1, 2)
                    Gui.Click(f, "Button4_Click")
                    Gui.Click(f, "Button2_Click")
                    f.Close()

                    f = New StadiumEdit
                    f.Show()
                    Assert.Equal({"Fenway Park/Team/Grass", "Wrigley Field/Team/Turf"}, Grid(f))
                    Assert.Equal(2L, TestDb.Scalar("SELECT MAX(ID) FROM 球場"))
                End Sub)
    End Sub

    <Fact>
    Public Sub StadiumTypedIntoTheBlankBottomRowStays()
        Gui.Run(Sub()
                    TestDb.Fresh()
                    Dim f As New StadiumEdit
                    f.Show()
                    Gui.TypeInto(f.DataGridView1, 1, 0, "Fenway Park")
                    Assert.Equal("Fenway Park", f.DataGridView1(1, 0).Value)
                    Assert.Equal(2, f.DataGridView1(6, 0).Value)
                    Gui.Click(f, "Button2_Click")
                    Assert.Equal("Fenway Park", TestDb.Scalar("SELECT Stadium FROM 球場"))
                End Sub)
    End Sub

    <Fact>
    Public Sub DbSettingChoiceIsUsedAfterRestartAndWrongCodeIsRefused()
        Dim settings = MLBDataEdit.My.MySettings.Default
        Try
            Gui.Run(Sub()
                        Dim second As String = TestDb.Fresh()
                        Dim f As New DBSetting
                        f.Show()
                        f.TextBox3.Text = second
                        Gui.Click(f, "CheckBox2_Click")
                        Gui.Click(f, "Button2_Click")
                        Assert.Equal(second, settings.NowDB)

                        f.TextBox12.Text = "abcdefgh"
                        Gui.Click(f, "Button3_Click")
                        Assert.Equal("", f.TextBox12.Text)
                        Assert.Equal("未登録", f.Label5.Text)
                        Assert.Equal("NG", gLicenceOK)
                        f.Close()

                        CONNECT = "elsewhere.mdf"
                        Dim menu As New MainMenu
                        menu.Show()
                        Assert.Contains(second, gConnection)
                        Assert.Equal("NG", gLicenceOK)
                    End Sub)
        Finally
            settings.Reset()
        End Try
    End Sub

End Class
