' Handles the main form's menu, button, log-grid and combo-box events for the puzzle grid. Five
' snapshot slots in backUpGrid pair each btnDataInN with btnDataOutN. bfrStepGrids holds a history
' of grids that btnBfrAft and dgvResultLog walk through. bfrStepIdx counts back from the newest
' entry, so the grid shown is bfrStepGrids(Count - bfrStepIdx - 1), and when mnuEdit is checked
' that step is also passed to frmAble together with the step before it. btnCancel stops timeA and
' empties the history, cboAblChk highlights the cells that allow a chosen number from 1 to 9, and
' every Try block sends its exception to DataIO logging and then DataIO.sErrManager.
Imports Dokuseki.Grid
Imports Dokuseki.Cell
Imports Dokuseki.Block
Imports System.Threading

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Members take implicit values from 0 upward in declared order: ABLE_SCOPE is 0, NUM_FULLHOUSE
    ''' 1, NUM_BLOCKEN2 to NUM_BLOCKEN9 are 2 to 9, NUM_LETME2 to NUM_LETME8 are 10 to 16, and
    ''' ABLE_END is 31. Inserting or reordering a member shifts every later value.
    ''' </summary>
    Public Enum SOLV_ORDER
        ABLE_SCOPE      '解答可能値スコープ
        NUM_FULLHOUSE
        NUM_BLOCKEN2
        NUM_BLOCKEN3
        NUM_BLOCKEN4
        NUM_BLOCKEN5
        NUM_BLOCKEN6
        NUM_BLOCKEN7
        NUM_BLOCKEN8
        NUM_BLOCKEN9
        NUM_LETME2 'ユーザー指定により２
        NUM_LETME3
        NUM_LETME4
        NUM_LETME5
        NUM_LETME6
        NUM_LETME7
        NUM_LETME8
        NUM_MASUMI
        ABLE_CANDIDATES_2B '2部屋確定
        ABLE_CANDIDATES_2L '2ライン確定
        ABLE_CANDIDATES_3B '3部屋確定
        ABLE_CANDIDATES_3L '3ライン確定
        ABLE_SUBSET_2N '2ペア(のセル)
        ABLE_SUBSET_2H '2ペア(の値)
        ABLE_SUBSET_3N '3組(のセル)
        ABLE_SUBSET_3H '3組(の値)
        ABLE_SUBSET_4N '4組(のセル)
        ABLE_SUBSET_4H '4組(の値)
        ABLE_FISH_2 '2線魚
        ABLE_FISH_3 '3線魚
        ABLE_FISH_4 '4線魚
        ''' <summary>
        ''' Being last, ABLE_END's value 31 equals the number of members declared before it.
        ''' </summary>
        ABLE_END
    End Enum
    Public Delegate Sub SetFocusDelegate()

