''' <summary>
''' Repeatedly applies candidate-elimination passes and then value-placing passes to a grid until a
''' full round leaves it unchanged. It returns False as soon as a value pass records an error
''' message. The grid is replaced by each fixer's result, so getGrid returns the last state reached.
''' </summary>
Public Class AbleValFixer

    Private gGrid As Grid
    Private gPia As Pia

    Sub New(pGrid As Grid, pPia As Pia)
        gGrid = pGrid
        gPia = pPia
    End Sub

    Public Function getGrid()
        Return gGrid
    End Function

    Public Function sFixAll() As Boolean

        Do
            ' The copy taken before the round is what SameChecker compares against; the loop ends
            ' only when both values and candidates match it.
            Dim gridSav As Grid = New Grid(gGrid)
            With New AbleFixer(gGrid, gPia)
                .sAbleFixSimpleScope()
                .sAbleFixLockedCandidatesBtoL(2, True)
                .sAbleFixLockedCandidatesBtoL(3, True)
                .sAbleFixLockedCandidatesLtoB(2, True)
                .sAbleFixLockedCandidatesLtoB(3, True)
                gGrid = .GetGrid()
            End With

            With New ValFixer(gGrid, gPia)
                .sValFixLetMe(True, -1)
                If .GetErrMes <> "" Then
                    Return False
                End If
                .sValFixMasumi(True)
                If .GetErrMes <> "" Then
                    Return False
                End If
                .sValFixBlocken(True, -1)
                If .GetErrMes <> "" Then
                    Return False
                End If

                gGrid = .GetGrid()
            End With

            With New SameChecker(gGrid, gridSav)
                If .fValSameChk() = True Then
                    If .fAblSameChk() = True Then
                        Exit Do
                    End If
                End If
            End With
        Loop

        sFixAll = True

    End Function

End Class
