' Shared helpers for a baseball data application: a SQL Server connection string kept in module
' fields, null and blank defaulting, two-way tables between English position, batting and throwing
' codes and Japanese labels, whole-token substring search over text delimited by punctuation, and
' a licence and trial-period check. Setting ENGINE or CONNECT rebuilds gConnection, so callers
' read gConnection after those setters instead of composing their own string. UserLicence writes
' its results into gLicenceOK, gTestUse and gTestPeriod, so other code sees meaningful values
' there only after it has run. gInstr2 reuses gInstr, and gInstrRev applies the same delimiter
' sets searching backward.
Imports System.Data.OleDb
Imports System.Data.SqlClient

Module GlobalFunc
    '標準データディレクトリ
    Public Const gDir As String = "C:\"
    Public gDataSource As String = ".\SQLEXPRESS"
    Public gAtachDB As String = "C:\Program Files\Microsoft SQL Server\MSSQL.1\MSSQL\Data\MLBData.mdf"
    ''' <summary>
    ''' Built once at module initialisation from the two fields above. Assigning gDataSource or
    ''' gAtachDB directly leaves it stale; only the ENGINE and CONNECT setters rebuild it. This
    ''' initial form includes User Instance=True, which the string rebuilt by GetString does not
    ''' set.
    ''' </summary>
    Public gConnection As String = "Data Source=" & gDataSource & ";AttachDbFilename=" & gAtachDB & ";Integrated Security=True;User Instance=True"
    ''' <summary>
    ''' These flags hold the strings "OK" or "NG", and gTestUse holds a date-shaped string later
    ''' parsed by DateAdd; UserLicence overwrites all three each time it runs.
    ''' </summary>
    Public gLicenceOK As String = "NG"
    Public gTestUse As String = "1990/12/31"
    Public gTestPeriod As String = "OK"

    ''' <summary>
    ''' Each setter stores its value and rebuilds gConnection through GetString from the current
    ''' pair, so ENGINE and CONNECT can be set in either order.
    ''' </summary>
    Property ENGINE() As String
        Set(ByVal value As String)
            gDataSource = value
            Call GetString()
        End Set
        Get
            Return gDataSource
        End Get
    End Property
    Property CONNECT() As String
        Set(ByVal value As String)
            gAtachDB = value
            Call GetString()
        End Set
        Get
            Return gAtachDB
        End Get
    End Property
    ''' <summary>
    ''' Rebuilds gConnection with SqlConnectionStringBuilder: Windows authentication, the instance
    ''' in gDataSource and the database file in gAtachDB. The builder quotes values itself, so a
    ''' path containing a semicolon stays one value.
    ''' </summary>
    Private Sub GetString()
        'コネクションストリングビルダオブジェクトの生成 
        Dim lStrBuild As New SqlClient.SqlConnectionStringBuilder

        lStrBuild.IntegratedSecurity = True
        ' The builder accepts Server as a synonym of Data Source.
        lStrBuild.Item("Server") = gDataSource  '接続先SQL Serverのインスタンス
        lStrBuild.AttachDBFilename = gAtachDB   '接続先データベース
        gConnection = lStrBuild.ConnectionString  '上記のプロパティに基づいた接続文字列を取得 
    End Sub

    'NVL機能　DBNULL値時に値設定
    Function gNVL(ByVal val1, ByVal val2)

        ' Only DBNull selects the fallback; Nothing or an empty string passes through unchanged,
        ' unlike rNVL.
        If TypeOf val1 Is DBNull Then
            gNVL = val2
        Else
            gNVL = val1
        End If

    End Function

    'rNVL機能　null・空欄時値設定
    Function rNVL(ByVal val1, ByVal val2)


        ' Numbers return before the blank test because 0 = Nothing is True in Visual Basic;
        ' without this, rNVL(0, 5) would give 5 instead of 0.
        If IsNumeric(val1) Then
            rNVL = val1
            Exit Function
        End If

        ' Or evaluates both sides; Nothing and "" both select val2.
        If val1 = Nothing Or val1 = "" Then
            rNVL = val2
        Else
            rNVL = val1
        End If


    End Function

    ''' <summary>
    ''' Click handler for a RadioButton with AutoCheck off. Mono's RadioButton.OnClick flips
    ''' Checked before raising Click, where .NET's leaves it; this flips it back, so the form's own
    ''' toggling holds as on .NET. On .NET it does nothing.
    ''' </summary>
    Sub UndoMonoFlip(ByVal sender As Object, ByVal e As EventArgs)
        ' Mono is detected by whether the Mono.Runtime type resolves. sender is late-bound, so
        ' this handler suits only controls that expose a Checked property.
        If Type.GetType("Mono.Runtime") IsNot Nothing Then sender.Checked = Not sender.Checked
    End Sub

    '英→日変換（ポジション）
    Function EJhenkan(ByVal val As String) As Object
        ' Maps an upper-case English position code to its full Japanese label. Any other input,
        ' including lower case or a blank, yields an empty string. JEhenkan is its inverse, so a
        ' label from here converts back to the same code.
        Dim wStr As String = ""

        Select Case val
            Case "1B"
                wStr = "１塁手"
            Case "2B"
                wStr = "２塁手"
            Case "3B"
                wStr = "３塁手"
            Case "SS"
                wStr = "遊撃手"
            Case "LF"
                wStr = "左翼手"
            Case "CF"
                wStr = "中堅手"
            Case "RF"
                wStr = "右翼手"
            Case "C"
                wStr = "捕手"
            Case "DH"
                wStr = "指名打者"
            Case "RP"
                wStr = "リリーフ"
            Case "SP"
                wStr = "先発"
            Case "PH"
                wStr = "代打"
            Case "PR"
                wStr = "代走"
            Case "P"
                wStr = "投手"
        End Select

        EJhenkan = wStr
        Exit Function
    End Function
    Function EJhenkan2(ByVal val As String) As Object
        ' Batting side code R, L or B becomes its Japanese label, and EJhenkan3 does the same for
        ' throwing; unknown codes give an empty string.
        Dim wStr As String = ""

        Select Case val
            Case "R"
                wStr = "右打ち"
            Case "L"
                wStr = "左打ち"
            Case "B"
                wStr = "両打ち"
        End Select

        EJhenkan2 = wStr
        Exit Function
    End Function
    Function EJhenkan3(ByVal val As String) As Object
        Dim wStr As String = ""

        Select Case val
            Case "R"
                wStr = "右投げ"
            Case "L"
                wStr = "左投げ"
            Case "B"
                wStr = "両投げ"
        End Select

        EJhenkan3 = wStr
        Exit Function
    End Function


    '日→英変換（ポジション）
    Function JEhenkan(ByVal val As String) As Object
        ' Inverse of EJhenkan. It accepts only the exact labels produced there, with full-width
        ' digits: "１塁手" gives 1B, but a half-width "1塁手" gives an empty string.
        Dim wStr As String = ""

        Select Case val
            Case "１塁手"
                wStr = "1B"
            Case "２塁手"
                wStr = "2B"
            Case "３塁手"
                wStr = "3B"
            Case "遊撃手"
                wStr = "SS"
            Case "左翼手"
                wStr = "LF"
            Case "中堅手"
                wStr = "CF"
            Case "右翼手"
                wStr = "RF"
            Case "捕手"
                wStr = "C"
            Case "指名打者"
                wStr = "DH"
            Case "リリーフ"
                wStr = "RP"
            Case "先発"
                wStr = "SP"
            Case "投手"
                wStr = "P"
            Case "代打"
                wStr = "PH"
            Case "代走"
                wStr = "PR"
        End Select

        JEhenkan = wStr
        Exit Function
    End Function
    Function JEhenkan2(ByVal val As String) As Object
        ' Inverse of EJhenkan2; JEhenkan3 below likewise inverts EJhenkan3.
        Dim wStr As String = ""

        Select Case val
            Case "右打ち"
                wStr = "R"
            Case "左打ち"
                wStr = "L"
            Case "両打ち"
                wStr = "B"
        End Select

        JEhenkan2 = wStr
        Exit Function
    End Function
    Function JEhenkan3(ByVal val As String) As Object
        Dim wStr As String = ""

        Select Case val
            Case "右投げ"
                wStr = "R"
            Case "左投げ"
                wStr = "L"
            Case "両投げ"
                wStr = "B"
        End Select

        JEhenkan3 = wStr
        Exit Function
    End Function

    '英→日変換（ポジション）
    Function EJhenkanB(ByVal val As String) As Object
        ' Shorter labels than EJhenkan. RP maps to 救援 here but to リリーフ there, so a label must be
        ' converted back with the function of the same family, JEhenkanB rather than JEhenkan.
        Dim wStr As String = ""

        Select Case val
            Case "1B"
                wStr = "１塁"
            Case "2B"
                wStr = "２塁"
            Case "3B"
                wStr = "３塁"
            Case "SS"
                wStr = "遊撃"
            Case "LF"
                wStr = "左翼"
            Case "CF"
                wStr = "中堅"
            Case "RF"
                wStr = "右翼"
            Case "C"
                wStr = "捕手"
            Case "DH"
                wStr = "指名"
            Case "RP"
                wStr = "救援"
            Case "SP"
                wStr = "先発"
            Case "P"
                wStr = "投手"
            Case "PH"
                wStr = "代打"
            Case "PR"
                wStr = "代走"
        End Select

        EJhenkanB = wStr
        Exit Function
    End Function
    Function EJhenkanB2(ByVal val As String) As Object
        ' Short forms of the batting and throwing labels, inverted by JEhenkanB2 and JEhenkanB3.
        Dim wStr As String = ""

        Select Case val
            Case "R"
                wStr = "右打"
            Case "L"
                wStr = "左打"
            Case "B"
                wStr = "両打"
        End Select

        EJhenkanB2 = wStr
        Exit Function
    End Function
    Function EJhenkanB3(ByVal val As String) As Object
        Dim wStr As String = ""

        Select Case val
            Case "R"
                wStr = "右投"
            Case "L"
                wStr = "左投"
            Case "B"
                wStr = "両投"
        End Select

        EJhenkanB3 = wStr
        Exit Function
    End Function

    '日→英変換（ポジション）
    Function JEhenkanB(ByVal val As String) As Object
        ' Inverse of EJhenkanB. Most long labels from EJhenkan do not match here, e.g. "１塁手" gives
        ' an empty string, though 捕手, 先発, 投手, 代打 and 代走 are shared by both families.
        Dim wStr As String = ""

        Select Case val
            Case "１塁"
                wStr = "1B"
            Case "２塁"
                wStr = "2B"
            Case "３塁"
                wStr = "3B"
            Case "遊撃"
                wStr = "SS"
            Case "左翼"
                wStr = "LF"
            Case "中堅"
                wStr = "CF"
            Case "右翼"
                wStr = "RF"
            Case "捕手"
                wStr = "C"
            Case "指名"
                wStr = "DH"
            Case "救援"
                wStr = "RP"
            Case "先発"
                wStr = "SP"
            Case "投手"
                wStr = "P"
            Case "代打"
                wStr = "PH"
            Case "代走"
                wStr = "PR"
        End Select

        JEhenkanB = wStr
        Exit Function
    End Function
    Function JEhenkanB2(ByVal val As String) As Object
        Dim wStr As String = ""

        Select Case val
            Case "右打"
                wStr = "R"
            Case "左打"
                wStr = "L"
            Case "両打"
                wStr = "B"
        End Select

        JEhenkanB2 = wStr
        Exit Function
    End Function
    Function JEhenkanB3(ByVal val As String) As Object
        Dim wStr As String = ""

        Select Case val
            Case "右投"
                wStr = "R"
            Case "左投"
                wStr = "L"
            Case "両投"
                wStr = "B"
        End Select

        JEhenkanB3 = wStr
        Exit Function
    End Function

    'シングルクォートを二つへ置換
    Function CheckQuot(ByVal val As String) As String
        Dim wStr As String
        Dim wInt As Integer

        wStr = val
        ' The replace runs only when a quote is present. Doubling each ' lets the value sit inside
        ' a single-quoted SQL literal: it's becomes it''s.
        wInt = InStr(val, "'")
        If wInt > 0 Then
            wStr = Replace(val, "'", "''")
        End If

        CheckQuot = wStr

    End Function

    '先頭の代を取る
    Function ReMoveDai(ByVal val As String) As String
        Dim wStr As String
        Dim wInt As Integer

        wStr = val
        ' The test finds 代 anywhere in the value, but the removal always drops the first three
        ' characters. "代打:X" becomes "X", and a value with 代 elsewhere also loses its first three
        ' characters.
        wInt = InStr(val, "代")
        If wInt = 0 Then
            ReMoveDai = wStr
            Exit Function
        End If
        wStr = Mid(val, 4, Len(val) - 3)
        ReMoveDai = wStr
    End Function

    ''' <summary>
    ''' Returns the 1-based position of the first occurrence of wTarget that stands as a whole
    ''' token. The character before it must be start of text or one of space . , ( " : ; and the
    ''' character after it must be end of text or one of space . , ) " : ;. Returns 0 when there is
    ''' no such occurrence, including when wTarget is longer than wVal; those paths leave the
    ''' function value at its default.
    ''' </summary>
    Function gInstr(ByVal wVal As String, ByVal wTarget As String) As Integer
        Dim i As Integer = 0
        Dim wLT As Integer = 0
        Dim wLV As Integer = 0
        Dim wOffset As Integer = 0
        Dim wValue As String = ""

        wLT = Len(wTarget)
        wLV = Len(wVal)
        If wLT > wLV Then
            Exit Function
        End If

        i = InStr(wVal, wTarget)
        If i = 0 Then
            GoTo gInstr_OUT
        End If

        If wLT = wLV And i = 1 Then
            '完全一致のとき
            gInstr = 1
            Exit Function
        End If

        wOffset = i
        ' A hit at position 1 has no preceding character, so only the following one is checked. If
        ' it fails, the search moves past that hit before the loop starts.
        If i = 1 Then
            wValue = Mid(wVal, i + wLT, 1)
            If wValue = " " Or wValue = "." Or _
               wValue = "," Or wValue = ")" Or _
               wValue = Chr(34) Or wValue = ":" Or wValue = ";" Then
                gInstr = i
                Exit Function
            End If

            wOffset = i + wLT
            i = InStr(wOffset, wVal, wTarget)
        End If
        ' Each pass checks the character before the hit, then end of text or the character after;
        ' a rejected hit resumes the search just past it. For gInstr("xid, id)", "id"), the hit at
        ' 2 is rejected because x precedes it, then 6 is accepted with a space before it and )
        ' after it.
        Do While wOffset <= wLV And i > 0
            '境界文字チェック
            wValue = Mid(wVal, i - 1, 1)
            If wValue = " " Or wValue = "." Or _
                wValue = "," Or wValue = "(" Or _
                wValue = Chr(34) Or wValue = ":" Or wValue = ";" Then

                '文末だった場合
                If i + wLT = wLV + 1 Then
                    gInstr = i
                    Exit Function
                End If
                wValue = Mid(wVal, i + wLT, 1)
                If wValue = " " Or wValue = "." Or _
                    wValue = "," Or wValue = ")" Or _
                    wValue = Chr(34) Or wValue = ":" Or wValue = ";" Then
                    gInstr = i
                    Exit Function
                End If

            End If
            wOffset = i + wLT
            i = InStr(wOffset, wVal, wTarget)

        Loop

gInstr_OUT:
        Exit Function
    End Function

    ''' <summary>
    ''' Whole-token search starting at wOffset: it runs gInstr on the tail beginning at wOffset and
    ''' shifts the hit back by wOffset - 1. The character just before wOffset is never examined, so
    ''' gInstr2(2, "xid", "id") returns 2.
    ''' </summary>
    Function gInstr2(ByVal wOffset As Integer, ByVal wVal As String, ByVal wTarget As String) As Integer
        Dim i As Integer = 0
        Dim wLT As Integer = 0
        Dim wLV As Integer = 0
        Dim wValue As String = ""

        wLT = Len(wTarget)
        wLV = Len(wVal)
        ' If there is no plain occurrence from wOffset, there can be no whole-token one, so the
        ' function returns 0 at once.
        If InStr(wOffset, wVal, wTarget) = 0 Then
            gInstr2 = 0
            Exit Function
        End If

        If wOffset = 1 Then
            gInstr2 = gInstr(wVal, wTarget)
            Exit Function
        End If

        wValue = Mid(wVal, wOffset, wLV - wOffset + 1)
        i = gInstr(wValue, wTarget)
        If i = 0 Then
            gInstr2 = 0
            Exit Function
        End If
        gInstr2 = i + wOffset - 1
        Exit Function

    End Function

    ''' <summary>
    ''' Backward whole-token search within the first wOffset characters, using the same delimiter
    ''' sets as gInstr; returns the position or 0.
    ''' </summary>
    Function gInstrRev(ByVal wVal As String, ByVal wTarget As String, ByVal wOffset As Integer) As Integer
        Dim i As Integer = 0
        Dim wLT As Integer = 0
        Dim wLV As Integer = 0
        Dim wValue As String = ""
        Dim wStart As Integer = 0
        Dim [wEnd] As Integer = 0
        Dim wPos As Integer

        wLT = Len(wTarget)
        wLV = Len(wVal)
        If wLT > wLV Then
            Exit Function
        End If

        ' This first backward search settles only the quick cases: no occurrence at all, an exact
        ' match, or a hit at position 1 followed by a delimiter. Any other hit is re-examined by
        ' the loop.
        i = InStrRev(wVal, wTarget, wOffset)
        If i = 0 Then
            GoTo gInstr_OUT
        End If

        If i = 1 And wLT = wLV Then
            '完全一致のとき
            gInstrRev = 1
            Exit Function
        End If

        wPos = i
        If i = 1 Then
            wValue = Mid(wVal, wLT + 1, 1)
            If wValue = " " Or wValue = "." Or _
               wValue = "," Or wValue = ")" Or _
               wValue = Chr(34) Or wValue = ":" Or wValue = ";" Then
                gInstrRev = i
                Exit Function
            End If
        End If

        '指定されたオフセット位置は境界文字チェックをしない。
        [wEnd] = wLT
        wStart = wOffset - 1
        ' The search end shrinks by one character per pass, from wOffset - 1 down to the target
        ' length. The loop therefore never accepts a hit ending exactly at wOffset, and it finds
        ' the same hit again on each pass until the end moves before it. Each pass checks the
        ' following character first, then start of text or the preceding character.
        Do While wStart >= [wEnd]
            i = InStrRev(wVal, wTarget, wStart)
            If i = 0 Then
                GoTo gInstr_OUT
            End If

            wValue = Mid(wVal, i + wLT, 1)
            '境界文字チェック
            If wValue = " " Or wValue = "." Or _
                wValue = "," Or wValue = ")" Or _
                wValue = Chr(34) Or wValue = ":" Or wValue = ";" Then

                If i = 1 Then
                    gInstrRev = i
                    Exit Function
                End If
                wValue = Mid(wVal, i - 1, 1)
                If wValue = " " Or wValue = "." Or _
                    wValue = "," Or wValue = "(" Or _
                    wValue = Chr(34) Or wValue = ":" Or wValue = ";" Then
                    gInstrRev = i
                    Exit Function
                End If

            End If

            wStart = wStart - 1
        Loop

