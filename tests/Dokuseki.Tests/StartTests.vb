Public Class StartTests
    Public Const Easy As String = "530070000600195000098000060800060003400803001700020006060000280000419005000080079"

    <Fact>
    Public Sub MainFormLoadsEightyOneCells()
        Run(Sub()
                Assert.Equal(81, OnUi(Function() Main.MainPanel.Controls.Count))
            End Sub)
    End Sub
End Class
