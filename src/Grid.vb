''' <summary>
''' Keeps a 9×9 array of Cell objects, a counter, two coordinate lists with a pattern string, and
''' three public nine-slot arrays. The first constructor builds fresh cells and zeroes the arrays.
''' The second copies another grid, building each cell through Cell's copy constructor and filling
''' new lists, so adding to one grid's lists leaves the other's alone. sAllClear and sClear reset
''' cells and then pass the grid to DataIO.sOutput.
''' </summary>
Public Class Grid
    ''' <summary>
    ''' Indexed (column, row), each 0..8; both constructors fill every slot, so getCell returns a
    ''' Cell for any in-range pair.
    ''' </summary>
    Private cell(8, 8) As Cell
    Private ableChkNum As Integer

    Private solvTargetC As New List(Of Integer)
    Private solvTargetR As New List(Of Integer)
    Private solvTargetPtn As String

    Public fixC(8) As Integer
    Public fixR(8) As Integer
    Public fixB(8) As Integer

    Public Sub New()
        For c1 As Integer = 0 To 8
            For r1 As Integer = 0 To 8
                cell(c1, r1) = New Cell(c1, r1)
            Next
            fixC(c1) = 0
            fixR(c1) = 0
            fixB(c1) = 0
        Next
        ableChkNum = 0
    End Sub

    Public Sub New(ByVal pGrid As Grid)
        For c1 As Integer = 0 To 8
            For r1 As Integer = 0 To 8
                cell(c1, r1) = New Cell(pGrid.getCell(c1, r1))
            Next
        Next

        ableChkNum = pGrid.ableChkNum

        For Each i As Integer In pGrid.solvTargetC
            solvTargetC.Add(i)
        Next
        For Each i As Integer In pGrid.solvTargetR
            solvTargetR.Add(i)
        Next
        solvTargetPtn = pGrid.solvTargetPtn

        For c1 As Integer = 0 To 8
            fixC(c1) = pGrid.fixC(c1)
            fixR(c1) = pGrid.fixR(c1)
            fixB(c1) = pGrid.fixB(c1)
        Next
    End Sub

    Public Function getCell(ByVal i As Integer, ByVal j As Integer) As Cell
        Return cell(i, j)
    End Function

    Public Function getAbleChkNum() As Integer
        Return ableChkNum
    End Function
    Public Sub setAbleChkNum(ByVal i As Integer)
        ableChkNum = i
    End Sub

    ''' <summary>
    ''' The list itself is returned, so callers that add to it change this grid's state.
    ''' </summary>
    Public Function getSolvTargetC() As List(Of Integer)
        Return solvTargetC
    End Function
    Public Function getSolvTargetR() As List(Of Integer)
        Return solvTargetR
    End Function
    Public Function getSolvTargetPtn() As String
        Return solvTargetPtn
    End Function
    Public Sub setSolvTargetPtn(ByVal pSolvTargetPtn As String)
        solvTargetPtn = pSolvTargetPtn
    End Sub

    ''' <summary>
    ''' Resets every cell's style, value and drop mark; sClear below keeps cells marked as dropped.
    ''' </summary>
    Sub sAllClear()
        For c1 As Integer = 0 To 8
            For r1 As Integer = 0 To 8
                cell(c1, r1).getCellStyle.init()
                cell(c1, r1).setValue(0)
                cell(c1, r1).setDrop(False, "")
            Next
        Next
        DataIO.sOutput(Me)
    End Sub
    Sub sClear()
        For c1 As Integer = 0 To 8
            For r1 As Integer = 0 To 8
                cell(c1, r1).getCellStyle.setBackColor("")
                ' Cells whose getDrop is True keep their value; only their back color is reset.
                If Not cell(c1, r1).getDrop Then cell(c1, r1).setValue(0)
            Next
        Next
        DataIO.sOutput(Me)
    End Sub

    ''' <summary>
    ''' Gives every cell back the able and fix flags of its value: all nine candidates for an
    ''' empty cell, only its own digit and fix for a filled one. Values are not touched.
    ''' </summary>
    Sub sResetAble()
        For c1 As Integer = 0 To 8
            For r1 As Integer = 0 To 8
                Me.getCell(c1, r1).setValue(Me.getCell(c1, r1).getValue)
            Next
        Next
    End Sub
End Class