gInstr_OUT:
        Exit Function
    End Function

    ''' <summary>
    ''' Counts occurrences of Target, and an empty val gives 0. Each search resumes one character
    ''' past the previous hit, so overlapping hits count: in "aaa" with "aa" there are hits at 1 and
    ''' 2, none from 3, giving 2.
    ''' </summary>
    Function gInstrCount(ByVal val As String, ByVal Target As String) As Integer
        Dim wCount As Integer = 0
        Dim wLv As Integer
        Dim wOffset As Integer = 0
        Dim i As Integer

        wLv = Len(val)

        If wLv = 0 Then
            gInstrCount = 0
            Exit Function
        End If

        i = 0
        While i < wLv
            i = InStr(i + 1, val, Target)
            If i = 0 Then
                Exit While
            End If
            wOffset = i
            wCount = wCount + 1
        End While

        gInstrCount = wCount

    End Function



    ''' <summary>
    ''' Succeeds only when the MD5 of the Registry setting followed by "HelloWorld" equals the
    ''' HelloWorld setting, and records "OK" or "NG" in gLicenceOK. Separately, it derives a start
    ''' date from the Temps setting into gTestUse and sets gTestPeriod, which does not affect the
    ''' return value.
    ''' </summary>
    Function UserLicence() As Boolean
        Dim wStr As String
        Dim wStr2 As String = ""
        Dim wTemps As String
        Dim wTarget As String
        Dim wTD As String
        Dim wHelloWorld As String
        Dim wDate As String
        Dim wDate2 As String
        Dim wLeft As Long


        UserLicence = False
        wHelloWorld = ""
        wTarget = "JHGJHJDJHFUYkjhkjf"
        wStr = "jkhljvakJHGJHGJHK"
        wTemps = Mid(My.Settings.JUSTICE, 33, 32)
        wStr = My.Settings.Registry & "HelloWorld"
        wTarget = My.Settings.HelloWorld

        ' Eight characters from position 17 of Temps give the start date. Each contributes its
        ' character code minus a fixed amount for its position, and the resulting numbers are
        ' joined with slashes after the fourth and sixth, forming the string that DateAdd parses
        ' below.
        wTD = Mid(My.Settings.Temps, 17, 8)

        wStr2 = ""

        For i = 1 To 8

            Select Case i
                Case 1
                    wStr2 = wStr2 & (Asc(Mid(wTD, i, 1)) - 65).ToString
                Case 2
                    wStr2 = wStr2 & (Asc(Mid(wTD, i, 1)) - 97).ToString
                Case 3
                    wStr2 = wStr2 & (Asc(Mid(wTD, i, 1)) - 48).ToString
                Case 4
                    wStr2 = wStr2 & (Asc(Mid(wTD, i, 1)) - 100).ToString & "/"
                Case 5
                    wStr2 = wStr2 & (Asc(Mid(wTD, i, 1)) - 80).ToString
                Case 6
                    wStr2 = wStr2 & (Asc(Mid(wTD, i, 1)) - 110).ToString & "/"
                Case 7
                    wStr2 = wStr2 & (Asc(Mid(wTD, i, 1)) - 48).ToString
                Case 8
                    wStr2 = wStr2 & (Asc(Mid(wTD, i, 1)) - 98).ToString
            End Select
        Next
        gTestUse = wStr2
        ' gTestPeriod is OK while today is before the start date plus one month. On that day
        ' itself DateDiff gives 0, so the period is NG.
        wDate = Format(Now(), "yyyy/MM/dd")
        wDate2 = DateAdd("m", 1, gTestUse)

        wLeft = DateDiff("d", wDate, wDate2)
        If wLeft > 0 Then
            gTestPeriod = "OK"
        Else
            gTestPeriod = "NG"
        End If

        wHelloWorld = ""
        ' Under the default binary string comparison, the stored setting must match the lower-case
        ' hex form that CreatMD5 produces.
        wHelloWorld = CreatMD5(wStr)

        If wHelloWorld = wTarget Then
            gLicenceOK = "OK"
            UserLicence = True
        Else
            gLicenceOK = "NG"
        End If

    End Function

    ''' <summary>
    ''' Returns the MD5 digest of val as 32 lower-case hex characters, two per byte. ASCII encoding
    ''' turns each non-ASCII character into "?", so different non-ASCII inputs of equal length can
    ''' hash alike.
    ''' </summary>
    Private Function CreatMD5(ByVal val As String) As String
        Dim HashStr As String = "00000000000000000000000000000000"
        Dim sourceString As String = ""
        Dim byteSource() As Byte
        Dim byteHash() As Byte
        Dim i As Byte
        Dim MD5 As New System.Security.Cryptography.MD5CryptoServiceProvider

        'バイト型配列に変換
        byteSource = System.Text.Encoding.ASCII.GetBytes(val)

        'ハッシュ値を計算する
        byteHash = MD5.ComputeHash(byteSource)

        'ハッシュ値を16進関数に変換する
        For Each i In byteHash
            sourceString = sourceString & (i.ToString("x2"))
        Next

        HashStr = sourceString

        CreatMD5 = HashStr

    End Function


End Module
