' Shows an HTML help page in an embedded browser, picked by the screen key in Gamen. The caller
' sets the key, directly or through WORK, before the form loads. Load places the window and builds
' the page path under a HelpFile folder beside the executable.
Imports System.IO

Public Class ShowHelp
    Public Gamen As String
    ''' <summary>
    ''' WORK only reads and writes Gamen.
    ''' </summary>
    Public Property WORK As String
        Get
            Return Gamen
        End Get
        Set(value As String)
            Gamen = value
        End Set
    End Property
    Private MaxComment As Integer
    Private Sub ShowHelp_Load(ByVal sender As System.Object, _
                              ByVal e As System.EventArgs) Handles MyBase.Load
        '表示位置の調整
        Dim helpPath As String

        ' Pins the window to the top edge at a fixed horizontal offset in pixels.
        Me.Top = 0
        Me.Left = 685
        ' The base is the executable's folder, not the working directory.
        helpPath = Path.GetFullPath(Path.GetDirectoryName(Application.ExecutablePath))
        ' A key not listed here leaves helpPath as the bare folder path, and the browser navigates
        ' to that.
        Select Case Gamen
            Case "CALC"
                helpPath = helpPath & "/HelpFile/CalcHelp.html"
            Case "STATS"
                helpPath = helpPath & "/HelpFile/StatsHelp.html"
            Case "PERSON"
                helpPath = helpPath & "/HelpFile/PersonHelp.html"
            Case "GEDIT"
                helpPath = helpPath & "/HelpFile/GEditHelp.html"
            Case "PLAYER"
                helpPath = helpPath & "/HelpFile/PlayersMasterHelp.html"
            Case "INPUT"
                helpPath = helpPath & "/HelpFile/InputDataHelp.html"
            Case "LINE"
                helpPath = helpPath & "/HelpFile/LineupSetHelp.html"
            Case "TEAMEDIT"
                helpPath = helpPath & "/HelpFile/TeamEditHelp.html"
            Case "MENU"
                helpPath = helpPath & "/HelpFile/MenuHelp.html"
            Case "TOUROKU"
                helpPath = helpPath & "/HelpFile/TourokuHelp.html"
        End Select
        WebBrowser1.Navigate(helpPath)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, _
                              ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub RichTextBox1_TextChanged(ByVal sender As System.Object, _
                                         ByVal e As System.EventArgs)

    End Sub

    Private Sub WebBrowser1_DocumentCompleted(ByVal sender As System.Object, _
                                              ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs _
                                              ) Handles WebBrowser1.DocumentCompleted
        If Gamen = "MENU" Then

        End If
    End Sub
End Class
