''' <summary>
''' Snapshot of a board for display: one display string and one mode code per cell, built by
''' comparing two boards or by merging several.
''' </summary>
Public Class AbleDispData
    
    ''' <summary>
    ''' Both arrays are indexed 0 to 8 by the same (i, j) as Grid.getCell and are filled for every
    ''' cell by either constructor.
    ''' </summary>
    Private dispStr(8, 8) As String
    '表示用配列
    Private mode(8, 8) As Integer
    '表示用モード配列
    Private solvTargetC As List(Of Integer)
    Private solvTargetR As List(Of Integer)
    Private solvTargetPtn As String
    ''' <summary>
    ''' Only the merging constructor sets this, so getDispGrid returns Nothing after the comparing
    ''' constructor, and the solve-target fields stay Nothing after the merging one.
    ''' </summary>
    Private dispGrid As Grid
    '指定のマスのUI上の状態で移管
    Public Sub New(ByVal pGrid As Grid, pSubGrid As Grid)
        For i = 0 To 8
            For j = 0 To 8
                Dim tmp As Cell = pGrid.getCell(i, j)
                If tmp.getFix Then
                    If tmp.getDrop Then
                        mode(i, j) = 1
                    Else
                        ' Values are compared as their string forms.
                        If CStr(tmp.getValue) = CStr(pSubGrid.getCell(i, j).getValue) Then
                            mode(i, j) = 2
                        Else
                            mode(i, j) = 12
                        End If
                    End If
                    dispStr(i, j) = tmp.getValue
                Else
                    Dim ablestr As String = tmp.GetAbleCxR
                    ' An unfixed cell is compared by its whole candidate string, so any added or
                    ' removed candidate gives mode 13.
                    If ablestr = pSubGrid.getCell(i, j).GetAbleCxR Then
                        mode(i, j) = 3
                    Else
                        mode(i, j) = 13
                    End If
                    dispStr(i, j) = ablestr
                End If
                tmp = Nothing
            Next
        Next

        ' New lists are built from pGrid's, so later edits to pGrid's lists do not reach this
        ' snapshot.
        solvTargetC = New List(Of Integer)(pGrid.getSolvTargetC)
        solvTargetR = New List(Of Integer)(pGrid.getSolvTargetR)
        solvTargetPtn = pGrid.getSolvTargetPtn
    End Sub
    '複数盤面からの合成表示用
    Public Sub New(ByVal pBaseGrid As Grid, pGrids() As Grid)
        ' Candidates are rewritten on dispGrid rather than on pBaseGrid, and the result is exposed
        ' through getDispGrid.
        dispGrid = New Grid(pBaseGrid)
        Dim tmpCell As Cell
        '合成部分
        For i = 0 To 8
            For j = 0 To 8
                tmpCell = dispGrid.getCell(i, j)
                If tmpCell.getFix Then
                    If tmpCell.getDrop Then
                        mode(i, j) = 1
                    Else
                        mode(i, j) = 2
                    End If
                    dispStr(i, j) = tmpCell.getValue
                Else
                    ' Clearing first leaves only the candidates present in at least one grid of
                    ' pGrids. With an empty pGrids the cell ends with no candidates and takes mode
                    ' 3.
                    For k = 1 To 9
                        tmpCell.setAble(k, False)
                    Next
                    Dim tmpGrid As Grid
                    ' The result is a union: if one grid allows {1,3} for a cell and another
                    ' allows {3,5}, the cell ends with {1,3,5}, counts 3 and gets mode 3.
                    For Each tmpGrid In pGrids
                        For k = 1 To 9
                            If tmpGrid.getCell(i, j).getAble(k) Then
                                tmpCell.setAble(k, True)
                            End If
                        Next
                    Next
                    '状態を調べつつ表示用としても処理
                    Dim cnt As Integer = 0
                    Dim ableNo As Integer = 0
                    For k = 1 To 9
                        If tmpCell.getAble(k) Then
                            cnt += 1
                            ableNo = k
                        End If
                    Next
                    ' A single remaining candidate is shown like a fixed value, in mode 2.
                    If cnt = 1 Then
                        mode(i, j) = 2
                        dispStr(i, j) = ableNo
                    Else
                        mode(i, j) = 3
                        dispStr(i, j) = tmpCell.GetAbleCxR
                    End If
                End If
                tmpCell = Nothing
            Next
        Next
        '確定マス出し
        Dim ablval As Integer = 0
        Dim vArr(8) As Integer
        For i = 0 To 8
            For j = 0 To 8
                tmpCell = dispGrid.getCell(i, j)
                If tmpCell.getFix = False Then
                    ablval = Counter.fGetAblVal(vArr, dispGrid.getCell(i, j))
                    If ablval = 1 Then '候補が一つであれば、変更する。
                        tmpCell.setValue(vArr(0))
                    End If
                End If
                tmpCell = Nothing
            Next
        Next

    End Sub
    Function getDispStr(ByVal i As Integer, ByVal j As Integer) As String
        Return dispStr(i, j)
    End Function
    Function getMode(ByVal i As Integer, ByVal j As Integer) As Integer
        Return mode(i, j)
    End Function

    Function getSolvTargetC() As List(Of Integer)
        Return solvTargetC
    End Function
    Function getSolvTargetR() As List(Of Integer)
        Return solvTargetR
    End Function
    Function getSolvTargetPtn() As String
        Return solvTargetPtn
    End Function
    Function getDispGrid() As Grid
        Return dispGrid
    End Function
End Class
