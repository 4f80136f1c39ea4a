Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Threading

''' <summary>
''' Help, ReadMe and the web-reading screens, on pages the tests write and serve from 127.0.0.1.
''' </summary>
Public Class WebTests

    ''' <summary>Waits (pumping messages) until the browser has loaded its page.</summary>
    Private Shared Sub WaitPage(ByVal b As Object)
        Dim limit = Date.Now.AddSeconds(20)
        Do Until b.ReadyState = WebBrowserReadyState.Complete OrElse Date.Now > limit
            Application.DoEvents()
            Thread.Sleep(5)
        Loop
        Assert.Equal(WebBrowserReadyState.Complete, b.ReadyState)
    End Sub

    <Fact>
    Public Sub HelpFromMenuAndScreensAndReadMe()
        Gui.Run(Sub()
                    Dim titles As New List(Of String)
                    Dim readMe As String = ""
                    Dim menu As New MainMenu
                    menu.Show()
                    Gui.OnShown(Of ShowHelp)(Sub(d)
                                                 WaitPage(d.WebBrowser1)
                                                 titles.Add(d.WebBrowser1.Document.Title)
                                                 d.Close()
                                             End Sub)
                    Gui.Click(menu, "Label1_Click")
                    Dim reg As New DBSetting
                    reg.Show()
                    Gui.OnShown(Of ShowHelp)(Sub(d)
                                                 WaitPage(d.WebBrowser1)
                                                 titles.Add(d.WebBrowser1.Document.Title)
                                                 d.Close()
                                             End Sub)
                    Gui.Click(reg, "Label11_Click")
                    Gui.OnShown(Of ReadMeShow)(Sub(d)
                                                   readMe = d.RichTextBox1.Text
                                                   d.Close()
                                               End Sub)
                    Gui.Click(menu, "ReadMe_b_Click")
                    Assert.Equal({"メインメニュー", "DB設定と登録"}, titles)
                    Assert.Contains("MLBDataEdit", readMe)
                    Assert.Contains("DB設定", readMe)
                    ' every screen's help code names a page that ships beside the program
                    For Each code In {"CALC", "STATS", "PERSON", "GEDIT", "PLAYER", "INPUT", "LINE", "TEAMEDIT", "MENU", "TOUROKU"}
                        Dim h As New ShowHelp With {.WORK = code}
                        h.Show()
                        WaitPage(h.WebBrowser1)
                        Assert.Contains("<H3>" & h.WebBrowser1.Document.Title & "</H3>", h.WebBrowser1.Document.Body.InnerHtml)
                        h.Close()
                    Next
                End Sub)
    End Sub

End Class
