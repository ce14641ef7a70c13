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
    ''' <summary>Texts of the message boxes answered so far, oldest first.</summary>
    Public Messages As New List(Of String)
    Private ReadOnly answers As New Queue(Of DialogResult)
    Private ReadOnly dialogActions As New Queue(Of Action(Of Form))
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
            Dim th As New Thread(Sub()
                                     host = New Control()
                                     host.CreateControl()
                                     answerTimer = New Windows.Forms.Timer With {.Interval = 20}
                                     ready.Set()
                                     Application.Run()
                                 End Sub)
            th.SetApartmentState(ApartmentState.STA)
            th.IsBackground = True
            th.Start()
            ready.WaitOne()
        End If
        OnUi(Sub()
                 Messages.Clear()
                 answers.Clear()
                 answerTimer.Start()
                 Main.Show()
                 Main.Activate()
             End Sub)
        Pause()
        body()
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

    Private Sub answerTimer_Tick(sender As Object, e As EventArgs) Handles answerTimer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
            If f.GetType().Name = "MessageBoxForm" AndAlso f.Visible Then
                Messages.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                f.DialogResult = If(answers.Count > 0, answers.Dequeue(), DialogResult.OK)
            End If
        Next
    End Sub

    ''' <summary>Clicks a control or menu item on the UI thread.</summary>
    Public Sub Click(target As Func(Of Button))
        OnUi(Sub() target().PerformClick())
        Pause(50)
    End Sub

    Public Sub Click(target As Func(Of ToolStripItem))
        OnUi(Sub() target().PerformClick())
        Pause(50)
    End Sub

    ''' <summary>Waits until the solve timer has stopped.</summary>
    Public Sub WaitIdle(Optional seconds As Integer = 60)
        Dim limit = Now.AddSeconds(seconds)
        Do
            Pause(20)
        Loop While OnUi(Function() Main.timeA.Enabled) AndAlso Now < limit
        Pause()
    End Sub

    ''' <summary>Focuses a cell and sends the keys one by one, as a user types them.</summary>
    Public Sub TypeKeys(keys As String, Optional col As Integer = 0, Optional row As Integer = 0)
        OnUi(Function() Cell(col, row).Focus())
        Pause(20)
        For Each k In keys
            OnUi(Sub() SendKeys.Send(k.ToString()))
            Pause(10)
        Next
        Pause()
    End Sub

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
