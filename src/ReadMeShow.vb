''' <summary>
''' On load, reads ReadMe.txt from the working directory as code page 932 text and shows it in the
''' text box.
''' </summary>
Public Class ReadMeShow
    Private Sub ReadMeShow_Load(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) Handles MyBase.Load
        Dim aaa As String
        aaa = My.Computer.FileSystem.ReadAllText("ReadMe.txt", _
                                                System.Text.Encoding.GetEncoding(932))
        RichTextBox1.Text = aaa
    End Sub
End Class
