''' <summary>
''' Checks the program's shared helper functions on fixed inputs: the position and hand converters
''' must round-trip, the word searches must match only whole words, and the text helpers must quote,
''' strip and default values as shown.
''' </summary>
Public Class GlobalFuncTests

    <Fact>
    Public Sub PositionAndHandCodesConvertBothWays()
        For Each code In {"1B", "2B", "3B", "SS", "LF", "CF", "RF", "C", "DH", "P"}
            ' Each code must come back unchanged after a round trip, which checks both directions
            ' of a converter at once.
            Assert.Equal(code, JEhenkan(EJhenkan(code)))
            Assert.Equal(code, JEhenkanB(EJhenkanB(code)))
        Next
        Assert.Equal("遊撃", EJhenkanB("SS"))
        Assert.Equal("", EJhenkan("XX"))
        For Each hand In {"R", "L", "B"}
            Assert.Equal(hand, JEhenkanB2(EJhenkanB2(hand)))
        Next
        For Each hand In {"R", "L"}
            Assert.Equal(hand, JEhenkanB3(EJhenkanB3(hand)))
        Next
    End Sub

    <Fact>
    Public Sub WordSearchKeepsToBoundaries()
        Assert.Equal(3, gInstr("a.ID = b", "ID"))
        Assert.Equal(0, gInstr("a.IDX = b", "ID"))
        Assert.Equal(1, gInstr("ID", "ID"))
        Assert.Equal(7, gInstr("IDX, (ID)", "ID"))
        Assert.Equal(0, gInstr2(5, "Smith singled", "ing"))
        Assert.Equal(13, gInstr2(5, "Jones, Smith doubled", "doubled") - 1)
        Assert.Equal(9, gInstrRev("Ruiz to Ruiz.", "Ruiz", 13))
        ' The later Ruiz at 9 runs straight into x, so the search falls back to the one at 1.
        Assert.Equal(1, gInstrRev("Ruiz to Ruizx", "Ruiz", 13))
    End Sub

    <Fact>
    Public Sub TextRulesForNamesAndNulls()
        Assert.Equal("O''Neil", CheckQuot("O'Neil"))
        Assert.Equal("1B", ReMoveDai("代打 1B"))
        Assert.Equal("Smith", ReMoveDai("Smith"))
        Assert.Equal("x", gNVL(DBNull.Value, "x"))
        Assert.Equal("", gNVL("", "x"))
        Assert.Equal(0, rNVL(0, 5))
        Assert.Equal(5, rNVL("", 5))
        Assert.Equal("a", rNVL("a", 5))
    End Sub

End Class
