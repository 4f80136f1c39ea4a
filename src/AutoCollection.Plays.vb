' Turns the play-by-play lines held in rTest into per-batter game-state arrays. BaseManagement
' reads the lines in order and keeps the inning half, the outs, the current pitcher and the runner
' ID on each base in shared fields. For each batter line it records that state through MemorySet,
' then calls a result-specific handler that moves runners. Lines whose rLnID exceeds 200 go to
' fielding-change and baserunning handlers such as StealSet, which update the same BaseRunner,
' OutCounts, Steal, Tokuten and Death arrays. DirectSearch and DirectSearch2 classify where a ball
' was hit by keyword.
Option Strict Off
Option Explicit On
Partial Public Class AutoCollection
	Inherits System.Windows.Forms.Form
	'------------Batボーリング用保存   (1～200)
	'------------Ichirui,nirui,sanrui,　LOBの値
	'
	'-------------Pitching用
	Private Function DirectSearch(ByVal Ln As Integer) As String
		' Normally the text up to the first comma is searched, or up to the period, or the whole
		' line. For a double play, the span from after that comma through the following " to " is
		' used instead. Keywords are tested in order and the first match wins. For example, "X
		' doubled to deep left center." has no comma, so the text up to the period is searched and
		' gives 左中間越え.
		Dim DerVal, TachikanLen As String
		Dim Codes1, Codes2 As Integer
		'自動分類
		DerVal = "不明"
		'方向の判定
		Codes1 = InStr(rTest(Ln), ",") '読点が最初
		If Codes1 = 0 Then Codes1 = InStr(rTest(Ln), ".") '終端が最初部分
		If Codes1 = 0 Then Codes1 = Len(rTest(Ln))
		If InStr(rTest(Ln), "into double play") <> 0 Then
			' The search for " to " starts at Codes1. If none follows, TachikanLen is never
			' assigned and the result stays 不明.
			Codes2 = InStr(Codes1, rTest(Ln), " to ")
			If Codes2 > Codes1 Then
				TachikanLen = Mid(rTest(Ln), Codes1 + 1, Codes2 - Codes1)
			End If
		Else
			TachikanLen = Mid(rTest(Ln), 1, Codes1)
		End If
		' A leading space makes " first", " right" and the like match only at a word start. The
		' two gap names are tested before the single fields so " right" cannot claim "right
		' center".
		If InStr(TachikanLen, " first") <> 0 Then
			DerVal = "１ｓｔ"
		ElseIf InStr(TachikanLen, " second") <> 0 Then
			DerVal = "２ｎｄ"
		ElseIf InStr(TachikanLen, " third") <> 0 Then
			DerVal = "３ｒｄ"
		ElseIf InStr(TachikanLen, "shortstop") <> 0 Then
			DerVal = "遊撃"
		ElseIf InStr(TachikanLen, "pitcher") <> 0 Then
			DerVal = "投手"
		ElseIf InStr(TachikanLen, "catcher") <> 0 Then
			DerVal = "捕手"
		ElseIf InStr(TachikanLen, "right center") <> 0 Then
			DerVal = "右中間"
			If InStr(TachikanLen, "deep") <> 0 Then DerVal = DerVal & "越え"
		ElseIf InStr(TachikanLen, "left center") <> 0 Then
			DerVal = "左中間"
			If InStr(TachikanLen, "deep") <> 0 Then DerVal = DerVal & "越え"
		ElseIf InStr(TachikanLen, " right") <> 0 Then
			DerVal = "右翼"
			If InStr(TachikanLen, "deep") <> 0 Then DerVal = DerVal & "越え"
		ElseIf InStr(TachikanLen, " center") <> 0 Then
			DerVal = "中堅"
			If InStr(TachikanLen, "deep") <> 0 Then DerVal = DerVal & "越え"
		ElseIf InStr(TachikanLen, " left") <> 0 Then
			DerVal = "左翼"
			If InStr(TachikanLen, "deep") <> 0 Then DerVal = DerVal & "越え"
		End If
		DirectSearch = DerVal
	End Function
	''' <summary>
	''' Uses the same order as DirectSearch but on a string the caller supplies, with no leading
	''' spaces and no gap cases. So "right center" gives 右翼, because "right" is tested before
	''' "center".
	''' </summary>
	Private Function DirectSearch2(ByVal val As String) As String
		Dim DerVal As String
		'自動分類
		DerVal = "不明"
		'方向の判定
		If InStr(val, "first") <> 0 Then
			DerVal = "１ｓｔ"
		ElseIf InStr(val, "second") <> 0 Then
			DerVal = "２ｎｄ"
		ElseIf InStr(val, "third") <> 0 Then
			DerVal = "３ｒｄ"
		ElseIf InStr(val, "shortstop") <> 0 Then
			DerVal = "遊撃"
		ElseIf InStr(val, "pitcher") <> 0 Then
			DerVal = "投手"
		ElseIf InStr(val, "catcher") <> 0 Then
			DerVal = "捕手"
		ElseIf InStr(val, "right") <> 0 Then
			DerVal = "右翼"
			If InStr(val, "deep") <> 0 Then DerVal = DerVal & "越え"
		ElseIf InStr(val, "center") <> 0 Then
			DerVal = "中堅"
			If InStr(val, "deep") <> 0 Then DerVal = DerVal & "越え"
		ElseIf InStr(val, "left") <> 0 Then
			DerVal = "左翼"
			If InStr(val, "deep") <> 0 Then DerVal = DerVal & "越え"
		End If
		DirectSearch2 = DerVal
	End Function
	Private Sub BaseManagement()
		Dim Codes1 As Integer
		Dim ChkFlg As Boolean
		' ReDim without Preserve discards earlier contents, so every pass starts from default
		' values; indices 0 to 200 are batter IDs.
		ReDim DataNo(200)
		ReDim Attack(200)
		ReDim Round(200)
		ReDim Steal(200)
		ReDim Death(200)
		ReDim Daten(200)
		ReDim Tokuten(200)
		ReDim Ichirui(200)
		ReDim Nirui(200)
		ReDim Sanrui(200)
		ReDim LOB(200)
		ReDim OutCount(200)
		ReDim Pitcher(200)

		ChkFlg = False
		Dim ID, k, Ln As Integer
		ID = 0
		Ln = 0
		' Reads lines from index 0 until the first empty line or until the index passes 300.
		Do
			If rTest(Ln) = "" Then Exit Do
			If InStr(rTest(Ln), "Top of") <> 0 Then
				OmoteUra = "表"
				' Val reads the three characters just before the last one. For a line ending "the
				' 7th" this is " 7t", which gives 7; for "10th" it is "10t", which gives 10.
				Rounds = Int(Val(Mid(rTest(Ln), Len(rTest(Ln)) - 3, 3)))
				OutCounts = 0
				For k = 0 To 3
					' 999 marks an empty base. Slots 0 to 2 are first, second and third.
					BaseRunner(k) = 999
				Next
				nowAtack = Senkou
				ChkFlg = True
			End If
			' The bottom half keeps the inning number parsed from the preceding top-half header.
			If InStr(rTest(Ln), "Bottom of") <> 0 Then
				OmoteUra = "裏"
				OutCounts = 0
				For k = 0 To 3
					BaseRunner(k) = 999
				Next
				nowAtack = Koukou
				ChkFlg = True
			End If
			Codes1 = InStr(rTest(Ln), "pitching for")
			If Codes1 > 0 Then
				' The pitcher name is the trimmed text before "pitching for" or "relieved".
				nowPitcher = Trim(Mid(rTest(Ln), 1, Codes1 - 1))
				ChkFlg = True
			End If
			Codes1 = InStr(rTest(Ln), "relieved")
			If Codes1 > 0 Then
				nowPitcher = Trim(Mid(rTest(Ln), 1, Codes1 - 1))
				ChkFlg = True
			End If
			' ChkFlg marks a header or pitcher line that needs no further work. It is cleared at
			' the end of each pass through the loop.
			If ChkFlg = True Then
				'''''''１ステップ目
			ElseIf rLnID(Ln) > 200 Then
				' IDs above 200 are not batter slots. Test order matters: "on throwing error" must
				' come before "on error", which it contains. "hit for" lines are consumed with no
				' action.
				If InStr(rTest(Ln), "hit for") <> 0 Then
				ElseIf InStr(rTest(Ln), "at first base") <> 0 Then
					ChangeDefs_at(Ln, ID) '一塁
				ElseIf InStr(rTest(Ln), "at second base") <> 0 Then
					ChangeDefs_at(Ln, ID) '二塁
				ElseIf InStr(rTest(Ln), "at third base") <> 0 Then
					ChangeDefs_at(Ln, ID) '三塁
				ElseIf InStr(rTest(Ln), "at shortstop") <> 0 Then
					ChangeDefs_at(Ln, ID) '遊撃
				ElseIf InStr(rTest(Ln), "in left") <> 0 Then
					ChangeDefs_in(Ln, ID) '左翼手
				ElseIf InStr(rTest(Ln), "in right") <> 0 Then
					ChangeDefs_in(Ln, ID) '右翼手
				ElseIf InStr(rTest(Ln), "in center") <> 0 Then
					ChangeDefs_in(Ln, ID) '中堅手
				ElseIf InStr(rTest(Ln), "catching") <> 0 Then
					ChangeDefs_c(Ln, ID) '捕手
				ElseIf InStr(rTest(Ln), " stole ") <> 0 Then
					StealSet(Ln)
				ElseIf InStr(rTest(Ln), "caught stealing") <> 0 Then
					UnstealSet(Ln)
				ElseIf InStr(rTest(Ln), "picked off") <> 0 Then
					PickOff(Ln)
				ElseIf InStr(rTest(Ln), "fielder's indifference") <> 0 Then
					Indifference(Ln)
				ElseIf InStr(rTest(Ln), "wild pitch") <> 0 Then
					WildPitch(Ln)
				ElseIf InStr(rTest(Ln), "passed ball") <> 0 Then
					WildPitch(Ln)
				ElseIf InStr(rTest(Ln), " balk ") <> 0 Then
					BalkSet(Ln)
				ElseIf InStr(rTest(Ln), "on throwing error") <> 0 Then
					ThrErrorSet(Ln)
				ElseIf InStr(rTest(Ln), "on error") <> 0 Then
					ErrorSet(Ln)
				ElseIf InStr(rTest(Ln), "out at") <> 0 Then
					If ((Not InStr(rTest(Ln), "stole")) <> 0) Then
						BaseRunnerDeath(Ln)
					End If
				ElseIf InStr(rTest(Ln), "safe at") <> 0 Then
					If ((Not InStr(rTest(Ln), " stole ")) <> 0) Then
						BaseRunnerAdvance(Ln)
					Else
					End If
				End If
			Else
				'''''''２ステップ目

				ID = CInt(rLnID(Ln))

				' Every batter line first records the state before the play through MemorySet. A
				' handler chosen by Batting or Result then updates runners and outs.
				If Batting(ID) = "代走" Then
					MemorySet(ID)
					PinchRunnerSet(Ln)
				Else
					Select Case Result(ID)
						Case "妨害"
							MemorySet(ID)
							' Counts an out without moving any runner.
							OutCounts = OutCounts + 1
						Case "出塁", "敬遠", "死球"
							MemorySet(ID)
							WalkSet(Ln)
						Case "本塁打"
							MemorySet(ID)
							HomeRunSet(Ln)
						Case "併殺"
							MemorySet(ID)
							DoublePlaySet(Ln)
						Case "三重殺"
							MemorySet(ID)
							TriplePlaySet(Ln)
						Case Else
							'一般記事の精査
							MemorySet(ID)
							AnalyzeSentence(Ln)
					End Select
				End If
			End If
			ChkFlg = False
			Ln = Ln + 1
		Loop Until Ln > 300
	End Sub
	'-------------------------
	'　基底型データの記憶
	'------------------------
	Private Sub MemorySet(ByVal ID As Integer)
		' The base flags are only ever set to 1 here. Their zero start comes from the ReDim in
		' BaseManagement.
		DataNo(ID) = ID
		Attack(ID) = nowAtack
		Round(ID) = Rounds
		If BaseRunner(0) <> 999 Then Ichirui(ID) = 1
		If BaseRunner(1) <> 999 Then Nirui(ID) = 1
		If BaseRunner(2) <> 999 Then Sanrui(ID) = 1
		OutCount(ID) = OutCounts
		Pitcher(ID) = nowPitcher
	End Sub
	'-------------------------
	'     at    型
	'------------------------
	Private Sub ChangeDefs_at(ByVal Ln As Integer, ByVal ID As Integer)
		Dim def, Nam As String
		Dim Codes1 As Integer

		Codes1 = InStr(rTest(Ln), " at ")
		' Only short lines count as substitutions. For "Jones at first base", " at " is at 6 and
		' the length is 19, leaving 13, so the line passes.
		If Len(rTest(Ln)) - Codes1 > 16 Then Exit Sub
		Nam = Trim(Mid(rTest(Ln), 1, Codes1 - 1))
		def = ""
		' Later tests overwrite earlier ones, so "short" wins over any base name.
		If InStr(rTest(Ln), "first") <> 0 Then def = "1B"
		If InStr(rTest(Ln), "second") <> 0 Then def = "2B"
		If InStr(rTest(Ln), "third") <> 0 Then def = "3B"
		If InStr(rTest(Ln), "short") <> 0 Then def = "SS"
		ChangeDefens(Nam, ID, def) '守備位置を変換する

	End Sub
	'-------------------------
	'     in      型
	'------------------------
	Private Sub ChangeDefs_in(ByVal Ln As Integer, ByVal ID As Integer)
		Dim def, Nam As String
		Dim Codes1 As Integer

		Codes1 = InStr(rTest(Ln), " in ")
		' Applies the same guard as the " at " form, with a limit of 15 characters after " in ".
		If Len(rTest(Ln)) - Codes1 > 15 Then Exit Sub
		Nam = Trim(Mid(rTest(Ln), 1, Codes1 - 1))
		def = ""
		If InStr(rTest(Ln), "right") <> 0 Then def = "RF"
		If InStr(rTest(Ln), "left") <> 0 Then def = "LF"
		' "center" is tested last, so it overrides "right" or "left".
		If InStr(rTest(Ln), "center") <> 0 Then def = "CF"
		ChangeDefens(Nam, ID, def)
	End Sub
	Private Sub ChangeDefs_c(ByVal Ln As Integer, ByVal ID As Integer)
		Dim Codes1 As Integer
		Dim Nam, def As String
		Codes1 = InStr(rTest(Ln), "catch")
		' The guard here allows at most 12 characters from "catch" to the end.
		If Len(rTest(Ln)) - Codes1 > 12 Then Exit Sub
		Nam = Trim(Mid(rTest(Ln), 1, Codes1 - 1))
		def = "C"
		ChangeDefens(Nam, ID, def)
	End Sub

	Private Sub ChangeDefens(ByVal Nam As String, ByVal ID As Integer, ByVal def As String)
		Dim Codes, i As Integer
		i = 0
		Codes = 1
		' Sets the position on every Batter entry from ID onward whose text contains Nam, and
		' stops at the first empty entry. The change therefore applies to all later appearances of
		' that player.
		For i = ID To 200
			If Batter(i) = "" Then Exit Sub
			If InStr(Batter(i), Nam) > 0 Then Defens(i) = def
		Next

	End Sub

	''' <summary>
	''' BaseRunner holds batter IDs for each base. Steal adds 2, 4 or 8 for second, third or home,
	''' so a runner who steals second and then third ends at 6. Tokuten = 1 marks a run and Death =
	''' -1 an out on the bases.
	''' </summary>
	Private Sub StealSet(ByVal Ln As Integer)
		'１２３流れ
		Dim i, Codes1 As Integer
		i = 1
		If InStr(rTest(Ln), "stole home") <> 0 Then
			Steal(BaseRunner(2)) = Steal(BaseRunner(2)) + 8
			Tokuten(BaseRunner(2)) = 1
			BaseRunner(2) = 999
			If InStr(rTest(Ln), "safe at third") <> 0 Then
				BaseRunner(2) = BaseRunner(1)
			ElseIf InStr(rTest(Ln), "out at third") <> 0 Then
				Death(BaseRunner(1)) = -1
				OutCounts = OutCounts + 1
			End If
			If InStr(rTest(Ln), "safe at second") <> 0 Then
				BaseRunner(1) = BaseRunner(0)
				BaseRunner(0) = 999
			ElseIf InStr(rTest(Ln), "out at second") <> 0 Then
				Death(BaseRunner(0)) = -1
				BaseRunner(0) = 999
				OutCounts = OutCounts + 1
			End If
		End If

		Codes1 = InStr(rTest(Ln), "stole third")
		If Codes1 > 0 Then
			If BaseRunner(2) = 999 Then
				' With third empty, the runner from second is marked as scoring only if the line
				' says "scored". The < 200 test separates a real ID from 999.
				If BaseRunner(1) < 200 And InStr(rTest(Ln), "scored") > 0 Then Tokuten(BaseRunner(1)) = 1
			ElseIf InStr(rTest(Ln), "scored") > 0 Then
				If BaseRunner(2) < 200 Then
					Tokuten(BaseRunner(2)) = 1
					BaseRunner(2) = 999
				End If
			ElseIf InStr(rTest(Ln), "out at home") <> 0 Then
				OutCounts = OutCounts + 1
				Death(BaseRunner(2)) = -1
				BaseRunner(2) = 999
			End If
			If BaseRunner(1) < 200 Then
				Steal(BaseRunner(1)) = Steal(BaseRunner(1)) + 4
				BaseRunner(2) = BaseRunner(1)
				' A runner who scored in this line is not left on third.
				If Tokuten(BaseRunner(1)) = 1 Then BaseRunner(2) = 999
				BaseRunner(1) = 999
			Else
				' Stealing third with nobody on second is inconsistent data, so control goes to
				' the message at ErrorReager.
				GoTo ErrorReager
			End If
			If InStr(rTest(Ln), "safe at second") <> 0 Then
				BaseRunner(1) = BaseRunner(0)
				BaseRunner(0) = 999
			ElseIf InStr(rTest(Ln), "out at second") <> 0 Then
				Death(BaseRunner(0)) = -1
				BaseRunner(0) = 999
				OutCounts = OutCounts + 1
			End If
		End If
		Codes1 = InStr(rTest(Ln), "stole second")
		If Codes1 > 0 Then
			' The runner on third is handled first, either scoring or out at home, so the runner
			' from second can take the freed slot.
			If BaseRunner(2) < 999 Then
				If InStr(rTest(Ln), "scored") <> 0 Then
					Tokuten(BaseRunner(2)) = 1
					BaseRunner(2) = 999
				ElseIf InStr(rTest(Ln), "out at home") <> 0 Then
					OutCounts = OutCounts + 1
					Death(BaseRunner(2)) = -1
					BaseRunner(2) = 999
				End If
				If BaseRunner(1) < 999 Then
					If InStr(rTest(Ln), "safe at third") <> 0 Then
						BaseRunner(2) = BaseRunner(1)
						BaseRunner(1) = 999
					ElseIf InStr(rTest(Ln), "out at third") <> 0 Then
						Death(BaseRunner(1)) = -1
						BaseRunner(1) = 999
						OutCounts = OutCounts + 1
					End If
				End If
			Else
				If InStr(rTest(Ln), "safe at third") <> 0 Then
					BaseRunner(2) = BaseRunner(0)
					BaseRunner(1) = 999
					Steal(BaseRunner(0)) = Steal(BaseRunner(0)) + 2
					BaseRunner(0) = 999
				End If
			End If
			If BaseRunner(0) < 999 Then
				BaseRunner(1) = BaseRunner(0)
				Steal(BaseRunner(0)) = Steal(BaseRunner(0)) + 2
				BaseRunner(0) = 999
			Else
				GoTo ErrorReager
			End If
		End If
		' Normal completion leaves here, so the message below is reached only through GoTo.
		Exit Sub
ErrorReager:
		' Shows the line index and its rLnID so the faulty line can be found.
		MsgBox(Ln.ToString & "-" & rLnID(Ln) & "データに不備があります。")
	End Sub
End Class
