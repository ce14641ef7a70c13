Imports System.IO

''' <summary>Next step, auto, semi-auto, cancel, the technique switches, assumption, the given-number
''' check, the variant rules, history and the candidate highlight.</summary>
Public Class SolveTests
    ''' <summary>
    ''' Each colour is kept as an ARGB integer because Color equality also compares names, so the
    ''' tests compare BackColor.ToArgb() with these values; FromArgb with three components sets
    ''' alpha to 255.
    ''' </summary>
    Private Shared ReadOnly Brown As Integer = Color.FromArgb(100, 50, 50).ToArgb()
    Private Shared ReadOnly Yellow As Integer = Color.FromArgb(100, 100, 50).ToArgb()

    ''' <summary>The cell a placement row names ("Gi＝1" is column G, row i) and its digit.</summary>
    Private Shared Function Placed(row As String) As (Index As Integer, Digit As Char)
        Return ((AscW(row(1)) - AscW("a"c)) * 9 + AscW(row(0)) - AscW("A"c), row(3))
    End Function

    <Fact>
    Public Sub NextStepAppliesOneTechniquePerClick()
        Run(Sub()
                OpenPuzzle(Easy)
                ' The first click only narrows the candidates: no row, no digit.
                Click(Function() Main.btnNextStep)
                WaitIdle()
                Assert.Empty(LogRows())
                Assert.Equal(Easy, Screen())
                Click(Function() Main.btnNextStep)
                WaitIdle()
                ' Single() fails unless the second click logged exactly one row.
                Dim row = LogRows().Single()
                Dim p = Placed(row)
                Assert.Equal(p.Digit, EasySolution(p.Index))
                ' Only the named cell may change: the expected screen is the puzzle string with
                ' that one character replaced.
                Assert.Equal(Easy.Remove(p.Index, 1).Insert(p.Index, p.Digit), Screen())
                ' These two clicks come with no wait between them, and together they must add
                ' exactly one row and one placed digit.
                Click(Function() Main.btnNextStep)
                Click(Function() Main.btnNextStep)
                WaitIdle()
                Assert.Equal(2, LogRows().Count)
                ' Zip pairs the screen with the puzzle character by character, and the count is
                ' the number of cells that changed.
                Assert.Equal(2, Screen().Zip(Easy, Function(a, b) a <> b).Count(Function(d) d))
            End Sub)
    End Sub

    <Fact>
    Public Sub AutoSolvesAndReportsTheDifficulty()
        Run(Sub()
                OpenPuzzle(Easy)
                Click(Function() Main.btnAuto)
                ' The label is read before WaitIdle, so this checks it while the run is still
                ' going.
                Assert.Equal("解析中…", OnUi(Function() Main.lblKaiseki.Text))
                WaitIdle()
                Assert.Equal(EasySolution, Screen())
                Assert.Equal("完了#解答が1つに決まりました", LogRows().Last())
                ' Every row but the closing one must be a placement row in the form that Placed
                ' parses.
                Assert.All(LogRows().Take(LogRows().Count - 1), Sub(r) Assert.Matches("^[A-I][a-i]＝[1-9]#", r))
                Dim msg = Messages.Single()
                Assert.StartsWith("解けました！", msg)
                Assert.Contains("★☆☆ ☆☆☆ ☆☆☆☆（初級問題）", msg)
                Assert.Equal("解析待ち", OnUi(Function() Main.lblKaiseki.Text))
            End Sub)
    End Sub

    <Fact>
    Public Sub SemiAutoStopsAfterTheFirstAdvancedStep()
        Run(Sub()
                OpenPuzzle(NeedsYoyaku)
                Click(Function() Main.btnSemiAuto)
                WaitIdle()
                Dim rows = LogRows()
                Assert.StartsWith("◆", rows.Last())
                ' The ◆ row ends the semi-auto run, so no earlier row may carry the mark.
                Assert.All(rows.Take(rows.Count - 1), Sub(r) Assert.DoesNotContain("◆", r))
                ' Empty cells show as '0', so a '0' here means the grid is still unsolved.
                Assert.Contains("0", Screen())
                Click(Function() Main.btnSemiAuto)
                WaitIdle()
                ' A second click goes on past the ◆ step instead of stopping at once.
                Assert.True(LogRows().Count > rows.Count)
            End Sub)
    End Sub

    <Fact>
    Public Sub CancelStopsTheRunAndUnlocksTheControls()
        Run(Sub()
                OpenPuzzle(Easy)
                OnUi(Sub()
                         ' Both clicks run in one call on the UI thread, so no queued message can
                         ' run between them.
                         Main.btnAuto.PerformClick()
                         Main.btnCancel.PerformClick()
                     End Sub)
                ' A fixed pause is used here, not WaitIdle.
                Pause(300)
                Assert.False(OnUi(Function() Main.timeA.Enabled))
                ' The grid must be unchanged, so no step was applied before the cancel.
                Assert.Equal(Easy, Screen())
                Assert.True(OnUi(Function() Main.btnAllClear.Enabled AndAlso Main.chkZ.Enabled))
                Assert.Equal("解析待ち", OnUi(Function() Main.lblKaiseki.Text))
            End Sub)
    End Sub

    <Fact>
    Public Sub TechniqueSwitchesAndTheirForcing()
        Run(Sub()
                OnUi(Sub()
                         ' With chkZ off, chkB is enabled and keeps its checked state.
                         Main.chkZ.Checked = False
                         Assert.True(Main.chkB.Enabled AndAlso Main.chkB.Checked)
                         Main.chkB.Checked = False
                         Main.chkC.Checked = False
                         Main.chkD.Checked = False
                         ' Checking chkZ forces chkB on and locks it, even though it was just
                         ' cleared.
                         Main.chkZ.Checked = True
                         Assert.True(Main.chkB.Checked)
                         Assert.False(Main.chkB.Enabled)
                         Main.chkZ.Checked = False
                         ' Turning chkZ off again gives back the state chkB had before it was
                         ' forced.
                         Assert.False(Main.chkB.Checked)
                     End Sub)
                ' With placements alone this puzzle stops unsolved.
                OpenPuzzle(NeedsIzure)
                Click(Function() Main.btnAuto)
                WaitIdle()
                Assert.Equal("終了#これ以上は解けません", LogRows().Last())
                Assert.Equal("これ以上は解けませんでした。", Messages.Single())
                Assert.DoesNotContain(LogRows(), Function(r) r.Contains("いずれ"))
                ' Only chkB is turned back on, and that alone lets the same puzzle solve.
                OnUi(Sub() Main.chkB.Checked = True)
                Click(Function() Main.btnAuto)
                WaitIdle()
                Assert.Equal(NeedsIzureSolution, Screen())
                Assert.Contains(LogRows(), Function(r) r.Contains("いずれ"))
            End Sub)
    End Sub

    <Fact>
    Public Sub AssumptionFindsTheOneAnswer()
        Run(Sub()
                OpenPuzzle(NeedsAssumption)
                Click(Function() Main.btnAuto)
                WaitIdle()
                Assert.Equal(NeedsAssumptionSolution, Screen())
                ' Messages(0) is the prompt that opens the search; Messages(1) is the closing
                ' report with the technique tally and the stars.
                Assert.Equal("手筋ではこれ以上解けません。仮定で探索しますか？", Messages(0))
                Assert.Contains("仮定　x 1", Messages(1))
                Assert.Contains("★★★ ★★★ ★★★★", Messages(1))
                Assert.Contains("◆仮定#候補を仮定して探索します", LogRows())
                Assert.Equal("完了#解答が1つに決まりました", LogRows().Last())
            End Sub)
    End Sub

    <Fact>
    Public Sub SeveralAnswersAreCountedAndExported()
        Run(Sub()
                OpenPuzzle(TwoAnswers)
                Dim f = TempFile(".txt")
                ' The replies go to the two dialogs in order: OK to the search prompt, then Yes to
                ' the export question.
                Reply(DialogResult.OK, DialogResult.Yes)
                ChooseFile(f)
                Click(Function() Main.btnAuto)
                WaitIdle()
                Assert.Equal("終了#解答が2通りあります", LogRows().Last())
                Assert.Equal("解答が2通り見つかりました。ファイルに出力しますか？", Messages(1))
                Dim lines = File.ReadAllLines(f)
                Assert.Equal("Question", lines(0))
                ' lines(2) is a grid row with a 7 in the middle of its centre block.
                Assert.Equal("┃　　　┃　７　┃　　　┃", lines(2))
                ' Exactly one line reading "1" must come before exactly one reading "2".
                Assert.Equal({"1", "2"}, lines.Where(Function(l) l = "1" OrElse l = "2").ToArray())
            End Sub)
    End Sub

    <Fact>
    Public Sub AssumptionStopsAtTheCutOff()
        Run(Sub()
                ' The cut-off is set to 1, which the final row and message then quote.
                OnUi(Sub() Main.gEndOverNum = 1)
                OpenPuzzle(NeedsAssumption)
                ' OK starts the search, and Cancel answers the second dialog.
                Reply(DialogResult.OK, DialogResult.Cancel)
                Click(Function() Main.btnAuto)
                WaitIdle()
                Assert.Equal("終了#分岐が1以上になったため打ち切りました", LogRows().Last())
                Assert.StartsWith("分岐が多すぎるため", Messages(1))
                Assert.Contains("0", Screen())
            End Sub)
    End Sub

    <Fact>
    Public Sub DuplicateGivensStopTheRunWithBrownCells()
        Run(Sub()
                ' The first nine characters are replaced, so row 0 holds a 5 in column 0 and
                ' another in column 8.
                OpenPuzzle("530070005" & Easy.Substring(9))
                Click(Function() Main.btnAuto)
                WaitIdle()
                Assert.Equal("問題の数字が重複しています。", Messages.Single())
                ' Cell takes the column first, so (8, 0) is the other 5 in the same row.
                Assert.Equal(Brown, OnUi(Function() Cell(0, 0).BackColor.ToArgb()))
                Assert.Equal(Brown, OnUi(Function() Cell(8, 0).BackColor.ToArgb()))
                ' No row is logged, so the check stops the run before any step.
                Assert.Empty(LogRows())
            End Sub)
    End Sub

    <Fact>
    Public Sub VariantRulesDecideWhatCountsAsDuplicate()
        ' Two 5s: in one block; on the main diagonal; a knight's move apart.
        Dim cases = {(Place(0, 0, 1, 1), "chkBlock"), (Place(0, 0, 4, 4), "chkDiagonal"), (Place(2, 2, 3, 4), "chkKnight")}
        Run(Sub()
                For Each c In cases
                    For Each rule In {False, True}
                        OnUi(Sub()
                                 ' In the block case this is set to the rule value, and in the
                                 ' other cases to its opposite; in those cases the two 5s lie in
                                 ' different blocks, so the setting does not decide the result.
                                 Main.chkBlock.Checked = (c.Item2 = "chkBlock") = rule
                                 ' (0,0) and (1,1) both lie on the main diagonal, so the diagonal
                                 ' rule stays off in the block case.
                                 Main.chkDiagonal.Checked = (c.Item2 = "chkDiagonal") AndAlso rule
                                 Main.chkKnight.Checked = (c.Item2 = "chkKnight") AndAlso rule
                             End Sub)
                        OpenPuzzle(c.Item1)
                        ' Messages from the previous pass are cleared, so First() is this run's
                        ' first dialog.
                        Messages.Clear()
                        Reply(DialogResult.OK, DialogResult.Cancel)
                        Click(Function() Main.btnAuto)
                        WaitIdle()
                        ' The duplicate message must come first exactly when the rule under test
                        ' is on.
                        Assert.Equal(rule, Messages.First() = "問題の数字が重複しています。")
                    Next
                Next
            End Sub)
    End Sub

    ''' <summary>
    ''' Builds an 81-character grid of '0' with a 5 at each (column, row), indexed row*9+column as
    ''' Placed uses; equal cells give a single 5.
    ''' </summary>
    Private Shared Function Place(c1 As Integer, r1 As Integer, c2 As Integer, r2 As Integer) As String
        Dim s = New String("0"c, 81).ToCharArray()
        s(r1 * 9 + c1) = "5"c
        s(r2 * 9 + c2) = "5"c
        Return New String(s)
    End Function

    <Fact>
    Public Sub BackForwardAndLogRowClickShowHistory()
        Run(Sub()
                OpenPuzzle(Easy)
                Dim screens As New List(Of String)
                ' Four steps are taken, and the screen after each is kept for the history checks.
                For i = 1 To 4
                    ' The first Back comes while the first step is still pending, with one grid in
                    ' the history, and does nothing.
                    OnUi(Sub()
                             Main.btnNextStep.PerformClick()
                             If i = 1 Then Main.btnBfrAft.PerformClick()
                         End Sub)
                    WaitIdle()
                    screens.Add(Screen())
                Next
                Assert.Empty(Messages)
                ' Back from the fourth screen shows the third, and a second Back shows the second.
                Click(Function() Main.btnBfrAft)
                Assert.Equal(screens(2), Screen())
                Click(Function() Main.btnBfrAft)
                Assert.Equal(screens(1), Screen())
                ' Next step after going back shows the stored following grid rather than a new
                ' result.
                Click(Function() Main.btnNextStep)
                Assert.Equal(screens(2), Screen())
                ' Clicking the second log row shows the grid after that step.
                OnUi(Sub() GetType(Dokuseki.frmMain).GetMethod("dgvResultLog_CellMouseClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
                              Invoke(Main, {Main.dgvResultLog, New DataGridViewCellMouseEventArgs(0, 1, 5, 5, New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))}))
                ' A plain pause is used here, not WaitIdle, after invoking the handler by
                ' reflection.
                Pause()
                Assert.Equal(screens(3), Screen())
            End Sub)
    End Sub

    <Fact>
    Public Sub CandidateHighlightMarksCellsThatCanHoldTheDigit()
        Run(Sub()
                OpenPuzzle(Easy)
                Click(Function() Main.btnNextStep)
                WaitIdle()
                ' Index 5 selects a digit to highlight; (6, 2) is a cell that can hold it and (2,
                ' 0) one that cannot.
                OnUi(Sub() Main.cboAblChk.SelectedIndex = 5)
                Assert.Equal(Yellow, OnUi(Function() Cell(6, 2).BackColor.ToArgb()))
                Assert.NotEqual(Yellow, OnUi(Function() Cell(2, 0).BackColor.ToArgb()))
                ' Index 0 removes the highlight.
                OnUi(Sub() Main.cboAblChk.SelectedIndex = 0)
                Assert.NotEqual(Yellow, OnUi(Function() Cell(6, 2).BackColor.ToArgb()))
            End Sub)
    End Sub
End Class
