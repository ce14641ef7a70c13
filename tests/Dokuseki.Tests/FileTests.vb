Imports System.IO

''' <summary>File menu: Save and Open a .sav with notes, and the Excel paste export.</summary>
Public Class FileTests
    <Fact>
    Public Sub SaveThenOpenGivesBackDigitsAndNotes()
        Run(Sub()
                OpenPuzzle(Easy)
                TypeKeys("x47", 2, 0)
                TypeKeys("o12", 8, 8)
                Dim before = Screen()
                Dim f = TempFile(".sav")
                ChooseFile(f)
                Click(Function() Main.保存ToolStripMenuItem)
                WaitIdle()
                Dim lines = File.ReadAllText(f).Split({vbCrLf}, StringSplitOptions.None)
                Assert.Equal(Easy.Substring(0, 9), lines(0))
                ' A note record is *, then the column and row counted from 1, then the note, so
                ' cell (2,0) gives *31 and (8,8) gives *99; the final empty element is what Split
                ' leaves after the file's closing line break.
                Assert.Equal({"", "*31x47", "*99o12", ""}, lines.Skip(9).ToArray())

                Click(Function() Main.btnAllClear)
                ' All clear empties the grid, so the comparison after reopening passes only if
                ' Open restores every digit and the note text.
                Assert.Equal(New String("0"c, 81), Screen())
                ChooseFile(f)
                Click(Function() Main.開くToolStripMenuItem)
                WaitIdle()
                Assert.Equal(before, Screen())
                Assert.Equal("x47", OnUi(Function() Cell(2, 0).Text))
            End Sub)
    End Sub

    <Fact>
    Public Sub ExcelExportWritesGridQuestionAndShortenedTechniques()
        Run(Sub()
                OpenPuzzle(NeedsIzure)
                Click(Function() Main.btnAuto)
                WaitIdle()
                Dim f = TempFile(".tsv")
                ChooseFile(f)
                Click(Function() Main.Excel貼り付け用出力ToolStripMenuItem)
                WaitIdle()
                Dim lines = File.ReadAllLines(f)
                Dim solved = Screen()
                Assert.Equal(String.Join(vbTab, solved.Substring(0, 9).Select(Function(c) c.ToString())) & vbTab, lines(1))
                Assert.Equal("Question", lines(11))
                ' In the question grid, empty cells are shown as spaces, not as 0.
                Assert.Equal(String.Join(vbTab, NeedsIzure.Substring(0, 9).Replace("0", " ").Select(Function(c) c.ToString())) & vbTab, lines(13))
                Assert.Equal("上級手筋", lines(23))
                Dim advanced = lines.Skip(25).ToList()
                Assert.NotEmpty(advanced)
                ' Each advanced technique line names two or more cells, each as a column letter
                ' and a row letter, joined by ・, then に and the digit.
                Assert.All(advanced, Sub(l) Assert.Matches("^[A-I][a-i](・[A-I][a-i])+に[1-9]$", l))
            End Sub)
    End Sub
End Class
