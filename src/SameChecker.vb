''' <summary>
''' Compares two 9x9 grids given at construction, counting matching cells over every column and row,
''' and returns True only when every position matches. One check compares each cell's value; the
''' other compares each cell's nine getAble flags.
''' </summary>
Public Class SameChecker
    Private gGrid1 As Grid
    Private gGrid2 As Grid

    Public Sub New(ByVal pGrid1 As Grid, ByVal pGrid2 As Grid)
        gGrid1 = pGrid1
        gGrid2 = pGrid2
    End Sub

    'value一致チェック
    Public Function fValSameChk() As Boolean
        Dim cnt As Integer = 0
        'カウント用
        With gGrid1
            For c As Integer = 0 To 8
                For r As Integer = 0 To 8
                    If .getCell(c, r).getValue = gGrid2.getCell(c, r).getValue Then
                        cnt = cnt + 1
                    End If
                Next
            Next
        End With
        ' 81 is 9 columns by 9 rows, so one differing cell leaves cnt at 80 and gives False.
        If cnt = 81 Then
            Return True
        End If
        Return False
    End Function

    '解析一致チェック
    Public Function fAblSameChk() As Boolean
        Dim cnt As Integer = 0
        'カウント用
        With gGrid1
            For c As Integer = 0 To 8
                For r As Integer = 0 To 8
                    For i As Integer = 1 To 9
                        If .getCell(c, r).getAble(i) = gGrid2.getCell(c, r).getAble(i) Then
                            cnt = cnt + 1
                        End If
                    Next
                Next
            Next
        End With
        ' 729 is 81 cells times the nine indexes 1 to 9.
        If cnt = 729 Then
            Return True
        End If
        Return False
    End Function

End Class
