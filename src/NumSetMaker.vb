''' <summary>
''' Precomputes each ascending combination of 2 through 7 indices drawn from 0 to z-1 and lets
''' callers read them by size. The constructor fills one table layer per size and records how many
''' combinations it wrote. GetValue, GetValueList and GetUraValueList read a combination by size and
''' row index, the last returning the indices from 0 to 8 that it leaves out.
''' </summary>
Public Class NumSetMaker
    ''' <summary>
    ''' Layers 0 to 5 hold sizes 2 to 7, the middle index is the position within a combination and
    ''' the last is the row; 126 rows fit C(9,4) = C(9,5) = 126, the largest count for z = 9.
    ''' </summary>
    Private numSet(5, 6, 125) As Integer
    ''' <summary>
    ''' Number of combinations written per layer; layers the constructor does not reach stay 0.
    ''' </summary>
    Private count(5) As Integer

    ''' <summary>
    ''' z is expected to be at most 9 so that C(z,4) and C(z,5) fit in 126 rows. Early exits exist
    ''' only for z from 2 to 6; for 7 or more every layer is filled with C(z, size) rows.
    ''' </summary>
    Public Sub New(Optional z As Long = 9)

        Dim k As Integer = 0

        ' Each index starts one above the previous one, so rows come out ascending and in
        ' lexicographic order; for z = 9 the first pair is (0,1), the last (7,8), and the count is
        ' 36.
        For i As Integer = 0 To z - 2
            For j As Integer = i + 1 To z - 1
                numSet(0, 0, k) = i
                numSet(0, 1, k) = j
                k += 1
            Next
        Next
        count(0) = k
        If z = 2 Then
            Exit Sub
        End If

        k = 0
        For i As Integer = 0 To z - 3
            For j As Integer = i + 1 To z - 2
                For x As Integer = j + 1 To z - 1
                    numSet(1, 0, k) = i
                    numSet(1, 1, k) = j
                    numSet(1, 2, k) = x
                    k += 1
                Next
            Next
        Next
        count(1) = k
        If z = 3 Then
            Exit Sub
        End If


        k = 0
        For i As Integer = 0 To z - 4
            For j As Integer = i + 1 To z - 3
                For x As Integer = j + 1 To z - 2
                    For y As Integer = x + 1 To z - 1
                        numSet(2, 0, k) = i
                        numSet(2, 1, k) = j
                        numSet(2, 2, k) = x
                        numSet(2, 3, k) = y
                        k += 1
                    Next
                Next
            Next
        Next
        count(2) = k
        If z = 4 Then
            Exit Sub
        End If

        k = 0
        For i As Integer = 0 To z - 5
            For j As Integer = i + 1 To z - 4
                For x As Integer = j + 1 To z - 3
                    For y As Integer = x + 1 To z - 2
                        For z1 As Integer = y + 1 To z - 1
                            numSet(3, 0, k) = i
                            numSet(3, 1, k) = j
                            numSet(3, 2, k) = x
                            numSet(3, 3, k) = y
                            numSet(3, 4, k) = z1
                            k += 1
                        Next
                    Next
                Next
            Next
        Next
        count(3) = k
        If z = 5 Then
            Exit Sub
        End If

        k = 0
        For i As Integer = 0 To z - 6
            For j As Integer = i + 1 To z - 5
                For x As Integer = j + 1 To z - 4
                    For y As Integer = x + 1 To z - 3
                        For z1 As Integer = y + 1 To z - 2
                            For z2 As Integer = z1 + 1 To z - 1
                                numSet(4, 0, k) = i
                                numSet(4, 1, k) = j
                                numSet(4, 2, k) = x
                                numSet(4, 3, k) = y
                                numSet(4, 4, k) = z1
                                numSet(4, 5, k) = z2
                                k += 1
                            Next
                        Next
                    Next
                Next
            Next
        Next
        count(4) = k
        If z = 6 Then
            Exit Sub
        End If


        k = 0
        For i As Integer = 0 To z - 7
            For j As Integer = i + 1 To z - 6
                For x As Integer = j + 1 To z - 5
                    For y As Integer = x + 1 To z - 4
                        For z1 As Integer = y + 1 To z - 3
                            For z2 As Integer = z1 + 1 To z - 2
                                For z3 As Integer = z2 + 1 To z - 1
                                    numSet(5, 0, k) = i
                                    numSet(5, 1, k) = j
                                    numSet(5, 2, k) = x
                                    numSet(5, 3, k) = y
                                    numSet(5, 4, k) = z1
                                    numSet(5, 5, k) = z2
                                    numSet(5, 6, k) = z3
                                    k += 1
                                Next
                            Next
                        Next
                    Next
                Next
            Next
        Next
        count(5) = k

    End Sub


    ''' <summary>
    ''' MEM is the combination size 2 to 7, mapped to layer MEM-2; mk picks the position and k the
    ''' row. No return type is declared, so the result is an Object.
    ''' </summary>
    Public Function GetValue(MEM As Integer, mk As Integer, k As Integer)

        Return numSet(MEM - 2, mk, k)

    End Function

    Public Function GetCount(MEM As Integer)

        Return count(MEM - 2)

    End Function

    ''' <summary>
    ''' Reads the first MEM positions of row k; e.g. MEM = 3, k = 0 gives 0, 1, 2.
    ''' </summary>
    Public Function GetValueList(MEM As Integer, k As Integer) As List(Of Integer)

        Dim lst As New List(Of Integer)

        For i = 0 To MEM - 1
            lst.Add(numSet(MEM - 2, i, k))
        Next

        Return lst

    End Function

    ''' <summary>
    ''' The complement is taken against 0 to 8 whatever z was; e.g. MEM = 2, k = 0 with row (0,1)
    ''' gives the seven values 2 through 8.
    ''' </summary>
    Public Function GetUraValueList(MEM As Integer, k As Integer) As List(Of Integer)

        Dim lst As New List(Of Integer)
        Dim lstRed As List(Of Integer) = GetValueList(MEM, k)

        For i = 0 To 9 - 1
            If lstRed.Contains(i) = False Then
                lst.Add(i)
            End If
        Next

        GetUraValueList = lst

    End Function

End Class
