''' <summary>Typing a puzzle, Clear and All clear, and the memory slots.</summary>
Public Class InputTests
    ''' <summary>
    ''' This is the fore colour of a cell typed as a given, compared by ARGB because Color equality
    ''' also compares names.
    ''' </summary>
    Private Shared ReadOnly DropColor As Color = Color.FromArgb(150, 255, 255)

    <Fact>
    Public Sub DigitsGoInAsGivensAndFocusMovesOn()
        Run(Sub()
                TypeKeys("53")
                Assert.Equal("53", Screen().Substring(0, 2))
                ' Two digits typed from A a fill columns 0 and 1, so the focus rests on column 2
                ' of row 0.
                Assert.Equal(New Point(2, 0), FocusedCell())
                Assert.Equal(DropColor.ToArgb(), OnUi(Function() Cell(1, 0).ForeColor.ToArgb()))
                ' From the last cell, entry wraps to the first.
                TypeKeys("9", 8, 8)
                Assert.Equal(New Point(0, 0), FocusedCell())
            End Sub)
    End Sub

    <Fact>
    Public Sub ZeroKeyPatterns()
        ' Pattern index -> (cell cleared, focus after), starting at E e between filled D e and F e. Delete
        ' shares this branch; Mono's SendKeys cannot send it.
        Dim expected = {({4}, 5), ({4}, 4), ({4}, 3), ({3}, 3), (New Integer() {}, 5)}
        ' For example, index 2 clears E e and moves back to D e (column 3), index 3 moves back
        ' first and clears D e, and index 4 clears nothing and moves on to F e.
        Run(Sub()
                For idx = 0 To 4
                    OnUi(Sub() Main.cboInPtn0Del.SelectedIndex = idx)
                    ' Refills D e, E e and F e with 1, 2 and 3 each round, which undoes whatever
                    ' the previous pattern cleared.
                    TypeKeys("123", 3, 4)
                    FocusCell(4, 4)
                    Press("0")
                    Dim want = expected(idx)
                    Eventually(Sub()
                                   ' Row e starts at index 36 (4 × 9), and adding 3 takes the
                                   ' three characters for columns D, E and F.
                                   Dim row = Screen().Substring(36 + 3, 3)
                                   ' Turns each 0 among those characters back into its column
                                   ' number, 3 to 5, which gives the cleared columns.
                                   Assert.Equal(want.Item1, Enumerable.Range(3, 3).Where(Function(c) row(c - 3) = "0"c).ToArray())
                                   Assert.Equal(New Point(want.Item2, 4), FocusedCell())
                               End Sub)
                Next
            End Sub)
    End Sub

    <Fact>
    Public Sub BackspaceAndSpaceFollowTheirOwnPatterns()
        Run(Sub()
                ' Backspace starts at index 2: clear and go back.
                TypeKeys("123", 3, 4)
                FocusCell(4, 4)
                Press("{BACKSPACE}")
                Eventually(Sub()
                               ' Backspace cleared E e, leaving 1, 0 and 3 in columns D to F.
                               Assert.Equal("103", Screen().Substring(39, 3))
                               Assert.Equal(New Point(3, 4), FocusedCell())
                           End Sub)
                ' Space at index 3: go back and clear that cell.
                OnUi(Sub() Main.cboInPtnSpace.SelectedIndex = 3)
                FocusCell(4, 4)
                Press(" ")
                Eventually(Sub()
                               ' From E e the focus goes to D e and clears its 1, and E e is still
                               ' empty from the Backspace.
                               Assert.Equal("003", Screen().Substring(39, 3))
                               Assert.Equal(New Point(3, 4), FocusedCell())
                           End Sub)
                ' Backspace at index 4: go forward and keep the digits.
                OnUi(Sub() Main.cboInPtnBS.SelectedIndex = 4)
                FocusCell(5, 4)
                Press("{BACKSPACE}")
                Eventually(Sub()
                               ' The focus moves from F e (column 5) to G e (column 6), and the
                               ' row is unchanged.
                               Assert.Equal("003", Screen().Substring(39, 3))
                               Assert.Equal(New Point(6, 4), FocusedCell())
                           End Sub)
            End Sub)
    End Sub

    <Fact>
    Public Sub ArrowKeysWrapWithinRowAndColumn()
        Run(Sub()
                FocusCell(0, 0)
                Press("{LEFT}")
                ' Left from column 0 wraps to column 8 of the same row, and the following presses
                ' wrap up, right and down in the same way, ending back at A a.
                Eventually(Sub() Assert.Equal(New Point(8, 0), FocusedCell()))
                Press("{UP}")
                Eventually(Sub() Assert.Equal(New Point(8, 8), FocusedCell()))
                Press("{RIGHT}")
                Eventually(Sub() Assert.Equal(New Point(0, 8), FocusedCell()))
                Press("{DOWN}")
                Eventually(Sub() Assert.Equal(New Point(0, 0), FocusedCell()))
            End Sub)
    End Sub

    <Fact>
    Public Sub NotesRuleOutOrKeepCandidates()
        Run(Sub()
                OpenPuzzle(Easy)
                ' C a can hold 1, 2 or 4; D a can hold 2 or 6.
                TypeKeys("x47", 2, 0)
                TypeKeys("o12", 3, 0)
                Assert.Equal("x47", OnUi(Function() Cell(2, 0).Text))
                Click(Function() Main.btnNextStep)
                WaitIdle()
                ' The candidate text is three lines of three characters split by vbCr, with digit
                ' d at place d and a space where it is ruled out: x47 drops 4 from C a's 1, 2 and
                ' 4, leaving 12, and o12 keeps only 2 of D a's 2 and 6.
                Assert.Equal("12 " & vbCr & "   " & vbCr & "   ", Candidates(2, 0))
                Assert.Equal(" 2 " & vbCr & "   " & vbCr & "   ", Candidates(3, 0))
            End Sub)
    End Sub

    <Fact>
    Public Sub ClearKeepsGivensAndAllClearAsksFirst()
        Run(Sub()
                OpenPuzzle(Easy)
                Click(Function() Main.btnAuto)
                WaitIdle()
                Assert.Equal(EasySolution, Screen())
                Click(Function() Main.btnClear)
                ' Clear removes the solved digits and leaves only the givens.
                Assert.Equal(Easy, Screen())
                Messages.Clear()
                Reply(DialogResult.Cancel)
                Click(Function() Main.btnAllClear)
                ' Single also checks that only one confirmation box appeared, and the queued
                ' Cancel answers it, so the grid stays as it was.
                Assert.Equal("盤面をすべて消します。よろしいですか？", Messages.Single())
                Assert.Equal(Easy, Screen())
                Reply(DialogResult.OK)
                Click(Function() Main.btnAllClear)
                Assert.Equal(New String("0"c, 81), Screen())
            End Sub)
    End Sub

    <Fact>
    Public Sub MemorySlotsStoreAfterConfirmationAndRestore()
        Run(Sub()
                OpenPuzzle(Easy)
                Reply(DialogResult.Cancel)
                Click(Function() Main.btnDataIn2)
                ' Cancelling the store leaves slot 2's restore button disabled.
                Assert.False(OnUi(Function() Main.btnDataOut2.Enabled))
                Reply(DialogResult.OK)
                Click(Function() Main.btnDataIn1)
                ' Both confirmations are recorded, the cancelled one for slot 2 and the accepted
                ' one for slot 1.
                Assert.Equal({"今の盤面をメモリーに記憶します。よろしいですか？", "今の盤面をメモリーに記憶します。よろしいですか？"}, Messages.ToArray())
                ' A stored slot's restore button becomes enabled and turns yellow.
                Assert.True(OnUi(Function() Main.btnDataOut1.Enabled AndAlso Main.btnDataOut1.BackColor = Color.Yellow))
                Click(Function() Main.btnAllClear)
                Click(Function() Main.btnDataOut1)
                Assert.Equal(Easy, Screen())
                ' The restored grid is the program's own again: it solves.
                Click(Function() Main.btnAuto)
                WaitIdle()
                Assert.Equal(EasySolution, Screen())
            End Sub)
    End Sub
End Class
