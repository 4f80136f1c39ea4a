''' <summary>
''' Opens the main menu on a fresh UI thread and, once its startup code has run, checks that the
''' licence and trial globals read NG and that only the database-settings, read-me and close buttons
''' stay enabled, with the trial-ended label shown.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub MainMenuAfterTrialKeepsOnlyAllowedButtons()
        Gui.Run(Sub()
                    Dim menu As New MainMenu
                    menu.Show()
                    Application.DoEvents()
                    Assert.Equal("NG", gLicenceOK)
                    Assert.Equal("NG", gTestPeriod)
                    Assert.Equal("1990/12/31", gTestUse)
                    Assert.True(menu.DBSet_b.Enabled)
                    Assert.True(menu.ReadMe_b.Enabled)
                    Assert.True(menu.Close_b.Enabled)
                    Assert.False(menu.Input_b.Enabled)
                    Assert.False(menu.Stats_b.Enabled)
                    Assert.False(menu.Stadium_b.Enabled)
                    Assert.Equal("試用期間は終了しました", menu.Label2.Text)
                    menu.Close()
                End Sub)
    End Sub

End Class
