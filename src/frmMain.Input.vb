' Keyboard entry and focus movement for a 9×9 grid of text boxes on the main form, plus the load,
' close and clear handlers around it. On load the form builds mainGrid and places each cell's text
' box in MainPanel at its column and row. KeyDown finds the focused cell by scanning the grid,
' then clears or marks it through setDrop and may move focus. Digits, 0/Delete, Backspace and
' Space each follow a pattern chosen in a combo box, and focus moves with queued Tab or Shift+Tab
' keystrokes. Arrow keys store the key in arrowKey and start a thread that marshals SetFocus back
' onto the UI thread. Every handler except worker logs failures through sOutPutLogLine and
' sErrManager.
Imports System.ComponentModel
Imports System.Threading

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>フォームロード時処理</summary>
    Private Sub frmMain_Load(ByVal sender As System.Object, _
                             ByVal e As System.EventArgs) _
                             Handles MyBase.Load
        ' If any setup step throws, the error is logged and Me.Close is called. That raises the
        ' Closing handler below, so the user is still asked to confirm, and pressing Cancel leaves
        ' a half-initialised form open.
        Try
            'データボタンの設定
            btnDataOut1.Enabled = False
            btnDataOut2.Enabled = False
            btnDataOut3.Enabled = False
            btnDataOut4.Enabled = False
            btnDataOut5.Enabled = False

            'コンボボックスの値を設定
            Me.cboInPtn1to9.SelectedIndex = 0
            ' These indices select the KeyDown patterns. Index 0 of cboInPtn1to9 moves focus
            ' forward after a digit. Index 0 of the 0/Delete and Space combos clears the cell and
            ' tabs forward. Backspace starts at index 2, which clears the cell and steps back with
            ' Shift+Tab.
            Me.cboInPtn0Del.SelectedIndex = 0
            Me.cboInPtnBS.SelectedIndex = 2
            Me.cboInPtnSpace.SelectedIndex = 0

            'エラーログファイルのパスを設定
            Call setErrLogAddress()

            'マスタデータの作成
            mainGrid = New Grid
            ' The three-argument Add places each text box at column cX and row cY, so grid
            ' coordinates match the layout. getCell takes the column first. Cells are added row by
            ' row, the same order the KeyDown loops scan.
            For cY As Integer = 0 To 8
                For cX As Integer = 0 To 8
                    '【変更】2013/08/19
                    MainPanel.Controls.Add(mainGrid.getCell(cX, cY).getCellStyle().getTextBox(), cX, cY)
                    '【変更】2013/08/19
                Next
            Next

            '値の更新
            Call chkZ_CheckedChanged(Nothing, Nothing)

        Catch ex As Exception
            Call sOutPutLogLine(ex.Message, ex.StackTrace)
            Call sErrManager()
            Me.Close()
        End Try
    End Sub

    ''' <summary>フォームクロージング時処理</summary>
    Private Sub MyBase_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.Closing
        Try
            ' Any answer other than OK cancels the close. If showing the message throws, e.Cancel
            ' stays False and the form closes.
            If (MsgBox(GetMsgStr(My.Resources.MSG_END_PG), MsgBoxStyle.OkCancel Or MsgBoxStyle.Information) <> MsgBoxResult.Ok) Then
                e.Cancel = True
            End If
        Catch ex As Exception
            Call sOutPutLogLine(ex.Message, ex.StackTrace)
            Call sErrManager()
        End Try
    End Sub

    ''' <summary>[KEYPRESS]キー入力時</summary>
    Private Sub frmMain_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Try
            ' Only the characters 1 to 9 and lowercase x and o are let through to the focused text
            ' box. Everything else is swallowed, including '0', space, Backspace's character and
            ' uppercase X.
            If Not (e.KeyChar Like "[1-9]" Or e.KeyChar = "x" Or e.KeyChar = "o") Then
                e.Handled = True
            End If

        Catch ex As Exception
            Call sOutPutLogLine(ex.Message, ex.StackTrace)
            Call sErrManager()
        End Try
    End Sub

    ''' <summary>[KEYDOWN]キー入力時</summary>
    Private Sub frmMain_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try

            ' Top-row and numpad digits are treated alike. KeyDown fires before the typed
            ' character is inserted, so clearing the text here leaves the cell holding just the
            ' new digit.
            If ((e.KeyCode >= Windows.Forms.Keys.D1 AndAlso
                    e.KeyCode <= Windows.Forms.Keys.D9) OrElse
                (e.KeyCode >= Windows.Forms.Keys.NumPad1 AndAlso
                    e.KeyCode <= Windows.Forms.Keys.NumPad9)) Then
                '[１～９]キー押下時

                '入力確定入力パターンにより入力及びフォーカス移動
                For cY As Integer = 0 To 8
                    For cX As Integer = 0 To 8
                        Dim cell As Cell = mainGrid.getCell(cX, cY)
                        If (cell.getCellStyle().getTextBox().Focused) Then
                            ' A cell whose text starts with x or o keeps its text, and focus stays
                            ' put. The digit is then added to the existing mark rather than
                            ' replacing it. setDrop receives the text as it was before this key.
                            ' The AndAlso guard keeps Substring from running on an empty string.
                            If (cell.getCellStyle().getTextBox().Text <> String.Empty) AndAlso
                                ((cell.getCellStyle().getTextBox().Text.Substring(0, 1) = "x") OrElse
                                (cell.getCellStyle().getTextBox().Text.Substring(0, 1) = "o")) Then
                                cell.setDrop(False, cell.getCellStyle().getTextBox().Text)
                            Else
                                'テキスト設定
                                cell.getCellStyle().getTextBox().Text = String.Empty
                                cell.setDrop(True, "")

                                ' Only index 0 moves focus after a digit. At the last cell (8,8),
                                ' focus jumps straight to (0,0) instead of sending Tab, so entry
                                ' wraps around the grid.
                                If (cboInPtn1to9.SelectedIndex = 0) Then
                                    'フォーカス移動が有効な場合
                                    If (cX = 8) AndAlso (cY = 8) Then
                                        mainGrid.getCell(0, 0).getCellStyle().getTextBox().Focus()
                                    Else
                                        ' SendKeys.Send only queues the Tab, so focus changes
                                        ' after this handler returns.
                                        SendKeys.Send("{tab}")
                                    End If
                                End If

                                ' Stops scanning once the single focused cell has been handled.
                                Exit Sub
                            End If
                        End If
                        ' Only drops the local reference; the grid cell is untouched.
                        cell = Nothing
                    Next
                Next


            ElseIf ((e.KeyCode = Windows.Forms.Keys.D0) OrElse
                    (e.KeyCode = Windows.Forms.Keys.NumPad0) OrElse
                    (e.KeyCode = Windows.Forms.Keys.Delete)) Then
                '[０]or[DEL]キー押下時
                e.Handled = True

                '入力確定入力パターンにより入力及びフォーカス移動
                For cY As Integer = 0 To 8
                    For cX As Integer = 0 To 8
                        Dim cell As Cell = mainGrid.getCell(cX, cY)
                        If (cell.getCellStyle().getTextBox().Focused) Then
                            ' Five patterns follow, shared with Backspace and Space. Index 0
                            ' clears and tabs forward, 1 clears only, 2 clears and steps back, 3
                            ' steps back and clears the previous cell, and 4 moves forward without
                            ' clearing. The same corner wrap between (8,8) and (0,0) applies.
                            If (cboInPtn0Del.SelectedIndex = 0) Then
                                cell.getCellStyle().getTextBox().Text = String.Empty
                                cell.setDrop(False, "")

                                If (cX = 8) AndAlso (cY = 8) Then
                                    mainGrid.getCell(0, 0).getCellStyle().getTextBox().Focus()
                                Else
                                    SendKeys.Send("{tab}")
                                End If

                            ElseIf (cboInPtn0Del.SelectedIndex = 1) Then
                                cell.getCellStyle().getTextBox().Text = String.Empty
                                cell.setDrop(False, "")

                            ElseIf (cboInPtn0Del.SelectedIndex = 2) Then
                                cell.getCellStyle().getTextBox().Text = String.Empty
                                cell.setDrop(False, "")

                                If (cX = 0) AndAlso (cY = 0) Then
                                    mainGrid.getCell(8, 8).getCellStyle().getTextBox().Focus()
                                Else
                                    SendKeys.Send("+({tab})")
                                End If

                            ElseIf (cboInPtn0Del.SelectedIndex = 3) Then
                                ' Pattern 3 acts like a backspace in row-major order: the focused
                                ' cell stays intact and the one before it is cleared. At column 0
                                ' that is the last cell of the row above; for example, focus at
                                ' (0,3) clears (8,2). At (0,0) it wraps to (8,8). The clear runs
                                ' before the queued Shift+Tab takes effect.
                                If (cX = 0) AndAlso (cY = 0) Then
                                    mainGrid.getCell(8, 8).getCellStyle().getTextBox().Focus()
                                    mainGrid.getCell(8, 8).getCellStyle().getTextBox().Text = String.Empty
                                    mainGrid.getCell(8, 8).setDrop(False, "")
                                ElseIf (cX = 0) Then
                                    SendKeys.Send("+({tab})")
                                    mainGrid.getCell(8, cY - 1).getCellStyle().getTextBox().Text = String.Empty
                                    mainGrid.getCell(8, cY - 1).setDrop(False, "")
                                Else
                                    SendKeys.Send("+({tab})")
                                    mainGrid.getCell(cX - 1, cY).getCellStyle().getTextBox().Text = String.Empty
                                    mainGrid.getCell(cX - 1, cY).setDrop(False, "")
                                End If

                            ElseIf (cboInPtn0Del.SelectedIndex = 4) Then
                                'フォーカス移動が有効な場合
                                If (cX = 8) AndAlso (cY = 8) Then
                                    mainGrid.getCell(0, 0).getCellStyle().getTextBox().Focus()
                                Else
                                    SendKeys.Send("{tab}")
                                End If

                            End If
                            ' Exits after any pattern. An index outside 0 to 4 matches no branch
                            ' and leaves the cell as it was.
                            Exit Sub
                        End If
                        cell = Nothing
                    Next
                Next


            ElseIf (e.KeyCode = Windows.Forms.Keys.Back) Then
                'Back Spaceキー押下時

                '入力確定入力パターンにより入力及びフォーカス移動
                For cY As Integer = 0 To 8
                    For cX As Integer = 0 To 8
                        Dim cell As Cell = mainGrid.getCell(cX, cY)
                        If (cell.getCellStyle().getTextBox().Focused) Then
                            ' Same five patterns as 0/Delete, chosen by cboInPtnBS. Load sets it
                            ' to index 2, clear and step back.
                            If (cboInPtnBS.SelectedIndex = 0) Then
                                cell.getCellStyle().getTextBox().Text = String.Empty
                                cell.setDrop(False, "")

                                If (cX = 8) AndAlso (cY = 8) Then
                                    mainGrid.getCell(0, 0).getCellStyle().getTextBox().Focus()
                                Else
                                    SendKeys.Send("{tab}")
                                End If

                            ElseIf (cboInPtnBS.SelectedIndex = 1) Then
                                cell.getCellStyle().getTextBox().Text = String.Empty
                                cell.setDrop(False, "")

                            ElseIf (cboInPtnBS.SelectedIndex = 2) Then
                                cell.getCellStyle().getTextBox().Text = String.Empty
                                cell.setDrop(False, "")

                                If (cX = 0) AndAlso (cY = 0) Then
                                    mainGrid.getCell(8, 8).getCellStyle().getTextBox().Focus()
                                Else
                                    SendKeys.Send("+({tab})")
                                End If

                            ElseIf (cboInPtnBS.SelectedIndex = 3) Then
                                If (cX = 0) AndAlso (cY = 0) Then
                                    mainGrid.getCell(8, 8).getCellStyle().getTextBox().Focus()
                                    mainGrid.getCell(8, 8).getCellStyle().getTextBox().Text = String.Empty
                                    mainGrid.getCell(8, 8).setDrop(False, "")
                                ElseIf (cX = 0) Then
                                    SendKeys.Send("+({tab})")
                                    mainGrid.getCell(8, cY - 1).getCellStyle().getTextBox().Text = String.Empty
                                    mainGrid.getCell(8, cY - 1).setDrop(False, "")
                                Else
                                    SendKeys.Send("+({tab})")
                                    mainGrid.getCell(cX - 1, cY).getCellStyle().getTextBox().Text = String.Empty
                                    mainGrid.getCell(cX - 1, cY).setDrop(False, "")
                                End If

                            ElseIf (cboInPtnBS.SelectedIndex = 4) Then
                                'フォーカス移動が有効な場合
                                If (cX = 8) AndAlso (cY = 8) Then
                                    mainGrid.getCell(0, 0).getCellStyle().getTextBox().Focus()
                                Else
                                    SendKeys.Send("{tab}")
                                End If

                            End If
                            Exit Sub
                        End If
                        cell = Nothing
                    Next
                Next


            ElseIf (e.KeyCode = Windows.Forms.Keys.Space) Then
                'スペースキー押下時

                '入力確定入力パターンにより入力及びフォーカス移動
                For cY As Integer = 0 To 8
                    For cX As Integer = 0 To 8
                        Dim cell As Cell = mainGrid.getCell(cX, cY)
                        If (cell.getCellStyle().getTextBox().Focused) Then
                            ' Same five patterns again, chosen by cboInPtnSpace, which starts at
                            ' index 0, clear and tab forward.
                            If (cboInPtnSpace.SelectedIndex = 0) Then
                                cell.getCellStyle().getTextBox().Text = String.Empty
                                cell.setDrop(False, "")

                                If (cX = 8) AndAlso (cY = 8) Then
                                    mainGrid.getCell(0, 0).getCellStyle().getTextBox().Focus()
                                Else
                                    SendKeys.Send("{tab}")
                                End If

                            ElseIf (cboInPtnSpace.SelectedIndex = 1) Then
                                cell.getCellStyle().getTextBox().Text = String.Empty
                                cell.setDrop(False, "")

                            ElseIf (cboInPtnSpace.SelectedIndex = 2) Then
                                cell.getCellStyle().getTextBox().Text = String.Empty
                                cell.setDrop(False, "")

                                If (cX = 0) AndAlso (cY = 0) Then
                                    mainGrid.getCell(8, 8).getCellStyle().getTextBox().Focus()
                                Else
                                    SendKeys.Send("+({tab})")
                                End If

                            ElseIf (cboInPtnSpace.SelectedIndex = 3) Then
                                If (cX = 0) AndAlso (cY = 0) Then
                                    mainGrid.getCell(8, 8).getCellStyle().getTextBox().Focus()
                                    mainGrid.getCell(8, 8).getCellStyle().getTextBox().Text = String.Empty
                                    mainGrid.getCell(8, 8).setDrop(False, "")
                                ElseIf (cX = 0) Then
                                    SendKeys.Send("+({tab})")
                                    mainGrid.getCell(8, cY - 1).getCellStyle().getTextBox().Text = String.Empty
                                    mainGrid.getCell(8, cY - 1).setDrop(False, "")
                                Else
                                    SendKeys.Send("+({tab})")
                                    mainGrid.getCell(cX - 1, cY).getCellStyle().getTextBox().Text = String.Empty
                                    mainGrid.getCell(cX - 1, cY).setDrop(False, "")
                                End If

                            ElseIf (cboInPtnSpace.SelectedIndex = 4) Then
                                'フォーカス移動が有効な場合
                                If (cX = 8) AndAlso (cY = 8) Then
                                    mainGrid.getCell(0, 0).getCellStyle().getTextBox().Focus()
                                Else
                                    SendKeys.Send("{tab}")
                                End If

                            End If
                            Exit Sub
                        End If
                        cell = Nothing
                    Next
                Next


            ElseIf ((e.KeyCode = Windows.Forms.Keys.Up) OrElse
                    (e.KeyCode = Windows.Forms.Keys.Down) OrElse
                    (e.KeyCode = Windows.Forms.Keys.Right) OrElse
                    (e.KeyCode = Windows.Forms.Keys.Left)) Then
                '↑　or　↓　or　→　or　←キー押下時
                arrowKey = e.KeyCode
                ' The key goes into the shared arrowKey field because worker takes no arguments.
                ' The thread at once Invokes back onto the UI thread. That thread is busy in this
                ' handler, so the focus move runs only after KeyDown returns. With rapid presses,
                ' SetFocus reads whatever arrowKey holds at that moment.
                Dim th As New Thread(New ThreadStart(AddressOf worker))
                th.Start()

            ElseIf (e.KeyCode = Windows.Forms.Keys.X) Then
                'x キー押下時
                For cX As Integer = 0 To 8
                    For cY As Integer = 0 To 8
                        Dim cell As Cell = mainGrid.getCell(cX, cY)
                        If (cell.getCellStyle().getTextBox().Focused) Then
                            cell.getCellStyle().getTextBox().Text = String.Empty
                            cell.setDrop(False, "x")
                        End If
                        cell = Nothing
                    Next
                Next

            ElseIf (e.KeyCode = Windows.Forms.Keys.O) Then
                'o キー押下時
                For cX As Integer = 0 To 8
                    ' Same as the x branch, marking the focused cell with "o".
                    For cY As Integer = 0 To 8
                        Dim cell As Cell = mainGrid.getCell(cX, cY)
                        If (cell.getCellStyle().getTextBox().Focused) Then
                            cell.getCellStyle().getTextBox().Text = String.Empty
                            cell.setDrop(False, "o")
                        End If
                        cell = Nothing
                    Next
                Next
            Else
                ' Any other key, such as a letter or Enter, is marked handled and has no effect
                ' here.
                e.Handled = True
                Exit Sub
            End If
            Exit Sub
        Catch ex As Exception
            Call sOutPutLogLine(ex.Message, ex.StackTrace)
            ' Besides the message, the current grid contents are written to the log for diagnosis.
            Call sOutPutLogGrid(mainGrid)
            Call sErrManager()
        End Try
    End Sub

    ''' <summary>[KEYDOWN]方向キー押下時処理(別スレッド)</summary>
    Public Sub worker()
        ' Runs on the background thread started from KeyDown. Controls may only be touched from
        ' the thread that created them, so Invoke runs SetFocus on the UI thread and blocks this
        ' thread until it returns.
        Me.Invoke(New SetFocusDelegate(AddressOf SetFocus))
    End Sub

    ''' <summary>[↑→↓←]キー押下時フォーカス制御</summary>
    Public Sub SetFocus()
        Try

            '入力確定入力パターンにより入力及びフォーカス移動
            For cY As Integer = 0 To 8
                For cX As Integer = 0 To 8
                    ' Scans row by row for the text box that currently has focus. Only one can, so
                    ' the first match decides the move.
                    Dim tb As TextBox = mainGrid.getCell(cX, cY).getCellStyle().getTextBox()
                    If (tb.Focused) Then

                        ' Arrow moves wrap within the same column or row, unlike Tab, which goes
                        ' on to the next row.
                        If (arrowKey = Windows.Forms.Keys.Up) Then
                            '↑キー
                            If (cY = 0) Then
                                ' Focus is set directly with Focus() rather than SendKeys. Up from
                                ' the top row goes to the bottom of the same column; for example,
                                ' (4,0) goes to (4,8).
                                mainGrid.getCell(cX, 8).getCellStyle().getTextBox().Focus()
                            Else
                                mainGrid.getCell(cX, cY - 1).getCellStyle().getTextBox().Focus()
                            End If

                        ElseIf (arrowKey = Windows.Forms.Keys.Down) Then
                            '↓キー
                            If (cY = 8) Then
                                ' Down from the bottom row returns to row 0 of the same column.
                                mainGrid.getCell(cX, 0).getCellStyle().getTextBox().Focus()
                            Else
                                mainGrid.getCell(cX, cY + 1).getCellStyle().getTextBox().Focus()
                            End If

                        ElseIf (arrowKey = Windows.Forms.Keys.Right) Then
                            '→キー
                            If (cX = 8) Then
                                ' Right from the last column returns to column 0 of the same row;
                                ' for example, (8,2) goes to (0,2), not to (0,3) as Tab would.
                                mainGrid.getCell(0, cY).getCellStyle().getTextBox().Focus()
                            Else
                                mainGrid.getCell(cX + 1, cY).getCellStyle().getTextBox().Focus()
                            End If

                        ElseIf (arrowKey = Windows.Forms.Keys.Left) Then
                            '←キー
                            If (cX = 0) Then
                                mainGrid.getCell(8, cY).getCellStyle().getTextBox().Focus()
                            Else
                                mainGrid.getCell(cX - 1, cY).getCellStyle().getTextBox().Focus()
                            End If

                        End If
                        ' Leaves as soon as the focused cell has been moved from, so the newly
                        ' focused box is not processed again in the same scan.
                        Exit Sub
                    End If
                    tb = Nothing
                Next
            Next
        Catch ex As Exception
            Call sOutPutLogLine(ex.Message, ex.StackTrace)
            Call sOutPutLogGrid(mainGrid)
            Call sErrManager()
        End Try
    End Sub

    ''' <summary>全クリアボタン押下時処理</summary>
    Private Sub btnAllClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAllClear.Click
        ' The confirmation is asked only while chkMesAllClear is checked. Otherwise the grid is
        ' wiped at once, and Cancel aborts the whole clear.
        Try
            '確認メッセージ表示
            If (chkMesAllClear.Checked = True) AndAlso
                (MsgBox(GetMsgStr(My.Resources.MSG_ALL_CLEAR), MsgBoxStyle.OkCancel + MsgBoxStyle.Question) = MsgBoxResult.Cancel) Then
                Exit Sub
            End If

            '全クリア処理実行
            mainGrid.sAllClear()
            ' Besides the grid, the saved step grids are discarded and their index reset to 0, so
            ' no earlier state survives the wipe.
            Call bfrStepGrids.Clear()
            bfrStepIdx = 0

        Catch ex As Exception
            Call sOutPutLogLine(ex.Message, ex.StackTrace)
            Call sOutPutLogGrid(mainGrid)
            Call sErrManager()
        End Try
    End Sub

    ''' <summary>クリアボタン押下時処理</summary>
    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        ' Unlike All Clear, this runs without confirmation and leaves bfrStepGrids and bfrStepIdx
        ' as they are.
        Try
            'クリア処理実行
            mainGrid.sClear()
        Catch ex As Exception
            Call sOutPutLogLine(ex.Message, ex.StackTrace)
            Call sOutPutLogGrid(mainGrid)
            Call sErrManager()
        End Try
    End Sub


End Class
