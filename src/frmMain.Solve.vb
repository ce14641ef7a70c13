' Drives the step-by-step solving of a 9x9 grid puzzle. A button click resets and validates
' mainGrid, then each timer tick applies one technique from the SOLV_ORDER sequence, either
' eliminating candidates with AbleFixer or fixing values with ValFixer. Each tick copies mainGrid
' into subGrid first and compares the two afterwards. An unchanged grid moves on to the next order
' value within the same tick, while a changed grid is stored in bfrStepGrids, scored in diff, and
' restarts at ABLE_SCOPE. Reaching ABLE_END or a full grid hands over to FinalChk, which reports
' the result or, when chkZ is checked, starts the recursive AssumeSolv; isCal marks a run in
' progress, and sEnableOff and sEnableOn lock and unlock the inputs around it.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared handler for Next Step, Auto and Semi-Auto. The clicked button's Name sets isAuto and
    ''' isSemiAuto, which timeA_Tick reads after each successful step to decide whether to keep the
    ''' timer running. A Next Step click does one of three things: it replays stored snapshots,
    ''' resumes a running calculation for one more tick, or starts a new run.
    ''' </summary>
    Private Sub btnCal_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnNextStep.Click, btnAuto.Click, btnSemiAuto.Click
        Try
            Dim clickedButton As Button = sender
            ' A Next Step click leaves both mode flags False.
            isAuto = (clickedButton.Name = btnAuto.Name)
            isSemiAuto = (clickedButton.Name = btnSemiAuto.Name)
            If (isAuto = True) OrElse (isSemiAuto = True) Then
                ' The auto modes drop any replay position, so the click goes straight to solving
                ' rather than stepping through history.
                bfrStepIdx = 0             '2008/7/17 START-END追加
            Else
                ' With no run active, no replay position and history present, a Next Step click
                ' has nothing to do and returns.
                If isCal = False AndAlso bfrStepIdx = 0 AndAlso 0 < bfrStepGrids.Count Then
                    Exit Sub
                End If
                ' A nonzero bfrStepIdx means the display is behind the latest snapshot, and each
                ' click moves one snapshot forward. For example, with Count = 5 and bfrStepIdx =
                ' 3, the index becomes 2 and item 5 - 2 - 1 = 2 is shown.
                If bfrStepIdx <> 0 Then
                    bfrStepIdx -= 1
                    DataIO.sOutput(bfrStepGrids.Item(bfrStepGrids.Count - bfrStepIdx - 1))
                    If mnuEdit.Checked = True Then
                        ' The candidate view compares the shown snapshot with the one stored just
                        ' before it (index one lower).
                        frmAble.sAbleDisp(New AbleDispData(bfrStepGrids.Item(bfrStepGrids.Count - bfrStepIdx - 1), bfrStepGrids.Item(bfrStepGrids.Count - bfrStepIdx - 2)))
                        frmAble.TopMost = (常に手前ToolStripMenuItem.Checked)
                    End If
                    Exit Sub
                End If
            End If
            ' During a manual run the timer is left off after each successful step, so re-enabling
            ' it here runs one more tick, which may still pass through several unchanged
            ' techniques.
            If isCal = True Then
                ' キャンセルの為の処理
                timeA.Enabled = True
            Else
                isCal = True
                sEnableOff()

                'ポテンシャルの消去と初期化
                For idxC As Integer = 0 To 8
                    For idxR As Integer = 0 To 8
                        ' Text colour decides how each cell is reset. White-text cells have their
                        ' value cleared to 0 and get setDrop(False). Every other cell keeps its
                        ' value and gets setDrop(True).
                        If mainGrid.getCell(idxC, idxR).getCellStyle.getTextBox.ForeColor = Color.White Then
                            mainGrid.getCell(idxC, idxR).setValue(0)
                            mainGrid.getCell(idxC, idxR).setDrop(False, "")
                        Else
                            mainGrid.getCell(idxC, idxR).setDrop(True, "")
                        End If
                    Next
                Next

                '必要な変数の初期化
                '20090716 変数全体初期化に変更
                diff = New Difficulty

                ' History restarts with this run; the starting grid becomes its first entry once
                ' validation passes.
                bfrStepGrids.Clear()
                bfrStepIdx = 0          '2008/7/21 追加

                '入力データの取得
                DataIO.sInput(mainGrid)

                '背景色を戻す
                For idxC As Integer = 0 To 8
                    For idxR As Integer = 0 To 8
                        ' Every background is reset, which removes any "黄" highlighting left by an
                        ' earlier FinalChk.
                        mainGrid.getCell(idxC, idxR).getCellStyle.setBackColor("")            '2008/7/28 修正
                    Next
                Next

                ' All nine entries of fixC, fixR and fixB are zeroed for the new run.
                For idxL As Integer = 0 To 8               '2008/7/17 START-END追加
                    mainGrid.fixC(idxL) = 0
                    mainGrid.fixR(idxL) = 0
                    mainGrid.fixB(idxL) = 0
                Next

                '「採用した情報」がある場合
                If mnuEdit.Checked = False Then
                    ' With mnuEdit unchecked, the candidate window frmAble is closed for the new
                    ' run.
                    frmAble.Close()
                End If
                ' The result log is cleared. gPia below is built once per run from the three rule
                ' checkboxes, and every checker and fixer in this file receives that same
                ' instance.
                dgvResultLog.Rows.Clear()

                '使用PIAの設定
                gPia = New Pia(chkBlock.Checked, chkDiagonal.Checked, chkKnight.Checked)

                '重複解答チェック
                Dim checker As New QuestionErrorChecker(mainGrid, gPia)
                ' A grid that already fails the overlap check under gPia is rejected before any
                ' solving; btnCancel_Click is invoked with Nothing for sender and e.
                If checker.fOverlapChk() = False Then
                    MsgBox(TypeChanger.GetMsgStr(My.Resources.MSG_INIT_NG), MsgBoxStyle.Critical)
                    'キャンセル処理
                    btnCancel_Click(Nothing, Nothing)
                    Exit Sub
                End If

                ' The starting grid becomes history entry 0, and solving begins at the first order
                ' value, ABLE_SCOPE.
                bfrStepGrids.Add(New Grid(mainGrid))
                nextSolution = SOLV_ORDER.ABLE_SCOPE

                ' The first step runs on a later timer tick rather than inside the click handler.
                timeA.Enabled = True
            End If

        Catch ex As Exception
            ' Any exception is logged together with the current grid and handed to
            ' DataIO.sErrManager.
            DataIO.sOutPutLogLine(ex.Message, ex.StackTrace)
            DataIO.sOutPutLogGrid(mainGrid)
            DataIO.sErrManager()
        End Try
    End Sub

    ''' <summary>
    ''' Runs one solving step. It applies the technique selected by nextSolution and, when that
    ''' changes nothing, recurses to the next order value. It stops at the first technique that
    ''' changes the grid, a failed check, or a call to FinalChk. The outcome then decides whether
    ''' the timer is re-armed.
    ''' </summary>
    Private Sub timeA_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles timeA.Tick
        ' The timer is disabled first so it cannot fire again during a step; within this method,
        ' only a successful auto or semi-auto step turns it back on.
        Try
            'Loopさせない
            timeA.Enabled = False

            mainGrid.setSolvTargetPtn("")          '2008/8/18 追加
            mainGrid.getSolvTargetC.Clear()
            mainGrid.getSolvTargetR.Clear()
            SetFlashLog("")

            ' subGrid keeps the pre-step grid. SameChecker uses it to detect whether the technique
            ' changed anything, and the candidate view uses it as the "before" grid.
            subGrid = New Grid(mainGrid)

            ' The range NUM_FULLHOUSE to NUM_MASUMI goes to the value-fixing branch; every other
            ' order value runs a candidate-elimination step.
            If nextSolution < SOLV_ORDER.NUM_FULLHOUSE OrElse nextSolution > SOLV_ORDER.NUM_MASUMI Then
                Dim fixer As New AbleFixer(mainGrid, gPia)

                fixer.setBfrStepIdx(bfrStepGrids.Count)

                Select Case nextSolution
                    Case SOLV_ORDER.ABLE_SCOPE
                        fixer.sAbleFixSimpleScope()
                    Case SOLV_ORDER.ABLE_CANDIDATES_2B
                        ' Locked candidates, subsets and fish are skipped when chkB, chkC or chkD
                        ' is unchecked. The grid then stays unchanged and falls through to the
                        ' next order value.
                        If chkB.Checked = True Then
                            fixer.sAbleFixLockedCandidatesBtoL(2, False)
                        End If
                    Case SOLV_ORDER.ABLE_CANDIDATES_2L
                        If chkB.Checked = True Then
                            fixer.sAbleFixLockedCandidatesLtoB(2, False)
                        End If
                    Case SOLV_ORDER.ABLE_CANDIDATES_3B
                        If chkB.Checked = True Then
                            fixer.sAbleFixLockedCandidatesBtoL(3, False)
                        End If
                    Case SOLV_ORDER.ABLE_CANDIDATES_3L
                        If chkB.Checked = True Then
                            fixer.sAbleFixLockedCandidatesLtoB(3, False)
                        End If
                    Case SOLV_ORDER.ABLE_SUBSET_2N
                        If chkC.Checked = True Then
                            fixer.sAbleFixSubsetNaked(2)
                        End If
                    Case SOLV_ORDER.ABLE_SUBSET_2H
                        If chkC.Checked = True Then
                            fixer.sAbleFixSubsetHidden(2)
                        End If
                    Case SOLV_ORDER.ABLE_SUBSET_3N
                        If chkC.Checked = True Then
                            fixer.sAbleFixSubsetNaked(3)
                        End If
                    Case SOLV_ORDER.ABLE_SUBSET_3H
                        If chkC.Checked = True Then
                            fixer.sAbleFixSubsetHidden(3)
                        End If
                    Case SOLV_ORDER.ABLE_SUBSET_4N
                        If chkC.Checked = True Then
                            fixer.sAbleFixSubsetNaked(4)
                        End If
                    Case SOLV_ORDER.ABLE_SUBSET_4H
                        If chkC.Checked = True Then
                            fixer.sAbleFixSubsetHidden(4)
                        End If
                    Case SOLV_ORDER.ABLE_FISH_2
                        If chkD.Checked = True Then
                            fixer.sAbleFish(2)
                        End If
                    Case SOLV_ORDER.ABLE_FISH_3
                        If chkD.Checked = True Then
                            fixer.sAbleFish(3)
                        End If
                    Case SOLV_ORDER.ABLE_FISH_4
                        If chkD.Checked = True Then
                            fixer.sAbleFish(4)
                        End If
                    ' ABLE_END closes the elimination sequence: FinalChk reports the result and
                    ' the timer stays off.
                    Case SOLV_ORDER.ABLE_END
                        'キャンセル処理
                        FinalChk()
                        Exit Sub
                End Select

                ' The fixer's grid replaces mainGrid, while subGrid still holds the state from
                ' before the step.
                mainGrid = fixer.GetGrid

                '解答不能のチェック
                Dim checker As New QuestionErrorChecker(mainGrid, gPia)
                ' After eliminations, a grid failing fNoAbleChk or fNoNumInPiaChk is shown as it
                ' stands and the run is cancelled.
                If checker.fNoAbleChk() = False Then
                    DataIO.sOutput(mainGrid)
                    MsgBox(TypeChanger.GetMsgStr(My.Resources.MSG_NO_ANS), MsgBoxStyle.Critical)
                    'キャンセル処理
                    btnCancel_Click(Nothing, Nothing)
                    Exit Sub
                End If

                Dim missingNum As Integer = -1
                If checker.fNoNumInPiaChk(missingNum) = False Then
                    DataIO.sOutput(mainGrid)
                    ' The digit that fNoNumInPiaChk found no place for is appended to the message.
                    MsgBox(TypeChanger.GetMsgStr(My.Resources.MSG_NO_ANS) & "[" & missingNum.ToString & "]", MsgBoxStyle.Critical)
                    'キャンセル処理
                    btnCancel_Click(Nothing, Nothing)
                    Exit Sub
                End If
            Else
                '------------------------------------
                '確定のn.分岐
                '------------------------------------
                If Counter.fCountFix(mainGrid) = 81 Then
                    ' A grid with all 81 cells fixed needs no value-fixing step, so the run goes
                    ' straight to FinalChk.
                    FinalChk()
                    Exit Sub
                End If

                Dim fixer As New ValFixer(mainGrid, gPia)

                fixer.SetBfrStepIdx(bfrStepGrids.Count)

                Select Case nextSolution
                    Case SOLV_ORDER.NUM_FULLHOUSE
                        fixer.sValFixFullHouse(False)
                    Case SOLV_ORDER.NUM_BLOCKEN2
                        fixer.sValFixBlocken(False, 2)
                    Case SOLV_ORDER.NUM_BLOCKEN3
                        fixer.sValFixBlocken(False, 3)
                    Case SOLV_ORDER.NUM_BLOCKEN4
                        fixer.sValFixBlocken(False, 4)
                    Case SOLV_ORDER.NUM_BLOCKEN5
                        fixer.sValFixBlocken(False, 5)
                    Case SOLV_ORDER.NUM_BLOCKEN6
                        fixer.sValFixBlocken(False, 6)
                    Case SOLV_ORDER.NUM_BLOCKEN7
                        fixer.sValFixBlocken(False, 7)
                    Case SOLV_ORDER.NUM_BLOCKEN8
                        fixer.sValFixBlocken(False, 8)
                    Case SOLV_ORDER.NUM_BLOCKEN9
                        fixer.sValFixBlocken(False, 9)
                    Case SOLV_ORDER.NUM_LETME2
                        fixer.sValFixLetMe(False, 2)
                    Case SOLV_ORDER.NUM_LETME3
                        fixer.sValFixLetMe(False, 3)
                    Case SOLV_ORDER.NUM_LETME4
                        fixer.sValFixLetMe(False, 4)
                    Case SOLV_ORDER.NUM_LETME5
                        fixer.sValFixLetMe(False, 5)
                    Case SOLV_ORDER.NUM_LETME6
                        fixer.sValFixLetMe(False, 6)
                    Case SOLV_ORDER.NUM_LETME7
                        fixer.sValFixLetMe(False, 7)
                    Case SOLV_ORDER.NUM_LETME8
                        fixer.sValFixLetMe(False, 8)
                    Case SOLV_ORDER.NUM_MASUMI
                        fixer.sValFixMasumi(False)
                End Select

                mainGrid = fixer.GetGrid

                '重複解答チェック
                Dim checker As New QuestionErrorChecker(mainGrid, gPia)
                ' This branch validates with fOverlapChk, whereas the elimination branch uses
                ' fNoAbleChk and fNoNumInPiaChk.
                If checker.fOverlapChk() = False Then
                    DataIO.sOutput(mainGrid)
                    MsgBox(TypeChanger.GetMsgStr(My.Resources.MSG_NO_ANS), MsgBoxStyle.Critical)
                    'キャンセル処理
                    btnCancel_Click(Nothing, Nothing)
                    Exit Sub
                End If
            End If

            ' Only when both the values and the candidates of mainGrid match subGrid is the step
            ' treated as having done nothing.
            Dim sameChk As New SameChecker(mainGrid, subGrid)
            If sameChk.fValSameChk = True AndAlso sameChk.fAblSameChk = True Then
                ' Nothing changed, so the next order value is tried within the same tick by
                ' recursing.
                nextSolution += 1
                timeA_Tick(sender, e)
            Else
                ' A changed grid is recorded as a new history entry, displayed, and scored by diff
                ' using the order value of the technique that made the change.
                bfrStepGrids.Add(New Grid(mainGrid))
                DataIO.sOutput(mainGrid)
                diff.setPoint(nextSolution)

                Dim bfrNextSolution As SOLV_ORDER = nextSolution
                ' After every successful step the search restarts at ABLE_SCOPE, so earlier order
                ' values are retried before later ones.
                nextSolution = SOLV_ORDER.ABLE_SCOPE
                If isAuto = True Then        '2008/7/17 START-END追加条件
                    timeA.Enabled = True
                ElseIf isSemiAuto = True Then
                    ' Semi-auto keeps running only while the step just applied had an order value
                    ' from ABLE_SCOPE to NUM_MASUMI. Any other successful step stops the timer and,
                    ' with mnuEdit checked, shows the candidate view.
                    If SOLV_ORDER.ABLE_SCOPE <= bfrNextSolution AndAlso bfrNextSolution <= SOLV_ORDER.NUM_MASUMI Then
                        timeA.Enabled = True
                    Else                    '2008/7/17 START-END追加
                        If mnuEdit.Checked = True Then              '2008/7/31 追加
                            frmAble.sAbleDisp(New AbleDispData(mainGrid, subGrid))
                            frmAble.TopMost = (常に手前ToolStripMenuItem.Checked)
                        End If
                    End If
                Else
                    ' Manual Next Step: the timer stays off, so the next click resumes with one
                    ' tick. The candidate view shows this step's before and after grids.
                    If mnuEdit.Checked = True Then              '2008/7/31 追加
                        frmAble.sAbleDisp(New AbleDispData(mainGrid, subGrid))
                        frmAble.TopMost = (常に手前ToolStripMenuItem.Checked)
                    End If
                End If
            End If

        Catch ex As Exception
            ' The timer is stopped and the controls are unlocked, so the form stays usable after a
            ' failure.
            timeA.Enabled = False
            DataIO.sOutPutLogLine(ex.Message, ex.StackTrace)
            DataIO.sOutPutLogGrid(mainGrid)
            DataIO.sErrManager()

            sEnableOn()
        End Try
    End Sub

    ''' <summary>
    ''' Ends a run. It rejects a grid that fails the overlap check, highlights candidates for the
    ''' digit chosen in cboAblChk, and then takes one of three routes: report a full solution, start
    ''' assumption solving when chkZ is checked, or show the unsolved grid. Finally it unlocks the
    ''' controls and releases per-run state, including isCal.
    ''' </summary>
    Private Sub FinalChk()
        Dim checker As New QuestionErrorChecker(mainGrid, gPia)
        ' On a failed check the method returns early after unlocking the controls and clearing
        ' isCal, skipping the cleanup at its end.
        If checker.fOverlapChk() = False Then
            MsgBox(TypeChanger.GetMsgStr(My.Resources.MSG_NO_ANS), MsgBoxStyle.Critical)
            sEnableOn()
            isCal = False
            Exit Sub
        End If

        ' Only a result from 1 to 9 triggers highlighting; any other value from fVntToInt leaves
        ' the backgrounds as they are.
        Dim ablNum As Long = TypeChanger.fVntToInt(cboAblChk.Text)

        If 1 <= ablNum AndAlso ablNum <= 9 Then
            For idxC As Integer = 0 To 8
                For idxR As Integer = 0 To 8
                    ' Cells where getAble(ablNum) is True get the "黄" background, and all others
                    ' get the default.
                    If mainGrid.getCell(idxC, idxR).getAble(ablNum) = True Then
                        mainGrid.getCell(idxC, idxR).getCellStyle.setBackColor("黄")
                    Else
                        mainGrid.getCell(idxC, idxR).getCellStyle.setBackColor("")
                    End If
                Next
            Next
        End If

        ' Full grid: it is shown, END_OKEY is logged at the current history length, the final
        ' entry is pushed, and the difficulty from diff is reported.
        If Counter.fCountFix(mainGrid) = 81 Then
            DataIO.sOutput(mainGrid)
            If mnuEdit.Checked = True Then              '2008/7/31 追加
                frmAble.sAbleDisp(New AbleDispData(mainGrid, subGrid))
                frmAble.TopMost = (常に手前ToolStripMenuItem.Checked)
            End If

            TypeChanger.DispSolvLog(bfrStepGrids.Count, My.Resources.END_OKEY)

            bfrStepGrids.Add(New Grid(mainGrid))

            MsgBox(TypeChanger.GetMsgStr(My.Resources.MSG_FINISH) & vbCr & vbCr & diff.getMsgDifficulty, MsgBoxStyle.Information)
        Else
            ' chkZ enables assumption solving for grids the techniques could not finish; chkMesAss
            ' decides whether the user is asked first.
            If chkZ.Checked = True Then '2008/7/17 START-END追加条件
                Dim result As MsgBoxResult

                If chkMesAss.Checked = True Then
                    result = MsgBox(TypeChanger.GetMsgStr(My.Resources.MSG_BFR_ASS), MsgBoxStyle.OkCancel Or MsgBoxStyle.Question)
                Else
                    ' Skipping the confirmation behaves like pressing OK.
                    result = MsgBoxResult.Ok
                End If

                If result = MsgBoxResult.Ok Then
                    '│〇重複解答回避試行を開始する
                    '│〇重複解答回避試行回数を<0>に設定する
                    uniqueAnsNum = 0
                    ' The counters and answer arrays are reset before AssumeSolv, which appends to
                    ' them and reads them across its recursion levels.
                    severalAnsNum = 0
                    uniqueAns = Nothing
                    severalAns = Nothing
                    TypeChanger.DispSolvLog(bfrStepGrids.Count, My.Resources.AVLEFIX_ASSUME)
                    ' AssumeSolv takes an array of grids; the first level is a one-element array
                    ' holding mainGrid.
                    Dim baseGrids(0) As Grid
                    baseGrids(0) = mainGrid

                    ' bfrAssumeGrid keeps the pre-assumption grid, which AssumeSolv displays when
                    ' several answers or too many branches remain.
                    bfrAssumeGrid = mainGrid

                    AssumeSolv(baseGrids)
                Else
                    ' Declining assumption solving ends the run as unsolved, the same as when chkZ
                    ' is unchecked.
                    DataIO.sOutput(mainGrid)
                    If mnuEdit.Checked = True Then              '2008/7/31 追加
                        frmAble.sAbleDisp(New AbleDispData(mainGrid, subGrid))
                        frmAble.TopMost = (常に手前ToolStripMenuItem.Checked)
                    End If

                    TypeChanger.DispSolvLog(bfrStepGrids.Count, My.Resources.END_EXIT)
                    ' chkManyOutput only gates the message; the END_EXIT log entry is written
                    ' either way.
                    If chkManyOutput.Checked = True Then
                        MsgBox(TypeChanger.GetMsgStr(My.Resources.MSG_NOT_SOLV), MsgBoxStyle.Information)
                    End If
                    bfrStepGrids.Add(New Grid(mainGrid))
                End If
            Else
                DataIO.sOutput(mainGrid)
                If mnuEdit.Checked = True Then              '2008/7/31 追加
                    frmAble.sAbleDisp(New AbleDispData(mainGrid, subGrid))
                    frmAble.TopMost = (常に手前ToolStripMenuItem.Checked)
                End If

                TypeChanger.DispSolvLog(bfrStepGrids.Count, My.Resources.END_EXIT)
                If chkManyOutput.Checked = True Then
                    MsgBox(TypeChanger.GetMsgStr(My.Resources.MSG_NOT_SOLV), MsgBoxStyle.Information)
                End If
                bfrStepGrids.Add(New Grid(mainGrid))
            End If
        End If
        ' Reached on every path that passes the overlap check, including after AssumeSolv returns,
        ' since it runs synchronously.
        sEnableOn()

        ' Per-run objects are released; btnCal_Click creates diff again at the start of the next
        ' run.
        subGrid = Nothing
        diff = Nothing
        uniqueAns = Nothing     '複数の解答を求めるプログラムが完成した時には最終行有効に
        severalAns = Nothing    '複数の解答を求めるプログラムが完成した時には最終行有効に
        bfrAssumeGrid = Nothing             '2008/7/29 追加

        'キャンセル処理
        isCal = False    '2008/7/17 START-END追加条件
    End Sub

    ''' <summary>
    ''' Recursive assumption solving. AssumeMes expands the given grids into hypothesis grids. Each
    ''' hypothesis that passes the overlap check is filed in uniqueAns when all 81 cells are fixed,
    ''' or in severalAns as an open branch otherwise. Open branches are expanded again until none
    ''' remain or their number reaches gEndOverNum.
    ''' </summary>
    Private Sub AssumeSolv(ByVal pGrid() As Grid)         '2008/7/7 ByValPGridからByRef pGridへ変更→再び変更
        ' AssumeMes is built from pGrid before severalAns is rebuilt below. ReDim Preserve gives
        ' the field a new array, so the array passed in as pGrid keeps its size during the loop.
        Dim assumption As AssumeMes = New AssumeMes(pGrid, gPia)
        Dim checker As QuestionErrorChecker

        ' Only severalAnsNum restarts at each level; uniqueAnsNum keeps counting, so full answers
        ' from every depth are pooled.
        severalAnsNum = 0

        '仮定解答回数分仮解答する
        For idxGrid As Integer = 0 To assumption.getCnt - 1
            ' Hypotheses that fail the overlap check are cleared with sClear and kept out of both
            ' lists.
            checker = New QuestionErrorChecker(assumption.getGrid(idxGrid), gPia)

            '仮説は重複解答チェックを行い、解答の仮説は消去する
            If checker.fOverlapChk() = True Then
                If Counter.fCountFix(assumption.getGrid(idxGrid)) = 81 Then
                    '重複解答でない場合解答履歴に加える
                    ReDim Preserve uniqueAns(uniqueAnsNum)
                    uniqueAns(uniqueAnsNum) = New Grid(assumption.getGrid(idxGrid))
                    uniqueAnsNum += 1
                Else
                    '重複解答でない場合解答履歴に加える
                    ReDim Preserve severalAns(severalAnsNum)
                    ' Because severalAnsNum was reset to 0 for this level, the first ReDim
                    ' Preserve above cuts the field to one element. Entries from the previous
                    ' level are therefore overwritten rather than appended.
                    severalAns(severalAnsNum) = New Grid(assumption.getGrid(idxGrid))
                    severalAnsNum += 1
                End If
            Else
                '重複解答である場合仮説は削除する
                assumption.getGrid(idxGrid).sClear()

            End If
        Next

        ' The flash log shows the number of open branches found at this level.
        SetFlashLog("分岐：" + severalAnsNum.ToString)

        ' With no open branches left, the full-answer count decides the outcome: 0 means no
        ' answer, 1 means a unique solution, and more than 1 means several answers.
        If severalAnsNum = 0 Then
            If uniqueAnsNum = 0 Then
                MsgBox(TypeChanger.GetMsgStr(My.Resources.MSG_NO_ANS), MsgBoxStyle.Information)
            ElseIf uniqueAnsNum = 1 Then
                '50.重複解答回避可の場合(解答が1つに絞られた場合)【終了】
                TypeChanger.DispSolvLog(bfrStepGrids.Count + 1, My.Resources.END_OKEY)
                ' The single full answer is shown and logged one step past the current history
                ' length.
                DataIO.sOutput(uniqueAns(0))

                If mnuEdit.Checked = True Then              '2008/7/31 追加
                    frmAble.sAbleDisp(New AbleDispData(uniqueAns(0), uniqueAns(0)))
                    frmAble.TopMost = (常に手前ToolStripMenuItem.Checked)
                End If

                ' An answer reached through assumption is scored with ABLE_END.
                diff.setPoint(SOLV_ORDER.ABLE_END)

                MsgBox(TypeChanger.GetMsgStr(My.Resources.MSG_FINISH) & vbCr & vbCr & diff.getMsgDifficulty, MsgBoxStyle.Information)

                ' Both outcome branches push the same grid twice, so the history grows by two
                ' after assumption solving.
                bfrStepGrids.Add(New Grid(uniqueAns(0)))          '2008/7/18
                bfrStepGrids.Add(New Grid(uniqueAns(0)))          '2008/7/18
            Else
                TypeChanger.DispSolvLog(bfrStepGrids.Count + 1, My.Resources.END_MANY, uniqueAnsNum)
                If chkManyOutput.Checked = True Then
                    If MsgBox(String.Format(TypeChanger.GetMsgStr(My.Resources.MSG_ANS_SUM), uniqueAnsNum), MsgBoxStyle.YesNo Or MsgBoxStyle.Information) = MsgBoxResult.Yes Then
                        DataIO.sSeveralAnsOutPut(uniqueAns, mainGrid)
                    End If
                End If

                ' AbleDispData derives the display grid from bfrAssumeGrid and all full answers;
                ' that grid is what gets output and stored.
                Dim bfrAbleDispData As AbleDispData = New AbleDispData(bfrAssumeGrid, uniqueAns)

                DataIO.sOutput(bfrAbleDispData.getDispGrid)

                If mnuEdit.Checked = True Then              '2008/7/31 追加
                    frmAble.sAbleDisp(bfrAbleDispData)
                    frmAble.TopMost = (常に手前ToolStripMenuItem.Checked)
                End If

                bfrStepGrids.Add(bfrAbleDispData.getDispGrid)          '2008/7/18
                bfrStepGrids.Add(bfrAbleDispData.getDispGrid)          '2008/7/18

                ' The answer state is reset here, and FinalChk clears the arrays again after this
                ' returns.
                uniqueAnsNum = 0
                severalAnsNum = 0
                uniqueAns = Nothing     '複数の解答を求めるプログラムが完成した時には最終行有効に
                severalAns = Nothing    '複数の解答を求めるプログラムが完成した時には最終行有効に

            End If
        Else
            ' Example: if gEndOverNum were 10, a level yielding 10 or more open branches stops the
            ' search instead of recursing.
            If gEndOverNum <= severalAnsNum Then
                '仮定解答回数gEndOverNumを超えた場合
                '解答が複数ある場合(解答が0かnを検索し尽くした段階)で終了
                TypeChanger.DispSolvLog(0, My.Resources.END_OVER, gEndOverNum)

                ' 旧とは※追加・追記
                ' 後述するネストによる処理はgEndOverNum回数に到達した場合、何も行われないので追加。
                ' もし重複解が発見されている状況では、上記に対応した処理で分岐する。
                DataIO.sOutput(bfrAssumeGrid)
                If mnuEdit.Checked = True Then              '2008/7/31 追加
                    frmAble.sAbleDisp(New AbleDispData(bfrAssumeGrid, bfrAssumeGrid))
                    frmAble.TopMost = (常に手前ToolStripMenuItem.Checked)
                End If
                If chkManyOutput.Checked = True Then
                    If MsgBox(TypeChanger.GetMsgStr(My.Resources.MSG_MANY_ANS), MsgBoxStyle.OkCancel Or MsgBoxStyle.Exclamation Or MsgBoxStyle.Question) = MsgBoxResult.Ok Then
                        If uniqueAnsNum <> 0 Then
                            ' Full answers are appended after the open branches before output. For
                            ' example, severalAnsNum = 3 and uniqueAnsNum = 2 give indexes 0 to 4,
                            ' with uniqueAns(0) and uniqueAns(1) at 3 and 4.
                            ReDim Preserve severalAns(uniqueAnsNum + severalAnsNum - 1)
                            For idx As Integer = 1 To uniqueAnsNum
                                severalAns(severalAnsNum + idx - 1) = uniqueAns(idx - 1)
                            Next
                        End If

                        DataIO.sSeveralAnsOutPut(severalAns, mainGrid)

                    Else
                        ' Cancelling returns without clearing the flash log at the end.
                        Exit Sub
                    End If
                End If
            Else
                ' Below the limit, the open branches become the input for the next level.
                AssumeSolv(severalAns)
            End If
        End If

        SetFlashLog("")               '2008/8/12 追加
    End Sub

    ''' <summary>
    ''' Locks the controls for data, rules, options, files and mnuEdit while a run is in progress,
    ''' and shows UITXT_ANALYZING in red on lblKaiseki; sEnableOn reverses this.
    ''' </summary>
    Private Sub sEnableOff()
        btnAllClear.Enabled = False
        btnClear.Enabled = False
        cboAblChk.Enabled = False
        btnDataIn1.Enabled = False
        btnDataIn2.Enabled = False
        btnDataIn3.Enabled = False
        btnDataIn4.Enabled = False
        btnDataIn5.Enabled = False
        btnDataOut1.Enabled = False
        btnDataOut2.Enabled = False
        btnDataOut3.Enabled = False
        btnDataOut4.Enabled = False
        btnDataOut5.Enabled = False
        chkB.Enabled = False
        chkC.Enabled = False
        chkD.Enabled = False
        chkZ.Enabled = False
        chkBlock.Enabled = False
        chkDiagonal.Enabled = False
        chkKnight.Enabled = False
        cboInPtn1to9.Enabled = False
        cboInPtn0Del.Enabled = False
        cboInPtnBS.Enabled = False
        cboInPtnSpace.Enabled = False
        chkMesAllClear.Enabled = False
        chkMesAss.Enabled = False
        chkMesSave.Enabled = False
        chkManyOutput.Enabled = False
        開くToolStripMenuItem.Enabled = False
        保存ToolStripMenuItem.Enabled = False

        'チェンジコントロールがあるので、ここでは削除

        mnuEdit.Enabled = False        '2008/7/31 追加

        lblKaiseki.Text = My.Resources.UITXT_ANALYZING
        lblKaiseki.ForeColor = Color.Red

    End Sub
    ''' <summary>
    ''' Unlocks the controls after a run. Each btnDataOut button is enabled only when the matching
    ''' backUpGrid slot holds a grid, and chkB, chkC and chkD stay disabled while chkZ is checked.
    ''' </summary>
    Private Sub sEnableOn()
        btnAllClear.Enabled = True
        btnClear.Enabled = True
        cboAblChk.Enabled = True
        btnDataIn1.Enabled = True
        btnDataIn2.Enabled = True
        btnDataIn3.Enabled = True
        btnDataIn4.Enabled = True
        btnDataIn5.Enabled = True
        If backUpGrid(0) Is Nothing = False Then btnDataOut1.Enabled = True
        If backUpGrid(1) Is Nothing = False Then btnDataOut2.Enabled = True
        If backUpGrid(2) Is Nothing = False Then btnDataOut3.Enabled = True
        If backUpGrid(3) Is Nothing = False Then btnDataOut4.Enabled = True
        If backUpGrid(4) Is Nothing = False Then btnDataOut5.Enabled = True
        chkZ.Enabled = True
        If chkZ.Checked = False Then
            chkB.Enabled = True
        End If
        If chkZ.Checked = False Then
            chkC.Enabled = True
        End If
        If chkZ.Checked = False Then
            chkD.Enabled = True
        End If

        chkBlock.Enabled = True
        chkDiagonal.Enabled = True
        chkKnight.Enabled = True
        cboInPtn1to9.Enabled = True
        cboInPtn0Del.Enabled = True
        cboInPtnBS.Enabled = True
        cboInPtnSpace.Enabled = True
        chkMesAllClear.Enabled = True
        chkMesAss.Enabled = True
        chkMesSave.Enabled = True
        chkManyOutput.Enabled = True
        開くToolStripMenuItem.Enabled = True
        保存ToolStripMenuItem.Enabled = True

        'チェンジコントロールでコントロールするので、ここでは削除

        mnuEdit.Enabled = True        '2008/7/31 追加

        lblKaiseki.Text = My.Resources.UITXT_ANALYZE
        lblKaiseki.ForeColor = Color.Black

    End Sub
    ''' <summary>
    ''' Loads a grid from a text file into mainGrid. The history is cleared and DataIO.sInput called
    ''' only when fOpenText returns True.
    ''' </summary>
    Private Sub 開くToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 開くToolStripMenuItem.Click
        Try
            '2008/7/16 Mainを設定後の呼び出しに変更 start --
            If DataIO.fOpenText(mainGrid) = True Then
                bfrStepGrids.Clear()
                bfrStepIdx = 0          '2008/7/21 追加

                DataIO.sInput(mainGrid)
            End If
        Catch ex As Exception
            DataIO.sOutPutLogLine(ex.Message, ex.StackTrace)
            DataIO.sOutPutLogGrid(mainGrid)
            DataIO.sErrManager()
        End Try
    End Sub

    Private Sub 保存ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 保存ToolStripMenuItem.Click
        Try
            ' Saves mainGrid as text through DataIO, logging errors the same way as the other
            ' handlers.
            DataIO.sSaveText(mainGrid)
        Catch ex As Exception
            DataIO.sOutPutLogLine(ex.Message, ex.StackTrace)
            DataIO.sOutPutLogGrid(mainGrid)
            DataIO.sErrManager()
        End Try
    End Sub

    Private Sub 終了ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 終了ToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Toggles the menu check and this form's TopMost together; frmAble copies this check into its
    ''' own TopMost each time it is shown.
    ''' </summary>
    Private Sub 常に手前ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 常に手前ToolStripMenuItem.Click
        Try
            常に手前ToolStripMenuItem.Checked = Not 常に手前ToolStripMenuItem.Checked
            TopMost = Not (TopMost)
        Catch ex As Exception
            DataIO.sOutPutLogLine(ex.Message, ex.StackTrace)
            DataIO.sOutPutLogGrid(mainGrid)
            DataIO.sErrManager()
        End Try
    End Sub

End Class
