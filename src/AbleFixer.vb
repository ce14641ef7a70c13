''' <summary>
''' Removes candidate values from the cells of a 9×9 Grid by sudoku-style deduction, reading which
''' extra constraints apply from the Pia flags block, diagonal and knight. The simple-scope pass
''' clears values already placed in each cell's units in one sweep of the whole grid. The pattern
''' methods (locked candidates, naked and hidden subsets, fish) scan columns, rows and blocks for
''' one pattern. When a pattern removes something, they write one DispSolvLog line stamped with
''' bfrStepIdx, append the pattern's cells to the grid's solve-target lists and return at once. So
''' each call normally applies at most one logged deduction, and setBfrStepIdx should be called
''' before them. All changes are made on the Grid given to the constructor, which GetGrid hands
''' back.
''' </summary>
Public Class AbleFixer
    Dim gGrid As Grid
    Dim gPia As Pia
    Dim errMes As String
    ''' <summary>
    ''' Step index passed as the first argument of every DispSolvLog call in this class; it stays 0
    ''' (the Integer default) until setBfrStepIdx is called.
    ''' </summary>
    Dim bfrStepIdx As Integer
    Sub New(ByVal pGrid As Grid, ByVal pPia As Pia)
        gGrid = pGrid
        gPia = pPia
        errMes = ""
    End Sub
    ''' <summary>
    ''' Declared without an As clause, so the string is returned typed as Object.
    ''' </summary>
    Function GetErrMes()
        Return errMes
    End Function
    ''' <summary>
    ''' Also returns Object for the same reason, so callers need a cast to use it as a Grid under
    ''' Option Strict.
    ''' </summary>
    Function GetGrid()
        Return gGrid
    End Function
    Sub setBfrStepIdx(ByVal pBfrStepIdx As Integer)
        bfrStepIdx = pBfrStepIdx
    End Sub
    ''' <summary>
    ''' Runs with no pattern search and no logging: for each unfixed cell it clears every value
    ''' already present in its column and row, and in its block when Pia.block is set. It then
    ''' applies the diagonal rule and the knight rule when those flags are on. A second call removes
    ''' nothing new unless cell values changed in between, so it can be repeated freely before the
    ''' pattern methods.
    ''' </summary>
    Sub sAbleFixSimpleScope()
        With gGrid
            For c = 0 To 8
                For r = 0 To 8
                    If Not .getCell(c, r).getFix Then
                        For i = 0 To 8
                            For v = 1 To 9
                                ' One index i walks the row (i, r) and the column (c, i) together,
                                ' so the nine iterations cover all eighteen row and column
                                ' positions. A value is removed as soon as it appears in either
                                ' line.
                                If .getCell(i, r).getValue = v OrElse .getCell(c, i).getValue = v Then
                                    .getCell(c, r).setAble(v, False)
                                End If
                            Next v
                        Next i
                        ' Block peers are read through the cell's own Block object, so this step
                        ' depends on every cell having its block assigned when the grid was built.
                        If gPia.block Then
                            For v = 1 To 9
                                For i = 0 To 2
                                    For j = 0 To 2
                                        ' getCol(i) and getRow(j) of the cell's block give the
                                        ' block's three columns and three rows; the nested loops
                                        ' therefore test all nine block positions for each value
                                        ' v.
                                        If .getCell(.getCell(c, r).getBlock.getCol(i), .getCell(c, r).getBlock.getRow(j)).getValue = v Then
                                            .getCell(c, r).setAble(v, False)
                                        End If
                                    Next j
                                Next i
                            Next v
                        End If
                    End If
                Next r
            Next c
            ' Each diagonal is treated as one more unit. Every value found anywhere on the main
            ' diagonal (i, i) is removed from each of its unfixed cells, and the same is done for
            ' the anti-diagonal (i, 8 - i). The centre (4, 4) lies on both and is handled by both
            ' blocks.
            If gPia.diagonal Then
                For i = 0 To 8
                    If Not .getCell(i, i).getFix Then
                        For v = 1 To 9
                            For j = 0 To 8
                                If .getCell(j, j).getValue = v Then
                                    .getCell(i, i).setAble(v, False)
                                    ' One occurrence of v is enough to rule it out, so the scan of
                                    ' the diagonal stops at the first hit.
                                    Exit For
                                End If
                            Next j
                        Next v
                    End If
                    ' For i = 2 this is cell (2, 6); i and 8 - i always sum to 8, which keeps the
                    ' pair on the anti-diagonal.
                    If Not .getCell(i, 8 - i).getFix Then
                        For v = 1 To 9
                            For j = 0 To 8
                                If .getCell(j, 8 - j).getValue = v Then
                                    .getCell(i, 8 - i).setAble(v, False)
                                    Exit For
                                End If
                            Next j
                        Next v
                    End If
                Next i
            End If
            ' Unlike the row and column rules, this one works outward from each fixed cell: its
            ' value fV is removed from every cell a chess knight's move away. The target cells are
            ' not checked for getFix before setAble is called.
            If gPia.knight Then
                Dim addC As Integer, addR As Integer
                Dim fV As Integer
                For myC = 0 To 8
                    For myR = 0 To 8
                        If .getCell(myC, myR).getFix Then
                            fV = .getCell(myC, myR).getValue
                            ' The four groups cover column offsets +1, +2, -1 and -2. Offsets of 1
                            ' are paired with row offsets of ±2 and offsets of 2 with ±1, giving
                            ' up to eight knight cells. Each guard keeps both coordinates inside
                            ' 0..8.
                            addC = myC + 1
                            If addC <= 8 Then
                                ' Example: a fixed cell at (0, 0) reaches only (1, 2) from this
                                ' group and (2, 1) from the next; the row -2 and row -1 cells and
                                ' both negative-column groups fail their bounds checks.
                                addR = myR - 2 : If addR >= 0 Then .getCell(addC, addR).setAble(fV, False)
                                addR = myR + 2 : If addR <= 8 Then .getCell(addC, addR).setAble(fV, False)
                            End If
                            addC = myC + 2
                            If addC <= 8 Then
                                addR = myR - 1 : If addR >= 0 Then .getCell(addC, addR).setAble(fV, False)
                                addR = myR + 1 : If addR <= 8 Then .getCell(addC, addR).setAble(fV, False)
                            End If
                            addC = myC - 1
                            If addC >= 0 Then
                                addR = myR - 2 : If addR >= 0 Then .getCell(addC, addR).setAble(fV, False)
                                addR = myR + 2 : If addR <= 8 Then .getCell(addC, addR).setAble(fV, False)
                            End If
                            addC = myC - 2
                            If addC >= 0 Then
                                addR = myR - 1 : If addR >= 0 Then .getCell(addC, addR).setAble(fV, False)
                                addR = myR + 1 : If addR <= 8 Then .getCell(addC, addR).setAble(fV, False)
                            End If
                        End If
                    Next myR
                Next myC
            End If
        End With
    End Sub
    ''' <summary>
    ''' Locked candidates from block to line. For each block and value v, it gathers the block's
    ''' cells still holding v. If there are exactly x of them and they all share one column or one
    ''' row, v is cleared from that column or row outside the block. Only x = 2 or 3 matches, and
    ''' any other x leaves the grid untouched. With isAssume set, eliminations still happen, but
    ''' nothing is logged and no early return occurs, so every block and value is processed in one
    ''' call.
    ''' </summary>
    Sub sAbleFixLockedCandidatesBtoL(ByVal x As Integer, _
                                     Optional ByVal isAssume As Boolean = False)
        ' Without the block constraint there are no blocks to lock a value into, so the whole
        ' technique is skipped.
        If Not gPia.block Then Exit Sub
        ' Nine slots hold the coordinates of the candidate cells found; a block has at most nine
        ' cells, so cnt cannot run past index 8.
        Dim myC(8) As Integer, myR(8) As Integer
        Dim block As Block
        For b = 0 To 8
            ' Blocks whose fixB value is above 7 are not examined.
            If gGrid.fixB(b) > 7 Then Continue For
            For v = 1 To 9
                block = New Block(b)
                ' cnt is reset for every value; it ends as the number of cells in block b where v
                ' is still a candidate.
                Dim cnt As Integer = 0
                For i = 0 To 2
                    For j = 0 To 2
                        If gGrid.getCell(block.getCol(i), block.getRow(j)).getAble(v) Then
                            myC(cnt) = block.getCol(i)
                            myR(cnt) = block.getRow(j)
                            cnt += 1
                        End If
                    Next
                Next
                ' Example: v = 5 is a candidate only at (0, 1) and (0, 2) in block 0. myC(0) =
                ' myC(1) = 0, so 5 must go in column 0 inside the block. It is then removed from
                ' column 0 in every row outside the block's three rows.
                If cnt = 2 AndAlso x = 2 Then
                    If myC(0) = myC(1) Then
                        Dim aFlg As Boolean = False
                        For idx = 0 To 8
                            ' Skipping the block's own three rows keeps the two locked cells, and
                            ' the rest of the block's column, untouched.
                            If idx <> block.getRow(0) AndAlso _
                               idx <> block.getRow(1) AndAlso _
                               idx <> block.getRow(2) Then
                                If gGrid.getCell(myC(0), idx).getAble(v) Then
                                    gGrid.getCell(myC(0), idx).setAble(v, False)
                                    aFlg = True
                                End If
                            End If
                        Next idx
                        ' aFlg is only set when a candidate was actually cleared. A pattern whose
                        ' eliminations were already made earlier therefore produces no log and
                        ' does not stop the scan, which moves on to the next value or block.
                        If aFlg AndAlso Not isAssume Then
                            'Log
                            DispSolvLog(bfrStepIdx, My.Resources.AVLEFIX_LOCKEDCANDIDATES_BTOC_2, {v, fAlpha(myC(0), myR(0)), fAlpha(myC(1), myR(1))})
                            ' Each locked cell is recorded as a matching pair of entries, one
                            ' column in getSolvTargetC and one row at the same position in
                            ' getSolvTargetR. The lists are only appended to here, never cleared.
                            gGrid.setSolvTargetPtn("単")
                            gGrid.getSolvTargetC.Add(myC(0))
                            gGrid.getSolvTargetR.Add(myR(0))
                            gGrid.getSolvTargetC.Add(myC(1))
                            gGrid.getSolvTargetR.Add(myR(1))
                            Exit Sub
                        End If
                    ElseIf myR(0) = myR(1) Then
                        Dim aFlg As Boolean = False
                        For idx = 0 To 8
                            ' Mirrors the column case: the block's three columns are skipped, so
                            ' only cells of row myR(0) lying outside the block lose v.
                            If idx <> block.getCol(0) AndAlso _
                               idx <> block.getCol(1) AndAlso _
                               idx <> block.getCol(2) Then
                                If gGrid.getCell(idx, myR(0)).getAble(v) Then
                                    gGrid.getCell(idx, myR(0)).setAble(v, False)
                                    aFlg = True
                                End If
                            End If
                        Next idx
                        If aFlg AndAlso Not isAssume Then
                            'Log
                            DispSolvLog(bfrStepIdx, My.Resources.AVLEFIX_LOCKEDCANDIDATES_BTOR_2, {v, fAlpha(myC(0), myR(0)), fAlpha(myC(1), myR(1))})
                            gGrid.setSolvTargetPtn("単")
                            gGrid.getSolvTargetC.Add(myC(0))
                            gGrid.getSolvTargetR.Add(myR(0))
                            gGrid.getSolvTargetC.Add(myC(1))
                            gGrid.getSolvTargetR.Add(myR(1))
                            Exit Sub
                        End If
                    End If
                ElseIf cnt = 3 AndAlso x = 3 Then
                    If myC(0) = myC(1) AndAlso myC(1) = myC(2) Then
                        Dim aFlg As Boolean = False
                        For idx = 0 To 8
                            If idx <> block.getRow(0) AndAlso _
                               idx <> block.getRow(1) AndAlso _
                               idx <> block.getRow(2) Then
                                If gGrid.getCell(myC(0), idx).getAble(v) Then
                                    gGrid.getCell(myC(0), idx).setAble(v, False)
                                    aFlg = True
                                End If
                            End If
                        Next idx
                        ' Same rule as the two-cell case: a log line and target cells are produced
                        ' only when something was removed and the call is not an assumption pass.
                        If aFlg AndAlso Not isAssume Then
                            'Log
                            DispSolvLog(bfrStepIdx, My.Resources.AVLEFIX_LOCKEDCANDIDATES_BTOC_3, {v, fAlpha(myC(0), myR(0)), fAlpha(myC(1), myR(1)), fAlpha(myC(2), myR(2))})
                            gGrid.setSolvTargetPtn("単")
                            gGrid.getSolvTargetC.Add(myC(0))
                            gGrid.getSolvTargetR.Add(myR(0))
                            gGrid.getSolvTargetC.Add(myC(1))
                            gGrid.getSolvTargetR.Add(myR(1))
                            gGrid.getSolvTargetC.Add(myC(2))
                            gGrid.getSolvTargetR.Add(myR(2))
                            Exit Sub
                        End If
                    ElseIf myR(0) = myR(1) AndAlso myR(1) = myR(2) Then
                        Dim aFlg As Boolean = False
                        For idx = 0 To 8
                            If idx <> block.getCol(0) AndAlso _
                               idx <> block.getCol(1) AndAlso _
                               idx <> block.getCol(2) Then
                                If gGrid.getCell(idx, myR(0)).getAble(v) Then
                                    gGrid.getCell(idx, myR(0)).setAble(v, False)
                                    aFlg = True
                                End If
                            End If
                        Next idx
                        If aFlg AndAlso Not isAssume Then
                            'Log
                            DispSolvLog(bfrStepIdx, My.Resources.AVLEFIX_LOCKEDCANDIDATES_BTOR_3, {v, fAlpha(myC(0), myR(0)), fAlpha(myC(1), myR(1)), fAlpha(myC(2), myR(2))})
                            gGrid.setSolvTargetPtn("単")
                            gGrid.getSolvTargetC.Add(myC(0))
                            gGrid.getSolvTargetR.Add(myR(0))
                            gGrid.getSolvTargetC.Add(myC(1))
                            gGrid.getSolvTargetR.Add(myR(1))
                            gGrid.getSolvTargetC.Add(myC(2))
                            gGrid.getSolvTargetR.Add(myR(2))
                            Exit Sub
                        End If
                    End If
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' Locked candidates from line to block. For each column (and afterwards each row) and value v,
    ''' it collects the cells still holding v. If there are exactly x of them and they all lie in
    ''' the same block, v is cleared from that block's cells outside the line. Columns are all
    ''' scanned before rows, and the first logged elimination ends the call. With isAssume set,
    ''' scanning runs to the end without logging.
    ''' </summary>
    Sub sAbleFixLockedCandidatesLtoB(ByVal x As Integer, _
                                     Optional ByVal isAssume As Boolean = False)
        If Not gPia.block Then Exit Sub
        Dim myC(8) As Integer, myR(8) As Integer
        Dim block As Block
        For c = 0 To 8
            ' Columns with a fixC value above 7 are skipped, just as blocks are in the
            ' block-to-line method.
            If gGrid.fixC(c) > 7 Then Continue For
            For v = 1 To 9
                Dim cnt As Integer = 0
                ' Filling myC and myR in row order means myR(0) is the topmost candidate cell of
                ' column c.
                For rIdx = 0 To 8
                    If gGrid.getCell(c, rIdx).getAble(v) Then
                        myC(cnt) = c
                        myR(cnt) = rIdx
                        cnt += 1
                    End If
                Next rIdx
                If cnt = 2 AndAlso x = 2 Then
                    ' Int(row / 3) is the band index: rows 0–2 give 0, 3–5 give 1 and 6–8 give 2.
                    ' Rows 4 and 5 both give 1, so those cells share a block. Rows 2 and 3 give 0
                    ' and 1, so that pair is rejected.
                    If Int(myR(0) / 3) = Int(myR(1) / 3) Then
                        ' Since both cells are in the same band and the same column, the block
                        ' built from the first cell's coordinates also holds the second.
                        block = New Block(myC(0), myR(0))
                        Dim lFlg As Boolean = False
                        For i = 0 To 2
                            For j = 0 To 2
                                ' Excluding column c leaves the locked cells alone. The other
                                ' cells of column c inside the block already lack v, because cnt
                                ' counted every candidate cell in the column.
                                If block.getCol(i) <> c AndAlso _
                                   gGrid.getCell(block.getCol(i), block.getRow(j)).getAble(v) Then
                                    gGrid.getCell(block.getCol(i), block.getRow(j)).setAble(v, False)
                                    lFlg = True
                                End If
                            Next j
                        Next i
                        ' Only reached when at least one block cell outside the column lost v and
                        ' the call is not an assumption pass; otherwise the next value is tried.
                        If lFlg AndAlso Not isAssume Then
                            'Log
                            DispSolvLog(bfrStepIdx, My.Resources.AVLEFIX_LOCKEDCANDIDATES_CTOB_2, {v, fAlpha(myC(0), myR(0)), fAlpha(myC(1), myR(1))})
                            gGrid.setSolvTargetPtn("単")
                            gGrid.getSolvTargetC.Add(myC(0))
                            gGrid.getSolvTargetR.Add(myR(0))
                            gGrid.getSolvTargetC.Add(myC(1))
                            gGrid.getSolvTargetR.Add(myR(1))
                            Exit Sub
                        End If
                    End If
                ElseIf cnt = 3 AndAlso x = 3 Then
                    ' All three rows must fall in one band, for example rows 6, 7 and 8, which
                    ' fill the column's whole stretch inside that block.
                    If Int(myR(0) / 3) = Int(myR(1) / 3) AndAlso Int(myR(1) / 3) = Int(myR(2) / 3) Then
                        block = New Block(myC(0), myR(0))
                        Dim lFlg As Boolean = False
                        For i = 0 To 2
                            For j = 0 To 2
                                If block.getCol(i) <> c AndAlso _
                                   gGrid.getCell(block.getCol(i), block.getRow(j)).getAble(v) Then
                                    gGrid.getCell(block.getCol(i), block.getRow(j)).setAble(v, False)
                                    lFlg = True
                                End If
                            Next j
                        Next i
                        If lFlg AndAlso Not isAssume Then
                            'Log
                            DispSolvLog(bfrStepIdx, My.Resources.AVLEFIX_LOCKEDCANDIDATES_CTOB_3, {v, fAlpha(myC(0), myR(0)), fAlpha(myC(1), myR(1)), fAlpha(myC(2), myR(2))})
                            gGrid.setSolvTargetPtn("単")
                            gGrid.getSolvTargetC.Add(myC(0))
                            gGrid.getSolvTargetR.Add(myR(0))
                            gGrid.getSolvTargetC.Add(myC(1))
                            gGrid.getSolvTargetR.Add(myR(1))
                            gGrid.getSolvTargetC.Add(myC(2))
                            gGrid.getSolvTargetR.Add(myR(2))
                            Exit Sub
                        End If
                    End If
                End If
            Next
        Next

        ' Row pass, mirroring the column pass with the roles of column and row swapped. It runs
        ' only if no column pattern returned early.
        For r = 0 To 8
            If gGrid.fixR(r) > 7 Then Continue For
            For v = 1 To 9
                Dim cnt As Integer = 0
                For cIdx = 0 To 8
                    If gGrid.getCell(cIdx, r).getAble(v) Then
                        myC(cnt) = cIdx
                        myR(cnt) = r
                        cnt += 1
                    End If
                Next cIdx
                If cnt = 2 AndAlso x = 2 Then
                    ' Int(col / 3) is the stack index of a column (0, 1 or 2), so equal results
                    ' place the two cells of row r in the same block.
                    If Int(myC(0) / 3) = Int(myC(1) / 3) Then
                        block = New Block(myC(0), myR(0))
                        Dim rFlg As Boolean = False
                        For i = 0 To 2
                            For j = 0 To 2
                                ' Here the protected line is row r, so only block cells in the
                                ' block's other two rows are cleared.
                                If block.getRow(j) <> r AndAlso _
                                   gGrid.getCell(block.getCol(i), block.getRow(j)).getAble(v) Then
                                    gGrid.getCell(block.getCol(i), block.getRow(j)).setAble(v, False)
                                    rFlg = True
                                End If
                            Next j
                        Next i
                        If rFlg AndAlso Not isAssume Then
                            'Log
                            DispSolvLog(bfrStepIdx, My.Resources.AVLEFIX_LOCKEDCANDIDATES_RTOB_2, {v, fAlpha(myC(0), myR(0)), fAlpha(myC(1), myR(1))})
                            gGrid.setSolvTargetPtn("単")
                            gGrid.getSolvTargetC.Add(myC(0))
                            gGrid.getSolvTargetR.Add(myR(0))
                            gGrid.getSolvTargetC.Add(myC(1))
                            gGrid.getSolvTargetR.Add(myR(1))
                            Exit Sub
                        End If
                    End If
                ElseIf cnt = 3 AndAlso x = 3 Then
                    If Int(myC(0) / 3) = Int(myC(1) / 3) AndAlso Int(myC(1) / 3) = Int(myC(2) / 3) Then
                        block = New Block(myC(0), myR(0))
                        Dim rFlg As Boolean = False
                        For i = 0 To 2
                            For j = 0 To 2
                                If block.getRow(j) <> r AndAlso _
                                   gGrid.getCell(block.getCol(i), block.getRow(j)).getAble(v) Then
                                    gGrid.getCell(block.getCol(i), block.getRow(j)).setAble(v, False)
                                    rFlg = True
                                End If
                            Next j
                        Next i
                        If rFlg AndAlso Not isAssume Then
                            'Log
                            DispSolvLog(bfrStepIdx, My.Resources.AVLEFIX_LOCKEDCANDIDATES_RTOB_3, {v, fAlpha(myC(0), myR(0)), fAlpha(myC(1), myR(1)), fAlpha(myC(2), myR(2))})
                            gGrid.setSolvTargetPtn("単")
                            gGrid.getSolvTargetC.Add(myC(0))
                            gGrid.getSolvTargetR.Add(myR(0))
                            gGrid.getSolvTargetC.Add(myC(1))
                            gGrid.getSolvTargetR.Add(myR(1))
                            gGrid.getSolvTargetC.Add(myC(2))
                            gGrid.getSolvTargetR.Add(myR(2))
                            Exit Sub
                        End If
                    End If
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' Naked subset of size MEM. For each value set memIdx produced by NumSetMaker, it looks at
    ''' each column, then each row, then each block when enabled. It marks the cells that have none
    ''' of the GetUraValueList values as candidates. When exactly MEM cells are marked, the
    ''' GetValueList values are removed from every other cell of that unit. Value indices are
    ''' zero-based, so each is used as vIdx + 1. The first logged removal ends the call.
    ''' </summary>
    Sub sAbleFixSubsetNaked(ByVal MEM As Integer)
        Dim nsm As New NumSetMaker(9)
        ' The outer loop is over value sets, so one set is tried on all columns, rows and blocks
        ' before the next set is taken.
        For memIdx As Integer = 0 To nsm.GetCount(MEM) - 1
            For col = 0 To 8
                ' Units are skipped when fixC(col) is 8 - MEM or more: for MEM = 2 that means a
                ' value of 6 or more, and for MEM = 3 a value of 5 or more.
                If gGrid.fixC(col) >= 9 - MEM - 1 Then Continue For
                '=列メモ
                Dim tColList As New List(Of Integer)
                ' tColList ends up holding the rows of the cells in this column that have no
                ' candidate from GetUraValueList.
                For row = 0 To 8
                    Dim ableFlg As Boolean = False
                    For Each vIdx As Integer In nsm.GetUraValueList(MEM, memIdx)
                        If gGrid.getCell(col, row).getAble(vIdx + 1) Then
                            ableFlg = True
                            Exit For
                        End If
                    Next vIdx
                    If Not ableFlg Then
                        tColList.Add(row)
                    End If
                Next row
                ' The pattern needs exactly MEM such cells; fewer or more leaves the column
                ' unchanged.
                If tColList.Count = MEM Then
                    Dim allFixFlg As Boolean = True
                    Dim tFlg As Boolean = False
                    For row = 0 To 8
                        ' Fixed cells can also land in tColList. This scan records whether any of
                        ' them is fixed (tFlg) and whether every cell outside the list is fixed
                        ' (allFixFlg).
                        If tColList.Contains(row) Then
                            If gGrid.getCell(col, row).getFix Then
                                tFlg = True
                            End If
                        Else
                            If Not gGrid.getCell(col, row).getFix Then
                                allFixFlg = False
                            End If
                        End If
                    Next row
                    ' The empty Then branch means the Else is the action path. It runs only when
                    ' none of the MEM cells is fixed and at least one other cell of the column is
                    ' not fixed.
                    If allFixFlg OrElse tFlg Then
                    Else
                        Dim aFlg As Boolean = False
                        For row = 0 To 8
                            If Not tColList.Contains(row) Then
                                ' Each value of the set is removed from the cells outside the
                                ' pattern; aFlg records whether any candidate actually
                                ' disappeared.
                                For Each vIdx As Integer In nsm.GetValueList(MEM, memIdx)
                                    If gGrid.getCell(col, row).getAble(vIdx + 1) Then
                                        gGrid.getCell(col, row).setAble(vIdx + 1, False)
                                        aFlg = True
                                    End If
                                Next vIdx
                            End If
                        Next row
                        If aFlg Then
                            'Log
                            Dim tVStr As String = ""
                            For Each vIdx As Integer In nsm.GetValueList(MEM, memIdx)
                                If tVStr <> "" Then tVStr &= "・"
                                tVStr &= (vIdx + 1).ToString
                            Next vIdx
                            ' The same loop builds the joined cell labels and records each pattern
                            ' cell as a column/row pair in the target lists.
                            Dim tIAStr As String = ""
                            For row = 0 To 8
                                If tColList.Contains(row) Then
                                    If tIAStr <> "" Then tIAStr &= "・"
                                    tIAStr &= fAlpha(col, row)
                                    ' The tag is set again for every pattern cell; each call
                                    ' passes the same string.
                                    gGrid.setSolvTargetPtn("単")
                                    gGrid.getSolvTargetC.Add(col)
                                    gGrid.getSolvTargetR.Add(row)
                                End If
                            Next row
                            ' The log receives the cell labels first and the value list second.
                            DispSolvLog(bfrStepIdx, My.Resources.AVLEFIX_SUBSET_CN, {tIAStr, tVStr})
                            Exit Sub
                        End If
                    End If
                End If
            Next col
            ' Row pass of the same test, entered for the current value set only after every column
            ' failed to produce a logged removal.
            For row = 0 To 8
                ' Same threshold as for columns, applied to fixR.
                If gGrid.fixR(row) >= 9 - MEM - 1 Then Continue For
                '=行メモ
                Dim tRowList As New List(Of Integer)
                For col = 0 To 8
                    Dim ableFlg As Boolean = False
                    For Each vIdx As Integer In nsm.GetUraValueList(MEM, memIdx)
                        If gGrid.getCell(col, row).getAble(vIdx + 1) Then
                            ableFlg = True
                            Exit For
                        End If
                    Next vIdx
                    If Not ableFlg Then
                        tRowList.Add(col)
                    End If
                Next col
                If tRowList.Count = MEM Then
                    Dim allFixFlg As Boolean = True
                    Dim tFlg As Boolean = False
                    For col = 0 To 8
                        If tRowList.Contains(col) Then
                            If gGrid.getCell(col, row).getFix Then
                                tFlg = True
                            End If
                        Else
                            If Not gGrid.getCell(col, row).getFix Then
                                allFixFlg = False
                            End If
                        End If
                    Next col
                    If allFixFlg OrElse tFlg Then
                    Else
                        Dim aFlg As Boolean = False
                        For col = 0 To 8
                            If Not tRowList.Contains(col) Then
                                For Each vIdx As Integer In nsm.GetValueList(MEM, memIdx)
                                    If gGrid.getCell(col, row).getAble(vIdx + 1) Then
                                        gGrid.getCell(col, row).setAble(vIdx + 1, False)
                                        aFlg = True
                                    End If
                                Next vIdx
                            End If
                        Next col
                        If aFlg Then
                            'Log
                            Dim tVStr As String = ""
                            For Each vIdx As Integer In nsm.GetValueList(MEM, memIdx)
                                If tVStr <> "" Then tVStr &= "・"
                                tVStr &= (vIdx + 1).ToString
                            Next vIdx
                            Dim tIAStr As String = ""
                            For col = 0 To 8
                                If tRowList.Contains(col) Then
                                    If tIAStr <> "" Then tIAStr &= "・"
                                    tIAStr &= fAlpha(col, row)
                                    gGrid.setSolvTargetPtn("単")
                                    gGrid.getSolvTargetC.Add(col)
                                    gGrid.getSolvTargetR.Add(row)
                                End If
                            Next col
                            DispSolvLog(bfrStepIdx, My.Resources.AVLEFIX_SUBSET_RN, {tIAStr, tVStr})
                            Exit Sub
                        End If
                    End If
                End If
            Next row
            ' Block pass, only with the block constraint. GetColByMk and GetRowByMk turn a
            ' position mI from 0 to 8 inside block bIdx into grid coordinates.
            If gPia.block Then
                For bIdx = 0 To 8
                    If gGrid.fixB(bIdx) >= 9 - MEM - 1 Then Continue For
                    '=ブロックメモ
                    Dim block As New Block(bIdx)
                    Dim tBlockList As New List(Of Integer)
                    For mI = 0 To 8
                        Dim ableFlg As Boolean = False
                        For Each vIdx As Integer In nsm.GetUraValueList(MEM, memIdx)
                            If gGrid.getCell(block.GetColByMk(mI), block.GetRowByMk(mI)).getAble(vIdx + 1) Then
                                ableFlg = True
                                Exit For
                            End If
                        Next vIdx
                        If Not ableFlg Then
                            tBlockList.Add(mI)
                        End If
                    Next mI
                    ' As in the column and row passes, exactly MEM marked cells are required, and
                    ' the fixed-cell guard follows.
                    If tBlockList.Count = MEM Then
                        Dim allFixFlg As Boolean = True
                        Dim tFlg As Boolean = False
                        For mI = 0 To 8
                            If tBlockList.Contains(mI) Then
                                If gGrid.getCell(block.GetColByMk(mI), block.GetRowByMk(mI)).getFix Then
                                    tFlg = True
                                End If
                            Else
                                If Not gGrid.getCell(block.GetColByMk(mI), block.GetRowByMk(mI)).getFix Then
                                    allFixFlg = False
                                End If
                            End If
                        Next mI
                        ' Same guard as the line passes: no fixed cell among the MEM marked cells,
                        ' and at least one unfixed cell outside them.
                        If allFixFlg OrElse tFlg Then
                        Else
                            Dim aFlg As Boolean = False
                            For mI = 0 To 8
                                If Not tBlockList.Contains(mI) Then
                                    For Each vIdx As Integer In nsm.GetValueList(MEM, memIdx)
                                        If gGrid.getCell(block.GetColByMk(mI), block.GetRowByMk(mI)).getAble(vIdx + 1) Then
                                            gGrid.getCell(block.GetColByMk(mI), block.GetRowByMk(mI)).setAble(vIdx + 1, False)
                                            aFlg = True
                                        End If
                                    Next vIdx
                                End If
                            Next mI
                            If aFlg Then
                                'Log
                                Dim tVStr As String = ""
                                For Each vIdx As Integer In nsm.GetValueList(MEM, memIdx)
                                    If tVStr <> "" Then tVStr &= "・"
                                    tVStr &= (vIdx + 1).ToString
                                Next vIdx
                                Dim tIAStr As String = ""
                                For mI = 0 To 8
                                    If tBlockList.Contains(mI) Then
                                        If tIAStr <> "" Then tIAStr &= "・"
                                        tIAStr &= fAlpha(block.GetColByMk(mI), block.GetRowByMk(mI))
                                        gGrid.setSolvTargetPtn("単")
                                        gGrid.getSolvTargetC.Add(block.GetColByMk(mI))
                                        gGrid.getSolvTargetR.Add(block.GetRowByMk(mI))
                                    End If
                                Next mI
                                DispSolvLog(bfrStepIdx, My.Resources.AVLEFIX_SUBSET_BN, {tIAStr, tVStr})
                                Exit Sub
                            End If
                        End If
                    End If
                Next bIdx
            End If
        Next memIdx
    End Sub
    ''' <summary>
    ''' Hidden subset of size MEM. For each value set it finds, in each column, row and block, the
    ''' cells where none of the set's MEM values is a candidate. If exactly 9 - MEM cells lack them
    ''' all, the set's values can only sit in the remaining MEM cells. Every GetUraValueList value
    ''' is then removed from those MEM cells. The first logged removal ends the call.
    ''' </summary>
    Sub sAbleFixSubsetHidden(ByVal MEM As Integer)
        ' tCnt counts, per cell, how many of the set's MEM values are missing as candidates.
        Dim tCnt As Integer
        Dim nsm As New NumSetMaker(9)
        For memIdx As Integer = 0 To nsm.GetCount(MEM) - 1
            For col = 0 To 8
                ' Uses the same skip threshold as the naked subset: fixC(col) at or above 8 - MEM.
                If gGrid.fixC(col) >= 9 - MEM - 1 Then Continue For
                '=列メモ
                Dim tColList As New List(Of Integer)
                For row = 0 To 8
                    tCnt = 0
                    For idx = 0 To MEM - 1
                        ' GetValue(MEM, idx, memIdx) returns the idx-th zero-based value index of
                        ' set memIdx; adding 1 gives the value checked with getAble.
                        If Not gGrid.getCell(col, row).getAble(nsm.GetValue(MEM, idx, memIdx) + 1) Then
                            tCnt += 1
                        End If
                    Next idx
                    ' A cell joins the list only when it lacks every value of the set; lacking
                    ' just some of them is not enough.
                    If tCnt = MEM Then
                        tColList.Add(row)
                    End If
                Next row
                ' Example with MEM = 2: seven cells of the column lack both values, so both values
                ' are confined to the other two cells.
                If tColList.Count = 9 - MEM Then
                    Dim allFixFlg As Boolean = True
                    Dim tFlg As Boolean = False
                    ' The guard is inverted compared with the naked version. tFlg marks a fixed
                    ' cell among the MEM cells outside the list, and allFixFlg is true when every
                    ' listed cell is fixed; either one skips the column.
                    For row = 0 To 8
                        If tColList.Contains(row) Then
                            If Not gGrid.getCell(col, row).getFix Then
                                allFixFlg = False
                            End If
                        Else
                            If gGrid.getCell(col, row).getFix Then
                                tFlg = True
                            End If
                        End If
                    Next row
                    If tFlg OrElse allFixFlg Then
                    Else
                        Dim aFlg As Boolean = False
                        For row = 0 To 8
                            If Not tColList.Contains(row) Then
                                ' Unlike the naked subset, the cleared cells are the MEM pattern
                                ' cells themselves, and what is cleared is each GetUraValueList
                                ' value.
                                For Each vIdx As Integer In nsm.GetUraValueList(MEM, memIdx)
                                    If gGrid.getCell(col, row).getAble(vIdx + 1) Then
                                        gGrid.getCell(col, row).setAble(vIdx + 1, False)
                                        aFlg = True
                                    End If
                                Next vIdx
                            End If
                        Next row
                        If aFlg Then
                            'Log
                            Dim tVStr As String = ""
                            For Each vIdx As Integer In nsm.GetValueList(MEM, memIdx)
                                If tVStr <> "" Then tVStr &= "・"
                                tVStr &= (vIdx + 1).ToString
                            Next vIdx
                            ' Logged cells are the ones outside tColList, which are the MEM cells
                            ' that hold the set's values and were just changed.
                            Dim tIAStr As String = ""
                            For row = 0 To 8
                                If Not tColList.Contains(row) Then
                                    If tIAStr <> "" Then tIAStr &= "・"
                                    tIAStr &= fAlpha(col, row)
                                    gGrid.setSolvTargetPtn("単")
                                    gGrid.getSolvTargetC.Add(col)
                                    gGrid.getSolvTargetR.Add(row)
                                End If
                            Next row
                            DispSolvLog(bfrStepIdx, My.Resources.AVLEFIX_SUBSET_C, {tIAStr, tVStr})
                            Exit Sub
                        End If
                    End If
                End If
            Next col
            ' Row pass, run for the current set after all columns.
            For row = 0 To 8
                If gGrid.fixR(row) >= 9 - MEM - 1 Then Continue For
                '=行メモ
                Dim tRowList As New List(Of Integer)
                For col = 0 To 8
                    tCnt = 0
                    For idx = 0 To MEM - 1
                        If Not gGrid.getCell(col, row).getAble(nsm.GetValue(MEM, idx, memIdx) + 1) Then
                            tCnt += 1
                        End If
                    Next idx
                    If tCnt = MEM Then
                        tRowList.Add(col)
                    End If
                Next col
                If tRowList.Count = 9 - MEM Then
                    Dim allFixFlg As Boolean = True
                    Dim tFlg As Boolean = False
                    For col = 0 To 8
                        If tRowList.Contains(col) Then
                            If Not gGrid.getCell(col, row).getFix Then
                                allFixFlg = False
                            End If
                        Else
                            If gGrid.getCell(col, row).getFix Then
                                tFlg = True
                            End If
                        End If
                    Next col
                    If tFlg OrElse allFixFlg Then
                    Else
                        Dim aFlg As Boolean = False
                        For col = 0 To 8
                            If Not tRowList.Contains(col) Then
                                For Each vIdx As Integer In nsm.GetUraValueList(MEM, memIdx)
                                    If gGrid.getCell(col, row).getAble(vIdx + 1) Then
                                        gGrid.getCell(col, row).setAble(vIdx + 1, False)
                                        aFlg = True
                                    End If
                                Next vIdx
                            End If
                        Next col
                        If aFlg Then
                            'Log
                            Dim tVStr As String = ""
                            For Each vIdx As Integer In nsm.GetValueList(MEM, memIdx)
                                If tVStr <> "" Then tVStr &= "・"
                                tVStr &= (vIdx + 1).ToString
                            Next vIdx
                            Dim tIAStr As String = ""
                            For col = 0 To 8
                                If Not tRowList.Contains(col) Then
                                    If tIAStr <> "" Then tIAStr &= "・"
                                    tIAStr &= fAlpha(col, row)
                                    gGrid.setSolvTargetPtn("単")
                                    gGrid.getSolvTargetC.Add(col)
                                    gGrid.getSolvTargetR.Add(row)
                                End If
                            Next col
                            DispSolvLog(bfrStepIdx, My.Resources.AVLEFIX_SUBSET_R, {tIAStr, tVStr})
                            Exit Sub
                        End If
                    End If
                End If
            Next row

            ' Block pass, only when blocks are active, with positions mapped through GetColByMk
            ' and GetRowByMk.
            If gPia.block Then
                For bIdx = 0 To 8
                    If gGrid.fixB(bIdx) >= 9 - MEM - 1 Then Continue For
                    '=ブロックメモ
                    Dim block As New Block(bIdx)
                    Dim tBlockList As New List(Of Integer)
                    For mI = 0 To 8
                        tCnt = 0
                        For idx = 0 To MEM - 1
                            If Not gGrid.getCell(block.GetColByMk(mI), block.GetRowByMk(mI)).getAble(nsm.GetValue(MEM, idx, memIdx) + 1) Then
                                tCnt += 1
                            End If
                        Next idx
                        If tCnt = MEM Then
                            tBlockList.Add(mI)
                        End If
                    Next mI
                    ' Requires 9 - MEM block cells lacking all the set's values, leaving MEM cells
                    ' to hold them.
                    If tBlockList.Count = 9 - MEM Then
                        Dim allFixFlg As Boolean = True
                        Dim tFlg As Boolean = False
                        For mI = 0 To 8
                            If tBlockList.Contains(mI) Then
                                If Not gGrid.getCell(block.GetColByMk(mI), block.GetRowByMk(mI)).getFix Then
                                    allFixFlg = False
                                End If
                            Else
                                If gGrid.getCell(block.GetColByMk(mI), block.GetRowByMk(mI)).getFix Then
                                    tFlg = True
                                End If
                            End If
                        Next mI
                        ' Skips the block if a candidate cell is fixed or every listed cell is
                        ' fixed, the same rule as for lines.
                        If tFlg OrElse allFixFlg Then
                        Else
                            Dim aFlg As Boolean = False
                            For mI = 0 To 8
                                If Not tBlockList.Contains(mI) Then
                                    For Each vIdx As Integer In nsm.GetUraValueList(MEM, memIdx)
                                        If gGrid.getCell(block.GetColByMk(mI), block.GetRowByMk(mI)).getAble(vIdx + 1) Then
                                            gGrid.getCell(block.GetColByMk(mI), block.GetRowByMk(mI)).setAble(vIdx + 1, False)
                                            aFlg = True
                                        End If
                                    Next vIdx
                                End If
                            Next mI
                            If aFlg Then
                                'Log
                                Dim tVStr As String = ""
                                For Each vIdx As Integer In nsm.GetValueList(MEM, memIdx)
                                    If tVStr <> "" Then tVStr &= "・"
                                    tVStr &= (vIdx + 1).ToString
                                Next vIdx
                                Dim tIAStr As String = ""
                                For mI = 0 To 8
                                    If Not tBlockList.Contains(mI) Then
                                        If tIAStr <> "" Then tIAStr &= "・"
                                        tIAStr &= fAlpha(block.GetColByMk(mI), block.GetRowByMk(mI))
                                        gGrid.setSolvTargetPtn("単")
                                        gGrid.getSolvTargetC.Add(block.GetColByMk(mI))
                                        gGrid.getSolvTargetR.Add(block.GetRowByMk(mI))
                                    End If
                                Next mI
                                DispSolvLog(bfrStepIdx, My.Resources.AVLEFIX_SUBSET_B, {tIAStr, tVStr})
                                Exit Sub
                            End If
                        End If
                    End If
                Next bIdx
            End If
        Next memIdx
    End Sub
    ''' <summary>
    ''' Fish of size MEM; with MEM = 2 this is the X-Wing. For each value vIdx and each set of MEM
    ''' rows from NumSetMaker, the first half finds the columns where v is a candidate in none of
    ''' those rows. If 9 - MEM columns are free of it, v in the chosen rows is confined to MEM
    ''' columns. v is then removed from those columns in the rows given by GetUraValueList. The
    ''' second half does the same with columns chosen and rows as the cover lines. The first logged
    ''' removal ends the call.
    ''' </summary>
    Sub sAbleFish(ByVal MEM As Integer)
        Dim mList As New List(Of Integer), vList As New List(Of Integer)
        Dim nsm As New NumSetMaker(9)

        '=========================
        'xwing
        '=========================
        For vIdx = 1 To 9
            ' Here vIdx is the value itself (1..9), while the set index memRIdx selects which MEM
            ' lines are examined.
            For memRIdx As Integer = 0 To nsm.GetCount(MEM) - 1
                ' mList is reused across sets and cleared here, so it holds only the columns found
                ' for the current set.
                mList.Clear()
                For mI = 0 To 8
                    Dim ableFlg As Boolean = False
                    For memCI = 0 To MEM - 1
                        ' The set's zero-based members are used directly as row indices 0..8, with
                        ' mI as the column.
                        If gGrid.getCell(mI, nsm.GetValue(MEM, memCI, memRIdx)).getAble(vIdx) Then
                            ableFlg = True
                        End If
                    Next memCI
                    If Not ableFlg Then
                        mList.Add(mI)
                    End If
                Next mI
                ' Example with MEM = 2 and rows {1, 6}: if v appears in those rows only in columns
                ' 3 and 7, the other seven columns go into mList. v is then cleared from columns 3
                ' and 7 in the GetUraValueList rows.
                If mList.Count = 9 - MEM Then
                    Dim aFlg As Boolean = False
                    For mI = 0 To 8
                        If Not mList.Contains(mI) Then
                            ' The cover columns are the ones not in mList; only cells in the
                            ' GetUraValueList rows are touched, so the chosen rows keep their
                            ' candidates.
                            For Each vIdx2 As Integer In nsm.GetUraValueList(MEM, memRIdx)
                                If gGrid.getCell(mI, vIdx2).getAble(vIdx) Then
                                    gGrid.getCell(mI, vIdx2).setAble(vIdx, False)
                                    aFlg = True
                                End If
                            Next vIdx2
                        End If
                    Next mI
                    If aFlg Then
                        ' Fish targets are not cell pairs: getSolvTargetC receives the MEM cover
                        ' columns and getSolvTargetR the MEM chosen rows, so each list grows by
                        ' MEM entries under this tag.
                        gGrid.setSolvTargetPtn("複")
                        Dim IanStr(MEM - 1) As String, SanStr(MEM - 1) As String
                        Dim tIdx As Integer = 0
                        For mI = 0 To 8
                            If Not mList.Contains(mI) Then
                                ' fAlpha gets -1 as the row, so the label is built from the column
                                ' alone; the rows below pass -1 as the column instead.
                                IanStr(tIdx) = fAlpha(mI, -1)
                                tIdx += 1
                                gGrid.getSolvTargetC.Add(mI)
                            End If
                        Next mI
                        ' tIdx is reset so the row labels fill SanStr from index 0 in the same
                        ' order as the set's values.
                        tIdx = 0
                        For Each vIdx2 As Integer In nsm.GetValueList(MEM, memRIdx)
                            SanStr(tIdx) = fAlpha(-1, vIdx2)
                            tIdx += 1
                            gGrid.getSolvTargetR.Add(vIdx2)
                        Next vIdx2

                        Dim tStr As String = ""
                        ' For MEM = 2 the text lists the four corner cells by joining a column
                        ' label with a row label. Larger fish are written as "(" followed by the
                        ' chosen rows, "・", the cover columns and ")".
                        If MEM = 2 Then
                            tStr = _
                                IanStr(0) & SanStr(0) & "・" & _
                                IanStr(1) & SanStr(0) & "・" & _
                                IanStr(0) & SanStr(1) & "・" & _
                                IanStr(1) & SanStr(1)
                        Else
                            tStr &= "("
                            For i = 0 To SanStr.Length - 1
                                tStr &= SanStr(i)
                            Next i
                            tStr &= "・"
                            For i = 0 To IanStr.Length - 1
                                tStr &= IanStr(i)
                            Next i
                            tStr &= ")"
                        End If
                        ' The log takes the formatted pattern text first and the value second.
                        DispSolvLog(bfrStepIdx, My.Resources.AVLEFIX_FISH_C, {tStr, vIdx})
                        Exit Sub
                    End If
                End If

                ' Second half with the roles swapped: the set now chooses MEM columns, and vList
                ' collects the rows where none of them has v as a candidate.
                vList.Clear()
                For vI = 0 To 8
                    Dim ableFlg As Boolean = False
                    For memCI = 0 To MEM - 1
                        ' The set's members are used as column indices here, with vI as the row.
                        If gGrid.getCell(nsm.GetValue(MEM, memCI, memRIdx), vI).getAble(vIdx) Then
                            ableFlg = True
                        End If
                    Next memCI
                    If Not ableFlg Then
                        vList.Add(vI)
                    End If
                Next vI
                ' If 9 - MEM rows are free of v in the chosen columns, v there is confined to MEM
                ' rows. It is then cleared from those rows in the GetUraValueList columns.
                If vList.Count = 9 - MEM Then
                    Dim aFlg As Boolean = False
                    For vI = 0 To 8
                        If Not vList.Contains(vI) Then
                            For Each mIdx2 As Integer In nsm.GetUraValueList(MEM, memRIdx)
                                If gGrid.getCell(mIdx2, vI).getAble(vIdx) Then
                                    gGrid.getCell(mIdx2, vI).setAble(vIdx, False)
                                    aFlg = True
                                End If
                            Next mIdx2
                        End If
                    Next vI
                    If aFlg Then
                        ' Same target layout as the first half: the chosen columns go to
                        ' getSolvTargetC and the MEM cover rows to getSolvTargetR.
                        gGrid.setSolvTargetPtn("複")
                        Dim IanStr(MEM - 1) As String, SanStr(MEM - 1) As String
                        Dim tIdx As Integer = 0
                        For Each mIdx2 As Integer In nsm.GetValueList(MEM, memRIdx)
                            IanStr(tIdx) = fAlpha(mIdx2, -1)
                            tIdx += 1
                            gGrid.getSolvTargetC.Add(mIdx2)
                        Next mIdx2
                        tIdx = 0
                        For vI = 0 To 8
                            If Not vList.Contains(vI) Then
                                SanStr(tIdx) = fAlpha(-1, vI)
                                tIdx += 1
                                gGrid.getSolvTargetR.Add(vI)
                            End If
                        Next vI

                        Dim tStr As String = ""
                        If MEM = 2 Then
                            ' The corner order differs from the first half, listing both rows of
                            ' the first column before moving to the second column.
                            tStr = _
                                IanStr(0) & SanStr(0) & "・" & _
                                IanStr(0) & SanStr(1) & "・" & _
                                IanStr(1) & SanStr(0) & "・" & _
                                IanStr(1) & SanStr(1)
                        Else
                            ' For larger fish the chosen columns come first here, followed by the
                            ' cover rows, so in both halves the chosen lines are written before
                            ' the cover lines.
                            tStr &= "("
                            For i = 0 To IanStr.Length - 1
                                tStr &= IanStr(i)
                            Next i
                            tStr &= "・"
                            For i = 0 To SanStr.Length - 1
                                tStr &= SanStr(i)
                            Next i
                            tStr &= ")"
                        End If
                        ' Uses the row-based resource text, so the two halves can be told apart in
                        ' the log.
                        DispSolvLog(bfrStepIdx, My.Resources.AVLEFIX_FISH_R, {tStr, vIdx})
                        Exit Sub
                    End If
                End If
            Next memRIdx
        Next vIdx
    End Sub
End Class
