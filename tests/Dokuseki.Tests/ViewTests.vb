''' <summary>The View menu, the candidate window and its copy, and frmGobi.</summary>
Public Class ViewTests
    ''' <summary>
    ''' Each read goes through the My.Forms default instance, so after Close a later read gets a
    ''' usable form.
    ''' </summary>
    Private ReadOnly Property Able As Dokuseki.frmAble
        Get
            Return Dokuseki.My.MyProject.Forms.frmAble
        End Get
    End Property

    <Fact>
    Public Sub CandidateWindowFollowsTheViewMenuAndTopMost()
        Run(Sub()
                OnUi(Sub() Able.Close())
                ' The first mnuEdit click keeps the candidate window from showing on the next
                ' step; the second click after the cancel lets it show again.
                Click(Function() Main.mnuEdit)
                OpenPuzzle(Easy)
                Click(Function() Main.btnNextStep)
                WaitIdle()
                Assert.False(OnUi(Function() Able.Visible))
                Click(Function() Main.btnCancel)
                Click(Function() Main.mnuEdit)
                ' This menu item makes the main form topmost, and the candidate window shown after
                ' it must be topmost too.
                Click(Function() Main.常に手前ToolStripMenuItem)
                Assert.True(OnUi(Function() Main.TopMost))
                Click(Function() Main.btnNextStep)
                WaitIdle()
                Assert.True(OnUi(Function() Able.Visible AndAlso Able.TopMost))
                ' Cell (0, 0) must show the single candidate 5.
                Assert.Equal("5", Candidates(0, 0))
            End Sub)
    End Sub

    <Fact>
    Public Sub DetailedLogListsEveryTechniqueAndTheEmptyCellFilter()
        Run(Sub()
                ' The detailed-log menu item makes the tally list each technique and the log name
                ' ブロッケン rows with their count.
                Click(Function() Main.mnuLogDtl)
                OpenPuzzle(Easy)
                Click(Function() Main.btnAuto)
                WaitIdle()
                Dim msg = Messages.Single()
                Assert.Matches("フルハウス　x \d+", msg)
                Assert.Contains("ブロッケン2　x ", msg)
                Assert.Contains(LogRows(), Function(r) Text.RegularExpressions.Regex.IsMatch(r, "#ブロッケン[2-9]$"))
            End Sub)
    End Sub

    <Fact>
    Public Sub CopyButtonOpensANumberedCopyOfTheCandidates()
        Run(Sub()
                OpenPuzzle(Easy)
                Click(Function() Main.btnNextStep)
                WaitIdle()
                ' Copies left open by earlier tests are counted, so the new copy's number and the
                ' total are checked against that.
                Dim before = OnUi(Function() Application.OpenForms.OfType(Of Dokuseki.frmAbleCopy).Count())
                Click(Function() Able.btnCopy)
                Pause()
                Dim copy = OnUi(Function() Application.OpenForms.OfType(Of Dokuseki.frmAbleCopy).Last())
                Assert.Equal(before + 1, OnUi(Function() Application.OpenForms.OfType(Of Dokuseki.frmAbleCopy).Count()))
                ' The title numbers the copy after the ones already open.
                Assert.Equal("Dokuseki -独析- copy " & (before + 1), OnUi(Function() copy.Text))
                ' The copy must show the same text as the candidate window at column 2, row 0.
                Assert.Equal(Candidates(2, 0), OnUi(Function() copy.AblePanel.GetControlFromPosition(2, 0).Text))
                ' The copy is a snapshot: the next step clears the grid's highlight lists, and a
                ' repaint of a copy made at a highlighted step still draws.
                Click(Function() Main.btnNextStep)
                WaitIdle()
                Click(Function() Able.btnCopy)
                Pause()
                Click(Function() Main.btnNextStep)
                WaitIdle()
                ' Refresh forces the copy made at the highlighted step to repaint after the next
                ' step has run.
                OnUi(Sub() Application.OpenForms.OfType(Of Dokuseki.frmAbleCopy).Last().Refresh())
                Pause()
                ' No message means the repaint raised no reported error.
                Assert.Empty(Messages)
            End Sub)
    End Sub

    <Fact>
    Public Sub GobiSetsSentenceEndingCutOffAndMarks()
        Run(Sub()
                FocusCell(0, 0)
                ' Ctrl+G on a focused cell opens frmGobi.
                Press("^g")
                Dim gobi As Dokuseki.frmGobi = Nothing
                ' The form opens asynchronously, so this retries until exactly one frmGobi is
                ' open.
                Eventually(Sub() gobi = OnUi(Function() Application.OpenForms.OfType(Of Dokuseki.frmGobi).Single()))
                ' The cut-off field starts at 100.
                Assert.Equal("100", OnUi(Function() gobi.txtEndOverNum.Text))
                OnUi(Sub()
                         gobi.txtGobi.Text = "にゃ"
                         gobi.txtEndOverNum.Text = "7"
                         gobi.chkOnlyChon.Checked = True
                         gobi.btnGobi.PerformClick()
                     End Sub)
                ' Applying the form copies the cut-off into gEndOverNum.
                Assert.Equal(7, OnUi(Function() Main.gEndOverNum))
                Reply(DialogResult.Cancel)
                Click(Function() Main.終了ToolStripMenuItem)
                ' The chosen ending is inserted into the exit prompt.
                Assert.Equal("終了しますにゃ。よろしいですか？", Messages.Single())
                ' Of two answers, A a is 3 in one and 5 in the other: each digit alone gives one
                ' answer, so both are marked.
                OpenPuzzle(TwoAnswers)
                ' No declines exporting the two answers.
                Reply(DialogResult.OK, DialogResult.No)
                Click(Function() Main.btnAuto)
                WaitIdle()
                ' The cell text has three lines split by vbCr, and each marked digit carries a
                ' trailing apostrophe.
                Assert.Equal("  3'" & vbCr & " 5' " & vbCr & "   ", Candidates(0, 0))
            End Sub)
    End Sub
End Class
