''' <summary>
''' Bundles three on/off flags that callers pass alongside a grid to the fixers.
''' </summary>
Public Class Pia

    Public block As Boolean
    Public diagonal As Boolean
    Public knight As Boolean

    Sub New(pBlock As Boolean, pDiagonal As Boolean, pKnight As Boolean)

        block = pBlock
        diagonal = pDiagonal
        knight = pKnight

    End Sub

End Class
