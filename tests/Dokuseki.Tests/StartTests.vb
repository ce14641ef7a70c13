Imports System.IO

''' <summary>Start, exit, the version box, the help page and the error log.</summary>
Public Class StartTests
    <Fact>
    Public Sub StartShowsGridCombosAndForcedTechniques()
        Run(Sub()
                OnUi(Sub()
                         ' One control per cell, 9 by 9.
                         Assert.Equal(81, Main.MainPanel.Controls.Count)
                         Assert.Equal({0, 0, 2, 0}, {Main.cboInPtn1to9.SelectedIndex, Main.cboInPtn0Del.SelectedIndex, Main.cboInPtnBS.SelectedIndex, Main.cboInPtnSpace.SelectedIndex})
                         Assert.True(Main.chkZ.Checked)
                         ' At start these are checked and disabled, the same forced state that
                         ' checking chkZ gives.
                         For Each c In {Main.chkB, Main.chkC, Main.chkD}
                             Assert.True(c.Checked)
                             Assert.False(c.Enabled)
                         Next
                     End Sub)
            End Sub)
    End Sub

    <Fact>
    Public Sub ExitAsksAndCancelKeepsTheWindow()
        Run(Sub()
                ' Cancel answers the exit confirmation, so the window must stay open.
                Reply(DialogResult.Cancel)
                Click(Function() Main.終了ToolStripMenuItem)
                Assert.Equal("終了します。よろしいですか？", Messages.Single())
                Assert.True(OnUi(Function() Main.Visible))
                Reply(DialogResult.OK)
                Click(Function() Main.終了ToolStripMenuItem)
                ' OK to a second confirmation must close every frmMain.
                Assert.Equal(2, Messages.Count)
                Assert.True(OnUi(Function() Application.OpenForms.Cast(Of Form).All(Function(f) f.GetType() IsNot GetType(Dokuseki.frmMain))))
            End Sub)
    End Sub

    <Fact>
    Public Sub VersionBoxAndHelpPageBesideTheProgram()
        Run(Sub()
                Click(Function() Main.バージョン情報ToolStripMenuItem)
                Assert.StartsWith("Dokuseki -独析-  Ver 1.08", Messages.Single())
                ' CodeBase is a URI, and LocalPath turns it into a file path; the help page sits
                ' in help/index.html beside the program's assembly.
                Dim help = Path.Combine(Path.GetDirectoryName(New Uri(GetType(Dokuseki.frmMain).Assembly.CodeBase).LocalPath), "help", "index.html")
                Assert.Contains("語尾設定", File.ReadAllText(help))
            End Sub)
    End Sub

    <Fact>
    Public Sub HandlerErrorIsLoggedBesideTheProgramAndReported()
        Run(Sub()
                Dim log = OnUi(Function() Dokuseki.DataIO.getErrLogAddress())
                Assert.Equal("Dokuseki_ErrLog.txt", Path.GetFileName(log))
                ' The old log is deleted, so the later check sees only this run's entry.
                If File.Exists(log) Then File.Delete(log)
                ' A save file whose note record names no cell.
                OpenPuzzle(Easy, "*ab1x4" & vbCrLf)
                Assert.StartsWith("エラーが発生しました。", Messages.First())
                ' The error message gives the full log path.
                Assert.Contains(log, Messages.First())
                Assert.Contains("fOpenText", File.ReadAllText(log))
            End Sub)
    End Sub
End Class
