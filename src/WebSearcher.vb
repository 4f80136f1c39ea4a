''' <summary>
''' Loads a baseball scoreboard page into an embedded browser, keeps the page body HTML once loading
''' completes, and scrapes two batting lineups from it on request. GetStadium scans two
''' Hitters-to-Pitchers sections, filling sakiLine for the first and atoLine for the second. Button1
''' depends on the page having loaded; it copies the rows and a player count into PlayersMaster and
''' closes the form.
''' </summary>
Public Class WebSearcher

    Private Const HomeUrl As String = "http://sports.espn.go.com/mlb/scoreboard"
    Private wHtml As String
    ''' <summary>
    ''' Nine batting slots by sixteen entries: column 0 holds the slot's first player, later columns
    ''' hold indented players, and sakiBatIndex gives each row's last used column.
    ''' </summary>
    Friend sakiLine(8, 15) As String
    Friend sakiBatIndex(8) As Integer
    Friend atoLine(8, 15) As String
    Friend atoBatIndex(8) As Integer
    Private WORK As String
    Public Property WorkTheme() As String
        Set(ByVal value As String)
            WORK = value
        End Set
        Get
            Return WORK
        End Get
    End Property
    Private Sub WebSearcher_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.WebBrowser1.Navigate(HomeUrl)

    End Sub

    Private Sub WebBrowser1_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted
        ' GetStadium parses only this captured string, so clicking Button1 before loading finishes
        ' finds no "gp-body" marker and leaves the arrays cleared.
        wHtml = Me.WebBrowser1.Document.Body.InnerHtml.ToString()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Call GetStadium()
        Dim i, j As Integer
        For i = 0 To 8
            PlayersMaster.sakiBatIndex(i) = sakiBatIndex(i)
            ' The inner bound is the last used column, so a slot whose index is 2 copies columns 0
            ' through 2.
            For j = 0 To sakiBatIndex(i)
                PlayersMaster.sakiLine(i, j) = sakiLine(i, j)
            Next
        Next
        For i = 0 To 8
            PlayersMaster.atoBatIndex(i) = atoBatIndex(i)
            For j = 0 To atoBatIndex(i)
                PlayersMaster.atoLine(i, j) = atoLine(i, j)
            Next
        Next
        ' The conversion throws if the box does not hold a number.
        PlayersMaster.GetNumber = CType(GetNumber.Text, Integer)
        MsgBox("データ転送完了！")

        Me.Close()
    End Sub

    Private Function GetStadium() As String

        Dim posPlayer As Integer
        Dim res As String = ""
        Dim sakimawaseNum As Integer = 1
        Dim ep As Integer = 0
        Dim ln As String
        Dim posAst As Integer
        Dim tn, posBl, posTg1, posTg2, posTg3 As Integer
        Dim posEng As Integer = 0

        Dim i, j As Integer
        For j = 0 To 8
            sakiBatIndex(j) = 0
            atoBatIndex(j) = 0
            For i = 0 To 15
                sakiLine(j, i) = ""
                atoLine(j, i) = ""
            Next
        Next
        ' InStr returns 0 when the marker is missing, and returning here leaves every entry empty
        ' and every index zero.
        posBl = InStr(wHtml, "gp-body", CompareMethod.Binary)
        If posBl = 0 Then
            Return res
        End If
        posPlayer = InStr(posBl, wHtml, "Hitters", CompareMethod.Binary)
        posEng = InStr(posPlayer, wHtml, "Pitchers", CompareMethod.Binary)
        posTg1 = InStr(posPlayer, wHtml, "playerId", CompareMethod.Binary)
        j = 0
        Do While posTg1 < posEng
            posTg1 = InStr(posPlayer, wHtml, "playerId", CompareMethod.Binary)
            If posTg1 > posEng Then
                Exit Do
            End If
            posTg2 = InStr(posTg1, wHtml, ">", CompareMethod.Binary)
            posTg3 = InStr(posTg2, wHtml, "<", CompareMethod.Binary)
            ' Takes the text between the tag's ">" and the next "<"; with ">" at 100 and "<" at
            ' 106 it reads the five characters from 101.
            ln = Mid(wHtml, posTg2 + 1, (posTg3 - posTg2 - 1))
            ' A double non-breaking space found after the current scan start marks the player as
            ' joining the previous slot instead of opening a new one.
            posAst = InStrRev(wHtml, "&nbsp;&nbsp;", posTg1, CompareMethod.Binary)
            tn = InStr(posTg3, wHtml, ">", CompareMethod.Binary)
            ep = InStr(tn, wHtml, "<", CompareMethod.Binary)

            If posAst > posPlayer Then
                sakiBatIndex(j - 1) = sakiBatIndex(j - 1) + 1
                sakiLine(j - 1, sakiBatIndex(j - 1)) = RemoveA(ln)
                sakimawaseNum = sakimawaseNum + 1
                ' The count starts at 1 and rises once per player, so after twelve players the box
                ' shows 13.
                GetNumber.Text = sakimawaseNum
            Else
                sakiLine(j, sakiBatIndex(j)) = Trim(ln)
                j = j + 1
                sakimawaseNum = sakimawaseNum + 1
                GetNumber.Text = sakimawaseNum
            End If
            ' The next search starts past this link's following text, so the same link is not read
            ' twice.
            posPlayer = ep
        Loop

        ' The second team's section is searched from where the first loop stopped, and j restarts
        ' so its players fill atoLine from row 0.
        posPlayer = InStr(posPlayer, wHtml, "Hitters", CompareMethod.Binary)
        posEng = InStr(posPlayer, wHtml, "Pitchers", CompareMethod.Binary)

        j = 0
        Do While posTg1 < posEng
            posTg1 = InStr(posPlayer, wHtml, "playerId", CompareMethod.Binary)
            If posTg1 > posEng Then
                Exit Do
            End If
            posTg2 = InStr(posTg1, wHtml, ">", CompareMethod.Binary)
            posTg3 = InStr(posTg2, wHtml, "<", CompareMethod.Binary)
            ln = Mid(wHtml, posTg2 + 1, (posTg3 - posTg2 - 1))

            posAst = InStrRev(wHtml, "&nbsp;&nbsp;", posTg1, CompareMethod.Binary)
            tn = InStr(posTg3, wHtml, ">", CompareMethod.Binary)
            ep = InStr(tn, wHtml, "<", CompareMethod.Binary)

            If posAst > posPlayer Then
                atoBatIndex(j - 1) = atoBatIndex(j - 1) + 1
                atoLine(j - 1, atoBatIndex(j - 1)) = RemoveA(ln)
                sakimawaseNum = sakimawaseNum + 1
                GetNumber.Text = sakimawaseNum
            Else
                atoLine(j, atoBatIndex(j)) = Trim(ln)
                j = j + 1
                sakimawaseNum = sakimawaseNum + 1
                GetNumber.Text = sakimawaseNum
            End If
            posPlayer = ep
        Loop
        ' With the HTML cleared, a second click finds no marker until the browser raises
        ' DocumentCompleted again.
        wHtml = ""
        Return res
    End Function

    ''' <summary>
    ''' Drops "a-" only when it begins the text: "a-xyz" becomes "xyz", while "ba-x" is returned
    ''' unchanged.
    ''' </summary>
    Private Function RemoveA(ByVal val As String) As String
        Dim di As Integer
        Dim res As String = val
        di = InStr(val, "a-", CompareMethod.Binary)
        If di = 1 Then
            res = Mid(val, 3, Len(val) - 2)
        End If
        Return res
    End Function

End Class
