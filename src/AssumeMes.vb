''' <summary>
''' Branches on candidate values. For each base grid it takes the first unfixed cell and tries each
''' candidate value there in a fresh copy, running AbleValFixer to a fixpoint. Only copies that
''' finish without error are kept, in order and counted, readable by index through getGrid.
''' </summary>
Public Class AssumeMes

    Private gBaseGrid As Grid()
    Private gGrid As Grid()
    Private gPia As Pia

    Private cntG As Integer = 0

    Sub New(pGrid As Grid(), pPia As Pia)

        For i = 0 To pGrid.Count - 1
            ReDim Preserve gBaseGrid(i)
            gBaseGrid(i) = pGrid(i)
        Next

        gPia = pPia

        '仮定法

        setOneAssume()

    End Sub

    Public Function getGrid(k As Integer) As Grid
        Return gGrid(k)
    End Function

    Public Function getCnt() As Integer
        Return cntG
    End Function

    Public Sub setOneAssume()

        Dim devGrid As Grid()
        Dim fixer As AbleValFixer

        For i = 0 To gBaseGrid.Count - 1
            For y = 0 To 9 - 1
                For x = 0 To 9 - 1

                    If gBaseGrid(i).getCell(y, x).getFix = True Then
                        Continue For
                    End If

                    For val As Integer = 1 To 9
                        If gBaseGrid(i).getCell(y, x).getAble(val) = True Then

                            ReDim Preserve devGrid(cntG)
                            devGrid(cntG) = New Grid(gBaseGrid(i))
                            devGrid(cntG).getCell(y, x).setValue(val)

                            fixer = New AbleValFixer(devGrid(cntG), gPia)

                            If fixer.sFixAll() = True Then
                                ReDim Preserve gGrid(cntG)
                                gGrid(cntG) = New Grid(fixer.getGrid)
                                cntG += 1
                            End If

                            fixer = Nothing

                        End If
                    Next

                    ' Jumping past the remaining cells means each base grid branches on just its
                    ' first unfixed cell; e.g. if (0,0) is fixed and (0,1) has candidates 3 and 7,
                    ' exactly two copies are tried and the rest of the grid is not visited.
                    GoTo NextGrid

                Next
            Next
NextGrid:
        Next

    End Sub

End Class
