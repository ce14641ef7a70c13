''' <summary>
''' Shows a 9x9 grid of cell labels for an AbleDispData snapshot, with each label's colour and font
''' set by its mode and target cells highlighted in the panel background. sAbleDisp is the entry
''' point: on the first call it builds the labels and shows the form. Showing the form raises Load,
''' which sets frmMain.frmAbleDispFlg, so later calls only restyle the existing labels while the
''' panel is hidden. AblePanel_CellPaint reads the target columns, rows and pattern that sAbleDisp
''' stores. The copy button passes the last data shown to a new frmAbleCopy.
''' </summary>
Public Class frmAble

    ''' <summary>
    ''' The first index is the panel column and the second is the row, matching the Add call in
    ''' sAbleDisp; an upper bound of 8 gives 9 cells per side.
    ''' </summary>
    Private lblAble(8, 8) As Label

    '解析対象
    Private solvTargetC As List(Of Integer)
    ''' <summary>
    ''' For the "単" pattern this list runs parallel to solvTargetC, and entry i of both lists gives
    ''' one cell.
    ''' </summary>
    Private solvTargetR As List(Of Integer)
    Private solvTargetPtn As String

    ''' <summary>
    ''' Kept only so that btnCopy_Click can pass the same data to the copy form.
    ''' </summary>
    Private gAbleDispData As AbleDispData

    ''' <summary>
    ''' The label fonts and cell brushes, made once and shared by every cell here and in the copies,
    ''' so that a refresh or repaint makes none and leaves none to the finalizer.
    ''' </summary>
    Friend Shared ReadOnly fontNormal As New Font("Arial", 14)
    Friend Shared ReadOnly fontLarge As New Font("Arial", 16)
    Friend Shared ReadOnly fontSmall As New Font("Arial", 7)
    Friend Shared ReadOnly brushGrey As New SolidBrush(Color.FromArgb(255, 50, 50, 50))
    Friend Shared ReadOnly brushBlack As New SolidBrush(Color.FromArgb(255, 0, 0, 0))
    Friend Shared ReadOnly brushTarget As New SolidBrush(Color.FromArgb(255, 100, 100, 0))

    Private Sub frmAbl_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Clearing the flag makes the next sAbleDisp call rebuild the labels and call Show again.
        frmMain.frmAbleDispFlg = False
    End Sub

    Private Sub frmAble_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The flag is set here because Load runs during the first Me.Show, so every later
        ' sAbleDisp call takes the refresh path.
        frmMain.frmAbleDispFlg = True
    End Sub

    Public Sub sAbleDisp(ByVal pAbleDispData As AbleDispData)

        ' Both are declared outside the loops, so a cell whose mode is not 1, 2, 3, 12 or 13 keeps
        ' the colour and font of the cell before it, or fontNormal and Color.Empty if it comes
        ' first.
        Dim lblFont As Font = fontNormal '通常表示用
        Dim cColor As Color

        Me.gAbleDispData = pAbleDispData

        '表の再描画(ちらつき防止)
        If (frmMain.frmAbleDispFlg = True) Then
            ' Hiding the panel here and showing it at the end makes it repaint, so CellPaint draws
            ' the new targets.
            AblePanel.Hide()
        End If

        'データを反映
        Me.solvTargetC = pAbleDispData.getSolvTargetC()
        Me.solvTargetR = pAbleDispData.getSolvTargetR()
        Me.solvTargetPtn = pAbleDispData.getSolvTargetPtn()

        'Panelの生成と表示
        If frmMain.frmAbleDispFlg = False Then

            '２次元配列の生成
            AblePanel.Controls.Clear()

            For j As Integer = 0 To 8     '横
                For i As Integer = 0 To 8    '縦
                    '２次元配列の初期設定
                    Me.lblAble(i, j) = New Label()
                    Me.lblAble(i, j).AutoSize = False
                    Me.lblAble(i, j).Height = 36
                    Me.lblAble(i, j).Width = 36
                    Me.lblAble(i, j).TextAlign = ContentAlignment.MiddleCenter
                    ' An alpha of 0 makes the label see-through, so the fill drawn in
                    ' AblePanel_CellPaint shows behind the text.
                    Me.lblAble(i, j).BackColor = Color.FromArgb(0, 0, 0, 0)
                Next i
            Next j

            '２次元配列をパネル上に配置
            For j As Integer = 0 To 8     '横
                For i As Integer = 0 To 8    '縦
                    AblePanel.Controls.Add(Me.lblAble(i, j), i, j)
                Next i
            Next j

        End If

        'ラベルの書式設定
        For j As Integer = 0 To 8     '横
            For i As Integer = 0 To 8    '縦
                ' getMode and getDispStr take the column first, the same order as lblAble.
                If pAbleDispData.getMode(j, i) = 1 Then '単候補

                    cColor = Color.FromArgb(150, 255, 255)
                    lblFont = fontLarge

                ElseIf pAbleDispData.getMode(j, i) = 2 Then '最終確定候補

                    cColor = Color.White
                    lblFont = fontLarge

                ElseIf pAbleDispData.getMode(j, i) = 3 Then '不可能候補

                    cColor = Color.Pink
                    lblFont = fontSmall

                ElseIf pAbleDispData.getMode(j, i) = 12 Then '単候補＋確定

                    cColor = Color.Red
                    lblFont = fontLarge

                ElseIf pAbleDispData.getMode(j, i) = 13 Then '確定＋不可能候補群

                    cColor = Color.Red
                    lblFont = fontSmall

                End If

                Me.lblAble(j, i).ForeColor = cColor
                Me.lblAble(j, i).Font = lblFont

                'テキストを反映
                Me.lblAble(j, i).Text = pAbleDispData.getDispStr(j, i)

            Next i
        Next j


        '表の再描画(ちらつき防止)
        If (frmMain.frmAbleDispFlg = True) Then
            AblePanel.Show()
        Else
            Me.Show()
        End If

        '座標設定(あらかじめウインドウサイズをFix)
        Me.Top = frmMain.Top
        ' For example, if frmMain is at Left 300, that is under 400, so this form goes at
        ' frmMain's right edge; if frmMain is at Left 900, this form goes to Left 500.
        If frmMain.Left < 400 Then
            Me.Left = frmMain.Left + frmMain.Width
        Else
            Me.Left = frmMain.Left - 400
        End If

    End Sub

    ''' <summary>
    ''' First the grid is split into 3x3 boxes: the four boxes that share an edge with the centre
    ''' box are grey, and the corner and centre boxes are black. Any target fill is drawn on top of
    ''' this.
    ''' </summary>
    Private Sub AblePanel_CellPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.TableLayoutCellPaintEventArgs) Handles AblePanel.CellPaint
        Select Case e.Column
            Case 0, 1, 2, 6, 7, 8
                Select Case e.Row
                    Case 3, 4, 5
                        e.Graphics.FillRectangle(brushGrey, e.CellBounds)
                    Case Else
                        e.Graphics.FillRectangle(brushBlack, e.CellBounds)
                End Select
            Case Else
                Select Case e.Row
                    Case 0, 1, 2, 6, 7, 8
                        e.Graphics.FillRectangle(brushGrey, e.CellBounds)
                    Case Else
                        e.Graphics.FillRectangle(brushBlack, e.CellBounds)
                End Select
        End Select

        ' "複" marks each cell whose column is anywhere in solvTargetC and whose row is anywhere in
        ' solvTargetR; for example, columns {1,4} and row {2} give cells (1,2) and (4,2).
        If Me.solvTargetPtn = "複" Then
            If Me.solvTargetC.Contains(e.Column) AndAlso Me.solvTargetR.Contains(e.Row) Then
                e.Graphics.FillRectangle(brushTarget, e.CellBounds)
            End If
        ElseIf Me.solvTargetPtn = "単" Then
            ' "単" pairs the lists by index, so solvTargetR needs at least as many entries as
            ' solvTargetC; for example, columns {1,4} and rows {2,7} give only (1,2) and (4,7).
            For i As Integer = 0 To Me.solvTargetC.Count - 1
                If Me.solvTargetC(i) = e.Column AndAlso Me.solvTargetR(i) = e.Row Then
                    e.Graphics.FillRectangle(brushTarget, e.CellBounds)
                End If
            Next
        ElseIf Me.solvTargetPtn = "c" Then
            ' "c" and "r" fill every listed column or row whole.
            For i As Integer = 0 To Me.solvTargetC.Count - 1
                If Me.solvTargetC(i) = e.Column Then
                    e.Graphics.FillRectangle(brushTarget, e.CellBounds)
                End If
            Next
        ElseIf Me.solvTargetPtn = "r" Then
            For i As Integer = 0 To Me.solvTargetR.Count - 1
                If Me.solvTargetR(i) = e.Row Then
                    e.Graphics.FillRectangle(brushTarget, e.CellBounds)
                End If
            Next
        ElseIf Me.solvTargetPtn = "b" Then
            Dim bl As Block
            ' Only the first entry of solvTargetC is used, so the list must not be empty; the nine
            ' cells come from GetColByMk and GetRowByMk for i 0 to 8.
            bl = New Block(Me.solvTargetC(0))
            For i As Integer = 0 To 8
                If e.Column = bl.GetColByMk(i) AndAlso e.Row = bl.GetRowByMk(i) Then
                    e.Graphics.FillRectangle(brushTarget, e.CellBounds)
                End If
            Next
        End If
    End Sub
    Private Sub btnCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopy.Click
        Dim frm As frmAbleCopy
        frm = New frmAbleCopy()
        ' If sAbleDisp has not run yet, gAbleDispData is still Nothing.
        frm.sAbleDisp(gAbleDispData)
    End Sub
End Class
