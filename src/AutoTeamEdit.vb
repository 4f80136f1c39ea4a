' Pulls a baseball team's player roster out of a fixed sports web page and writes it into a
' per-team SQL Server table. Loading the form starts navigation, and the DocumentCompleted handler
' caches the page body as raw HTML. Button1 scans that cached HTML for the four position sections
' and fills the grid, and it also records the page title. Button2 uses that title to find the
' team's table names in the team master, then creates or empties the table and inserts the grid
' rows. Button1 must therefore run before Button2, or no table name matches.
Imports System.Data.SqlClient
Public Class AutoTeamEdit
    Const HomeUrl As String = "http://sports.espn.go.com/mlb/teams"
    ''' <summary>
    ''' Body HTML captured on each completed navigation; Button1 parses this text, not the live
    ''' document.
    ''' </summary>
    Dim wHtml As String
    ''' <summary>
    ''' Set to "COMPLETE" once a page finishes loading; nothing in this class reads it back.
    ''' </summary>
    Dim PROGRESS As String = "BUSY"
    ''' <summary>
    ''' Parallel per-player arrays sharing one index, indices 0 through 100; Button1 fills them and
    ''' then copies them into the grid.
    ''' </summary>
    Dim rNo(100) As Integer
    Dim rName(100) As String
    Dim rPosi(100) As String
    Dim rBat(100) As String
    Dim rThr(100) As String
    ''' <summary>
    ''' Table name for the player list, found in Button2 by matching the page title;
    ''' CreatMasterTable and IsTable both work on this name.
    ''' </summary>
    Dim MasterDB As String
    Dim LineupDB As String
    Dim Title As String

    ''' <summary>
    ''' Exposes the player-table name that Button2 resolves, so callers can read it after the form
    ''' closes.
    ''' </summary>
    Public Property MasterFN() As String
        Get
            Return MasterDB
        End Get
        Set(ByVal value As String)
            MasterDB = value
        End Set
    End Property

    ''' <summary>
    ''' Navigation is asynchronous, so the HTML only becomes available later through
    ''' DocumentCompleted; the grid columns are added here to match the five roster fields.
    ''' </summary>
    Private Sub AutoTeamEdit_Load(ByVal sender As System.Object, _
                                  ByVal e As System.EventArgs) Handles MyBase.Load
        '
        '初期処理
        '
        '外部との接続
        '
        WebBrowser1.Navigate(HomeUrl)
        '
        'マスター選手表の項目を作成する
        '
        DataGridView1.Columns.Add("NO", "背番号")
        DataGridView1.Columns.Add("NAME", "名前")
        DataGridView1.Columns.Add("Position", "守備")
        DataGridView1.Columns.Add("Batting", "打撃")
        DataGridView1.Columns.Add("Throw", "送球")
        DataGridView1.RowHeadersWidth = 25
        DataGridView1.Columns(0).Width = 40
        DataGridView1.Columns(1).Width = 120
        DataGridView1.Columns(2).Width = 60
        DataGridView1.Columns(3).Width = 50
        DataGridView1.Columns(4).Width = 50
        '
    End Sub
    ''' <summary>
    ''' Every completed navigation overwrites wHtml, so Button1 always parses the most recently
    ''' loaded page.
    ''' </summary>
    Private Sub WebBrowser1_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) _
         Handles WebBrowser1.DocumentCompleted
        '
        wHtml = WebBrowser1.Document.Body.InnerHtml.ToString
        PROGRESS = "COMPLETE"
    End Sub

    ''' <summary>
    ''' Parses the cached roster HTML by plain position searches (InStr and Mid, 1-based) and shows
    ''' the players in the grid.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim idxP As Integer
        Dim idx As Integer
        Dim idx1, idx2, idx3, idx4, idx5 As Integer
        Dim cnt As Integer
        Dim syukei As Integer
        '
        Title = WebBrowser1.Document.Title.ToString
        ' Only pages whose title contains "Roster" are parsed; the title is kept in Title for
        ' Button2's team lookup.
        If InStr(Title, "Roster") <> 0 Then
        Else
            Exit Sub
        End If
        cnt = 0
        ' Each section runs from its heading to 10 characters before the next heading, so the loop
        ' stops before the next section's rows.
        idx = InStr(wHtml, "Pitchers")
        idxP = InStr(idx, wHtml, "Catchers") - 10
        While idx < idxP
            ' One pass reads one table row and assumes eight cells: one skipped, then number,
            ' name, position, batting and throwing, then two more skipped.
            idx1 = InStr(idx, wHtml, "<TD>")
            idx2 = InStr(idx1 + 4, wHtml, "<TD>")
            idx3 = InStr(idx2 + 4, wHtml, "</TD>")
            ' The number cell is "<TD>nn</TD>": the text starts after the 4-character tag and runs
            ' to "</TD>", so "<TD>12</TD>" gives 12 through Val.
            rNo(cnt) = Val(Mid(wHtml, idx2 + 4, idx3 - idx2 - 4))
            idx2 = InStr(idx3, wHtml, "<TD>")
            ' The search starts 5 past the cell's "<TD>", so it skips that tag's own '>' and finds
            ' the end of the next inner tag; the name is the text up to the following '<',
            ' trimmed.
            idx1 = InStr(idx2 + 5, wHtml, ">")
            idx3 = InStr(idx1 + 1, wHtml, "<")
            rName(cnt) = Trim(Mid(wHtml, idx1 + 1, idx3 - idx1 - 1))
            ' "<TD" is searched without '>' because this cell may carry attributes; the value
            ' starts after its first '>'.
            idx1 = InStr(idx3, wHtml, "<TD")
            idx2 = InStr(idx1, wHtml, ">")
            idx3 = InStr(idx2, wHtml, "<")
            rPosi(cnt) = Mid(wHtml, idx2 + 1, idx3 - idx2 - 1)
            ' Batting and throwing cells are plain "<TD>value<"; the value starts 4 characters
            ' after the tag.
            idx2 = InStr(idx3, wHtml, "<TD>")
            idx3 = InStr(idx2 + 1, wHtml, "<")
            rBat(cnt) = Mid(wHtml, idx2 + 4, idx3 - idx2 - 4)
            idx2 = InStr(idx3, wHtml, "<TD>")
            idx3 = InStr(idx2 + 1, wHtml, "<")
            rThr(cnt) = Mid(wHtml, idx2 + 4, idx3 - idx2 - 4)
            ' Skips the two trailing cells, then backs up one character before the next "<TD>" so
            ' the next pass finds that row's first cell again.
            idx2 = InStr(idx3 + 1, wHtml, "<TD>")
            idx1 = InStr(idx2 + 1, wHtml, "<TD>")
            idx = InStr(idx1 + 1, wHtml, "<TD>") - 1
            cnt = cnt + 1
        End While
        '
        idx = InStr(wHtml, "Catchers")
        idxP = InStr(idx, wHtml, "Infielders") - 10
        ' The next section starts one slot back, so its first row is written over the slot filled
        ' by the previous loop's last pass.
        cnt = cnt - 1
        While idx < idxP
            idx1 = InStr(idx, wHtml, "<TD>")
            idx2 = InStr(idx1 + 4, wHtml, "<TD>")
            idx3 = InStr(idx2 + 4, wHtml, "</TD>")
            rNo(cnt) = Val(Mid(wHtml, idx2 + 4, idx3 - idx2 - 4))
            idx2 = InStr(idx3, wHtml, "<TD>")
            idx1 = InStr(idx2 + 5, wHtml, ">")
            idx3 = InStr(idx1 + 1, wHtml, "<")
            rName(cnt) = Trim(Mid(wHtml, idx1 + 1, idx3 - idx1 - 1))
            idx1 = InStr(idx3, wHtml, "<TD")
            idx2 = InStr(idx1, wHtml, ">")
            idx3 = InStr(idx2, wHtml, "<")
            rPosi(cnt) = Mid(wHtml, idx2 + 1, idx3 - idx2 - 1)
            idx2 = InStr(idx3, wHtml, "<TD>")
            idx3 = InStr(idx2 + 1, wHtml, "<")
            rBat(cnt) = Mid(wHtml, idx2 + 4, idx3 - idx2 - 4)
            idx2 = InStr(idx3, wHtml, "<TD>")
            idx3 = InStr(idx2 + 1, wHtml, "<")
            rThr(cnt) = Mid(wHtml, idx2 + 4, idx3 - idx2 - 4)
            idx2 = InStr(idx3 + 1, wHtml, "<TD>")
            idx1 = InStr(idx2 + 1, wHtml, "<TD>")
            idx = InStr(idx1 + 1, wHtml, "<TD>") - 1
            cnt = cnt + 1
        End While
        '
        idx = InStr(wHtml, "Infielders")
        idxP = InStr(idx, wHtml, "Outfielders") - 10
        cnt = cnt - 1
        While idx < idxP
            idx1 = InStr(idx, wHtml, "<TD>")
            idx2 = InStr(idx1 + 4, wHtml, "<TD>")
            idx3 = InStr(idx2 + 4, wHtml, "</TD>")
            rNo(cnt) = Val(Mid(wHtml, idx2 + 4, idx3 - idx2 - 4))
            idx2 = InStr(idx3, wHtml, "<TD>")
            idx1 = InStr(idx2 + 5, wHtml, ">")
            idx3 = InStr(idx1 + 1, wHtml, "<")
            rName(cnt) = Trim(Mid(wHtml, idx1 + 1, idx3 - idx1 - 1))
            idx1 = InStr(idx3, wHtml, "<TD")
            idx2 = InStr(idx1, wHtml, ">")
            idx3 = InStr(idx2, wHtml, "<")
            rPosi(cnt) = Mid(wHtml, idx2 + 1, idx3 - idx2 - 1)
            idx2 = InStr(idx3, wHtml, "<TD>")
            idx3 = InStr(idx2 + 1, wHtml, "<")
            rBat(cnt) = Mid(wHtml, idx2 + 4, idx3 - idx2 - 4)
            idx2 = InStr(idx3, wHtml, "<TD>")
            idx3 = InStr(idx2 + 1, wHtml, "<")
            rThr(cnt) = Mid(wHtml, idx2 + 4, idx3 - idx2 - 4)
            idx2 = InStr(idx3 + 1, wHtml, "<TD>")
            idx1 = InStr(idx2 + 1, wHtml, "<TD>")
            idx = InStr(idx1 + 1, wHtml, "<TD>") - 1
            cnt = cnt + 1
        End While
        '
        idx = InStr(wHtml, "Outfielders")
        ' The last section ends at the table's closing tag instead of at another heading.
        idxP = InStr(idx, wHtml, "</TABLE>") - 10
        cnt = cnt - 1
        While idx < idxP
            idx1 = InStr(idx, wHtml, "<TD>")
            idx2 = InStr(idx1 + 4, wHtml, "<TD>")
            idx3 = InStr(idx2 + 4, wHtml, "</TD>")
            rNo(cnt) = Val(Mid(wHtml, idx2 + 4, idx3 - idx2 - 4))
            idx2 = InStr(idx3, wHtml, "<TD>")
            idx1 = InStr(idx2 + 5, wHtml, ">")
            idx3 = InStr(idx1 + 1, wHtml, "<")
            rName(cnt) = Trim(Mid(wHtml, idx1 + 1, idx3 - idx1 - 1))
            idx1 = InStr(idx3, wHtml, "<TD")
            idx2 = InStr(idx1, wHtml, ">")
            idx3 = InStr(idx2, wHtml, "<")
            rPosi(cnt) = Mid(wHtml, idx2 + 1, idx3 - idx2 - 1)
            idx2 = InStr(idx3, wHtml, "<TD>")
            idx3 = InStr(idx2 + 1, wHtml, "<")
            rBat(cnt) = Mid(wHtml, idx2 + 4, idx3 - idx2 - 4)
            idx2 = InStr(idx3, wHtml, "<TD>")
            idx3 = InStr(idx2 + 1, wHtml, "<")
            rThr(cnt) = Mid(wHtml, idx2 + 4, idx3 - idx2 - 4)
            idx2 = InStr(idx3 + 1, wHtml, "<TD>")
            idx1 = InStr(idx2 + 1, wHtml, "<TD>")
            idx = InStr(idx1 + 1, wHtml, "<TD>") - 1
            cnt = cnt + 1
        End While
        '
        syukei = cnt - 2
        '
        '　データグリッドに表示する
        '
        DataGridView1.Rows.Clear()
        ' The display loop runs to cnt - 2 from the parse; with cnt ending at 30, slots 0 to 28
        ' are shown.
        For cnt = 0 To syukei
            ' An empty name ends the display early, so rows after a gap are never shown.
            If rName(cnt) = "" Then
                Exit Sub
            End If
            DataGridView1.Rows.Add()
            ' Cells are addressed by cnt; the grid is cleared before this loop, so rows line
            ' up.
            DataGridView1.Item(0, cnt).Value = rNo(cnt)
            DataGridView1.Item(1, cnt).Value = rName(cnt)
            DataGridView1.Item(2, cnt).Value = EJhenkan(rPosi(cnt))
            DataGridView1.Item(3, cnt).Value = EJhenkan2(rBat(cnt))
            DataGridView1.Item(4, cnt).Value = EJhenkan3(rThr(cnt))
        Next
        '
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Close()
    End Sub

    ''' <summary>
    ''' Finds this team's tables, makes sure the player table exists and is empty, then inserts
    ''' every grid row and closes the form.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        '
        '全体のデータを読込む
        '
        Dim mstnm(50) As String
        Dim lineupnm(50) As String
        Dim masfla(50) As Object
        Dim flacnt As Integer = 0
        Dim sqlstr As String = ""
        Dim Con As SqlConnection
        Dim Cms As SqlCommand
        Dim Dr As SqlDataReader
        Dim strconection As String
        Dim CmsCreat As SqlCommand
        Dim ConCreat As SqlConnection
        Dim syukei As Long
        '
        'DBに接続してデータの取得を行う
        '
        Con = New SqlConnection(gConnection)
        ' Reads all team rows into arrays that hold at most 51 entries; the first row with an
        ' unset name ends the later scan.
        sqlstr = "SELECT TeamName,MasterDB,LineupDB FROM 球団マスタ"
        Cms = New SqlCommand(sqlstr, Con)
        Con.Open()
        '
        'DataReaderオブジェクトにデータを格納する
        '
        Dr = Cms.ExecuteReader()
        flacnt = 0
        While Dr.Read() = True
            '
            '一行取り出してメモリに移す
            mstnm(flacnt) = Dr(0)
            lineupnm(flacnt) = Dr(1)
            masfla(flacnt) = Dr(2)
            flacnt = flacnt + 1
        End While
        Con.Close()
        '
        'マスター選手表を削除する
        '
        MasterDB = ""
        ' Team names are matched case-insensitively as substrings of the page title; appending ""
        ' keeps ToUpper from failing when Title was never set.
        For flacnt = 0 To 50
            If mstnm(flacnt) Is Nothing Then
                Exit For
            End If
            ' MasterDB takes column 1 through lineupnm, and LineupDB takes column 2 through
            ' masfla, matching the SELECT order.
            If InStr((Title & "").ToUpper, mstnm(flacnt).ToUpper) <> 0 Then
                MasterDB = lineupnm(flacnt)
                LineupDB = masfla(flacnt)
                Exit For
            End If
        Next
        ' No matching team means no target table, so nothing is written.
        If MasterDB = "" Then
            Exit Sub
        End If
        ' The table name is joined into the SQL text because identifiers cannot be passed as
        ' parameters.
        sqlstr = "DELETE  FROM " & MasterDB
        strconection = gConnection
        ConCreat = New SqlConnection(strconection)
        CmsCreat = New SqlCommand(sqlstr, ConCreat)
        ConCreat.Open()
        ' An existing table is only emptied after the user confirms overwriting; answering No
        ' leaves its data as it is.
        If IsTable(MasterDB) = True Then
            If MsgBox("既にファイルは存在します。書き換えますか？", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                CmsCreat.ExecuteNonQuery()  'DELETE文を発行
            Else
                ConCreat.Close()
                Exit Sub
            End If
            CmsCreat.ExecuteNonQuery()  'DELETE文を発行
        Else
            ' A missing table is created together with its lineup table; if creation fails, the
            ' insert step is skipped.
            If CreatMasterTable() = False Then
                ConCreat.Close()
                Exit Sub
            End If
        End If
        '
        'マスター選手表にデータを書き込む
        '
        syukei = DataGridView1.Rows.Count - 2
        ' Rows.Count includes the grid's blank new-row line, so subtracting 2 gives the last data
        ' index: 25 players plus the new row gives 26, and the loop runs 0 to 24.
        For flacnt = 0 To syukei
            sqlstr = "INSERT INTO " & MasterDB
            sqlstr = sqlstr & "(NO,NAME,Position,Batting,Throw) "
            ' The number goes in as literal text through Str, while the text fields are bound as
            ' parameters; appending "" turns empty cells into empty strings.
            sqlstr = sqlstr & "VALUES (" & Str(DataGridView1.Item(0, flacnt).Value)
            sqlstr = sqlstr & ",@NAME"
            sqlstr = sqlstr & ",@Position"
            sqlstr = sqlstr & ",@Batting"
            sqlstr = sqlstr & ",@Throw)"
            Dim CmsCreat22 As SqlCommand = New SqlCommand(sqlstr, ConCreat)
            ' Cells pass through the JE conversion functions before saving, just as the EJ
            ' functions were applied when the grid was filled.
            CmsCreat22.Parameters.AddWithValue("@NAME", DataGridView1.Item(1, flacnt).Value & "")
            CmsCreat22.Parameters.AddWithValue("@Position", JEhenkan(DataGridView1.Item(2, flacnt).Value) & "")
            CmsCreat22.Parameters.AddWithValue("@Batting", JEhenkan2(DataGridView1.Item(3, flacnt).Value) & "")
            CmsCreat22.Parameters.AddWithValue("@Throw", JEhenkan3(DataGridView1.Item(4, flacnt).Value) & "")
            CmsCreat22.ExecuteNonQuery()
            '
        Next
        '
        'マスター選手表を閉じる
        '
        ConCreat.Close()
        ' Closes the form after a successful write; the early exits above leave it open.
        Close()
    End Sub
    ''' <summary>
    ''' Returns True when a user table with the given name exists; the name is passed as a parameter
    ''' to object_id.
    ''' </summary>
    Private Function IsTable(ByVal val As String) As Boolean
        Dim Cms As SqlCommand
        Dim Dr As SqlDataReader
        Dim sqlstr As String = ""
        '-----------------------------------------------------------------------
        Dim val2 As String = ""
        '
        Dim Con As New SqlConnection(gConnection)
        ' Any returned row sets val2 to its first column, so a found table gives a non-empty value
        ' and no row leaves it "".
        sqlstr = "SELECT * FROM sysobjects "
        sqlstr = sqlstr & "WHERE "
        sqlstr = sqlstr & "ID = object_id(@val)"
        sqlstr = sqlstr & "AND ObjectProperty(ID,'IsUserTable')=1"
        Cms = New SqlCommand(sqlstr, Con)
        Cms.Parameters.AddWithValue("@val", val & "")
        '
        'DBに接続してデータの取得を行う
        '
        Con.Open()
        '
        'DataReaderオブジェクトにデータを格納する
        '
        Dr = Cms.ExecuteReader()
        '
        While Dr.Read() = True
            val2 = Dr(0)
        End While
        Con.Close()
        If val2 = "" Then
            IsTable = False
        Else
            IsTable = True
        End If

    End Function
    ''' <summary>
    ''' Creates the player table, keyed by NAME, and an empty lineup table on one connection, and
    ''' returns False after showing the error if either step fails.
    ''' </summary>
    Private Function CreatMasterTable() As Boolean
        Dim MasterName As String = ""
        Dim Lineupname As String = ""

        Dim sqlstr As String
        Dim strConnection As String
        Dim Cms, cmsL As SqlCommand
        Dim Con As SqlConnection
        CreatMasterTable = True


        Try
            '　　　　DB作成用接続文字
            strConnection = gConnection
            Con = New SqlConnection(strConnection)
            '
            'テーブルを作成する構文をつくる
            '
            MasterName = MasterDB
            ' Both names come from Button2's team lookup, so this must run only after MasterDB and
            ' LineupDB are set.
            Lineupname = LineupDB
            '
            'マスター選手名簿をテーブル作成する
            '
            sqlstr = "CREATE TABLE [dbo].[" & MasterName & "](" & _
                                     "[NO] [int] NULL," & _
                                     "[NAME] [varchar](30) NOT NULL," & _
                                     "[Position] [varchar](30) NULL," & _
                                     "[Batting] [varchar](10) NULL," & _
                                     "[Throw] [varchar](50) NULL," & _
                                     "[移籍] [int] NULL," & _
                                     " CONSTRAINT [PK_" & MasterName & "] PRIMARY KEY CLUSTERED (" & _
                                     "[Name]Asc) WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF," & _
                                     "ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" & _
                                     ") ON [PRIMARY]"
            ' NAME is the clustered primary key, so two players with the same name make Button2's
            ' second insert fail.
            Cms = New SqlCommand(sqlstr, Con)
            Con.Open()
            Cms.ExecuteNonQuery()
            '
            'ラインナップテンプレートテーブルを作成する
            '
            sqlstr = "CREATE TABLE [dbo].[" & Lineupname & "](" & _
                    "[BatNo] [int] NULL," & _
                    "[Player] [varchar](30) NULL," & _
                    "[DefensPos] [varchar](30) NULL" & _
                    ") ON [PRIMARY]"
            '
            cmsL = New SqlCommand(sqlstr, Con)
            cmsL.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox(ex.Message)
            ' A failure in the second CREATE still leaves the first table in place, because the
            ' two statements run separately.
            CreatMasterTable = False
        Finally
            ' Finally closes the connection on both success and failure.
            If Con IsNot Nothing Then
                Con.Close()
            End If
        End Try
    End Function
End Class
