' Works out which 3×3 box a square belongs to and stores the box number 0–8 and the three grid
' columns and three grid rows that box spans. It can build this from a square's column and row or
' from a box number, and the two agree because boxes are numbered across and then down. GetColByMk
' and GetRowByMk then turn a position inside the box into a grid column or row.
Imports System.Windows.Forms

Public Class Block

#Region "定数の定義"
#End Region

#Region "変数の定義"
    Private number As Integer
    Private col(2) As Integer
    Private row(2) As Integer
#End Region

#Region "コンストラクタ"
    ''' <summary>
    ''' i picks the column band and j picks the row band, and the box number is column band + 3 ×
    ''' row band. For i = 7, j = 4 that gives 2 + 3 = 5, with columns 6–8 and rows 3–5. A value
    ''' outside 0–8 matches no branch, so that band adds 0 and its array stays 0.
    ''' </summary>
    Public Sub New(ByVal i As Integer, ByVal j As Integer)
        Dim num As Integer

        If i = 0 Or i = 1 Or i = 2 Then
            num = 0
            col(0) = 0 : col(1) = 1 : col(2) = 2
        ElseIf i = 3 Or i = 4 Or i = 5 Then
            num = 1
            col(0) = 3 : col(1) = 4 : col(2) = 5
        ElseIf i = 6 Or i = 7 Or i = 8 Then
            num = 2
            col(0) = 6 : col(1) = 7 : col(2) = 8
        End If

        If j = 0 Or j = 1 Or j = 2 Then
            num = num + 0
            row(0) = 0 : row(1) = 1 : row(2) = 2
        ElseIf j = 3 Or j = 4 Or j = 5 Then
            num = num + 3
            row(0) = 3 : row(1) = 4 : row(2) = 5
        ElseIf j = 6 Or j = 7 Or j = 8 Then
            num = num + 6
            row(0) = 6 : row(1) = 7 : row(2) = 8
        End If

        Me.number = num

    End Sub

    Public Sub New(ByVal pblock As Block)

        Me.number = pblock.number
        For i As Integer = 0 To 2
            Me.col(i) = pblock.col(i)
            Me.row(i) = pblock.row(i)
        Next
    End Sub

    ''' <summary>
    ''' k Mod 3 is the column band and Int(k / 3) is the row band, so k = 5 gives columns 6–8 and
    ''' rows 3–5, the same box as New(7, 4).
    ''' </summary>
    Public Sub New(ByVal k As Integer)

        If k Mod 3 = 0 Then
            col(0) = 0 : col(1) = 1 : col(2) = 2
        ElseIf k Mod 3 = 1 Then
            col(0) = 3 : col(1) = 4 : col(2) = 5
        ElseIf k Mod 3 = 2 Then
            col(0) = 6 : col(1) = 7 : col(2) = 8
        End If

        If (Int(k / 3)) = 0 Then
            row(0) = 0 : row(1) = 1 : row(2) = 2
        ElseIf (Int(k / 3)) = 1 Then
            row(0) = 3 : row(1) = 4 : row(2) = 5
        ElseIf (Int(k / 3)) = 2 Then
            row(0) = 6 : row(1) = 7 : row(2) = 8
        End If

        Me.number = k
    End Sub
#End Region

#Region "プロパティ"
    ''' <summary>col(i)の値を返す</summary>
    ''' <param name="i">getCol(i)のI番目</param>
    Public Function getCol(ByVal i As Integer) As Integer
        Return col(i)
    End Function
    ''' <summary>row(j)の値を返す</summary>
    ''' <param name="j">getRow(j)のJ番目</param>
    Public Function getRow(ByVal j As Integer) As Integer
        Return row(j)
    End Function
    Public Function getNumber() As Integer
        Return number
    End Function
#End Region

#Region "その他"
    ''' <summary>自身型の第３ブロックのcolを返す</summary>
    ''' <param name="mk">Cellのブロック内管理番号</param>
    Public Function GetColByMk(mk As Integer) As Integer
        ' Positions inside the box run across and then down, so mk Mod 3 picks the column: mk = 5
        ' returns col(2). Anything outside 0–8 returns -1.
        Select Case mk
            Case 0, 3, 6 : Return col(0)
            Case 1, 4, 7 : Return col(1)
            Case 2, 5, 8 : Return col(2)
            Case Else : Return -1
        End Select
    End Function
    ''' <summary>自身型の第３ブロックのrowを返す</summary>
    ''' <param name="mk">Cellのブロック内管理番号</param>
    Public Function GetRowByMk(mk As Integer) As Integer
        Select Case mk
            Case 0, 1, 2 : Return row(0)
            Case 3, 4, 5 : Return row(1)
            Case 6, 7, 8 : Return row(2)
            Case Else : Return -1
        End Select
    End Function
#End Region

End Class