#Region "メニュー処理"
    Private Sub バージョン情報ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles バージョン情報ToolStripMenuItem.Click
        Try
            MsgBox(My.Resources.VER_SYSNAME & "  " & My.Resources.VER_VEASION & vbCr & vbCr & _
                   My.Resources.VER_COPYRIGHT)
        Catch ex As Exception
            ' On failure the message and stack trace are logged first, then the current mainGrid,
            ' and DataIO.sErrManager runs last. The other handlers repeat this order, some without
            ' the grid dump.
            DataIO.sOutPutLogLine(ex.Message, ex.StackTrace)
            DataIO.sOutPutLogGrid(mainGrid)
            DataIO.sErrManager()
        End Try
    End Sub

    ''' <summary>
    ''' Only flips the check mark; the step navigation handlers read mnuEdit.Checked to decide
    ''' whether frmAble is refreshed.
    ''' </summary>
    Private Sub mnuEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEdit.Click
        mnuEdit.Checked = Not mnuEdit.Checked
    End Sub
    Private Sub mnuGobi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuGobi.Click
        Try
            ' Show opens frmGobi modeless, so the main form stays usable while it is open.
            frmGobi.Show()
        Catch ex As Exception
            DataIO.sOutPutLogLine(ex.Message, ex.StackTrace)
            DataIO.sOutPutLogGrid(mainGrid)
            DataIO.sErrManager()
        End Try
    End Sub
    Private Sub mnuHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelp.Click
        Try
            ' Process.Start hands the resource string to the shell, which opens it with its
            ' default handler.
            Process.Start(My.Resources.HELP_URL)
        Catch ex As Exception
            DataIO.sOutPutLogLine(ex.Message, ex.StackTrace)
            DataIO.sOutPutLogGrid(mainGrid)
            DataIO.sErrManager()
        End Try
    End Sub

    Private Sub mnuRightClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRightClose.Click
        Try

        Catch ex As Exception
            DataIO.sOutPutLogLine(ex.Message, ex.StackTrace)
            DataIO.sErrManager()
        End Try

    End Sub
    ''' <summary>
    ''' Only flips the check mark; nothing in this file reads it.
    ''' </summary>
    Private Sub mnuLogDtl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLogDtl.Click
        mnuLogDtl.Checked = Not mnuLogDtl.Checked
    End Sub
#End Region

#Region "ボタン処理"
    Private Sub btnDataIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDataIn1.Click, btnDataIn2.Click, btnDataIn3.Click, btnDataIn5.Click, btnDataIn4.Click
        Dim btnTmp As Button
        Dim idx As Integer
        Try
            ' The confirmation appears only when chkMesSave is checked; choosing Cancel leaves the
            ' slot and its Out button untouched.
            If chkMesSave.Checked Then
                If MsgBox(TypeChanger.GetMsgStr(My.Resources.MSG_MEMORY), MsgBoxStyle.OkCancel Or MsgBoxStyle.Question) = MsgBoxResult.Cancel Then
                    Exit Sub
                End If
            End If
            ' sender.name is resolved by late binding, and the placeholder Button is replaced in
            ' the Select Case. Each handled sender maps to its own Out button and a slot from 0 to
            ' 4; for example, btnDataIn3 gives btnDataOut3 and slot 2.
            btnTmp = New Button
            Select Case sender.name
                Case "btnDataIn1"
                    btnTmp = btnDataOut1
                    idx = 0
                Case "btnDataIn2"
                    btnTmp = btnDataOut2
                    idx = 1
                Case "btnDataIn3"
                    btnTmp = btnDataOut3
                    idx = 2
                Case "btnDataIn4"
                    btnTmp = btnDataOut4
                    idx = 3
                Case "btnDataIn5"
                    btnTmp = btnDataOut5
                    idx = 4
            End Select
            ' DataIO.sInput runs on mainGrid before the snapshot is taken, so the slot holds
            ' mainGrid as it stands after that call.
            DataIO.sInput(mainGrid)
            btnTmp.Enabled = True
            ' Yellow marks the Out button of a slot that has been filled.
            btnTmp.BackColor = Color.Yellow
            ' A new Grid built from mainGrid is stored, not the mainGrid reference itself.
            backUpGrid(idx) = New Grid(mainGrid)
        Catch ex As Exception
            DataIO.sOutPutLogLine(ex.Message, ex.StackTrace)
            DataIO.sOutPutLogGrid(mainGrid)
            DataIO.sErrManager()
        End Try
    End Sub
    Private Sub btnDataOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDataOut1.Click, btnDataOut3.Click, btnDataOut2.Click, btnDataOut5.Click, btnDataOut4.Click
        Dim idx As Integer
        Try
            Select Case sender.name
                Case "btnDataOut1"
                    idx = 0
                Case "btnDataOut2"
                    idx = 1
                Case "btnDataOut3"
                    idx = 2
                Case "btnDataOut4"
                    idx = 3
                Case "btnDataOut5"
                    idx = 4
            End Select

            ' A slot never filled by its In button is Nothing, so the click does nothing.
            If backUpGrid(idx) Is Nothing Then
                Exit Sub
            End If

            DataIO.sOutput(backUpGrid(idx))
            ' mainGrid becomes a new Grid built from the slot, so later edits work on a different
            ' object from the one stored and the slot can be restored again.
            mainGrid = New Grid(backUpGrid(idx))

        Catch ex As Exception
            DataIO.sOutPutLogLine(ex.Message, ex.StackTrace)
            DataIO.sOutPutLogGrid(mainGrid)
            DataIO.sErrManager()
        End Try
    End Sub
    Private Sub chkZ_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkZ.CheckedChanged
        Try
            ' The three states are saved before the boxes are forced on and locked, so unchecking
            ' chkZ can put back what the user had and unlock them.
            If chkZ.Checked = True Then
                Me.chkBState = Me.chkB.Checked
                Me.chkCState = Me.chkC.Checked
                Me.chkDState = Me.chkD.Checked
                Me.chkB.Checked = True
                Me.chkC.Checked = True
                Me.chkD.Checked = True
                Me.chkB.Enabled = False
                Me.chkC.Enabled = False
                Me.chkD.Enabled = False
            Else
                Me.chkB.Checked = Me.chkBState
                Me.chkC.Checked = Me.chkCState
                Me.chkD.Checked = Me.chkDState
                Me.chkB.Enabled = True
                Me.chkC.Enabled = True
                Me.chkD.Enabled = True
            End If
        Catch ex As Exception
            DataIO.sOutPutLogLine(ex.Message, ex.StackTrace)
            DataIO.sErrManager()
        End Try
    End Sub

    Private Sub btnBfrAft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBfrAft.Click
        Try
            If bfrStepGrids.Count = 0 Then
                Exit Sub
            ElseIf bfrStepIdx >= bfrStepGrids.Count - 2 Then
                Exit Sub
            End If

            bfrStepIdx += 1

            ' Example with Count 5: bfrStepIdx goes from 0 to 1, index 3 is shown and compared
            ' with index 2. At bfrStepIdx 3, index 1 is shown against index 0, and further clicks
            ' exit at the guard.
            DataIO.sOutput(bfrStepGrids(bfrStepGrids.Count - bfrStepIdx - 1))
            If mnuEdit.Checked Then
                frmAble.sAbleDisp(New AbleDispData(bfrStepGrids(bfrStepGrids.Count - bfrStepIdx - 1), bfrStepGrids(bfrStepGrids.Count - bfrStepIdx - 2)))
                ' Keeps frmAble's TopMost in line with the always-on-top menu item each time it is
                ' refreshed.
                frmAble.TopMost = Me.常に手前ToolStripMenuItem.Checked

            End If
        Catch ex As Exception
            DataIO.sOutPutLogLine(ex.Message, ex.StackTrace)
            DataIO.sErrManager()
        End Try
    End Sub


    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Try
            ' Stops timeA, re-enables controls through sEnableOn, drops the solver's working grids
            ' and answer fields, and clears isCal.
            Me.timeA.Enabled = False
            sEnableOn()
            Me.subGrid = Nothing
            Me.diff = Nothing
            Me.uniqueAns = Nothing
            Me.severalAns = Nothing
            Me.bfrAssumeGrid = Nothing
            isCal = False
            ' With the history empty and bfrStepIdx at 0, btnBfrAft exits at once and result-log
            ' clicks fail the idx < Count check.
            Me.bfrStepGrids.Clear()
            bfrStepIdx = 0

            frmAble.Close()
        Catch ex As Exception
            DataIO.sOutPutLogLine(ex.Message, ex.StackTrace)
            DataIO.sErrManager()
        End Try
    End Sub
    ''' <summary>
    ''' Refresh repaints the text box right away instead of waiting for the message loop, so the
    ''' message appears even during long work on the UI thread.
    ''' </summary>
    Private Sub SetFlashLog(ByVal mes As String)
        Me.txtFlashLog.Text = mes
        Me.txtFlashLog.Refresh()
    End Sub
    Private Sub dgvResultLog_CellMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvResultLog.CellMouseClick
        Try
            ' Column 2 of the clicked row holds the step's index into bfrStepGrids.
            Dim idx As Integer = Me.dgvResultLog.Rows(e.RowIndex).Cells.Item(2).Value
            ' idx must be above 0 so that step idx - 1 exists for frmAble. bfrStepIdx is set so
            ' that Count - bfrStepIdx - 1 equals idx; for example, Count 10 and idx 4 give
            ' bfrStepIdx 5, and a later btnBfrAft click then shows index 3.
            If idx > 0 AndAlso idx < Me.bfrStepGrids.Count Then
                bfrStepIdx = bfrStepGrids.Count - idx - 1
                '該当リストに対象のグリッドを＜表示＞する
                Dim ablNum As Long = TypeChanger.fVntToInt(Me.cboAblChk.Text)
                ' Only 1 to 9 repaints; otherwise the step's colors stay as they were. Cells whose
                ' getAble(ablNum) is true get the "黄" color and the rest are cleared, and this
                ' happens before the grid is output so the highlight shows with it.
                If ablNum >= 1 AndAlso ablNum <= 9 Then
                    For x As Integer = 0 To 8
                        For y As Integer = 0 To 8
                            If Me.bfrStepGrids(idx).getCell(x, y).getAble(ablNum) Then
                                Me.bfrStepGrids(idx).getCell(x, y).getCellStyle.setBackColor("黄")
                            Else
                                Me.bfrStepGrids(idx).getCell(x, y).getCellStyle.setBackColor("")
                            End If
                        Next
                    Next
                End If
                DataIO.sOutput(bfrStepGrids.Item(idx))
                If mnuEdit.Checked Then
                    frmAble.sAbleDisp(New AbleDispData(bfrStepGrids.Item(idx), bfrStepGrids.Item(idx - 1)))
                    frmAble.TopMost = Me.常に手前ToolStripMenuItem.Checked
                End If
            End If

        Catch ex As Exception
            DataIO.sOutPutLogLine(ex.Message, ex.StackTrace)
            DataIO.sErrManager()
        End Try
    End Sub
#End Region

    Private Sub Excel貼り付け用出力ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Excel貼り付け用出力ToolStripMenuItem.Click
        Try
            ' Passes both mainGrid and the result log grid to DataIO.sOutputForPaste.
            DataIO.sOutputForPaste(Me.mainGrid, Me.dgvResultLog)
        Catch ex As Exception
            DataIO.sOutPutLogLine(ex.Message, ex.StackTrace)
            DataIO.sOutPutLogGrid(Me.mainGrid)
            DataIO.sErrManager()
        End Try

    End Sub

    Private Sub cboAblChk_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAblChk.SelectedIndexChanged
        Dim ablNum As Long = TypeChanger.fVntToInt(Me.cboAblChk.Text)
        ' A value of 0 clears highlights on mainGrid only; grids in the step history keep their
        ' colors.
        If ablNum = 0 Then
            For x As Integer = 0 To 8
                For y As Integer = 0 To 8
                    Me.mainGrid.getCell(x, y).getCellStyle.setBackColor("")
                Next
            Next
        Else
            ' When the history is non-empty and bfrStepIdx is above 0, the step currently viewed
            ' through the shared index formula is painted; in every other case mainGrid is
            ' painted.
            If Me.bfrStepGrids.Count > 0 AndAlso Me.bfrStepIdx > 0 Then
                '該当リストに対象のグリッドを＜表示＞する
                If ablNum >= 1 AndAlso ablNum <= 9 Then
                    For x As Integer = 0 To 8
                        For y As Integer = 0 To 8
                            If Me.bfrStepGrids(Me.bfrStepGrids.Count - Me.bfrStepIdx - 1).getCell(x, y).getAble(ablNum) Then
                                Me.bfrStepGrids(Me.bfrStepGrids.Count - Me.bfrStepIdx - 1).getCell(x, y).getCellStyle.setBackColor("黄")
                            Else
                                Me.bfrStepGrids(Me.bfrStepGrids.Count - Me.bfrStepIdx - 1).getCell(x, y).getCellStyle.setBackColor("")
                            End If
                        Next
                    Next
                End If
            Else
                'メイングリッドの色を変える
                If ablNum >= 1 AndAlso ablNum <= 9 Then
                    For x As Integer = 0 To 8
                        For y As Integer = 0 To 8
                            If Me.mainGrid.getCell(x, y).getAble(ablNum) Then
                                Me.mainGrid.getCell(x, y).getCellStyle.setBackColor("黄")
                            Else
                                Me.mainGrid.getCell(x, y).getCellStyle.setBackColor("")
                            End If
                        Next
                    Next
                End If
            End If
        End If

    End Sub
End Class
