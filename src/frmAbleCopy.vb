''' <summary>
''' Shows a 9×9 grid from an AbleDispData in its own window, placed beside frmMain. A caller invokes
''' sAbleDisp, which stores the target columns, rows and pattern in fields. It then rebuilds the 81
''' labels, styles each by its mode and shows the form. Each later repaint runs AblePanel_CellPaint,
''' which reads those fields to shade the 3×3 blocks and highlight the target cells, so sAbleDisp
''' must run before the fields mean anything. Fonts and brushes come from frmAble; the copy counter
''' and position come from frmMain.
''' </summary>
Public Class frmAbleCopy

    ''' <summary>
    ''' 表示用Label（基本）
    ''' </summary>
    ''' <remarks></remarks>
    Private lblAble(8, 8) As Label

    ''' <summary>
    ''' 今回のコピー対象列（単の場合は1件）
    ''' </summary>
    ''' <remarks></remarks>
    Private solvTargetC As List(Of Integer)

    ''' <summary>
    ''' 今回のコピー対象行（単の場合は1件）
    ''' </summary>
    ''' <remarks></remarks>
    Private solvTargetR As List(Of Integer)

    ''' <summary>
    ''' 今回のコピー対象パターン
    ''' </summary>
    ''' <remarks></remarks>
    Private solvTargetPtn As String

#Region " Form Events "

    ''' <summary>
    ''' Formの閉じるボタンを押された時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmAbl_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
    End Sub

    ''' <summary>
    ''' Form読込み時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmAble_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The counter lives on frmMain and is shared by every copy, so each load gets a distinct
        ' title: the third copy opened reads "<main title> copy 3".
        frmMain.frmAbleCopyDispCnt += 1
        Me.Text = frmMain.Text & " copy " & frmMain.frmAbleCopyDispCnt
    End Sub

#End Region

