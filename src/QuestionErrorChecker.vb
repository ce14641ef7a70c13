''' <summary>
''' Validates a puzzle grid against the rules enabled in a Pia object: rows and columns always, and
''' blocks, both diagonals and knight-move pairs only when the matching Pia flags are set.
''' fOverlapChk finds a repeated fixed digit, fNoNumInPiaChk finds a digit that no cell of a unit
''' can still take, and fNoAbleChk finds an open cell with no candidates. Each check stops at its
''' first problem, paints the cells involved with the "茶" back color and returns False; True means
''' nothing was found. The checker keeps references to the caller's grid and Pia, so colors land on
''' the caller's cells.
''' </summary>
Public Class QuestionErrorChecker
    ''' <summary>
    ''' The caller's own Grid object, not a copy; checks read its cells and set their colors.
    ''' </summary>
    Private gGrid As Grid
    ''' <summary>
    ''' Only its block, diagonal and knight flags are read.
    ''' </summary>
    Private gPia As Pia

    Public Sub New(ByVal pGrid As Grid, ByVal pPia As Pia)
        gGrid = pGrid
        gPia = pPia
    End Sub

    ''' <summary>
    ''' Rows are scanned first, then columns, then the optional units, so when there are several
    ''' duplicates the reported pair is the first met in that order. Only a fixed cell starts a
    ''' comparison; its partner is matched on value whether fixed or not.
    ''' </summary>
    Function fOverlapChk() As Boolean

        '横重複チェック
        For r1 As Integer = 0 To 8
            ' c1 stops at 7 because column 8 has no later cell; each pair is compared once, from
            ' its left cell. Example: a fixed 5 at (2,4) and a 5 at (7,4) are caught with c1 = 2,
            ' c2 = 7.
            For c1 As Integer = 0 To 7
                With gGrid
                    If .getCell(c1, r1).getFix Then
                        Dim v As Integer = .getCell(c1, r1).getValue
                        '同行のc1＋1以降にvと同じ数字があればエラー
                        For c2 As Integer = c1 + 1 To 8
                            If c1 <> c2 Then
                                If .getCell(c2, r1).getValue = v Then
                                    ' Both cells of the pair are colored; the early Return leaves
                                    ' any other duplicates unmarked.
                                    .getCell(c1, r1).getCellStyle.setBackColor("茶")
                                    .getCell(c2, r1).getCellStyle.setBackColor("茶")
                                    Return False
                                End If
                            End If
                        Next
                    End If
                End With
            Next
        Next

        '縦重複チェック
        For c1 As Integer = 0 To 8
            ' Same pairing with the axes swapped: each fixed cell is compared with the cells below
            ' it in column c1.
            For r1 As Integer = 0 To 7
                With gGrid
                    If .getCell(c1, r1).getFix Then
                        Dim v As Integer = .getCell(c1, r1).getValue
                        '同列のr1＋1以降にvと同じ数字があればエラー
                        For r2 As Integer = r1 + 1 To 8
                            If r1 <> r2 Then
                                If .getCell(c1, r2).getValue = v Then
                                    .getCell(c1, r1).getCellStyle.setBackColor("茶")
                                    .getCell(c1, r2).getCellStyle.setBackColor("茶")
                                    Return False
                                End If
                            End If
                        Next
                    End If
                End With
            Next
        Next

        '田重複チェック
        If gPia.block Then
            '9ブロック分
            For b As Integer = 0 To 8
                ' Block(b) turns a position 0..8 inside block b into grid coordinates through
                ' GetColByMk and GetRowByMk; the pairing then follows the row scan.
                Dim blk As New Block(b)
                '各ブロックの各cellを操作
                For i1 As Integer = 0 To 7
                    With gGrid
                        If .getCell(blk.GetColByMk(i1), blk.GetRowByMk(i1)).getFix Then
                            Dim v As Integer = .getCell(blk.GetColByMk(i1), blk.GetRowByMk(i1)).getValue
                            '同ブロックの同じ数字であればエラー
                            For i2 As Integer = i1 + 1 To 8
                                If i1 <> i2 Then
                                    If .getCell(blk.GetColByMk(i2), blk.GetRowByMk(i2)).getValue = v Then
                                        .getCell(blk.GetColByMk(i1), blk.GetRowByMk(i1)).getCellStyle.setBackColor("茶")
                                        .getCell(blk.GetColByMk(i2), blk.GetRowByMk(i2)).getCellStyle.setBackColor("茶")
                                        Return False
                                    End If
                                End If
                            Next
                        End If
                    End With
                Next
            Next
        End If

        '斜重複チェック
        If gPia.diagonal Then
            'カウント用
            For i1 As Integer = 0 To 7
                With gGrid
                    '［0,0］から［8,8]まで
                    If .getCell(i1, i1).getFix Then
                        Dim v As Integer = .getCell(i1, i1).getValue
                        For i2 As Integer = i1 + 1 To 8
                            If .getCell(i2, i2).getValue = v Then
                                .getCell(i1, i1).getCellStyle.setBackColor("茶")
                                .getCell(i2, i2).getCellStyle.setBackColor("茶")
                                Return False
                            End If
                        Next
                    End If

                    '［0,8］から［8,0]まで
                    If .getCell(i1, 8 - i1).getFix Then
                        Dim v As Integer = .getCell(i1, 8 - i1).getValue
                        For i2 As Integer = i1 + 1 To 8
                            If .getCell(i2, 8 - i2).getValue = v Then
                                .getCell(i1, 8 - i1).getCellStyle.setBackColor("茶")
                                .getCell(i2, 8 - i2).getCellStyle.setBackColor("茶")
                                Return False
                            End If
                        Next
                    End If
                End With
            Next
        End If

        '桂重複チェック
        If gPia.knight Then
            ' nx and ny hold the column and row of one knight-move neighbour; each offset is
            ' bounds-checked before getCell, so no index leaves 0..8.
            Dim nx, ny As Integer
            'カウント用
            With gGrid
                ' Every fixed cell is visited and all eight neighbours are tested, so a clashing
                ' pair can be seen from either end; the first one in column-then-row order is
                ' reported.
                For i1 As Integer = 0 To 8
                    For i2 As Integer = 0 To 8
                        If .getCell(i1, i2).getFix Then
                            Dim v As Integer = .getCell(i1, i2).getValue
                            '［+1, -2］ ［+1, +2］ ［+2, -1］ ［+2, +1］ ［-1, -2］ ［-1, +2］ ［-2, -1］ ［-2, +1］
                            nx = i1 + 1
                            ' The column bound is checked once for both row offsets. Example: from
                            ' (7,0), nx = 8 passes, ny = -2 is skipped and (8,2) is tested; nx = 9
                            ' is skipped, nx = 6 tests only (6,2), and nx = 5 tests only (5,1).
                            If 8 >= nx Then
                                ny = i2 - 2
                                If 0 <= ny Then
                                    If .getCell(nx, ny).getValue = v Then
                                        .getCell(i1, i2).getCellStyle.setBackColor("茶")
                                        .getCell(nx, ny).getCellStyle.setBackColor("茶")
                                        Return False
                                    End If
                                End If

                                ny = i2 + 2
                                If 8 >= ny Then
                                    If .getCell(nx, ny).getValue = v Then
                                        .getCell(i1, i2).getCellStyle.setBackColor("茶")
                                        .getCell(nx, ny).getCellStyle.setBackColor("茶")
                                        Return False
                                    End If
                                End If
                            End If

                            nx = i1 + 2
                            If 8 >= nx Then
                                ny = i2 - 1
                                If 0 <= ny Then
                                    If .getCell(nx, ny).getValue = v Then
                                        .getCell(i1, i2).getCellStyle.setBackColor("茶")
                                        .getCell(nx, ny).getCellStyle.setBackColor("茶")
                                        Return False
                                    End If
                                End If

                                ny = i2 + 1
                                If 8 >= ny Then
                                    If .getCell(nx, ny).getValue = v Then
                                        .getCell(i1, i2).getCellStyle.setBackColor("茶")
                                        .getCell(nx, ny).getCellStyle.setBackColor("茶")
                                        Return False
                                    End If
                                End If
                            End If

                            ' Mirror of the +1 column case toward lower columns, where nx must
                            ' stay at or above 0.
                            nx = i1 - 1
                            If 0 <= nx Then
                                ny = i2 - 2
                                If 0 <= ny Then
                                    If .getCell(nx, ny).getValue = v Then
                                        .getCell(i1, i2).getCellStyle.setBackColor("茶")
                                        .getCell(nx, ny).getCellStyle.setBackColor("茶")
                                        Return False
                                    End If
                                End If

                                ny = i2 + 2
                                If 8 >= ny Then
                                    If .getCell(nx, ny).getValue = v Then
                                        .getCell(i1, i2).getCellStyle.setBackColor("茶")
                                        .getCell(nx, ny).getCellStyle.setBackColor("茶")
                                        Return False
                                    End If
                                End If
                            End If

                            nx = i1 - 2
                            If 0 <= nx Then
                                ny = i2 - 1
                                If 0 <= ny Then
                                    If .getCell(nx, ny).getValue = v Then
                                        .getCell(i1, i2).getCellStyle.setBackColor("茶")
                                        .getCell(nx, ny).getCellStyle.setBackColor("茶")
                                        Return False
                                    End If
                                End If

                                ny = i2 + 1
                                If 8 >= ny Then
                                    If .getCell(nx, ny).getValue = v Then
                                        .getCell(i1, i2).getCellStyle.setBackColor("茶")
                                        .getCell(nx, ny).getCellStyle.setBackColor("茶")
                                        Return False
                                    End If
                                End If
                            End If

                        End If
                    Next
                Next
            End With
        End If

        ' Reached only when no enabled rule found a clash; no color has been changed.
        Return True
    End Function

    ''' <summary>
    ''' Checks, unit by unit, whether each digit 1..9 still has somewhere to go: a digit counts as
    ''' present when at least one cell of the unit reports getAble for it. Rows come first, then
    ''' columns, then blocks and diagonals as enabled. pErrM is written only on failure, with the
    ''' missing digit, so read it only after a False return.
    ''' </summary>
    Function fNoNumInPiaChk(ByRef pErrM As Integer) As Boolean

        '横空欄チェック
        For r1 As Integer = 0 To 8
            For v1 As Integer = 1 To 9
                Dim vChk As Boolean = True 'fals：空欄有／true：空欄無
                With gGrid
                    For c1 As Integer = 0 To 8 '値があるか調査
                        ' The scan does not stop at the first hit; vChk only moves from True to
                        ' False, so the result is the same.
                        If .getCell(c1, r1).getAble(v1) Then
                            vChk = False
                        End If
                    Next
                    ' Example: if no cell of row 3 allows 6, all nine cells of that row are
                    ' colored, pErrM becomes 6 and the remaining checks are skipped.
                    If vChk Then '値無→エラー
                        For c1 As Integer = 0 To 8
                            .getCell(c1, r1).getCellStyle.setBackColor("茶")
                        Next
                        pErrM = v1
                        Return False
                    End If
                End With
            Next
        Next

        '縦空欄チェック
        For c1 As Integer = 0 To 8
            ' Columns are reached only after every row has passed.
            For v1 As Integer = 1 To 9
                Dim vChk As Boolean = True 'fals：空欄有／true：空欄無
                With gGrid
                    For r1 As Integer = 0 To 8 '値があるか調査
                        If .getCell(c1, r1).getAble(v1) Then
                            vChk = False
                        End If
                    Next
                    If vChk Then '値無→エラー
                        For r1 As Integer = 0 To 8
                            .getCell(c1, r1).getCellStyle.setBackColor("茶")
                        Next
                        pErrM = v1
                        Return False
                    End If
                End With
            Next
        Next

        '田空欄チェック
        If gPia.block Then
            '9ブロック分
            For b As Integer = 0 To 8
                ' The whole block is colored when a digit has no place in it.
                Dim blk As New Block(b)
                '各ブロックの1～9までの数字
                For v1 As Integer = 1 To 9
                    Dim vChk As Boolean = True 'fals：空欄有／true：空欄無
                    '各ブロックの9マス
                    With gGrid
                        For i1 As Integer = 0 To 8
                            If .getCell(blk.GetColByMk(i1), blk.GetRowByMk(i1)).getAble(v1) Then
                                vChk = False
                            End If
                        Next
                        If vChk Then '値無→エラー
                            For i1 As Integer = 0 To 8
                                .getCell(blk.GetColByMk(i1), blk.GetRowByMk(i1)).getCellStyle.setBackColor("茶")
                            Next
                            pErrM = v1
                            Return False
                        End If
                    End With
                Next
            Next
        End If

        '斜空欄チェック
        If gPia.diagonal Then
            ' Both diagonals are tested for each digit before the next digit, so for one digit the
            ' main diagonal is reported ahead of the anti-diagonal.
            For v1 As Integer = 1 To 9
                Dim vChk As Boolean = True 'fals：空欄有／true：空欄無
                'カウント用
                With gGrid
                    vChk = True
                    For i1 As Integer = 0 To 8
                        '［0,0］から［8,8]まで
                        If .getCell(i1, i1).getAble(v1) Then
                            vChk = False
                        End If
                    Next
                    If vChk Then '値無→エラー
                        For i1 As Integer = 0 To 8
                            .getCell(i1, i1).getCellStyle.setBackColor("茶")
                        Next
                        pErrM = v1
                        Return False
                    End If

                    ' This reset is needed: the main-diagonal loop may have left vChk False, which
                    ' would hide a missing digit on the anti-diagonal.
                    vChk = True
                    For i1 As Integer = 0 To 8
                        '［0,8］から［8,0]まで
                        If .getCell(i1, 8 - i1).getAble(v1) Then
                            vChk = False
                        End If
                    Next
                    If vChk Then '値無→エラー
                        For i1 As Integer = 0 To 8
                            .getCell(i1, 8 - i1).getCellStyle.setBackColor("茶")
                        Next
                        pErrM = v1
                        Return False
                    End If
                End With
            Next
        End If

        Return True
    End Function

    ''' <summary>
    ''' Looks for a cell that is not fixed yet allows no digit 1..9; fixed cells are skipped
    ''' whatever their flags. Cells are scanned column by column, and only the first such cell is
    ''' colored before False is returned.
    ''' </summary>
    Function fNoAbleChk() As Boolean

        '全てのcellをチェック
        With gGrid
            For c1 As Integer = 0 To 8
                For r1 As Integer = 0 To 8
                    Dim cll As Cell = .getCell(c1, r1)
                    If Not cll.getFix Then
                        'チェックされていないとき入力可能数字があるかチェック
                        Dim chk As Boolean = True
                        For v1 As Integer = 1 To 9
                            If cll.getAble(v1) Then chk = False
                        Next

                        If chk Then
                            '入力可能数字が無ければエラーリターン
                            cll.getCellStyle.setBackColor("茶")
                            Return False
                        End If
                    End If
                Next
            Next
        End With

        ' Also True when every cell is fixed, since then no cell was tested.
        Return True
    End Function

End Class
