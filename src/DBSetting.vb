''' <summary>
''' Settings dialog that loads the database engine text, up to five database file paths, the user
''' and registration text from My.Settings into its text boxes, and saves them back through
''' DataSave. The five check boxes act as one choice: checkedFalseAll keeps exactly one ticked, and
''' DataSave stores the path beside it as the current database and copies it to shared variables.
''' Button3 checks an entered 8-character code with Touroku against a value derived from the stored
''' JUSTICE setting and the Meado field. On success it marks the licence as OK and changes
''' HellowCode, which is persisted on the next save.
''' </summary>
Public Class DBSetting

    Private tempo(50, 10) As String
    ''' <summary>
    ''' Set in DataLoad to JUSTICE from character 33 onward, up to 64 characters. Touroku reads its
    ''' first 16 ASCII bytes, so a shorter setting makes that read fail.
    ''' </summary>
    Private MD5Code As String
    Private Meado As String
    Private LicenceCode As String = "aglajdlkajrlkjagdfmvgeoajvlabcvanvcmbcmcnsmnc"
    ''' <summary>
    ''' Written to the HelloWorld setting on every save. Until a registration succeeds it is this
    ''' fixed hash; afterwards it is the hash from Button3_Click.
    ''' </summary>
    Private HellowCode As String = CreatMD5("ThisisBeginner")
    Private MyDir As String

    Private Sub DBSetting_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Call DataLoad()


    End Sub

    Private Sub DataLoad()

        Dim ini As String = "./Config/MLBGame.xml"
        Dim appMemo As String
        Dim Meado As String
        Dim ENGINE As String
        Dim DBPath() As String
        Dim NowDBPath As String

        ' Remembered so DataSave can switch the working directory back to the folder holding
        ' Config, even if it has changed since the form loaded.
        MyDir = CurDir() & "/Config/MLBGame.xml"

        Dim kOK As Boolean = False

        appMemo = ""
        Meado = ""
        ENGINE = ""
        NowDBPath = ""
        ReDim DBPath(8)

        '前回入力したパスワードファイルの読み込み
        MD5Code = Mid(My.Settings.JUSTICE, 33, 64)
        LicenceCode = My.Settings.HelloWorld
        Meado = My.Settings.UserName
        appMemo = My.Settings.Registry
        ' The local Meado shadows the field here. TextBox11 shows UserName through the local,
        ' while the field receives the Registry text that Touroku and Button3_Click hash.
        Me.Meado = appMemo
        ENGINE = My.Settings.DBSource
        DBPath(0) = My.Settings.DBPath1
        DBPath(1) = My.Settings.DBPath2
        DBPath(2) = My.Settings.DBPath3
        DBPath(3) = My.Settings.DBPath4
        DBPath(4) = My.Settings.DBPath5
        DBPath(5) = My.Settings.DBPath6
        NowDBPath = My.Settings.NowDB

        TextBox10.Text = appMemo
        TextBox11.Text = Meado
        TextBox12.Text = ""

        TextBox1.Text = ENGINE
        TextBox2.Text = DBPath(0)
        TextBox3.Text = DBPath(1)
        TextBox4.Text = DBPath(2)
        TextBox5.Text = DBPath(3)
        TextBox6.Text = DBPath(4)

        ' Ticks the box whose path equals the saved current database; if several match, the last
        ' one wins. If none match, every box stays clear.
        For i As Integer = 0 To 4
            If DBPath(i) = NowDBPath Then
                Call checkedFalseAll(i + 1)
            End If
        Next

        '登録状況
        If gLicenceOK = "NG" Then
            Label5.Text = "未登録"
        Else
            Label5.Text = "登録済"
            TextBox12.Enabled = False
            Button3.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' The Click event has already toggled the box when this runs, so re-ticking it here keeps a
    ''' clicked box selected and makes the five behave like radio buttons.
    ''' </summary>
    Private Sub CheckBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.Click

        Call checkedFalseAll(1)

    End Sub

    Private Sub CheckBox2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox2.Click

        Call checkedFalseAll(2)

    End Sub

    Private Sub CheckBox3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox3.Click

        Call checkedFalseAll(3)

    End Sub

    Private Sub CheckBox4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox4.Click

        Call checkedFalseAll(4)

    End Sub

    Private Sub CheckBox5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox5.Click

        Call checkedFalseAll(5)

    End Sub

    ''' <summary>
    ''' Clears all five boxes and then ticks the one numbered val. A value outside 1 to 5 leaves all
    ''' of them clear.
    ''' </summary>
    Private Sub checkedFalseAll(ByVal val As Integer)

        CheckBox1.Checked = False
        CheckBox2.Checked = False
        CheckBox3.Checked = False
        CheckBox4.Checked = False
        CheckBox5.Checked = False

        Select Case val
            Case 1
                CheckBox1.Checked = True
            Case 2
                CheckBox2.Checked = True
            Case 3
                CheckBox3.Checked = True
            Case 4
                CheckBox4.Checked = True
            Case 5
                CheckBox5.Checked = True
        End Select

    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        '閉じる
        Me.Close()

    End Sub

    ''' <summary>
    ''' Applies the changes without closing; Button1 closes without saving, so any edits or
    ''' successful registration since the last save are not persisted.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        '適用
        Call DataSave()

    End Sub

    Private Sub Button10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button10.Click
        '閉じる
        Call DataSave()
        Me.Close()

    End Sub

    Private Sub DataSave()

        Dim strDBPath As String = ""
        Dim nowSeq As Integer = 0
        Dim nowDir As String

        ' Later checks override earlier ones, though checkedFalseAll keeps at most one box ticked.
        ' With none ticked, NowDB is saved as an empty path.
        If CheckBox1.Checked = True Then
            nowSeq = 1
            strDBPath = TextBox2.Text
        End If
        If CheckBox2.Checked = True Then
            nowSeq = 2
            strDBPath = TextBox3.Text
        End If
        If CheckBox3.Checked = True Then
            nowSeq = 3
            strDBPath = TextBox4.Text
        End If
        If CheckBox4.Checked = True Then
            nowSeq = 4
            strDBPath = TextBox5.Text
        End If
        If CheckBox5.Checked = True Then
            nowSeq = 5
            strDBPath = TextBox6.Text
        End If


        ReDim tempo(100, 10)

        My.Settings.UserName = TextBox11.Text
        My.Settings.Registry = TextBox10.Text
        My.Settings.DBSource = TextBox1.Text
        My.Settings.DBPath1 = TextBox2.Text
        My.Settings.DBPath2 = TextBox3.Text
        My.Settings.DBPath3 = TextBox4.Text
        My.Settings.DBPath4 = TextBox5.Text
        My.Settings.DBPath5 = TextBox6.Text
        My.Settings.NowDB = strDBPath

        ' This saves the registration state; a code accepted by Button3 is lost unless this runs
        ' afterwards.
        My.Settings.HelloWorld = HellowCode

        My.Settings.Save()


        nowDir = MyDir
        ' Keeps everything up to and including the slash before Config. For example,
        ' "C:\App/Config/MLBGame.xml" gives InStr 7 and keeps "C:\App/".
        nowDir = Mid(nowDir, 1, InStr(nowDir, "/Config/"))

        ChDir(nowDir)


        ' ENGINE and CONNECT are not declared in this method, so these assignments hand the chosen
        ' engine text and database path to variables declared outside this class.
        ENGINE = TextBox1.Text
        CONNECT = strDBPath

    End Sub

    Private Sub Button4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button4.Click
        'ファイルOPEN
        OpenFileDialog1.Filter = "DataBaseFile(*.mdf)|*.mdf"
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.ShowDialog()
        Dim nowStrData As String

        nowStrData = OpenFileDialog1.FileName

        ' An empty FileName means the dialog was cancelled, so the existing path is kept. The four
        ' browse handlers below follow the same pattern for the other text boxes.
        If nowStrData = "" Then
        Else
            TextBox2.Text = nowStrData
        End If

    End Sub

    Private Sub Button6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button6.Click
        'ファイルOPEN
        OpenFileDialog1.Filter = "DataBaseFile(*.mdf)|*.mdf"
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.ShowDialog()
        Dim nowStrData As String

        nowStrData = OpenFileDialog1.FileName

        If nowStrData = "" Then
        Else
            TextBox3.Text = nowStrData
        End If

    End Sub

    Private Sub Button7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button7.Click
        'ファイルOPEN
        OpenFileDialog1.Filter = "DataBaseFile(*.mdf)|*.mdf"
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.ShowDialog()
        Dim nowStrData As String

        nowStrData = OpenFileDialog1.FileName

        If nowStrData = "" Then
        Else
            TextBox4.Text = nowStrData
        End If

    End Sub

    Private Sub Button8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button8.Click
        'ファイルOPEN
        OpenFileDialog1.Filter = "DataBaseFile(*.mdf)|*.mdf"
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.ShowDialog()
        Dim nowStrData As String

        nowStrData = OpenFileDialog1.FileName

        If nowStrData = "" Then
        Else
            TextBox5.Text = nowStrData
        End If

    End Sub

    Private Sub Button9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button9.Click
        'ファイルOPEN
        OpenFileDialog1.Filter = "DataBaseFile(*.mdf)|*.mdf"
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.ShowDialog()
        Dim nowStrData As String

        nowStrData = OpenFileDialog1.FileName

        If nowStrData = "" Then
        Else
            TextBox6.Text = nowStrData
        End If

    End Sub

    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click

        '認証
        Dim nowMatch As Boolean

        ' Empty input is ignored. A rejected code is cleared so the user can type it again.
        If TextBox12.Text = "" Then
        Else
            nowMatch = Touroku(TextBox12.Text)

            If nowMatch = False Then
                TextBox12.Text = ""
            Else

                TextBox12.Text = ""

                Label5.Text = "登録済"
                TextBox12.Enabled = False
                Button3.Enabled = False
                gLicenceOK = "OK"

                ' The new hash is built from the Registry text held in the field, not from the
                ' name shown in TextBox11.
                HellowCode = CreatMD5(Meado & "HelloWorld")

            End If

        End If

    End Sub

    ''' <summary>
    ''' Derives a check string from two 16-byte sources and accepts Pa only if it equals the first 8
    ''' characters of that string, compared case-sensitively.
    ''' </summary>
    Private Function Touroku(ByVal Pa As String) As Boolean

        Touroku = False

        ' ライセンスコードとメールアドレスを一文字ずつに分析し、変換する。
        Dim lCode As String = MD5Code
        ' CreatMD5 always returns 32 lowercase hex characters, so only the first 16 of them are
        ' used here.
        Dim dCode As String = CreatMD5(Meado)

        Dim byteSrc1() As Byte = System.Text.Encoding.ASCII.GetBytes(lCode)
        Dim byteSrc2() As Byte = System.Text.Encoding.ASCII.GetBytes(dCode)
        Dim dw(15) As Integer
        Dim tr(15) As String
        Dim i As Integer = 0

        For i = 0 To 15
            ' Each position combines three times the stored byte minus twice the hash byte. For
            ' example, 'a' (97) against '0' (48) gives 291 - 96 = 195, which falls in the "g" band
            ' below.
            dw(i) = (Int(byteSrc1(i)) * 3) - (Int(byteSrc2(i)) * 2)
        Next

        Dim work_string As String
        Dim work_value As Integer
        work_string = ""
        For i = 0 To 15
            work_value = dw(i)
            ' Values from 260 upward map to capitals in steps of ten, and values below 260 map to
            ' lowercase letters, counting down from "a". A value below 0 or above 519 matches no
            ' case, so tr(i) stays Nothing and adds nothing to the string, which can then be
            ' shorter than 16 characters.
            Select Case work_value
                Case 260 To 269
                    tr(i) = "A"
                Case 270 To 279
                    tr(i) = "B"
                Case 280 To 289
                    tr(i) = "C"
                Case 290 To 299
                    tr(i) = "D"
                Case 300 To 309
                    tr(i) = "E"
                Case 310 To 319
                    tr(i) = "F"
                Case 320 To 329
                    tr(i) = "G"
                Case 330 To 339
                    tr(i) = "H"
                Case 340 To 349
                    tr(i) = "I"
                Case 350 To 359
                    tr(i) = "J"
                Case 360 To 369
                    tr(i) = "K"
                Case 370 To 379
                    tr(i) = "L"
                Case 380 To 389
                    tr(i) = "M"
                Case 390 To 399
                    tr(i) = "N"
                Case 400 To 409
                    tr(i) = "O"
                Case 410 To 419
                    tr(i) = "P"
                Case 420 To 429
                    tr(i) = "Q"
                Case 430 To 439
                    tr(i) = "R"
                Case 440 To 449
                    tr(i) = "S"
                Case 450 To 459
                    tr(i) = "T"
                Case 460 To 469
                    tr(i) = "U"
                Case 470 To 479
                    tr(i) = "V"
                Case 480 To 489
                    tr(i) = "W"
                Case 490 To 499
                    tr(i) = "X"
                Case 500 To 509
                    tr(i) = "Y"
                Case 510 To 519
                    tr(i) = "Z"
                Case 250 To 259
                    tr(i) = "a"
                Case 240 To 249
                    tr(i) = "b"
                Case 230 To 239
                    tr(i) = "c"
                Case 220 To 229
                    tr(i) = "d"
                Case 210 To 219
                    tr(i) = "e"
                Case 200 To 209
                    tr(i) = "f"
                Case 190 To 199
                    tr(i) = "g"
                Case 180 To 189
                    tr(i) = "h"
                Case 170 To 179
                    tr(i) = "i"
                Case 160 To 169
                    tr(i) = "j"
                Case 150 To 159
                    tr(i) = "k"
                Case 140 To 149
                    tr(i) = "l"
                Case 130 To 139
                    tr(i) = "m"
                Case 120 To 129
                    tr(i) = "n"
                Case 110 To 119
                    tr(i) = "o"
                Case 100 To 109
                    tr(i) = "p"
                Case 90 To 99
                    tr(i) = "q"
                Case 80 To 89
                    tr(i) = "r"
                Case 70 To 79
                    tr(i) = "s"
                Case 60 To 69
                    tr(i) = "t"
                Case 50 To 59
                    tr(i) = "u"
                Case 40 To 49
                    tr(i) = "v"
                Case 30 To 39
                    tr(i) = "w"
                Case 20 To 29
                    tr(i) = "x"
                Case 10 To 19
                    tr(i) = "y"
                Case 0 To 9
                    tr(i) = "z"
            End Select
            work_string = work_string & tr(i)
        Next

        ' If fewer than 8 characters were produced, Mid returns what there is, and Pa must equal
        ' that shorter text.
        If Pa = Mid(work_string, 1, 8) Then
            Touroku = True

        End If

    End Function


    ''' <summary>
    ''' Returns the MD5 of val as lowercase hex. ASCII encoding turns characters outside ASCII into
    ''' '?', so such inputs hash as if they contained that character.
    ''' </summary>
    Private Function CreatMD5(ByVal val As String) As String
        Dim byteValue() As Byte

        byteValue = System.Text.Encoding.ASCII.GetBytes(val)
        Dim getCode As New System.Security.Cryptography.MD5CryptoServiceProvider

        Dim bytesCrypto() As Byte = getCode.ComputeHash(byteValue)
        Dim crypto_Str As String = ""

        For Each b As Byte In bytesCrypto
            crypto_Str &= b.ToString("x2")
        Next

        CreatMD5 = "00000000000000000000000000000000"

        CreatMD5 = crypto_Str

        Return CreatMD5

    End Function

    Private Sub Label11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label11.Click

        '標準メニュー画面Dialog表示
        Dim dlg As New ShowHelp

        ' The WORK value tells the help dialog which topic to show. The dialog is disposed after
        ' it closes because ShowDialog does not dispose it.
        dlg.WORK = "TOUROKU"
        dlg.ShowDialog(Me)
        dlg.Dispose()


    End Sub
End Class
