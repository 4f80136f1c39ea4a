Imports Microsoft.Office.Interop
Imports System.Data.SqlClient

Partial Public Class InputData
	Inherits System.Windows.Forms.Form

	' -----------------------------------------------------------------
	' メソッド名: DataGridAdd
	' 機能：データグリッドビューに新しい行を追加するテストメソッド
	' 引数：val1・・・どの半回なのか（「表」「裏」）
	'       val2・・・塁上に立っている選手名
	'		val3・・・追加する場所
	' 戻り値: なし
	' -----------------------------------------------------------------
	Private Sub DataGridAdd(ByVal val1 As String, ByVal val2 As String, ByVal val3 As Integer)

		Dim RowCount As Integer
		Dim SearchDisp As String
		Dim i, ii, mg As Integer

		'半回によって検索する選手名を決める）
		If val1 = "表" Then
			SearchDisp = SakiBat_cmb.Text
		Else
			SearchDisp = AtoBat_cmb.Text
		End If

		RowCount = DataGridView1.Rows.Count
		' Searches from the bottom so the runner row lands after the last log row of batting slot
		' val3; if no row has that slot, nothing is inserted and GameID is unchanged.
		For mg = RowCount - 1 To 0 Step -1
			If val3 = DataGridView1(3, mg).Value Then
				DataGridView1.Rows.Insert(mg + 1)                       'データグリッドビューに行挿入
				DataGridView1(0, mg + 1).Value = GameID       '打順
				' Column 1 holds the batting team's combo text, which ReCalcBoxScore compares
				' against to pick this team's rows.
				DataGridView1(1, mg + 1).Value = SearchDisp     '打者
				DataGridView1(2, mg + 1).Value = Rounds         '回
				DataGridView1(3, mg + 1).Value = val3 '任意打席数
				DataGridView1(4, mg + 1).Value = val2           '走者
				' 代走 in column 5 makes both box score calculations count no at-bat for this row.
				DataGridView1(5, mg + 1).Value = "代走"
				DataGridView1(17, mg + 1).Value = "代走"
				' The pinch-runner row gets zero in columns 8 to 15, so replaying it adds no runs,
				' RBI or LOB to the box score.
				For ii = 8 To 15
					DataGridView1(ii, mg + 1).Value = 0
				Next ii
				DataGridView1(16, mg + 1).Value = OutCounts
				' GameID stays one above the number of filled log rows, which CalcBoxScore and
				' ReCalcBoxScore rely on when they read rows up to GameID - 2.
				GameID += 1
				' RowCount was read before the insert, so the rows now run from 0 to RowCount.
				For i = 0 To RowCount    '行数分カウントアップを繰り返す
					DataGridView1(0, i).Value = i + 1     '打順
				Next i
				Exit Sub
			End If
		Next mg
	End Sub

	' -----------------------------------------------------------------
	' メソッド名: AtoPinch_Click
	' 機能：代打を入れる
	' 引数：なし
	' 戻り値: なし
	' -----------------------------------------------------------------
	Private Sub AtoPinch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AtoPinch.Click
		Dim i As Integer

		'状況の指定がない場合、処理中止
		If RadioButton1.Checked = False And RadioButton2.Checked = False And RadioButton3.Checked = False Then
			Exit Sub
		End If

		' The base picked in the combo must also have its radio button checked; a mismatch ends
		' the click with nothing changed.
		Select Case AtoPR_cmb.Text
			Case "１塁"   '一塁ランナーの場合
				'走者が確認でランナーが必ず一塁にいた場合、処理終了
				If RadioButton1.Checked = False Then Exit Sub
			Case "２塁"   '二塁ランナーの場合
				'走者が確認でランナーが必ず二塁にいた場合、処理終了
				If RadioButton2.Checked = False Then Exit Sub
			Case "３塁"   '三塁ランナーの場合
				'走者が確認でランナーが必ず三塁にいた場合、処理終了
				If RadioButton3.Checked = False Then Exit Sub
		End Select

		'代走を確認するダイアログを表示
		DaisouDialog("裏")
		' BaseRunner is read only after the modal dialog has closed, and a Target of NG cancels
		' the whole substitution.
		If BaseRunner.Target = "NG" Then Exit Sub

		' Each base is handled only when it is checked and the dialog gave a different name, so
		' one click can substitute on several bases. Steps: find the slot of the current runner,
		' extend that slot's line by one entry, copy the previous entry's defensive position, then
		' log the row. Example: runner in slot 3 with atoBatIndex(2)=0 ends up as atoLine(2,1).
		If Me.RadioButton1.Checked And BaseRunner.FirstBase <> FirstMan Then
			'死亡確認によって一塁ランナーが変更された場合に備え、
			'選手名入力セル・バッド入力セルを再検索する
			i = DajunSearch("裏", FirstMan)
			atoBatIndex(i) += 1
			atoLine(i, atoBatIndex(i)) = "(代)" & BaseRunner.FirstBase
			atoDefs(i, atoBatIndex(i)) = atoDefs(i, atoBatIndex(i) - 1)             '代走選手に守備を入力
			FirstMan = "(代)" & BaseRunner.FirstBase
			' The slot is passed 1-based (i + 1) to match column 3 of the log.
			DataGridAdd("裏", FirstMan, i + 1) '一塁ランナーがいたので代走を入れる
		End If
		If Me.RadioButton2.Checked And BaseRunner.SecondBase <> SecondMan Then
			'二塁ランナーがいる場合、代走を入れる
			i = DajunSearch("裏", SecondMan)
			atoBatIndex(i) += 1
			atoLine(i, atoBatIndex(i)) = "(代)" & BaseRunner.SecondBase
			atoDefs(i, atoBatIndex(i)) = atoDefs(i, atoBatIndex(i) - 1)             '代走選手に守備を入力
			SecondMan = "(代)" & BaseRunner.SecondBase
			DataGridAdd("裏", SecondMan, i + 1)
		End If
		If Me.RadioButton3.Checked And BaseRunner.ThirdBase <> ThirdMan Then
			'三塁ランナーがいる場合、代走を入れる
			i = DajunSearch("裏", ThirdMan)
			atoBatIndex(i) += 1
			atoLine(i, atoBatIndex(i)) = "(代)" & BaseRunner.ThirdBase
			atoDefs(i, atoBatIndex(i)) = atoDefs(i, atoBatIndex(i) - 1)             '代走選手に守備を入力
			ThirdMan = "(代)" & BaseRunner.ThirdBase
			DataGridAdd("裏", ThirdMan, i + 1)
		End If

		' Clears the base choice so the next click must pick again, then redraws the 裏 lineup.
		AtoPR_cmb.Text = ""

		LineReDisp("裏")
	End Sub
	' -----------------------------------------------------------------
	' メソッド名: DajunSearch
	' 機能：選手名をパラメータにとる選手の打順を返す
	' 引数：val1・・・検索する半回
	'       val2・・・検索対象の選手名
	' 戻り値: Integer・・・検索結果
	' -----------------------------------------------------------------
	Private Function DajunSearch(ByVal val1 As String, ByVal val2 As String) As Integer
		Dim i As Integer
		' Returns -1 when no slot matches. Only the latest entry of each slot is compared, and
		' because the loop never stops early the last matching slot wins on duplicates.
		DajunSearch = -1
		If val1 = "表" Then
			For i = 0 To 8
				If val2 = sakiLine(i, sakiBatIndex(i)) Then DajunSearch = i
			Next i
		Else
			For i = 0 To 8
				If val2 = atoLine(i, atoBatIndex(i)) Then DajunSearch = i
			Next i
		End If
	End Function
	' -----------------------------------------------------------------
	' メソッド名: DaisouDialog
	' 機能：代走ダイアログを表示するテストメソッド
	' 引数：Hyouri・・・呼び出す半回
	' 戻り値: Boolean・・・呼び出しの成否
	' -----------------------------------------------------------------
	Private Function DaisouDialog(ByVal Hyouri As String) As Boolean
		Dim DaisouS As New DaisouSet()

		' Runner's bases are emptied before every dialog.
		Runner.FirstBase = ""
		Runner.SecondBase = ""
		Runner.ThirdBase = ""

		Dim i, ii As Integer
		' 表か裏かで分岐
		If Hyouri = "表" Then
			' Copies the whole lineup, with ReMoveDai applied to each name, plus each slot's entry
			' count into the dialog so it can list the substitution history.
			For i = 0 To 8
				DaisouS.LineIndex(i) = sakiBatIndex(i)
				For ii = 0 To sakiBatIndex(i)
					DaisouS.PlayLine(i, ii) = GlobalFunc.ReMoveDai(sakiLine(i, ii))
				Next ii
			Next i
			DaisouS.BaseRunner.Target = MDF
		Else
			For i = 0 To 8
				DaisouS.LineIndex(i) = atoBatIndex(i)
				For ii = 0 To atoBatIndex(i)
					DaisouS.PlayLine(i, ii) = GlobalFunc.ReMoveDai(atoLine(i, ii))
				Next ii
			Next i
			DaisouS.BaseRunner.Target = MDF2
		End If
		DaisouS.BaseRunner.FirstBase = FirstMan
		DaisouS.BaseRunner.SecondBase = SecondMan
		DaisouS.BaseRunner.ThirdBase = ThirdMan

		' ShowDialog blocks until the dialog closes; the dialog is disposed right after.
		DaisouS.ShowDialog(Me)
		DaisouS.Dispose()
	End Function

	Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
		' Any value other than 表, including an empty one, switches to 表.
		If NowDisp = "表" Then
			NowDisp = "裏"
		Else
			NowDisp = "表"
		End If

		DispBoxScore(NowDisp)
		BoxScoreSum()
	End Sub
	'ボックススコア関係関数
	Private Sub BoxScoreShow(ByVal Hyouri As String)
		' Recalculates the Hyouri side but displays NowDisp, so the grid shows the new numbers
		' only when the two match.
		ReCalcBoxScore(Hyouri)
		DispBoxScore(NowDisp)
		BoxScoreSum()
	End Sub
	' -----------------------------------------------------------------
	' メソッド名: DispBoxScore
	' 機能：ボックススコアを表示
	' 引数：Hyouri・・・表示する半回
	' 戻り値: なし
	' -----------------------------------------------------------------
	Private Sub DispBoxScore(ByVal Hyouri As String)
		Dim i, r, rr, HyouriCount As Integer
		' Starting at Count - 2 removes every row except the last one.
		For i = DataGridView2.Rows.Count - 2 To 0 Step -1
			DataGridView2.Rows.RemoveAt(i)
		Next i
		' Adds one row per lineup entry. Example: sakiBatIndex(0)=1 and all other slots 0 gives 10
		' entries, BSRowCount returns 9 and the loop adds 10 rows.
		HyouriCount = BSRowCount(Hyouri)
		For i = 0 To HyouriCount
			DataGridView2.Rows.Add()
		Next i
		' r runs down the rows: each slot's players in substitution order, then the next slot.
		r = 0
		If Hyouri = "表" Then
			For i = 0 To 8
				For rr = 0 To sakiBatIndex(i)
					DataGridView2(0, r).Value = sakiLine(i, rr)
					DataGridView2(1, r).Value = sakiScore_AB(i, rr)
					DataGridView2(2, r).Value = sakiScore_R(i, rr)
					DataGridView2(3, r).Value = sakiScore_H(i, rr)
					DataGridView2(4, r).Value = sakiScore_RBI(i, rr)
					DataGridView2(5, r).Value = sakiScore_BB(i, rr)
					DataGridView2(6, r).Value = sakiScore_SO(i, rr)
					DataGridView2(7, r).Value = sakiScore_LOB(i, rr)
					r += 1
				Next rr
			Next i
		Else
			For i = 0 To 8
				For rr = 0 To atoBatIndex(i)
					DataGridView2(0, r).Value = atoLine(i, rr)
					DataGridView2(1, r).Value = atoScore_AB(i, rr)
					DataGridView2(2, r).Value = atoScore_R(i, rr)
					DataGridView2(3, r).Value = atoScore_H(i, rr)
					DataGridView2(4, r).Value = atoScore_RBI(i, rr)
					DataGridView2(5, r).Value = atoScore_BB(i, rr)
					DataGridView2(6, r).Value = atoScore_SO(i, rr)
					DataGridView2(7, r).Value = atoScore_LOB(i, rr)
					r += 1
				Next rr
			Next i
		End If
	End Sub
	' -----------------------------------------------------------------
	' メソッド名: BoxScoreName
	' 機能：ボックススコアを表示
	' 引数：Hyouri・・・表示する半回
	' 戻り値: なし
	' -----------------------------------------------------------------
	Private Sub BoxScoreName(ByVal Hyouri As String)
		Dim i, r, c As Integer
		Dim HyouriCount As Integer
		For i = DataGridView2.Rows.Count - 2 To 0 Step -1
			DataGridView2.Rows.RemoveAt(i)
		Next i
		HyouriCount = BSRowCount(Hyouri)
		For i = 0 To HyouriCount
			DataGridView2.Rows.Add()
		Next i

		If Hyouri = "表" Then
			For r = 0 To 8
				For c = 0 To sakiBatIndex(r)
					' Only column 0 is filled here, at row r + c; DispBoxScore later rewrites
					' names and stats using its own running counter.
					DataGridView2(0, r + c).Value = sakiLine(r, c)
				Next c
			Next r
		Else
			For r = 0 To 8
				For c = 0 To atoBatIndex(r)
					DataGridView2(0, r + c).Value = atoLine(r, c)
				Next c
			Next r
		End If
	End Sub
	' -----------------------------------------------------------------
	' メソッド名: InsertBoxScore
	' 機能：ボックススコアを１行追加する
	' 引数：Hyouri・・・対象の半回
	' 戻り値: Integer・・・追加した行のインデックス
	' -----------------------------------------------------------------
	Private Function InsertBoxScore(ByVal Hyouri As String) As Integer
		' Inserts one row at BSRowIndex and returns that same index.
		DataGridView2.Rows.Insert(BSRowIndex(Hyouri), 1)
		InsertBoxScore = BSRowIndex(Hyouri)
	End Function
	' -----------------------------------------------------------------
	' メソッド名: BSRowIndex
	' 機能：ボックススコアの行インデックスを返す
	' 引数：Hyouri・・・検索する半回
	' 戻り値: Integer・・・検索結果
	' -----------------------------------------------------------------
	Private Function BSRowIndex(ByVal Hyouri As String) As Integer
		Dim i, ii As Integer
		' Counts entries in slots 0 to Daseki-1, starting from -1 so the result is a row index.
		' Example: SakiDaseki=3 with no substitutes gives 2; a Daseki of 0 or less gives -1.
		BSRowIndex = -1
		If Hyouri = "表" Then
			For i = 0 To SakiDaseki - 1
				For ii = 0 To sakiBatIndex(i)
					BSRowIndex = BSRowIndex + 1
				Next ii
			Next i
		Else
			For i = 0 To AtoDaseki - 1
				For ii = 0 To atoBatIndex(i)
					BSRowIndex = BSRowIndex + 1
				Next ii
			Next i
		End If
	End Function
	' -----------------------------------------------------------------
	' メソッド名: BSRowCount
	' 機能：ボックススコアの現在の行数を返す
	' 引数：Hyouri・・・検索する半回
	' 戻り値: Integer・・・行数
	' -----------------------------------------------------------------
	Private Function BSRowCount(ByVal Hyouri As String) As Integer
		Dim i, ii As Integer
		' The result is the last row index, one below the entry count: 8 when no slot has a
		' substitute.
		BSRowCount = -1
		If Hyouri = "表" Then
			For i = 0 To 8
				For ii = 0 To sakiBatIndex(i)
					BSRowCount = BSRowCount + 1
				Next ii
			Next i
		Else
			For i = 0 To 8
				For ii = 0 To atoBatIndex(i)
					BSRowCount = BSRowCount + 1
				Next ii
			Next i
		End If
	End Function
	' -----------------------------------------------------------------
	' メソッド名: CalcBoxScore
	' 機能：ボックススコア上の１行分の合計数を計算（保留）
	' 引数：Hyouri・・・計算する半回
	' 戻り値: なし
	' -----------------------------------------------------------------
	Private Sub CalcBoxScore(ByVal Hyouri)
		Dim i, rIndex, ii, Daseki As Integer
		Dim AttackCount, JopCount, AriCount, RunCount, RBICount, SOCount, OutCount As Integer
		Dim BatName As String
		Dim BatResult As String
		Dim rBatin As Integer = -1

		' Daseki is mapped so that rBatin lands on the current player of the slot before it. When
		' the counter is 1 and GameID > 9 it is treated as 10, so slots 0–8 are counted and rBatin
		' is the last row, the ninth batter. Example: SakiDaseki=4 with no substitutes counts
		' slots 0–2 and gives rBatin 2, the third batter.
		If Hyouri = "表" Then
			If SakiDaseki = 1 And GameID > 9 Then
				Daseki = 10
			ElseIf SakiDaseki = 2 And GameID > 9 Then
				Daseki = 9
			Else
				Daseki = SakiDaseki
			End If
			For i = 0 To Daseki - 2
				For ii = 0 To sakiBatIndex(i)
					rBatin += 1
				Next ii
			Next i
		Else
			If AtoDaseki = 1 And GameID > 9 Then
				Daseki = 10
			ElseIf AtoDaseki = 2 And GameID > 9 Then
				Daseki = 9
			Else
				Daseki = AtoDaseki
			End If
			For i = 0 To Daseki - 2
				For ii = 0 To atoBatIndex(i)
					rBatin += 1
				Next ii
			Next i
		End If
		' Reads the latest recorded row. Column 5 is the action, 6 the result, 10 RBI, 11 runs and
		' 15 the LOB, read into OutCount.
		BatName = DataGridView1(5, GameID - 2).Value
		If BatName = "四球" Or BatName = "死球" Or BatName = "犠打" Or BatName = "犠飛" Or BatName = "打撃妨害" Or BatName = "代走" Then
			AttackCount = 0
		Else
			AttackCount = 1
		End If
		' Here both 四球 and 死球 add to the walk column, while ReCalcBoxScore counts only 四球.
		If BatName = "四球" Or BatName = "死球" Then JopCount = 1
		BatResult = DataGridView1(6, GameID - 2).Value
		If BatResult = "安打" Or BatResult = "２塁打" Or BatResult = "３塁打" Or BatResult = "本塁打" Then AriCount = 1
		If BatResult = "三振" Then SOCount = 1
		i = CInt(DataGridView1(11, GameID - 2).Value)
		RunCount = i
		i = CInt(DataGridView1(10, GameID - 2).Value)
		RBICount = i
		OutCount = CInt(DataGridView1(15, GameID - 2).Value)

		' The deltas are added onto the existing grid values, so running this twice for the same
		' log row counts it twice.
		DataGridView2(1, rBatin).Value = DataGridView2(1, rBatin).Value + AttackCount
		DataGridView2(2, rBatin).Value = DataGridView2(2, rBatin).Value + RunCount
		DataGridView2(3, rBatin).Value = DataGridView2(3, rBatin).Value + AriCount
		DataGridView2(4, rBatin).Value = DataGridView2(4, rBatin).Value + RBICount
		DataGridView2(5, rBatin).Value = DataGridView2(5, rBatin).Value + JopCount
		DataGridView2(6, rBatin).Value = DataGridView2(6, rBatin).Value + SOCount
		DataGridView2(7, rBatin).Value = DataGridView2(7, rBatin).Value + OutCount
		'ボックススコア配列に追加
		rIndex = SakiDaseki - 2
		If rIndex = -1 And GameID > 9 Then rIndex = 8  'rIndexが正しくない場合、補正
		If rIndex = 0 And GameID > 9 Then rIndex = 7  'rIndexが正しくない場合、補正
		' The arrays are chosen by OmoteUra, not by the Hyouri argument that chose rBatin.
		If OmoteUra = "表" Then
			sakiScore_AB(rIndex, sakiBatIndex(rIndex)) = DataGridView2(1, rBatin).Value         '打数
			sakiScore_R(rIndex, sakiBatIndex(rIndex)) = DataGridView2(2, rBatin).Value          '得点
			sakiScore_H(rIndex, sakiBatIndex(rIndex)) = DataGridView2(3, rBatin).Value          '安打
			sakiScore_RBI(rIndex, sakiBatIndex(rIndex)) = DataGridView2(4, rBatin).Value        '打点
			sakiScore_BB(rIndex, sakiBatIndex(rIndex)) = DataGridView2(5, rBatin).Value         '四球
			sakiScore_SO(rIndex, sakiBatIndex(rIndex)) = DataGridView2(6, rBatin).Value         '三振
			sakiScore_LOB(rIndex, sakiBatIndex(rIndex)) = DataGridView2(7, rBatin).Value        '残塁
		Else
			rIndex = AtoDaseki - 2
			If rIndex = -1 And GameID > 9 Then rIndex = 8  'rIndexが正しくない場合、補正
			If rIndex = 0 And GameID > 9 Then rIndex = 7  'rIndexが正しくない場合、補正
			atoScore_AB(rIndex, atoBatIndex(rIndex)) = DataGridView2(1, rBatin).Value         '打数
			atoScore_R(rIndex, atoBatIndex(rIndex)) = DataGridView2(2, rBatin).Value          '得点
			atoScore_H(rIndex, atoBatIndex(rIndex)) = DataGridView2(3, rBatin).Value          '安打
			atoScore_RBI(rIndex, atoBatIndex(rIndex)) = DataGridView2(4, rBatin).Value        '打点
			atoScore_BB(rIndex, atoBatIndex(rIndex)) = DataGridView2(5, rBatin).Value         '四球
			atoScore_SO(rIndex, atoBatIndex(rIndex)) = DataGridView2(6, rBatin).Value         '三振
			atoScore_LOB(rIndex, atoBatIndex(rIndex)) = DataGridView2(7, rBatin).Value        '残塁
		End If
	End Sub

	Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
		'初回表示の場合データグリッドビューに打者名をすべて表示
		If NowDisp = "" Then NowDisp = OmoteUra '表裏表示されていない場合、表を表示
		' Order matters: names first, then ReCalcBoxScore rebuilds the arrays, DispBoxScore
		' overwrites the grid from them and BoxScoreSum runs last.
		BoxScoreName(NowDisp)       'ボックススコアに名前を追加

		ReCalcBoxScore(NowDisp)
		DispBoxScore(NowDisp)
		BoxScoreSum()
	End Sub

	' -----------------------------------------------------------------
	' メソッド名: ReCalcBoxScore
	' 機能：ボックススコアの再計算を行う
	' 引数：Hyouri・・・計算する半回
	' 戻り値: なし
	' -----------------------------------------------------------------
	Private Sub ReCalcBoxScore(ByVal Hyouri As String)
		Dim i, ii, rBatin As Integer
		Dim AttackCount, JopCount, AriCount, RunCount, RBICount, SOCount, LOBCount, Dais As Integer
		Dim BatName, BatLine, BatAction, BoxesBat, BoxesName As String
		rBatin = -1

		' Zeroes only the entries up to each slot's current index, then adds every matching log
		' row again, so calling this repeatedly gives the same totals.
		If Hyouri = "表" Then
			For i = 0 To 8
				For ii = 0 To sakiBatIndex(i)
					sakiScore_AB(i, ii) = 0
					sakiScore_R(i, ii) = 0
					sakiScore_H(i, ii) = 0
					sakiScore_RBI(i, ii) = 0
					sakiScore_BB(i, ii) = 0
					sakiScore_SO(i, ii) = 0
					sakiScore_LOB(i, ii) = 0
				Next ii
			Next i
			BoxesName = SakiBat_cmb.Text
		Else
			For i = 0 To 8
				For ii = 0 To atoBatIndex(i)
					atoScore_AB(i, ii) = 0
					atoScore_R(i, ii) = 0
					atoScore_H(i, ii) = 0
					atoScore_RBI(i, ii) = 0
					atoScore_BB(i, ii) = 0
					atoScore_SO(i, ii) = 0
					atoScore_LOB(i, ii) = 0
				Next ii
			Next i
			BoxesName = AtoBat_cmb.Text
		End If

		' Rows 0 to GameID - 2 are the filled log rows; rows of the other team fail the name check
		' and add nothing.
		For i = 0 To GameID - 2
			BatName = DataGridView1(1, i).Value  '打者の名前
			BatLine = DataGridView1(4, i).Value  '打者の場所
			AttackCount = 0
			JopCount = 0
			AriCount = 0
			SOCount = 0
			RunCount = 0
			RBICount = 0
			LOBCount = 0
			If BatName = BoxesName Then     'テキストボックス内の選手の場合
				BatAction = DataGridView1(5, i).Value     '行動を代入
				' An at-bat counts for any action except walk, hit-by-pitch, sacrifice bunt,
				' sacrifice fly, interference or pinch run.
				If BatAction = "四球" Or BatAction = "死球" Or BatAction = "犠打" Or BatAction = "犠飛" Or BatAction = "打撃妨害" Or BatAction = "代走" Then
					AttackCount = 0
				Else
					AttackCount = 1
				End If
				If BatAction = "四球" Then
					JopCount = 1
				End If
				BoxesBat = DataGridView1(6, i).Value
				If BoxesBat = "安打" Or BoxesBat = "２塁打" Or BoxesBat = "３塁打" Or BoxesBat = "本塁打" Then
					AriCount = 1
				End If
				If BoxesBat = "三振" Then
					SOCount = 1
				End If
				RunCount = DataGridView1(11, i).Value
				RBICount = DataGridView1(10, i).Value
				LOBCount = DataGridView1(15, i).Value
				' Column 3 holds the 1-based batting slot. Example: a value of 4 gives Dais 3.
				Dais = DataGridView1(3, i).Value - 1
				ii = 0
				If Hyouri = "表" Then
					' DaidaIndexSearch takes the 1-based slot and the name from column 4, and its
					' result picks the substitution column of the arrays. A pinch-runner row from
					' DataGridAdd adds only zeros here.
					ii = DaidaIndexSearch("表", Dais + 1, BatLine)
					sakiScore_AB(Dais, ii) = sakiScore_AB(Dais, ii) + AttackCount
					sakiScore_R(Dais, ii) = sakiScore_R(Dais, ii) + RunCount
					sakiScore_H(Dais, ii) = sakiScore_H(Dais, ii) + AriCount
					sakiScore_RBI(Dais, ii) = sakiScore_RBI(Dais, ii) + RBICount
					sakiScore_BB(Dais, ii) = sakiScore_BB(Dais, ii) + JopCount
					sakiScore_SO(Dais, ii) = sakiScore_SO(Dais, ii) + SOCount
					sakiScore_LOB(Dais, ii) = sakiScore_LOB(Dais, ii) + LOBCount
				Else
					ii = DaidaIndexSearch("裏", Dais + 1, BatLine)
					atoScore_AB(Dais, ii) = atoScore_AB(Dais, ii) + AttackCount
					atoScore_R(Dais, ii) = atoScore_R(Dais, ii) + RunCount
					atoScore_H(Dais, ii) = atoScore_H(Dais, ii) + AriCount
					atoScore_RBI(Dais, ii) = atoScore_RBI(Dais, ii) + RBICount
					atoScore_BB(Dais, ii) = atoScore_BB(Dais, ii) + JopCount
					atoScore_SO(Dais, ii) = atoScore_SO(Dais, ii) + SOCount
					atoScore_LOB(Dais, ii) = atoScore_LOB(Dais, ii) + LOBCount
				End If
			End If
		Next i
	End Sub

End Class