#Region " Form Functions "

    ''' <summary>
    ''' Form表示処理（コピー）
    ''' </summary>
    ''' <param name="pAbleDispData"></param>
    ''' <remarks></remarks>
    Public Sub sAbleDisp(ByVal pAbleDispData As AbleDispData)

        '-----------------------------
        '表示文字用フォント・色の定義
        '-----------------------------
        Dim font As System.Drawing.Font = frmAble.fontNormal
        ' If a cell's mode is none of 1, 2, 3, 12 or 13, it keeps the colour and font left by the
        ' previous cell; the first cell falls back to an empty colour and fontNormal.
        Dim viewColor As New System.Drawing.Color

        '◆表示用作業FLG-ON（Form画面）の場合
        If frmMain.frmAbleDispFlg Then

            'パネルを一旦隠す
            Me.AblePanel.Hide()

        End If

        '◆変数の移し変え
        solvTargetC = pAbleDispData.getSolvTargetC()
        ' CellPaint reads these three fields on every repaint, so they must be set before the
        ' panel is shown again.
        solvTargetR = pAbleDispData.getSolvTargetR()
        solvTargetPtn = pAbleDispData.getSolvTargetPtn()

        '-------------
        'Labelの再定義
        '-------------
        Me.AblePanel.Controls.Clear()

        ' Fresh labels are created on every call because the panel's controls were just cleared;
        ' index i is the column and j the row.
        For j As Integer = 0 To 9 - 1
            For i As Integer = 0 To 9 - 1

                '設定
                lblAble(i, j) = New Label
                lblAble(i, j).AutoSize = False
                lblAble(i, j).Height = 36
                lblAble(i, j).Width = 36
                lblAble(i, j).TextAlign = ContentAlignment.MiddleCenter
                ' Alpha zero keeps the label background transparent, so the block shading and
                ' highlights drawn in CellPaint stay visible behind the text.
                lblAble(i, j).BackColor = System.Drawing.Color.FromArgb(&H0, &H0, &H0, &H0)

            Next
        Next

        '-------------
        '表示パネルの生成
        '
        'Byが記載された順にカラムを追加
        'Byの中にて上から順に行を追加するという配置に従う
        '-------------
        For j As Integer = 0 To 9 - 1
            ' Controls.Add takes column then row, so lblAble(i, j) sits at column i, row j,
            ' matching the getMode(i, j) lookups below.
            For i As Integer = 0 To 9 - 1

                '追加
                Me.AblePanel.Controls.Add(lblAble(i, j), i, j)

            Next
        Next

        '-------------------------------
        '各表示列分ループ（Label書き換え）
        '-------------------------------
        For i As Integer = 0 To 9 - 1
            ' Modes 1, 2 and 12 use the large font and modes 3 and 13 the small one; 12 and 13 are
            ' both drawn in red.
            For j As Integer = 0 To 9 - 1

                '1-1.色・フォント種別の定義
                '部分一致確定
                If pAbleDispData.getMode(i, j) = 1 Then
                    viewColor = System.Drawing.Color.FromArgb(&H96, &HFF, &HFF)
                    font = frmAble.fontLarge

                    '全一致確定（単）
                ElseIf pAbleDispData.getMode(i, j) = 2 Then
                    viewColor = System.Drawing.Color.White
                    font = frmAble.fontLarge

                    '候補
                ElseIf pAbleDispData.getMode(i, j) = 3 Then
                    viewColor = System.Drawing.Color.Pink
                    font = frmAble.fontSmall

                    '部分一致確定(判定)
                ElseIf pAbleDispData.getMode(i, j) = 12 Then
                    viewColor = System.Drawing.Color.Red
                    font = frmAble.fontLarge

                    '全一致確定（単）(判定)
                ElseIf pAbleDispData.getMode(i, j) = 13 Then
                    viewColor = System.Drawing.Color.Red
                    font = frmAble.fontSmall

                End If

                '表示データの取得
                lblAble(i, j).ForeColor = viewColor
                lblAble(i, j).Font = font
                ' The label text comes straight from getDispStr for the same column and row.
                lblAble(i, j).Text = pAbleDispData.getDispStr(i, j)

            Next
        Next

        'パネルを再表示

        Me.AblePanel.Show()
        ' The form is shown first and positioned afterwards, always 100 pixels below the top of
        ' frmMain.
        Me.Show()

        '初期画面表示（メイン画面の上に1段下げる）
        Me.Top = frmMain.Top + 100

        '左側が400より少ない場合
        If frmMain.Left < 400 Then
            ' If frmMain is within 400 pixels of the screen's left edge, the copy goes to its
            ' right. For example, Left 250 and Width 600 place the copy at 850.
            Me.Left = frmMain.Left + frmMain.Width
        Else
            ' Otherwise the copy starts 400 pixels left of frmMain, so a main Left of 900 gives
            ' 500.
            Me.Left = frmMain.Left - 400
        End If

    End Sub

#End Region

    ''' <summary>
    ''' TableLayoutPanelにおけるデフォルトの罫線を、ユーザーが独自に描画します。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AblePanel_CellPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.TableLayoutCellPaintEventArgs) Handles AblePanel.CellPaint

        'ブロック色設定
        Select Case e.Column
            ' Together with the Else branch, this makes a checkerboard of 3×3 blocks. For example,
            ' column 1, row 4 is grey and column 4, row 4 is black.
            Case 0, 1, 2, 6, 7, 8

                Select Case e.Row
                    Case 3, 4, 5
                        'グレー
                        e.Graphics.FillRectangle( _
                            frmAble.brushGrey _
                            , e.CellBounds)
                    Case Else
                        '黒
                        e.Graphics.FillRectangle( _
                            frmAble.brushBlack _
                            , e.CellBounds)
                End Select

            Case Else

                Select Case e.Row
                    Case 0, 1, 2, 6, 7, 8
                        'グレー
                        e.Graphics.FillRectangle( _
                            frmAble.brushGrey _
                            , e.CellBounds)
                    Case Else
                        '黒
                        e.Graphics.FillRectangle( _
                            frmAble.brushBlack _
                            , e.CellBounds)
                End Select
        End Select

        '◆【複】判定の場合
        '(1行or1列を全候補にするため)
        'AndALsoに注意（Contains「を含む」）
        If solvTargetPtn = "複" Then
            ' The "複" pattern highlights every pairing of a listed column with a listed row.
            ' Columns {2} with rows 0–8 light up all of column 2. The highlight is drawn after the
            ' block fill, so it covers it.
            If solvTargetC.Contains(e.Column) AndAlso solvTargetR.Contains(e.Row) Then
                e.Graphics.FillRectangle( _
                    frmAble.brushTarget _
                    , e.CellBounds)
            End If

            '◆【単】判定の場合
        ElseIf solvTargetPtn = "単" Then
            For i As Integer = 0 To solvTargetC.Count - 1
                ' The "単" pattern pairs the lists by index, so solvTargetR needs at least as many
                ' entries as solvTargetC.
                If solvTargetC(i) = e.Column AndAlso solvTargetR(i) = e.Row Then
                    e.Graphics.FillRectangle( _
                        frmAble.brushTarget _
                        , e.CellBounds)
                End If
            Next

        ElseIf solvTargetPtn = "c" Then
            For i As Integer = 0 To solvTargetC.Count - 1
                ' The "c" pattern highlights whole listed columns and ignores the row list.
                If solvTargetC(i) = e.Column Then
                    e.Graphics.FillRectangle( _
                        frmAble.brushTarget _
                        , e.CellBounds)
                End If
            Next

        ElseIf solvTargetPtn = "r" Then
            For i As Integer = 0 To solvTargetR.Count - 1
                ' The "r" pattern highlights whole listed rows and ignores the column list.
                If solvTargetR(i) = e.Row Then
                    e.Graphics.FillRectangle( _
                        frmAble.brushTarget _
                        , e.CellBounds)
                End If
            Next

        ElseIf solvTargetPtn = "b" Then

            ' Only the first element of solvTargetC is used, so the list must not be empty for
            ' this pattern.
            Dim targetBlk As New Block(solvTargetC(0))

            For i As Integer = 0 To 8
                ' A cell is highlighted when it matches one of the nine column/row positions that
                ' targetBlk returns for indexes 0 to 8.
                If e.Column = targetBlk.GetColByMk(i) AndAlso e.Row = targetBlk.GetRowByMk(i) Then
                    e.Graphics.FillRectangle( _
                        frmAble.brushTarget _
                        , e.CellBounds)
                End If
            Next

        End If

    End Sub

End Class
