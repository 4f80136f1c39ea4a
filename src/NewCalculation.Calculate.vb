' Computes one derived value per index from a formula of up to four terms and passes it to
' WriteList. Each term comes from two comma-separated lists of stat codes, one added and one
' subtracted, where each code may carry a weight as CODE*weight. CalcData turns a list into
' per-index sums in the shared Calc array through CalcDataOpe. Cal_b_Click keeps the terms in
' CalcA to CalcD, then joins them with the operators chosen in the operator combo boxes through
' CalcDataOpe2, doing multiplication and division before addition and subtraction. Every
' arithmetic helper reads and writes the module-level Calc, so the left operand must be in Calc
' before each call and the result is read from it afterwards.
Imports System.Data.OleDb
Imports Excel = Microsoft.Office.Interop.Excel

Partial Public Class NewCalculation
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Ope1_cmb's text picks the operator between terms A and B, and Ope2_cmb's the operator
    ''' between B and C. Both go through EnzanKigouHenkan before use.
    ''' </summary>
    Friend WithEvents Ope2_cmb As System.Windows.Forms.ComboBox
    Friend WithEvents Ope1_cmb As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' Calc is the working accumulator that every helper reads and writes. CalcA to CalcD hold the
    ''' four term results, one Decimal per index from 0 to MaxID, so MaxID must stay within 2000.
    ''' </summary>
    Dim Calc(), CalcA(2000), CalcB(2000), CalcC(2000), CalcD(2000) As Decimal
    ''' <summary>
    ''' Items of each text box after splitting on commas; for example "H,2B*2" gives two items.
    ''' </summary>
    Dim iAa(), iAs(), iBa(), iBs(), iCa(), iCs(), iDa(), iDs() As String
    ''' <summary>
    ''' Upper bounds of those split arrays, passed to CalcData as the last index it reads.
    ''' </summary>
    Dim maxAa, maxAs, maxBa, maxBs, maxCa, maxCs, maxDa, maxDs As Integer

    ''' <summary>
    ''' Builds the terms in order and stops at the first term whose operator combo is blank or whose
    ''' two text boxes are both empty, so any later terms are ignored. The final result is in Calc
    ''' when WriteList is called.
    ''' </summary>
    Private Sub Cal_b_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cal_b.Click
        ReDim Calc(2000)

        If DataGridView1.Columns.Count > 0 Then
            RemoveColumns()
        End If

        dataGridCreat()
        Dim ItemAa, ItemAs, ItemBa, ItemBs, ItemCa, ItemCs, ItemDa, ItemDs As String
        Dim sign1, sign2, sign3 As String

        ItemAa = ItemA_a.Text
        ItemAs = ItemA_s.Text
        ReDim Calc(2000)
        ReDim CalcA(2000)
        ' When both A boxes are empty the handler exits after the grid is rebuilt, without calling
        ' WriteList. When only the subtraction box has text, CalcA stays all zero from the ReDim,
        ' so the term is just the negated sum.
        If (Len(ItemAa) = 0 And Len(ItemAs) = 0) Then
            Exit Sub
        ElseIf Len(ItemAa) > 0 Then
            iAa = Split(ItemAa, ",")
            maxAa = UBound(iAa)
            CalcData(iAa, maxAa, "+")
            ArryCopy(Calc, CalcA)
        End If


        If Len(ItemAs) > 0 Then
            iAs = Split(ItemAs, ",")
            maxAs = UBound(iAs)
            ' Calc is cleared so the subtracted sum starts from zero. CalcData with "-" leaves
            ' negative values, which are then added into CalcA; for example, hits of 5 in the add
            ' box and SO of 2 in the subtract box give 5 + (-2) = 3.
            ReDim Calc(2000)
            CalcData(iAs, maxAs, "-")
            For i = 0 To MaxID
                CalcA(i) = CalcA(i) + Calc(i)
            Next i

        End If

        ' With no first operator or no B input, the result is term A alone.
        If (Ope1_cmb.Text = "" Or (ItemB_a.Text = "" And ItemB_s.Text = "")) Then
            ArryCopy(CalcA, Calc)
            WriteList()
            Exit Sub
        End If

        '2つ目の式に移行
        ItemBa = ItemB_a.Text
        ItemBs = ItemB_s.Text
        ReDim Calc(2000)
        ReDim CalcB(2000)
        If Len(ItemBa) > 0 Then
            iBa = Split(ItemBa, ",")
            maxBa = UBound(iBa)
            CalcData(iBa, maxBa, "+")
            ArryCopy(Calc, CalcB)
        End If

        If Len(ItemBs) > 0 Then
            iBs = Split(ItemBs, ",")
            maxBs = UBound(iBs)
            ReDim Calc(2000)
            CalcData(iBs, maxBs, "-")
            For i = 0 To MaxID
                CalcB(i) = CalcB(i) + Calc(i)
            Next i
        End If

        If (Ope2_cmb.Text = "" Or (ItemC_a.Text = "" And ItemC_s.Text = "")) Then
            ' Two terms: Calc is loaded with A and B is applied with the first operator.
            ArryCopy(CalcA, Calc)
            sign1 = EnzanKigouHenkan(Ope1_cmb)
            CalcDataOpe2(CalcB, 1, sign1)
            WriteList()
            Exit Sub
        End If

        '3つ目の式に移行
        ItemCa = ItemC_a.Text
        ItemCs = ItemC_s.Text
        ReDim Calc(2000)
        ReDim CalcC(2000)
        If Len(ItemCa) > 0 Then
            iCa = Split(ItemCa, ",")
            maxCa = UBound(iCa)
            CalcData(iCa, maxCa, "+")
            ArryCopy(Calc, CalcC)
        End If

        If Len(ItemCs) > 0 Then
            iCs = Split(ItemCs, ",")
            maxCs = UBound(iCs)
            ReDim Calc(2000)
            CalcData(iCs, maxCs, "-")
            For i = 0 To MaxID
                CalcC(i) = CalcC(i) + Calc(i)
            Next i
        End If

        If (Ope3_cmb.Text = "" Or (ItemD_a.Text = "" And ItemD_s.Text = "")) Then
            sign1 = EnzanKigouHenkan(Ope1_cmb)
            sign2 = EnzanKigouHenkan(Ope2_cmb)
            ' Evaluating left to right is correct when the first operator already binds tighter or
            ' the second one is additive. Otherwise, as in A + B × C, B op2 C must be computed
            ' first.
            If sign1 = "*" Or sign1 = "/" Or sign2 = "+" Or sign2 = "-" Then
                ArryCopy(CalcA, Calc)
                CalcDataOpe2(CalcB, 1, sign1)
                CalcDataOpe2(CalcC, 1, sign2)
                WriteList()
            Else
                ' Example with A=1, B=2, C=3 and the operators + and ×: Calc becomes 2, then 6,
                ' and that value goes to CalcB. Calc is then reset to 1 and 6 is added, giving 7
                ' rather than 9.
                ArryCopy(CalcB, Calc)
                CalcDataOpe2(CalcC, 1, sign2)
                ArryCopy(Calc, CalcB)
                ArryCopy(CalcA, Calc)
                CalcDataOpe2(CalcB, 1, sign1)
                WriteList()
            End If
            Exit Sub
        End If
        '4つ目の式に移行
        ItemDa = ItemD_a.Text
        ItemDs = ItemD_s.Text
        ReDim Calc(2000)
        ReDim CalcD(2000)
        If Len(ItemDa) > 0 Then
            iDa = Split(ItemDa, ",")
            maxDa = UBound(iDa)
            CalcData(iDa, maxDa, "+")
            ArryCopy(Calc, CalcD)
        End If

        If Len(ItemDs) > 0 Then
            iDs = Split(ItemDs, ",")
            maxDs = UBound(iDs)
            ReDim Calc(2000)
            CalcData(iDs, maxDs, "-")
            For i = 0 To MaxID
                CalcD(i) = CalcD(i) + Calc(i)
            Next i
        End If
        sign1 = EnzanKigouHenkan(Ope1_cmb)
        sign2 = EnzanKigouHenkan(Ope2_cmb)
        sign3 = EnzanKigouHenkan(Ope3_cmb)
        ' Rui1 keeps A op1 B so that it can be put back into Calc after Calc has been reused for C
        ' op3 D.
        Dim Rui1(2000) As Decimal
        If sign1 = "*" Or sign1 = "/" Then
            ArryCopy(CalcA, Calc)
            CalcDataOpe2(CalcB, 1, sign1)
            ArryCopy(Calc, Rui1)
            ' Left to right is valid here unless the second operator is additive and the third is
            ' multiplicative.
            If sign2 = "*" Or sign2 = "/" Or sign3 = "+" Or sign3 = "-" Then
                CalcDataOpe2(CalcC, 1, sign2)
                CalcDataOpe2(CalcD, 1, sign3)
                WriteList()
            Else
                ' Handles cases such as A × B + C × D: C op3 D is stored in CalcD, then Rui1 is
                ' restored and joined with it by op2.
                ArryCopy(CalcC, Calc)
                CalcDataOpe2(CalcD, 1, sign3)
                ArryCopy(Calc, CalcD)
                ArryCopy(Rui1, Calc)
                CalcDataOpe2(CalcD, 1, sign2)
                WriteList()
            End If
        ElseIf sign2 = "*" Or sign2 = "/" Then
            ArryCopy(CalcB, Calc)
            CalcDataOpe2(CalcC, 1, sign2)
            ArryCopy(Calc, CalcC)
            ' When op3 is also multiplicative, B op2 C op3 D is folded into CalcD and then applied
            ' to A with op1.
            If sign3 = "*" Or sign3 = "/" Then
                CalcDataOpe2(CalcD, 1, sign3)
                ArryCopy(Calc, CalcD)
                ArryCopy(CalcA, Calc)
                CalcDataOpe2(CalcD, 1, sign1)
                WriteList()
            Else
                ArryCopy(CalcA, Calc)
                CalcDataOpe2(CalcC, 1, sign1)
                CalcDataOpe2(CalcD, 1, sign3)
                WriteList()
            End If
        ElseIf sign3 = "*" Or sign3 = "/" Then
            ArryCopy(CalcC, Calc)
            CalcDataOpe2(CalcD, 1, sign3)
            ArryCopy(Calc, CalcD)
            ArryCopy(CalcA, Calc)
            CalcDataOpe2(CalcB, 1, sign1)
            CalcDataOpe2(CalcD, 1, sign2)
            WriteList()
        Else
            ArryCopy(CalcA, Calc)
            CalcDataOpe2(CalcB, 1, sign1)
            CalcDataOpe2(CalcC, 1, sign2)
            CalcDataOpe2(CalcD, 1, sign3)
            WriteList()
        End If
    End Sub

    ''' <summary>
    ''' Maps full-width operator characters to the ASCII symbols that CalcDataOpe2 expects; any
    ''' other text is returned unchanged. The parameter is untyped, so e.text is resolved late on
    ''' the combo box that is passed in.
    ''' </summary>
    Private Function EnzanKigouHenkan(ByVal e) As String
        EnzanKigouHenkan = e.text
        If EnzanKigouHenkan = "＋" Then
            EnzanKigouHenkan = "+"
        End If
        If EnzanKigouHenkan = "－" Then
            EnzanKigouHenkan = "-"
        End If
        If EnzanKigouHenkan = "÷" Then
            EnzanKigouHenkan = "/"
        End If
        If EnzanKigouHenkan = "×" Then
            EnzanKigouHenkan = "*"
        End If

    End Function

    ''' <summary>
    ''' For each item from index 0 to Maxa, adds or subtracts (per Sign) the weighted stat arrays
    ''' into Calc; callers clear Calc beforehand. A code that matches no Case is skipped silently.
    ''' </summary>
    Private Sub CalcData(ByVal arr() As String, ByVal Maxa As Integer, ByVal Sign As String)
        Dim MyStr As String
        Dim MyNum As Integer
        Dim WeighNum As Decimal
        Dim TmpCal(2000), TmpCal2(2000), TmpCal3(2000) As Decimal

        For k = 0 To Maxa
            ReDim TmpCal(2000)
            ReDim TmpCal2(2000)
            ReDim TmpCal3(2000)
            ' An item is split at its first "*". The text after it is converted implicitly to
            ' Decimal, so "HR*3" gives the code HR with weight 3, and a weight that is not numeric
            ' raises a conversion error.
            MyNum = InStr(arr(k), "*")
            If MyNum > 0 Then
                MyStr = Mid(arr(k), 1, MyNum - 1)
                WeighNum = Mid(arr(k), MyNum + 1, Len(arr(k)) - MyNum)

            Else
                MyStr = arr(k)
                WeighNum = 1
            End If

            Select Case MyStr
                ' PA is the weighted sum of five arrays: Dasuu, Sikyuu, Gida, Gihi and HitByP.
                Case "PA"
                    Call CalcDataOpe(Dasuu, WeighNum, Sign)
                    Call CalcDataOpe(Sikyuu, WeighNum, Sign)
                    Call CalcDataOpe(Gida, WeighNum, Sign)
                    Call CalcDataOpe(Gihi, WeighNum, Sign)
                    Call CalcDataOpe(HitByP, WeighNum, Sign)
                Case "AB"
                    Call CalcDataOpe(Dasuu, WeighNum, Sign)
                Case "H"
                    Call CalcDataOpe(Hits, WeighNum, Sign)
                Case "2B"
                    Call CalcDataOpe(Niruida, WeighNum, Sign)
                Case "3B"
                    Call CalcDataOpe(Sanruida, WeighNum, Sign)
                Case "HR"
                    Call CalcDataOpe(Honruida, WeighNum, Sign)
                Case "SO"
                    Call CalcDataOpe(Sansin, WeighNum, Sign)
                Case "SB"
                    Call CalcDataOpe(Tourui, WeighNum, Sign)
                Case "CS"
                    Call CalcDataOpe(TouruiSi, WeighNum, Sign)
                Case "BB"
                    Call CalcDataOpe(Sikyuu, WeighNum, Sign)
                Case "IBB"
                    Call CalcDataOpe(Keien, WeighNum, Sign)
                Case "HBP"
                    Call CalcDataOpe(HitByP, WeighNum, Sign)
                Case "DP"
                    Call CalcDataOpe(DoubleP, WeighNum, Sign)
                Case "SH"
                    Call CalcDataOpe(Gida, WeighNum, Sign)
                Case "SF"
                    Call CalcDataOpe(Gihi, WeighNum, Sign)
                Case "R"
                    Call CalcDataOpe(Tokuten, WeighNum, Sign)
                Case "RBI"
                    Call CalcDataOpe(RBI, WeighNum, Sign)
                ' Hits counts once, Niruida once more, Sanruida twice and Honruida three times.
                ' Example: Hits 10, Niruida 2, Sanruida 1 and Honruida 1 give 10+2+2+3 = 17.
                Case "TB"
                    Call CalcDataOpe(Hits, WeighNum, Sign)
                    Call CalcDataOpe(Niruida, WeighNum, Sign)
                    Call CalcDataOpe(Sanruida, WeighNum * 2, Sign)
                    Call CalcDataOpe(Honruida, WeighNum * 3, Sign)
                Case "LOB"
                    Call CalcDataOpe(LOB, WeighNum, Sign)
                Case "IN"
                    Call CalcDataOpe(INF, WeighNum, Sign)
                ' LH sums Niruida, Sanruida and Honruida.
                Case "LH"
                    Call CalcDataOpe(Niruida, WeighNum, Sign)
                    Call CalcDataOpe(Sanruida, WeighNum, Sign)
                    Call CalcDataOpe(Honruida, WeighNum, Sign)
                Case "GO"
                    Call CalcDataOpe(Grounded, WeighNum, Sign)
                Case "FL"
                    Call CalcDataOpe(Flied, WeighNum, Sign)
                ' GK adds all six GK arrays; the single codes below add one array each.
                Case "GK"
                    Call CalcDataOpe(GK1, WeighNum, Sign)
                    Call CalcDataOpe(GK2, WeighNum, Sign)
                    Call CalcDataOpe(GK3, WeighNum, Sign)
                    Call CalcDataOpe(GKS, WeighNum, Sign)
                    Call CalcDataOpe(GKP, WeighNum, Sign)
                    Call CalcDataOpe(GKC, WeighNum, Sign)
                Case "FK"
                    Call CalcDataOpe(FKR, WeighNum, Sign)
                    Call CalcDataOpe(FKC, WeighNum, Sign)
                    Call CalcDataOpe(FKL, WeighNum, Sign)
                Case "SW"
                    Call CalcDataOpe(SWI, WeighNum, Sign)
                Case "LO"
                    Call CalcDataOpe(LOK, WeighNum, Sign)
                Case "GK1"
                    Call CalcDataOpe(GK1, WeighNum, Sign)
                Case "GK2"
                    Call CalcDataOpe(GK2, WeighNum, Sign)
                Case "GK3"
                    Call CalcDataOpe(GK3, WeighNum, Sign)
                Case "GKS"
                    Call CalcDataOpe(GKS, WeighNum, Sign)
                Case "FKR"
                    Call CalcDataOpe(FKR, WeighNum, Sign)
                Case "FKC"
                    Call CalcDataOpe(FKC, WeighNum, Sign)
                Case "FKL"
                    Call CalcDataOpe(FKL, WeighNum, Sign)
                ' Ratio codes use a separate accumulator. The running Calc is parked in TmpCal,
                ' the ratio is built in a cleared Calc and moved to TmpCal2, then Calc is restored
                ' and the ratio is applied with Sign. The weight scales only the numerator, the
                ' divisor uses weight 1, and an index whose divisor is not positive gets 0.
                Case "BA"
                    ArryCopy(Calc, TmpCal)
                    ReDim Calc(2000)
                    Call CalcDataOpe(Hits, WeighNum, "+")
                    Call CalcDataOpe(Dasuu, 1, "/")
                    ArryCopy(Calc, TmpCal2)
                    ArryCopy(TmpCal, Calc)
                    Call CalcDataOpe2(TmpCal2, 1, Sign)
                ' The SLG numerator uses the same weighting as TB, divided by Dasuu.
                Case "SLG"
                    ArryCopy(Calc, TmpCal)
                    ReDim Calc(2000)
                    Call CalcDataOpe(Hits, WeighNum, "+")
                    Call CalcDataOpe(Niruida, WeighNum, "+")
                    Call CalcDataOpe(Sanruida, WeighNum * 2, "+")
                    Call CalcDataOpe(Honruida, WeighNum * 3, "+")
                    Call CalcDataOpe(Dasuu, 1, "/")
                    ArryCopy(Calc, TmpCal2)
                    ArryCopy(TmpCal, Calc)
                    Call CalcDataOpe2(TmpCal2, 1, Sign)
                ' OBP numerator is weighted Hits plus Sikyuu, and its denominator is unweighted
                ' Dasuu plus Sikyuu plus Gihi, built in TmpCal3. The quotient then goes through
                ' TmpCal2 and is combined into the restored Calc with Sign.
                Case "OBP"
                    ArryCopy(Calc, TmpCal)
                    ReDim Calc(2000)
                    Call CalcDataOpe(Hits, WeighNum, "+")
                    Call CalcDataOpe(Sikyuu, WeighNum, "+")
                    ArryCopy(Calc, TmpCal2)
                    ReDim Calc(2000)
                    Call CalcDataOpe(Dasuu, 1, "+")
                    Call CalcDataOpe(Sikyuu, 1, "+")
                    Call CalcDataOpe(Gihi, 1, "+")
                    ArryCopy(Calc, TmpCal3)
                    ArryCopy(TmpCal2, Calc)
                    Call CalcDataOpe2(TmpCal3, 1, "/")
                    ArryCopy(Calc, TmpCal2)
                    ArryCopy(TmpCal, Calc)
                    Call CalcDataOpe2(TmpCal2, 1, Sign)
            End Select

            ' Erase drops the temporaries, and the ReDim at the top of the next pass recreates
            ' them, so each item starts with zeroed arrays.
            Erase TmpCal
            Erase TmpCal2
            Erase TmpCal3
        Next k

    End Sub

    ''' <summary>
    ''' Applies one Integer stat array to Calc, element by element for indexes 0 to MaxID, scaled by
    ''' wei. For "/" the divisor is arr(i)*wei.
    ''' </summary>
    Private Sub CalcDataOpe(ByVal arr() As Integer, ByVal wei As Decimal, ByVal seign As String)
        Select Case seign
            Case "+"
                For i = 0 To MaxID
                    Calc(i) = Calc(i) + arr(i) * wei
                Next i
            Case "-"
                For i = 0 To MaxID
                    Calc(i) = Calc(i) - arr(i) * wei
                Next i
            Case "*"
                For i = 0 To MaxID
                    Calc(i) = Calc(i) * arr(i) * wei
                Next i
            Case "/"
                For i = 0 To MaxID
                    ' A stat of zero or below gives 0 instead of a division error; for example,
                    ' Calc 3 with arr 0 becomes 0.
                    If arr(i) > 0 Then
                        Calc(i) = Calc(i) / (arr(i) * wei)
                    Else
                        Calc(i) = 0
                    End If
                Next i

        End Select
    End Sub
    ''' <summary>
    ''' Same as CalcDataOpe but for Decimal arrays, and used to join terms or ratio arrays. Any
    ''' other seign leaves Calc unchanged.
    ''' </summary>
    Private Sub CalcDataOpe2(ByVal arr() As Decimal, ByVal wei As Decimal, ByVal seign As String)
        Select Case seign
            Case "+"
                For i = 0 To MaxID
                    Calc(i) = Calc(i) + arr(i) * wei
                Next i
            Case "-"
                For i = 0 To MaxID
                    Calc(i) = Calc(i) - arr(i) * wei
                Next i
            Case "*"
                For i = 0 To MaxID
                    Calc(i) = Calc(i) * arr(i) * wei
                Next i
            Case "/"
                For i = 0 To MaxID
                    ' A divisor term that is zero or negative gives 0 for that index; for example,
                    ' 6 divided by -2 becomes 0, not -3.
                    If arr(i) > 0 Then
                        Calc(i) = Calc(i) / (arr(i) * wei)
                    Else
                        Calc(i) = 0
                    End If
                Next i

        End Select
    End Sub

End Class
