''' <summary>
''' Edits three settings kept on frmMain: Load copies them into the controls, and the button writes
''' them back and closes the form. In both handlers any exception is logged with its stack trace and
''' then passed to DataIO.sErrManager.
''' </summary>
Public Class frmGobi

    Private Sub btnGobi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGobi.Click
        Try
            frmMain.gGobi = Trim(txtGobi.Text)

            Dim num As Integer
            ' Non-numeric input keeps the previous cut-off count.
            If Integer.TryParse(txtEndOverNum.Text, num) Then
                frmMain.gEndOverNum = num
            End If
            frmMain.gOnlyChon = chkOnlyChon.Checked
            ' If an exception occurs, Close is skipped and any fields already written stay
            ' changed.
            Me.Close()
        Catch ex As Exception
            DataIO.sOutPutLogLine(ex.Message, ex.StackTrace)
            DataIO.sErrManager()
        End Try
    End Sub

    Private Sub frmGobi_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            txtGobi.Text = frmMain.gGobi
            txtEndOverNum.Text = CStr(frmMain.gEndOverNum)
            chkOnlyChon.Checked = frmMain.gOnlyChon
        Catch ex As Exception
            DataIO.sOutPutLogLine(ex.Message, ex.StackTrace)
            DataIO.sErrManager()
        End Try
    End Sub
End Class
