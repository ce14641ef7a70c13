''' <summary>
''' 数値決定に関するクラス
''' </summary>
''' <remarks></remarks>
Public Class ValFixer
    ''' <summary>
    ''' The grid whose cells, candidate flags and per-unit fixed counters (fixB, fixC, fixR) every
    ''' search here reads and updates in place. GetGrid hands back this same object.
    ''' </summary>
    Private gGrid As Grid                                       'Gridオブジェクト
    ''' <summary>
    ''' The rule options. Its block flag gates the block searches, and its diagonal flag gates the
    ''' two diagonal passes at the end of sValFixLetMe.
    ''' </summary>
    Private gPia As Pia                                         'Piaオブジェクト
    ''' <summary>
    ''' Set only when a search meets a contradiction, and read by callers through GetErrMes. It is
    ''' empty after construction and nothing in this class clears it afterwards.
    ''' </summary>
    Private errMes As String                                    'エラーメッセージ
    ''' <summary>
    ''' Indexed (column, row), the same order as getCell. A failing search marks either the single
    ''' offending cell or the whole unit True. Nothing here resets the flags after construction.
    ''' </summary>
    Private errCell(8, 8) As Boolean				            'エラーのセル用配列
    ''' <summary>
    ''' Passed as the first argument of every DispSolvLog call below. Set it with SetBfrStepIdx
    ''' before running a search so that the log entry refers to the right step.
    ''' </summary>
    Private bfrStepIdx As Integer = 0 '前ステップインデックス

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="pGrid">gGridに設定するGrid</param>
    ''' <param name="pPia">gPiaに設定するPia</param>
    ''' <remarks></remarks>
    Sub New(ByVal pGrid As Grid, ByVal pPia As Pia)
        ' Both arguments are stored as references, so every value a search places is seen by the
        ' caller's Grid.
        Dim i, j As Integer

        '引数のGridをセット
        gGrid = pGrid
        '引数のPiaをセット
        gPia = pPia
        'エラーメッセージ初期化
        errMes = ""

        'エラーで使う配列初期化
        For i = 0 To 8
            ' Clears all 81 error flags so that a new instance reports no contradiction.
            For j = 0 To 8
                errCell(i, j) = False
            Next
        Next
    End Sub

    ''' <summary>
    ''' gGridを取得するメソッド
    ''' </summary>
    ''' <returns>gGrid</returns>
    ''' <remarks></remarks>
    Public Function GetGrid() As Grid
        GetGrid = gGrid
    End Function
    ''' <summary>
    ''' errCellを取得するメソッド
    ''' </summary>
    ''' <param name="i">index</param>
    ''' <param name="j">index</param>
    ''' <returns>errCell(i, j)</returns>
    ''' <remarks></remarks>
    Public Function GetErrCell(ByVal i As Integer, ByVal j As Integer) As Boolean
        ' Both indices follow errCell's (column, row) order and must be 0 to 8.
        GetErrCell = errCell(i, j)
    End Function
    ''' <summary>
    ''' errMesを取得するメソッド
    ''' </summary>
    ''' <returns>errMes</returns>
    ''' <remarks></remarks>
    Public Function GetErrMes()
        ' Returns the empty string until a search stores a failure message.
        GetErrMes = errMes
    End Function
    ''' <summary>
    ''' 変更前のセルの直前のステップ数を設定
    ''' </summary>
    ''' <param name="pBfrStepIdx">設定するインデックス</param>
    ''' <remarks>ログ保存時に使用</remarks>
    Public Sub SetBfrStepIdx(ByVal pBfrStepIdx As Integer)
        bfrStepIdx = pBfrStepIdx
    End Sub

    ''' <summary>
    ''' フルハウスの場合の決定を行う
    ''' </summary>
    ''' <param name="isAssume">仮定数字の場合のみTrue</param>
    ''' <remarks></remarks>
    Public Sub sValFixFullHouse(Optional ByVal isAssume As Boolean = False)
        ' Reused by all three unit scans as the number of candidates left in the unit's single
        ' gap.
        Dim pos As Integer = 0
        ' Filled by Counter.fGetAblVal. Only element 0 is read, and only when the count is 1.
        Dim ablVals(8) As Integer

        ' The block scan runs only under the block rule. The column and row scans below run either
        ' way.
        If gPia.block Then
            Dim setCol As Integer = 0
            Dim setRow As Integer = 0
            Dim unAblCnt As Integer = 0
            Dim unAblC As Integer = 0
            Dim unAblR As Integer = 0
            Dim i, j As Integer
            Dim block As Block
            For i = 0 To 8
                ' A value of 9 means every cell of the block was already fixed on an earlier pass,
                ' so the block is skipped.
                If gGrid.fixB(i) = 9 Then
                    Continue For
                End If
                unAblCnt = 0
                unAblC = 0
                unAblR = 0
                block = New Block(i)
                ' j walks the block's three columns and k walks its three rows. For the first
                ' unfixed cell found, the code keeps both its local offsets (unAblC, unAblR) and
                ' its grid coordinates (setCol, setRow).
                For j = 0 To 2
                    For k = 0 To 2
                        Dim col As Integer = block.getCol(j)
                        Dim row As Integer = block.getRow(k)
                        If gGrid.getCell(col, row).getFix() = False Then
                            unAblCnt += 1
                            If unAblCnt = 1 Then
                                unAblC = j
                                unAblR = k
                                setCol = col
                                setRow = row
                            End If
                        End If
                    Next
                Next
                ' Refreshes the fixed-cell count of every incomplete block, even one with several
                ' gaps. The padCellNum filter in sValFixBlocken reads this counter.
                gGrid.fixB(i) = 9 - unAblCnt
                ' Full house: the block has exactly one gap, so its value must be the one digit
                ' that the other eight cells lack.
                If unAblCnt = 1 Then
                    Dim l, m As Integer
                    For l = 0 To 2
                        For m = 0 To 2
                            ' The gap is skipped by comparing local offsets, not grid coordinates.
                            If l = unAblC AndAlso m = unAblR Then
                                Continue For
                            End If
                            ' Strikes each neighbour's value from the gap's candidates. Example:
                            ' if the neighbours hold 1, 2, 3, 4, 6, 7, 8 and 9, only 5 is left.
                            gGrid.getCell(setCol, setRow).setAble(gGrid.getCell(block.getCol(l), block.getRow(m)).getValue(), False)
                        Next
                    Next

                    ' The return value is used as the count of remaining candidates, and the first
                    ' of them is read from ablVals(0).
                    pos = Counter.fGetAblVal(ablVals, gGrid.getCell(setCol, setRow))
                    If pos = 1 Then
                        gGrid.getCell(setCol, setRow).setValue(ablVals(0))
                        ' Marks the block complete so that later passes skip it.
                        gGrid.fixB(i) = 9

                        ' In assume mode nothing is logged and the scan goes on, so one call can
                        ' fill several houses. Otherwise the first placement is logged with the
                        ' cell label and value, the block index is recorded as the target, and the
                        ' method returns.
                        If isAssume = False Then
                            '解析=ログ表示
                            DispSolvLog(bfrStepIdx, My.Resources.VALFIX_FULLHOUSE, New String() {fAlpha(setCol, setRow), ablVals(0)})
                            'ターゲットのパターンを指定
                            gGrid.setSolvTargetPtn("b")
                            'ターゲットのブロック番号&列数&行数設定
                            gGrid.getSolvTargetC().Add(i)
                            Exit Sub
                        End If
                    Else
                        '可能な数字が1以外：エラー
                        errCell(setCol, setRow) = True
                        ' Any count other than one means there is no valid fill. That covers no
                        ' candidate at all, or several when neighbours repeat a digit. The gap is
                        ' flagged and the whole method stops.
                        errMes = GetMsgStr(My.Resources.MSG_NO_ANS)
                        Exit Sub
                    End If
                End If
            Next
        End If

        ' Column scan: i is the column and j the row, matching getCell(column, row).
        Dim unAblCntForCol As Integer
        Dim unAblCForCol As Integer
        Dim unAblRForCol As Integer

        Dim fixedForRowCntForVal As Integer
        Dim unAblCntForRow As Integer
        Dim unAblCForRow As Integer

        ' This pass runs after the block pass, and in assume mode it may see cells that the block
        ' pass has just filled.
        For i = 0 To 8
            If gGrid.fixC(i) = 9 Then
                Continue For
            End If
            unAblCntForCol = 0
            unAblCForCol = 0
            unAblRForCol = 0

            For j = 0 To 8
                If gGrid.getCell(i, j).getFix() = False Then
                    unAblCntForCol += 1
                    If unAblCntForCol = 1 Then
                        unAblRForCol = j
                    End If
                End If
            Next
            ' Same counter refresh as for blocks, stored per column.
            gGrid.fixC(i) = 9 - unAblCntForCol
            If unAblCntForCol = 1 Then
                Dim m As Integer
                For m = 0 To 8
                    If m = unAblRForCol Then
                        Continue For
                    End If
                    ' Strikes the other eight values in the column from the gap's candidates.
                    gGrid.getCell(i, unAblRForCol).setAble(gGrid.getCell(i, m).getValue(), False)
                Next
                pos = Counter.fGetAblVal(ablVals, gGrid.getCell(i, unAblRForCol))
                If pos = 1 Then
                    gGrid.getCell(i, unAblRForCol).setValue(ablVals(0))
                    ' Marks the column complete.
                    gGrid.fixC(i) = 9

                    ' Outside assume mode the column index is recorded with pattern "c", and the
                    ' method returns after this single placement.
                    If isAssume = False Then
                        '解析=ログ表示
                        DispSolvLog(bfrStepIdx, My.Resources.VALFIX_FULLHOUSE, New String() {fAlpha(i, unAblRForCol), ablVals(0)})
                        'ターゲットのパターンを指定
                        gGrid.setSolvTargetPtn("c")
                        'ターゲットの列数設定
                        gGrid.getSolvTargetC().Add(i)
                        Exit Sub
                    End If
                Else
                    '可能な数字が1以外：エラー
                    errCell(i, unAblRForCol) = True
                    errMes = GetMsgStr(My.Resources.MSG_NO_ANS)
                    Exit Sub
                End If
            End If
        Next

        ' Row pass: it mirrors the column pass, with i as the row and j as the column.
        For i = 0 To 8
            If gGrid.fixR(i) = 9 Then
                Continue For
            End If
            fixedForRowCntForVal = 0
            unAblCntForRow = 0
            unAblCForRow = 0

            For j = 0 To 8
                If gGrid.getCell(j, i).getFix() = False Then
                    unAblCntForRow += 1
                    fixedForRowCntForVal = gGrid.getCell(j, i).getValue()
                    If unAblCntForRow = 1 Then
                        unAblCForRow = j
                    End If
                End If
            Next
            ' Fixed-cell count per row, refreshed the same way.
            gGrid.fixR(i) = 9 - unAblCntForRow
            If unAblCntForRow = 1 Then
                Dim m As Integer
                For m = 0 To 8
                    If m = unAblCForRow Then
                        Continue For
                    End If
                    ' Strikes the other eight values in the row from the gap's candidates.
                    gGrid.getCell(unAblCForRow, i).setAble(gGrid.getCell(m, i).getValue(), False)
                Next
                pos = Counter.fGetAblVal(ablVals, gGrid.getCell(unAblCForRow, i))
                If pos = 1 Then
                    gGrid.getCell(unAblCForRow, i).setValue(ablVals(0))
                    ' Marks the row complete.
                    gGrid.fixR(i) = 9

                    ' Outside assume mode the row index goes into the R target list with pattern
                    ' "r".
                    If isAssume = False Then
                        '解析=ログ表示
                        DispSolvLog(bfrStepIdx, My.Resources.VALFIX_FULLHOUSE, New String() {fAlpha(unAblCForRow, i), ablVals(0)})
                        'ターゲットのパターンを指定
                        gGrid.setSolvTargetPtn("r")
                        'ターゲットの行数設定
                        gGrid.getSolvTargetR().Add(i)
                        Exit Sub
                    End If
                Else
                    '可能な数字が1以外：エラー
                    errCell(unAblCForRow, i) = True
                    errMes = GetMsgStr(My.Resources.MSG_NO_ANS)
                    Exit Sub
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' １マスの場合の決定を行う
    ''' </summary>
    ''' <param name="isAssume">仮定数字の場合のみTrue</param>
    ''' <remarks></remarks>
    Public Sub sValFixMasumi(Optional ByVal isAssume As Boolean = False)
        ' Naked single scan over every unfixed cell, column by column (column i outer, row j
        ' inner).
        Dim pos As Integer = 0
        Dim ablVals(8) As Integer
        Dim i, j As Integer
        For i = 0 To 8
            For j = 0 To 8
                Dim cell As Cell = gGrid.getCell(i, j)
                '未確定の場合
                If cell.getFix() = False Then
                    ' A cell with exactly one candidate is filled. A cell with several candidates
                    ' is left alone for other techniques.
                    pos = Counter.fGetAblVal(ablVals, gGrid.getCell(i, j))
                    If pos = 1 Then
                        '可能な数字が1の場合
                        'その数字を入れる
                        cell.setValue(ablVals(0))
                        ' In assume mode the scan continues and may fill more cells in one call.
                        ' Otherwise the cell's column and row are recorded as the target, and the
                        ' method returns after one placement.
                        If isAssume = False Then
                            '解析=ログ表示
                            DispSolvLog(bfrStepIdx, My.Resources.VALFIX_LIKELYNUMBERS, New String() {fAlpha(i, j), ablVals(0)})
                            'ターゲットのパターンを指定
                            gGrid.setSolvTargetPtn("単")
                            'ターゲットのセル座標設定
                            gGrid.getSolvTargetC().Add(i)
                            gGrid.getSolvTargetR().Add(j)
                            Exit Sub
                        End If
                    ElseIf pos = 0 Then
                        '可能な数字が0：エラー
                        errCell(i, j) = True
                        ' A cell with no candidate is a contradiction. Only that cell is flagged.
                        errMes = GetMsgStr(My.Resources.MSG_NO_ANS)
                        Exit Sub
                    End If
                End If
                cell = Nothing
            Next
        Next
    End Sub

    ''' <summary>
    ''' ブロック内数字が決まるかを調べる関数
    ''' </summary>
    ''' <param name="isAssume">仮定数字の場合のみTrue</param>
    ''' <param name="padCellNum">対象とする空きセル数(1以下:全て対象)</param>
    ''' <remarks></remarks>
    Public Sub sValFixBlocken(Optional ByVal isAssume As Boolean = False, _
                              Optional ByVal padCellNum As Integer = -1)
        ' Without the block rule there are no blocks to search, so the method returns at once.
        If gPia.block = False Then
            '他の変数を使わない（不必要な処理をしない）
            Exit Sub
        End If
        Dim suffix As String = ""
        '[メインメニュー]-[詳細ログ表示]オプションの取得
        If frmMain.mnuLogDtl.Checked Then
            ' With detailed logging on, the gap-count filter is appended to the log text as its
            ' decimal string, for example "3", or "-1" for the default.
            suffix = padCellNum
        End If

        Dim posC, posR As Integer
        posC = 0
        posR = 0
        Dim block As Block
        Dim i As Integer
        For i = 0 To 8
            ' When padCellNum is above 1, only blocks with exactly that many unfixed cells are
            ' searched. For padCellNum 3 that means blocks whose fixB is 6. The default -1, or 1,
            ' searches all blocks. The count comes from fixB as sValFixFullHouse last refreshed
            ' it.
            If padCellNum > 1 AndAlso gGrid.fixB(i) <> 9 - padCellNum Then
                Continue For
            End If
            block = New Block(i)
            '[i]ブロック内の空きマスを調べる
            Dim j As Integer = 1
            ' Hidden single: for each digit j from 1 to 9, count the block's cells whose candidate
            ' flag for j is set.
            While j <= 9
                Dim unAblCnt As Integer = 0
                Dim unAblPos As Integer = 0

                For k = 0 To 2
                    For c = 0 To 2
                        If gGrid.getCell(block.getCol(k), block.getRow(c)).getAble(j) = True Then
                            unAblCnt += 1
                            ' unAblPos always ends up equal to j. posC and posR keep the first
                            ' cell that matched.
                            unAblPos = j
                            If unAblCnt = 1 Then
                                posC = block.getCol(k)
                                posR = block.getRow(c)
                            End If
                        End If
                    Next
                Next
                ' Only one cell can take j, so j belongs there, unless that cell is already fixed.
                If unAblCnt = 1 Then
                    '座標(posC, posR)が不確定な場合
                    If Not gGrid.getCell(posC, posR).getFix() Then
                        gGrid.getCell(posC, posR).setValue(unAblPos)

                        If isAssume = False Then
                            '解析=ログ表示
                            DispSolvLog(bfrStepIdx, My.Resources.VALFIX_LIKELYCELLS_B, New String() {fAlpha(posC, posR), unAblPos, suffix})
                            'ターゲットのパターンを指定
                            gGrid.setSolvTargetPtn("b")
                            'ターゲットのブロック番号&列数&行数設定
                            gGrid.getSolvTargetC().Add(i)
                            Exit Sub
                        End If
                    End If
                ElseIf unAblCnt = 0 Then
                    '行き詰まり：Jはループで使っているのでここでは使用不可
                    For h As Integer = 0 To 2
                        For l As Integer = 0 To 2
                            errCell(block.getCol(h), block.getRow(l)) = True
                        Next
                    Next
                    ' The digit follows the message in brackets, for example "[4]" when j is 4.
                    errMes = GetMsgStr(My.Resources.MSG_NO_ANS) & "[" & j & "]"
                    Exit Sub
                End If
                j += 1
            End While
        Next
        block = Nothing
    End Sub

    ''' <summary>
    ''' レッツミーかを調べる関数
    ''' </summary>
    ''' <param name="isAssume">仮定数字の場合のみTrue</param>
    ''' <remarks></remarks>
    Public Sub sValFixLetMe(Optional ByVal isAssume As Boolean = False, _
                            Optional ByVal padCellNum As Integer = -1)
        ' Same detailed-log suffix as in sValFixBlocken.
        Dim suffix As String = ""
        '[メインメニュー]-[詳細ログ表示]オプションの取得
        If frmMain.mnuLogDtl.Checked Then
            suffix = padCellNum
        End If

        '['列数指定]
        Dim i, k As Integer
        ' Column pass: a hidden single search per column i, filtered through fixC the same way
        ' blocks are filtered through fixB.
        For i = 0 To 8
            If padCellNum > 1 AndAlso gGrid.fixC(i) <> 9 - padCellNum Then
                Continue For
            End If
            '[1 - 9](j)の数字を
            Dim j As Integer
            For j = 1 To 9
                '[i]列目で入れられる数字を調べる
                Dim unAblCnt As Integer = 0
                Dim unAblPos As Integer = 0
                Dim colNum As Integer = 0
                ' colNum stores k, the row inside column i of the first cell that can take j.
                For k = 0 To 8
                    '[i, k]に入れられるか
                    If gGrid.getCell(i, k).getAble(j) Then
                        unAblCnt += 1
                        unAblPos = j
                        If unAblCnt = 1 Then
                            colNum = k
                        End If
                    End If
                Next
                ' A unique candidate position fixes j there, unless the cell already holds a
                ' value.
                If unAblCnt = 1 Then
                    '[i, colNum]が不確定な場合
                    If gGrid.getCell(i, colNum).getFix() = False Then
                        gGrid.getCell(i, colNum).setValue(unAblPos)

                        ' Outside assume mode, one placement is logged with the column index as
                        ' the target, and the method returns.
                        If isAssume = False Then
                            '解析=ログ表示
                            DispSolvLog(bfrStepIdx, My.Resources.VALFIX_LIKELYCELLS_C, New String() {fAlpha(i, colNum), unAblPos, suffix})
                            'ターゲットのパターンを指定
                            gGrid.setSolvTargetPtn("c")
                            'ターゲットの列数
                            gGrid.getSolvTargetC().Add(i)
                            Exit Sub
                        End If
                    End If
                ElseIf unAblCnt = 0 Then
                    '行き詰まり
                    For k = 0 To 8
                        ' No cell in column i can take j, so all nine cells of the column are
                        ' flagged.
                        errCell(i, k) = True
                    Next
                    errMes = GetMsgStr(My.Resources.MSG_NO_ANS) & "[" & j & "]"
                    Exit Sub
                End If
            Next
        Next

        '[行数指定]
        Dim l As Integer
        ' Row pass: it mirrors the column pass using fixR. Here rowNum stores k, the column inside
        ' row l.
        For l = 0 To 8
            If padCellNum > 1 AndAlso gGrid.fixR(l) <> 9 - padCellNum Then
                Continue For
            End If
            '[1 - 9](m)の数字を
            For m = 1 To 9
                '[l]行目で入れられる数字を調べる
                Dim unAblCnt As Integer = 0
                Dim unAblPos As Integer = 0
                Dim rowNum As Integer = 0
                For k = 0 To 8
                    '[k, l]に入れられるか
                    If gGrid.getCell(k, l).getAble(m) Then
                        unAblCnt += 1
                        unAblPos = m
                        If unAblCnt = 1 Then
                            rowNum = k
                        End If
                    End If
                Next
                If unAblCnt = 1 Then
                    '[rowNum, l]が不確定な場合
                    If Not gGrid.getCell(rowNum, l).getFix() Then
                        gGrid.getCell(rowNum, l).setValue(unAblPos)

                        ' Outside assume mode, the row index goes into the R target list with
                        ' pattern "r".
                        If isAssume = False Then
                            '解析=ログ表示
                            DispSolvLog(bfrStepIdx, My.Resources.VALFIX_LIKELYCELLS_R, New String() {fAlpha(rowNum, l), unAblPos, suffix})
                            'ターゲットのパターンを指定
                            gGrid.setSolvTargetPtn("r")
                            'ターゲットの行数
                            gGrid.getSolvTargetR().Add(l)
                            Exit Sub
                        End If
                    End If
                ElseIf unAblCnt = 0 Then
                    For k = 0 To 8
                        ' No cell in row l can take m, so the whole row is flagged.
                        errCell(k, l) = True
                    Next
                    errMes = GetMsgStr(My.Resources.MSG_NO_ANS) & "[" & m & "]"
                    '行き詰まり
                    Exit Sub
                End If
            Next
        Next

        ' The diagonal passes run only under the diagonal rule.
        If gPia.diagonal = False Then
            Exit Sub
        End If

        '[左上-右下]
        Dim n As Integer = 1
        Dim fixedCnt As Integer
        Dim kNo As Integer
        For n = 1 To 9
            ' The filter counts fixed cells on the main diagonal, (0,0) to (8,8). It is checked
            ' again for every digit n, and a digit is skipped when the count differs from 9 -
            ' padCellNum.
            If padCellNum > 1 Then
                fixedCnt = 0
                For kNo = 0 To 8
                    If gGrid.getCell(kNo, kNo).getFix() Then
                        fixedCnt += 1
                    End If
                Next
                If fixedCnt <> 9 - padCellNum Then
                    Continue For
                End If
            End If
            Dim unAblCnt As Integer = 0
            Dim unAblPos As Integer = 0
            Dim num As Integer = 0
            ' Scans the nine diagonal cells for digit n; num keeps the index of the first one that
            ' can take it.
            For kNo = 0 To 8
                '[k, k]に入れられるか
                If gGrid.getCell(kNo, kNo).getAble(n) Then
                    unAblCnt += 1
                    unAblPos = n
                    If unAblCnt = 1 Then
                        num = kNo
                    End If
                End If
            Next
            ' A single candidate position on the diagonal decides n for that cell.
            If unAblCnt = 1 Then
                '[num, num]が不確定な場合
                If Not gGrid.getCell(num, num).getFix() Then
                    gGrid.getCell(num, num).setValue(unAblPos)

                    ' Unlike the column and row passes, no target pattern or index is recorded for
                    ' a diagonal placement; only the log entry is written.
                    If isAssume = False Then
                        '解析=ログ表示
                        DispSolvLog(bfrStepIdx, My.Resources.VALFIX_LIKELYCELLS_DD, New String() {fAlpha(num, num), unAblPos, suffix})
                        Exit Sub
                    End If
                End If
            ElseIf unAblCnt = 0 Then
                ' No diagonal cell can take n, so all nine main-diagonal cells are flagged.
                For kNo = 0 To 8
                    errCell(kNo, kNo) = True
                Next
                errMes = GetMsgStr(My.Resources.MSG_NO_ANS) & "[" & n & "]"
                Exit Sub
            End If
        Next

        '[右上-左下]
        Dim o As Integer = 1
        Dim fixCntDU As Integer
        Dim kDUno As Integer
        For o = 1 To 9
            If padCellNum > 1 Then
                fixCntDU = 0
                For kDUno = 0 To 8
                    ' Anti-diagonal cells are (k, 8 - k): k = 0 gives (0, 8), k = 4 gives (4, 4),
                    ' and k = 8 gives (8, 0).
                    If gGrid.getCell(kDUno, 8 - kDUno).getFix() Then
                        fixCntDU += 1
                    End If
                Next
                If fixCntDU <> 9 - padCellNum Then
                    Continue For
                End If
            End If
            Dim unAblCnt As Integer = 0
            Dim unAblPos As Integer = 0
            Dim num As Integer = 0
            For kDUno = 0 To 8
                '[k, 8 - k]に入れられるか
                If gGrid.getCell(kDUno, 8 - kDUno).getAble(o) Then
                    unAblCnt += 1
                    unAblPos = o
                    If unAblCnt = 1 Then
                        num = kDUno
                    End If
                End If
            Next
            ' A unique anti-diagonal position decides o there, unless that cell is already fixed.
            If unAblCnt = 1 Then
                '[num, 8 - num]が不確定な場合
                If Not gGrid.getCell(num, 8 - num).getFix() Then
                    gGrid.getCell(num, 8 - num).setValue(unAblPos)

                    ' As on the main diagonal, only the log entry is written before returning.
                    If isAssume = False Then
                        '解析=ログ表示
                        DispSolvLog(bfrStepIdx, My.Resources.VALFIX_LIKELYCELLS_DU, New String() {fAlpha(num, 8 - num), unAblPos, suffix})
                        Exit Sub
                    End If
                End If
            ElseIf unAblCnt = 0 Then
                For kDUno = 0 To 8
                    ' No anti-diagonal cell can take o, so all nine are flagged and the digit is
                    ' appended to the message.
                    errCell(kDUno, 8 - kDUno) = True
                Next
                errMes = GetMsgStr(My.Resources.MSG_NO_ANS) & "[" & o & "]"
                Exit Sub
            End If
        Next
    End Sub
End Class
