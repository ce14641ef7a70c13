''' <summary>
''' Loads the help page bundled with the program into the form's browser on open, logging any
''' failure.
''' </summary>
Public Class frmHelp

    Private Sub frmHelp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The path is built from the executable's folder, so the help directory must ship
            ' beside it.
            WebBrowser1.Url = New System.Uri(System.IO.Path.Combine(Application.StartupPath, "help\index.html"))
        Catch ex As Exception
            DataIO.sOutPutLogLine(ex.Message, ex.StackTrace)
            DataIO.sErrManager()
        End Try

    End Sub
End Class
