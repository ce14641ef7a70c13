''' <summary>
''' Counts fixed cells in the 9×9 grid and lists a cell's allowed digits, ascending, in a caller
''' array.
''' </summary>
Module Counter
    Function fCountFix(ByVal grid As Grid) As Integer
        Dim cntFix As Integer = 0
        For c As Integer = 0 To 8
            For r As Integer = 0 To 8
                If grid.getCell(c, r).getFix Then cntFix += 1
            Next
        Next
        Return cntFix
    End Function

    Function fGetAblVal(ByRef pAblVals() As Integer, ByVal pCell As Cell) As Integer
        Dim idx As Integer = 0
        For i As Integer = 1 To 9
            If pCell.getAble(i) Then
                ' pAblVals needs up to nine slots; those past the returned count keep their old
                ' contents.
                pAblVals(idx) = i
                idx = idx + 1
            End If
        Next
        Return idx
    End Function


End Module
