Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Keeps one UI thread running its message loop, as the program does, so that queued keys, focus
''' moves and the solve timer work; test bodies run beside it and call into it through OnUi. Message
''' boxes the handlers show are answered by a timer on that thread.
''' </summary>
Module Driver
    Private host As Control
    Private uiThread As Thread
    ''' <summary>Texts of the message boxes answered so far, oldest first.</summary>
    Public Messages As New List(Of String)
    Private ReadOnly answers As New Queue(Of DialogResult)
    Private ReadOnly fileNames As New Queue(Of String)
    Private shown As Boolean
    Private ReadOnly answered As New HashSet(Of Form)
    Private WithEvents answerTimer As Windows.Forms.Timer

    ''' <summary>The default instance, which My.Forms keeps per thread: read it on the UI thread only.</summary>
    Public ReadOnly Property Main As Dokuseki.frmMain
        Get
            Return Dokuseki.My.MyProject.Forms.frmMain
        End Get
    End Property

    ''' <summary>Shows frmMain (loading it the first time) and runs body beside the UI thread.</summary>
    Public Sub Run(body As Action)
        If host Is Nothing Then
            Dim ready As New ManualResetEvent(False)
            uiThread = New Thread(Sub()
                                      host = New Control()
                                      host.CreateControl()
                                      answerTimer = New Windows.Forms.Timer With {.Interval = 20}
                                      ready.Set()
                                      Application.Run()
                                  End Sub)
            uiThread.SetApartmentState(ApartmentState.STA)
            uiThread.IsBackground = True
            uiThread.Start()
            ready.WaitOne()
            AddHandler AppDomain.CurrentDomain.DomainUnload, AddressOf Finish
            AddHandler AppDomain.CurrentDomain.ProcessExit, AddressOf Finish
        End If
        OnUi(Sub()
                 ' Each test starts from a new main window: the last one is closed (its
                 ' confirmation answered, not by an answer the last test left) and My.Forms makes
                 ' the next.
                 If shown Then
                     answers.Clear()
                     answers.Enqueue(DialogResult.OK)
                     Main.Close()
                 End If
                 shown = True
                 Messages.Clear()
                 answers.Clear()
                 fileNames.Clear()
                 answerTimer.Start()
                 Main.Show()
                 Main.Activate()
             End Sub)
        Pause()
        body()
    End Sub

    ''' <summary>Once the tests are done: disposes the windows they opened, which asks nothing, and ends
    ''' the UI thread's loop, so that the test host can exit.</summary>
    Private Sub Finish(sender As Object, e As EventArgs)
        If Not uiThread.IsAlive Then Return
        host.Invoke(Sub()
                        answerTimer.Stop()
                        For Each f In Application.OpenForms.Cast(Of Form).ToArray()
                            f.Dispose()
                        Next
                        Application.ExitThread()
                    End Sub)
        uiThread.Join(5000)
    End Sub

    ''' <summary>Runs action on the UI thread and waits for it.</summary>
    Public Sub OnUi(action As Action)
        OnUi(Function()
                 action()
                 Return 0
             End Function)
    End Sub

    Public Function OnUi(Of T)(func As Func(Of T)) As T
        Dim failure As Exception = Nothing
        Dim result As T
        host.Invoke(Sub()
                        Try
                            result = func()
                        Catch ex As Exception
                            failure = ex
                        End Try
                    End Sub)
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
        Return result
    End Function

    ''' <summary>Lets the UI thread's message loop run for a while.</summary>
    Public Sub Pause(Optional ms As Integer = 100)
        Thread.Sleep(ms)
        OnUi(Sub() Application.DoEvents())
    End Sub

    ''' <summary>Queues the answers for the next message boxes, in order; unqueued ones get OK.</summary>
    Public Sub Reply(ParamArray results() As DialogResult)
        For Each r In results
            answers.Enqueue(r)
        Next
    End Sub

    ''' <summary>Queues the file names for the next file dialogs; a dialog with none queued is cancelled.</summary>
    Public Sub ChooseFile(ParamArray paths() As String)
        For Each p In paths
            fileNames.Enqueue(p)
        Next
    End Sub

    Private Sub answerTimer_Tick(sender As Object, e As EventArgs) Handles answerTimer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
            ' A box closes only when its modal loop next looks, so answer each one once.
            If Not f.Visible OrElse answered.Contains(f) Then Continue For
            answered.Add(f)
            If f.GetType().Name = "MessageBoxForm" Then
                Messages.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                f.DialogResult = If(answers.Count > 0, answers.Dequeue(), DialogResult.OK)
            ElseIf f.GetType().Name = "DialogForm" Then
                ' Mono's file dialog: type the name into its file name box and press Save or Open.
                If fileNames.Count = 0 Then
                    f.DialogResult = DialogResult.Cancel
                    Continue For
                End If
                f.Controls.OfType(Of ComboBox).First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso Not c.Text.Contains("(*.")).Text = fileNames.Dequeue()
                f.Controls.OfType(Of Button).First(Function(b) b.Text = "Save" OrElse b.Text = "Open").PerformClick()
            End If
        Next
    End Sub

    ''' <summary>Clicks a control or menu item on the UI thread.</summary>
    Public Sub Click(target As Func(Of Button))
        OnUi(Sub()
                 ' A button on a tab page can be clicked only once its page is shown.
                 Dim page = TryCast(target().Parent, TabPage)
                 If page IsNot Nothing Then DirectCast(page.Parent, TabControl).SelectedTab = page
                 target().PerformClick()
             End Sub)
        Pause(50)
    End Sub

    Public Sub Click(target As Func(Of ToolStripItem))
        OnUi(Sub() target().PerformClick())
        Pause(50)
    End Sub

    ''' <summary>Waits until the solve timer has stopped and no dialog is open, twice in a row.</summary>
    Public Sub WaitIdle(Optional seconds As Integer = 120)
        Dim limit = Now.AddSeconds(seconds)
        Dim quiet = 0
        Do While quiet < 2 AndAlso Now < limit
            Pause(30)
            Dim busy = OnUi(Function() Main.timeA.Enabled OrElse
                                Application.OpenForms.Cast(Of Form).Any(Function(f) f.Visible AndAlso (f.GetType().Name = "MessageBoxForm" OrElse f.GetType().Name = "DialogForm")))
            quiet = If(busy, 0, quiet + 1)
        Loop
    End Sub

    ''' <summary>A new file name in a temporary folder.</summary>
    Public Function TempFile(extension As String) As String
        Return IO.Path.Combine(IO.Path.GetTempPath(), "dokuseki_" & Guid.NewGuid().ToString("N") & extension)
    End Function

    ''' <summary>Opens a puzzle (81 digits, 0 for empty) through File - Open, as a .sav file, with
    ''' notes written after it as its note records.</summary>
    Public Sub OpenPuzzle(puzzle As String, Optional notes As String = "")
        Dim f = TempFile(".sav")
        IO.File.WriteAllText(f, String.Join(vbCrLf, Enumerable.Range(0, 9).Select(Function(i) puzzle.Substring(i * 9, 9))) & vbCrLf & vbCrLf & notes)
        ChooseFile(f)
        Click(Function() Main.開くToolStripMenuItem)
        WaitIdle()
    End Sub

    ''' <summary>Focuses a cell and sends the keys one by one, as a user types them, each once the last
    ''' has taken effect: a digit moves the focus on, but in a cell that holds an x or o note it
    ''' is added to the text, as x and o are.</summary>
    Public Sub TypeKeys(keys As String, Optional col As Integer = 0, Optional row As Integer = 0)
        FocusCell(col, row)
        For Each k In keys
            Dim at = FocusedCell().Value
            Dim before = OnUi(Function() Cell(at.X, at.Y).Text)
            Dim moves = Char.IsDigit(k) AndAlso Not (before.StartsWith("x") OrElse before.StartsWith("o"))
            OnUi(Sub() SendKeys.Send(k.ToString()))
            Eventually(Sub() Assert.True(If(moves, Not at.Equals(FocusedCell()), OnUi(Function() Cell(at.X, at.Y).Text) <> before), "typed " & k))
        Next
    End Sub

    ''' <summary>Runs the assertions until they pass, or once more after five seconds, for effects that
    ''' come through the message loop: keys, and the focus moves and windows they cause.</summary>
    Public Sub Eventually(assertions As Action)
        Dim limit = Now.AddSeconds(5)
        Do
            Try
                assertions()
                Return
            Catch ex As Exception When Now < limit
                Pause(20)
            End Try
        Loop
    End Sub

    Public Sub FocusCell(col As Integer, row As Integer)
        OnUi(Function() Cell(col, row).Focus())
        Pause(30)
    End Sub

    ''' <summary>Sends one SendKeys sequence, such as {BACKSPACE}, to the focused control; its effect is
    ''' awaited with Eventually.</summary>
    Public Sub Press(keys As String)
        OnUi(Sub() SendKeys.Send(keys))
    End Sub

    ''' <summary>The (column, row) of the focused cell, or Nothing.</summary>
    Public Function FocusedCell() As Point?
        Return OnUi(Function()
                        For r = 0 To 8
                            For c = 0 To 8
                                If Cell(c, r).Focused Then Return New Point?(New Point(c, r))
                            Next
                        Next
                        Return New Point?()
                    End Function)
    End Function

    ''' <summary>The candidate window's text for a cell.</summary>
    Public Function Candidates(col As Integer, row As Integer) As String
        Return OnUi(Function() Dokuseki.My.MyProject.Forms.frmAble.AblePanel.GetControlFromPosition(col, row).Text)
    End Function

    Public Function Cell(col As Integer, row As Integer) As TextBox
        Return Main.MainPanel.GetControlFromPosition(col, row)
    End Function

    ''' <summary>The screen grid as 81 characters, blank cells as 0.</summary>
    Public Function Screen() As String
        Return OnUi(Function()
                        Dim s = ""
                        For r = 0 To 8
                            For c = 0 To 8
                                s &= If(Cell(c, r).Text = "", "0", Cell(c, r).Text)
                            Next
                        Next
                        Return s
                    End Function)
    End Function

    Public Function LogRows() As List(Of String)
        Return OnUi(Function() Main.dgvResultLog.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(0).Value & "#" & r.Cells(1).Value)).ToList())
    End Function
End Module
