Imports Dokuseki

''' <summary>The rules the jobs rest on: each technique where it applies and where it must not,
''' the puzzle checks, the difficulty score, the assumption search, the combination tables and the
''' reading of notes.</summary>
Public Class RuleTests
    Private Shared ReadOnly Standard As New Pia(True, False, False)

    Private Shared Sub OnMain(body As Action)
        Run(Sub() OnUi(body))
    End Sub

    ''' <summary>A grid holding the puzzle's digits as givens, candidates narrowed by the rules.</summary>
    Private Shared Function Build(puzzle As String, Optional pia As Pia = Nothing) As Grid
        Dim g As New Grid
        For i = 0 To 80
            If puzzle(i) <> "0"c Then
                g.getCell(i Mod 9, i \ 9).setValue(AscW(puzzle(i)) - 48)
                g.getCell(i Mod 9, i \ 9).setDrop(True)
            End If
        Next
        Dim f As New AbleFixer(g, If(pia, Standard))
        f.sAbleFixSimpleScope()
        Return f.GetGrid()
    End Function

    Private Shared Function Cands(g As Grid, col As Integer, row As Integer) As String
        Return String.Concat(Enumerable.Range(1, 9).Where(Function(v) g.getCell(col, row).getAble(v)))
    End Function

    ''' <summary>Rules digit v out of every cell of the list.</summary>
    Private Shared Sub RuleOut(g As Grid, v As Integer, cells As IEnumerable(Of Point))
        For Each p In cells
            g.getCell(p.X, p.Y).setAble(v, False)
        Next
    End Sub

    Private Shared Function Row(r As Integer) As IEnumerable(Of Point)
        Return Enumerable.Range(0, 9).Select(Function(c) New Point(c, r))
    End Function

    Private Shared Function Column(c As Integer) As IEnumerable(Of Point)
        Return Enumerable.Range(0, 9).Select(Function(r) New Point(c, r))
    End Function

    Private Shared Function BlockCells(b As Integer) As IEnumerable(Of Point)
        Return Enumerable.Range(0, 9).Select(Function(i) New Point(b Mod 3 * 3 + i Mod 3, b \ 3 * 3 + i \ 3))
    End Function

    Private Shared Function Puzzle(ParamArray givens() As (c As Integer, r As Integer, v As Integer)) As String
        Dim s = New String("0"c, 81).ToCharArray()
        For Each g In givens
            s(g.r * 9 + g.c) = ChrW(48 + g.v)
        Next
        Return New String(s)
    End Function

    <Fact>
    Public Sub SimpleScopeFollowsEachRule()
        OnMain(Sub()
                   ' Row, column and block.
                   Dim g = Build(Puzzle((4, 4, 5)))
                   Assert.Equal("12346789", Cands(g, 4, 0))
                   Assert.Equal("12346789", Cands(g, 0, 4))
                   Assert.Equal("12346789", Cands(g, 3, 3))
                   Assert.Equal("123456789", Cands(g, 0, 0))
                   ' Block off: the block neighbour keeps 5.
                   Assert.Equal("123456789", Cands(Build(Puzzle((4, 4, 5)), New Pia(False, False, False)), 3, 3))
                   ' Diagonal: both diagonals through the centre.
                   g = Build(Puzzle((4, 4, 5)), New Pia(False, True, False))
                   Assert.Equal("12346789", Cands(g, 0, 0))
                   Assert.Equal("12346789", Cands(g, 8, 0))
                   Assert.Equal("123456789", Cands(g, 1, 0))
                   ' Knight: only the eight knight moves.
                   g = Build(Puzzle((4, 4, 5)), New Pia(False, False, True))
                   For Each p In {(5, 2), (6, 3), (6, 5), (5, 6), (3, 6), (2, 5), (2, 3), (3, 2)}
                       Assert.Equal("12346789", Cands(g, p.Item1, p.Item2))
                   Next
                   Assert.Equal("123456789", Cands(g, 5, 5))
               End Sub)
    End Sub

    <Fact>
    Public Sub LockedCandidatesPointAndClaim()
        OnMain(Sub()
                   ' Pointing: in block 0, 5 only in A a and A b, so the rest of column A loses it.
                   Dim g = Build(New String("0"c, 81))
                   RuleOut(g, 5, BlockCells(0).Where(Function(p) Not (p.X = 0 AndAlso p.Y < 2)))
                   Dim f As New AbleFixer(g, Standard)
                   f.sAbleFixLockedCandidatesBtoL(2)
                   Assert.All(Enumerable.Range(3, 6), Sub(r) Assert.False(g.getCell(0, r).getAble(5)))
                   Assert.True(g.getCell(1, 3).getAble(5))
                   Assert.Equal("◆Aa・Abに5#いずれ（ブロック→列）", LogRows().Last())
                   ' Spread over a column and a row: nothing to point at.
                   g = Build(New String("0"c, 81))
                   RuleOut(g, 5, BlockCells(0).Where(Function(p) Not (p.X = 0 AndAlso p.Y < 2) AndAlso Not (p.X = 1 AndAlso p.Y = 0)))
                   f = New AbleFixer(g, Standard)
                   f.sAbleFixLockedCandidatesBtoL(2)
                   f.sAbleFixLockedCandidatesBtoL(3)
                   Assert.True(g.getCell(0, 5).getAble(5))
                   ' Claiming: in row e, 7 only in D e and E e, so the rest of block 4 loses it.
                   g = Build(New String("0"c, 81))
                   RuleOut(g, 7, Row(4).Where(Function(p) p.X <> 3 AndAlso p.X <> 4))
                   f = New AbleFixer(g, Standard)
                   f.sAbleFixLockedCandidatesLtoB(2)
                   Assert.False(g.getCell(5, 3).getAble(7))
                   Assert.False(g.getCell(3, 5).getAble(7))
                   Assert.True(g.getCell(3, 4).getAble(7))
                   Assert.True(g.getCell(5, 0).getAble(7))
                   ' With the block rule off neither direction applies.
                   g = Build(New String("0"c, 81), New Pia(False, False, False))
                   RuleOut(g, 7, Row(4).Where(Function(p) p.X <> 3 AndAlso p.X <> 4))
                   f = New AbleFixer(g, New Pia(False, False, False))
                   f.sAbleFixLockedCandidatesLtoB(2)
                   Assert.True(g.getCell(5, 3).getAble(7))
               End Sub)
    End Sub

    <Fact>
    Public Sub SubsetsNakedAndHidden()
        OnMain(Sub()
                   ' Naked pair: A a and A b hold only 1 and 2, so the rest of column A loses them.
                   Dim g = Build(New String("0"c, 81))
                   For Each v In {3, 4, 5, 6, 7, 8, 9}
                       RuleOut(g, v, {New Point(0, 0), New Point(0, 1)})
                   Next
                   Dim f As New AbleFixer(g, Standard)
                   f.sAbleFixSubsetNaked(2)
                   Assert.Equal("3456789", Cands(g, 0, 5))
                   Assert.Equal("12", Cands(g, 0, 0))
                   Assert.Equal("◆Aa・Abに1・2予約#（列・マス）", LogRows().Last())
                   ' Three cells sharing 1, 2 and 3 are no pair.
                   g = Build(New String("0"c, 81))
                   For Each v In {4, 5, 6, 7, 8, 9}
                       RuleOut(g, v, {New Point(0, 0), New Point(0, 1)})
                   Next
                   f = New AbleFixer(g, Standard)
                   f.sAbleFixSubsetNaked(2)
                   Assert.Equal("123456789", Cands(g, 0, 5))
                   ' Hidden pair: 1 and 2 fit only A a and A b, which lose their other candidates.
                   g = Build(New String("0"c, 81))
                   RuleOut(g, 1, Column(0).Skip(2))
                   RuleOut(g, 2, Column(0).Skip(2))
                   f = New AbleFixer(g, Standard)
                   f.sAbleFixSubsetHidden(2)
                   Assert.Equal("12", Cands(g, 0, 0))
                   Assert.Equal("12", Cands(g, 0, 1))
                   Assert.Equal("3456789", Cands(g, 0, 2))
               End Sub)
    End Sub

    <Fact>
    Public Sub FishNeedsBothBaseLinesInTheSameColumns()
        OnMain(Sub()
                   ' 5 in rows b and g only in columns D and H: the rest of those columns loses 5.
                   Dim g = Build(New String("0"c, 81))
                   RuleOut(g, 5, Row(1).Concat(Row(6)).Where(Function(p) p.X <> 3 AndAlso p.X <> 7))
                   Dim f As New AbleFixer(g, Standard)
                   f.sAbleFish(2)
                   Assert.False(g.getCell(3, 0).getAble(5))
                   Assert.False(g.getCell(7, 8).getAble(5))
                   Assert.True(g.getCell(3, 1).getAble(5))
                   Assert.True(g.getCell(4, 0).getAble(5))
                   Assert.Contains("井桁#", LogRows().Last())
                   ' A third place in row g breaks the pattern.
                   g = Build(New String("0"c, 81))
                   RuleOut(g, 5, Row(1).Concat(Row(6)).Where(Function(p) p.X <> 3 AndAlso p.X <> 7 AndAlso Not (p.Y = 6 AndAlso p.X = 5)))
                   f = New AbleFixer(g, Standard)
                   f.sAbleFish(2)
                   Assert.True(g.getCell(3, 0).getAble(5))
               End Sub)
    End Sub

    <Fact>
    Public Sub PlacementsAndTheirDeadEnds()
        OnMain(Sub()
                   ' Full house: block 0 with eight digits gets the ninth.
                   Dim g = Build("123000000456000000780000000" & New String("0"c, 54))
                   Dim v As New ValFixer(g, Standard)
                   v.sValFixFullHouse()
                   Assert.Equal(9, g.getCell(2, 2).getValue())
                   Assert.Equal("Cc＝9#フルハウス", LogRows().Last())
                   ' Masumi: a cell with one candidate; a cell with none is an error.
                   g = Build("123456780" & New String("0"c, 72))
                   v = New ValFixer(g, Standard)
                   v.sValFixMasumi()
                   Assert.Equal(9, g.getCell(8, 0).getValue())
                   g = Build("123456780" & New String("0"c, 72))
                   RuleOut(g, 9, {New Point(8, 0)})
                   v = New ValFixer(g, Standard)
                   v.sValFixMasumi()
                   Assert.Equal("解答がありません。", v.GetErrMes())
                   Assert.True(v.GetErrCell(8, 0))
                   ' Blocken: 5 fits one cell of block 0; with the block rule off it is not looked for.
                   g = Build(Puzzle((0, 3, 5), (1, 6, 5), (3, 0, 5), (4, 1, 5)))
                   v = New ValFixer(g, Standard)
                   v.sValFixBlocken()
                   Assert.Equal(5, g.getCell(2, 2).getValue())
                   g = Build(Puzzle((0, 3, 5), (1, 6, 5), (3, 0, 5), (4, 1, 5)), New Pia(False, False, False))
                   v = New ValFixer(g, New Pia(False, False, False))
                   v.sValFixBlocken()
                   Assert.Equal(0, g.getCell(2, 2).getValue())
                   ' Let me: 5 fits one cell of column A.
                   g = Build(New String("0"c, 81), New Pia(False, False, False))
                   RuleOut(g, 5, Column(0).Skip(1))
                   v = New ValFixer(g, New Pia(False, False, False))
                   v.sValFixLetMe()
                   Assert.Equal(5, g.getCell(0, 0).getValue())
                   Assert.StartsWith("Aa＝5#レッツミー（列）", LogRows().Last())
               End Sub)
    End Sub

    <Fact>
    Public Sub CheckersFindEmptyCellsAndMissingDigits()
        OnMain(Sub()
                   Dim g = Build(New String("0"c, 81))
                   Assert.True(New QuestionErrorChecker(g, Standard).fNoAbleChk())
                   Dim m = -1
                   Assert.True(New QuestionErrorChecker(g, Standard).fNoNumInPiaChk(m))
                   ' 3 can go nowhere in row c.
                   RuleOut(g, 3, Row(2))
                   Assert.False(New QuestionErrorChecker(g, Standard).fNoNumInPiaChk(m))
                   Assert.Equal(3, m)
                   Assert.Equal(Color.FromArgb(100, 50, 50), g.getCell(5, 2).getCellStyle().getTextBox().BackColor)
                   ' An open cell without candidates.
                   g = Build(New String("0"c, 81))
                   For d = 1 To 9
                       RuleOut(g, d, {New Point(6, 7)})
                   Next
                   Assert.False(New QuestionErrorChecker(g, Standard).fNoAbleChk())
                   ' Duplicates along a row are found, a clean grid passes.
                   Assert.False(New QuestionErrorChecker(Build(Puzzle((0, 4, 9), (8, 4, 9))), Standard).fOverlapChk())
                   Assert.True(New QuestionErrorChecker(Build(Easy), Standard).fOverlapChk())
               End Sub)
    End Sub

    ''' <summary>The star line Difficulty gives for these steps (SOLV_ORDER values).</summary>
    Private Shared Function Rank(ParamArray steps() As Integer) As String
        Dim d As New Difficulty
        For Each s In steps
            d.setPoint(s)
        Next
        Return d.getMsgDifficulty().Split({vbCrLf}, StringSplitOptions.RemoveEmptyEntries).Last()
    End Function

    <Fact>
    Public Sub DifficultyScoresAndRankFloors()
        OnMain(Sub()
                   Assert.Equal("★☆☆ ☆☆☆ ☆☆☆☆（初級問題）", rank())
                   ' 116 Blocken2 points reach the second star; 115 do not.
                   Assert.Equal("★☆☆ ☆☆☆ ☆☆☆☆（初級問題）", rank(Enumerable.Repeat(2, 115).ToArray()))
                   Assert.Equal("★★☆ ☆☆☆ ☆☆☆☆（初級問題）", rank(Enumerable.Repeat(2, 116).ToArray()))
                   ' Floors: LetMe2 30, LetMe3 40, LetMe4 50, Masumi 60, Izure 70, Fish 95, assumption 120.
                   Assert.Equal("★★★ ☆☆☆ ☆☆☆☆（初級問題）", rank(10))
                   Assert.Equal("★★★ ★☆☆ ☆☆☆☆（中級問題）", rank(11))
                   Assert.Equal("★★★ ★★☆ ☆☆☆☆（中級問題）", rank(12))
                   Assert.Equal("★★★ ★★★ ☆☆☆☆（中級問題）", rank(17))
                   Assert.Equal("★★★ ★★★ ★☆☆☆（上級問題）", rank(18))
                   Assert.Equal("★★★ ★★★ ★★★★＋＋（非常識難易度問題）", rank(31))
                   Assert.Equal("★★★ ★★★ ★★★☆＋（上級問題）", rank(28))
               End Sub)
    End Sub

    <Fact>
    Public Sub AssumptionKeepsOnlyBranchesThatHold()
        OnMain(Sub()
                   ' A a can be 1, 2, 3 or 5 by the givens; only 3 and 5 lead to an answer.
                   Dim g = Build(TwoAnswers)
                   Assert.Equal("1235", Cands(g, 0, 0))
                   Dim a As New AssumeMes({g}, Standard)
                   Assert.Equal(2, a.getCnt())
                   Assert.Equal({3, 5}, {a.getGrid(0).getCell(0, 0).getValue(), a.getGrid(1).getCell(0, 0).getValue()})
                   Assert.Equal(81, Counter.fCountFix(a.getGrid(0)))
                   ' A contradiction ends the deduction with False.
                   Dim bad = Build(TwoAnswers)
                   bad.getCell(0, 0).setValue(1)
                   Assert.False(New AbleValFixer(bad, Standard).sFixAll())
               End Sub)
    End Sub

    <Fact>
    Public Sub NumSetMakerListsEachCombinationOnce()
        OnMain(Sub()
                   Dim n As New NumSetMaker(9)
                   For Each mem In {2, 3, 4}
                       Dim all = Enumerable.Range(0, n.GetCount(mem)).Select(Function(k) String.Join(",", n.GetValueList(mem, k))).ToList()
                       Assert.Equal({36, 84, 126}(mem - 2), all.Count)
                       Assert.Equal(all.Count, all.Distinct().Count())
                   Next
                   Assert.Equal({0, 1}, n.GetValueList(2, 0))
                   Assert.Equal({2, 3, 4, 5, 6, 7, 8}, n.GetUraValueList(2, 0))
                   Assert.Equal({5, 6, 7, 8}, n.GetValueList(4, 125))
               End Sub)
    End Sub

    <Fact>
    Public Sub NotesAreReadFromTheCells()
        OnMain(Sub()
                   Dim g As New Grid
                   g.getCell(0, 0).getCellStyle().getTextBox().Text = "x47"
                   g.getCell(1, 0).getCellStyle().getTextBox().Text = "o12"
                   g.getCell(2, 0).getCellStyle().getTextBox().Text = "x"
                   g.getCell(3, 0).getCellStyle().getTextBox().Text = "o1 2"
                   DataIO.sInput(g)
                   Assert.Equal("1235689", Cands(g, 0, 0))
                   Assert.Equal("12", Cands(g, 1, 0))
                   Assert.Equal("12", Cands(g, 3, 0))
                   Assert.Equal("", g.getCell(2, 0).getCellStyle().getTextBox().Text)
                   Assert.Equal("x47", g.getCell(0, 0).getOmitDropStr())
                   ' Writing back shows the note, not a digit.
                   g.getCell(0, 0).getCellStyle().getTextBox().Text = ""
                   DataIO.sOutput(g)
                   Assert.Equal("x47", g.getCell(0, 0).getCellStyle().getTextBox().Text)
               End Sub)
    End Sub
End Class
