''' <summary>
''' Converts between loosely typed cell input and the integers and strings shown in the grid, builds
''' column-letter plus row-letter cell names, and writes formatted solver messages to the result log
''' grid of frmMain.
''' </summary>
Module TypeChanger
    Function fVntToInt(ByVal num As Object) As Integer
        If Not IsNumeric(num) Then Return 0
        ' The comparison is late-bound on Object, and CInt then rounds to even, so "4.5" passes
        ' the range test and becomes 4, while 0.6 is rejected before rounding.
        If (num < 1 OrElse num > 9) Then Return 0
        Return CInt(num)
    End Function

    Function fVntToIntNum(ByVal num As Object) As Integer
        If Not IsNumeric(num) Then Return 0
        Return CInt(num)
    End Function

    Function fZeroToBrank(ByVal num As Integer) As String
        If num = 0 Then Return " "
        Return CStr(num)
    End Function

    Function fZeroToEmpty(ByVal num As Integer) As String
        If num = 0 Then Return ""
        Return CStr(num)
    End Function

    Function fVntTo2bitStr(ByVal num As Object) As String
        ' Digits 1..9 map to their full-width forms; non-numeric input and numbers outside those
        ' cases give a full-width space.
        If Not IsNumeric(num) Then Return "　"
        Select Case num
            Case 1 : Return "１"
            Case 2 : Return "２"
            Case 3 : Return "３"
            Case 4 : Return "４"
            Case 5 : Return "５"
            Case 6 : Return "６"
            Case 7 : Return "７"
            Case 8 : Return "８"
            Case 9 : Return "９"
        End Select
        Return "　"
    End Function

    ''' <summary>
    ''' Example: c = 2, r = 4 gives "Ce"; an index outside 0..8 leaves its letter out.
    ''' </summary>
    Function fAlpha(ByVal c As Integer, ByVal r As Integer) As String
        Dim strR As String = ""
        Dim strC As String = ""
        Select Case r
            Case 0 : strR = "a"
            Case 1 : strR = "b"
            Case 2 : strR = "c"
            Case 3 : strR = "d"
            Case 4 : strR = "e"
            Case 5 : strR = "f"
            Case 6 : strR = "g"
            Case 7 : strR = "h"
            Case 8 : strR = "i"
        End Select
        Select Case c
            Case 0 : strC = "A"
            Case 1 : strC = "B"
            Case 2 : strC = "C"
            Case 3 : strC = "D"
            Case 4 : strC = "E"
            Case 5 : strC = "F"
            Case 6 : strC = "G"
            Case 7 : strC = "H"
            Case 8 : strC = "I"
        End Select
        Return strC & strR
    End Function

    Sub DispSolvLog(ByVal pBfrStepIdx As Integer, ByVal pLogFormat As String, ByVal ParamArray prm() As Object)
        Dim vMsg As String
        Dim vMsgs As String()

        ' prm(0) fills {0}, prm(1) fills {1}, and so on.
        vMsg = String.Format(pLogFormat, prm)
        ' Text after the first '#' goes to the second column, and any further '#' parts are
        ' dropped. Example: "Set {0}#at {1}" with 5 and "Ce" fills "Set 5" and "at Ce".
        vMsgs = vMsg.Split("#"c)
        frmMain.dgvResultLog.Rows.Add()
        frmMain.dgvResultLog.Rows(frmMain.dgvResultLog.Rows.Count - 1).Cells(0).Value = vMsgs(0)
        If vMsgs.Length > 1 Then
            frmMain.dgvResultLog.Rows(frmMain.dgvResultLog.Rows.Count - 1).Cells(1).Value = vMsgs(1)
        End If
        frmMain.dgvResultLog.Rows(frmMain.dgvResultLog.Rows.Count - 1).Cells(2).Value = pBfrStepIdx
    End Sub

    Function GetMsgStr(ByVal pMessage As String)
        ' Every "[G]" occurrence is replaced by frmMain.gGobi; the return type is left implicit,
        ' so callers receive Object.
        Return pMessage.Replace("[G]", frmMain.gGobi)
    End Function
End Module
