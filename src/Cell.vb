''' <summary>
''' Holds one square's model: its value, nine candidate flags, the fix and drop flags and a stored
''' text, plus its Block and CellStyle, built from the square's column and row. setValue and setAble
''' keep the candidates in step with the value, and setDrop pushes colour and font choices into the
''' CellStyle. ableOnly records which candidates came back since initAbleOnly ran, and GetAbleCxR
''' reads each mark once and clears it.
''' </summary>
Public Class Cell

#Region "定義"
    Private value As Integer    '自身が持つ数字
    Private drop As Boolean     'Trueなら推定・　Falseなら手入力　★デフォルトはFalse　初期値から持っている数字や手入力で入れた数値はどちらも変わらず
    Private omitDropStr As String   'Dropを省略表示した時に、Dropの中身を表示
    ''' <summary>
    ''' Index k stands for digit k + 1. getAble and setAble take the digit and subtract 1.
    ''' </summary>
    Private able(8) As Boolean  '9個のTrue・False配列
    Private fix As Boolean      '固定フラグ　True：初期値やセーブデータから復元した場合Trueにする
    Private block As Block   'ブロックは自身が持つ
    Private cellStyle As CellStyle
    Private ableOnly(8) As Boolean   'selectedIndexChangeされたかどうかのフラグ　Selectedでチョンできるやつだけ！
#End Region

#Region "コンストラクタ"
    Public Sub New(ByVal i As Integer, ByVal j As Integer)

        Me.value = 0
        Me.drop = False
        Me.omitDropStr = ""
        For k As Integer = 0 To 8
            Me.able(k) = True
            Me.ableOnly(k) = False
        Next
        Me.fix = False

        Me.block = New Block(i, j)

        Me.cellStyle = New CellStyle(i, j, Me.block.getNumber)
    End Sub

    ''' <summary>
    ''' The flags and arrays are copied into new ones, but the CellStyle copy keeps the same
    ''' TextBox, so this cell and its copy write to one control.
    ''' </summary>
    Public Sub New(ByVal pCell As Cell)
        Me.value = pCell.value
        Me.drop = pCell.drop
        Me.omitDropStr = pCell.omitDropStr
        For k As Integer = 0 To 8
            Me.able(k) = pCell.able(k)
            Me.ableOnly(k) = pCell.ableOnly(k)
        Next
        Me.fix = pCell.fix

        Me.block = New Block(pCell.block)

        Me.cellStyle = New CellStyle(pCell.cellStyle)
    End Sub

    ''' <summary>ableOnlyを初期化</summary>
    Public Sub initAbleOnly()
        For i As Integer = 0 To 8
            Me.ableOnly(i) = False
        Next
    End Sub
#End Region

#Region "プロパティ"
    Public Function getValue() As Integer
        Return Me.value
    End Function
    Public Function getDrop() As Boolean
        Return Me.drop
    End Function
    Public Function getAble(ByVal m As Integer) As Boolean
        Return Me.able(m - 1)
    End Function
    Public Function getFix() As Boolean
        Return Me.fix
    End Function
    Public Function getBlock() As Block
        Return Me.block
    End Function
    Public Function getCellStyle() As CellStyle
        Return Me.cellStyle
    End Function
    Public Function getOmitDropStr() As String
        Return Me.omitDropStr
    End Function
    ''' <summary>
    ''' A digit 1–9 fixes the cell and leaves only that digit as a candidate. Any other value
    ''' empties the cell, unfixes it and allows all nine. Because setAble marks ableOnly for each
    ''' digit that goes from False to True, clearing a cell that held 5 marks the other eight
    ''' digits.
    ''' </summary>
    Public Sub setValue(ByVal m As Integer)
        If m < 1 Or m > 9 Then  '不正な値でよばれたら全てを空欄にする
            Me.value = 0
            Me.fix = False
            For i As Integer = 1 To 9
                Me.setAble(i, True)
            Next
        Else
            Me.value = m
            Me.fix = True
            For i As Integer = 1 To 9
                If i = m Then
                    Me.setAble(i, True)
                Else
                    Me.setAble(i, False)
                End If
            Next
        End If

    End Sub
    ''' <summary>推定数字フラグのセット</summary>
    ''' <param name="pDrop">セットするDropフラグ</param>
    ''' <param name="pOmitDropStr">pDropがFalseになる場合、Dropの中身をパラメータとする？</param>
    Public Sub setDrop(ByVal pDrop As Boolean, Optional ByVal pOmitDropStr As String = "")
        ' omitDropStr is replaced only when pDrop is False. With True, the stored text stays and
        ' only the colour changes.
        Me.drop = pDrop
        If pDrop Then
            Me.cellStyle.setForeColor("手入力")
        Else
            Me.omitDropStr = pOmitDropStr
            If pOmitDropStr = "" Then
                Me.cellStyle.setForeColor("")
                Me.cellStyle.setOmitFontSize(False)
            Else
                Me.cellStyle.setForeColor("桃")
                Me.cellStyle.setOmitFontSize(True)
            End If
        End If
    End Sub
    Public Sub setAble(ByVal m As Integer, ByVal flg As Boolean)
        If m < 1 Or m > 9 Then
            Debug.Print("Cell.setAble")
            Return
        End If

        ' ableOnly is True only right after a candidate flips from not allowed to allowed. Any
        ' other call, including setting True again, clears it.
        If flg = True AndAlso Me.able(m - 1) = False Then
            Me.ableOnly(m - 1) = True
        Else
            Me.ableOnly(m - 1) = False
        End If

        Me.able(m - 1) = flg
    End Sub
    Public Sub setFix(ByVal flg As Boolean)
        Me.fix = flg
    End Sub
#End Region

#Region "その他"
    'CxRテスト用
    Public Function GetAbleCxR() As String
        Dim pText As String = ""
        For i As Integer = 1 To 9
            If Me.getAble(i) Then
                pText &= i

                ' When frmMain.gOnlyChon is set, a candidate that came back is marked with an
                ' apostrophe and its flag is cleared, so each mark shows only once.
                If frmMain.gOnlyChon Then
                    If Me.ableOnly(i - 1) Then  '前回チェック時から選択肢が減ることに成功していれば
                        pText &= "'"
                        Me.ableOnly(i - 1) = False  '今回選択肢が減っていれば前回チェック時から減っていとみなす
                    End If
                End If
            Else
                pText &= " "
            End If

            ' A carriage return after digits 3 and 6 lays the candidates out as three lines of
            ' three, which fits the multiline box.
            If i = 3 OrElse i = 6 Then
                pText &= Chr(13)
            Else
                pText &= ""
            End If
        Next i

        Return pText
    End Function
#End Region

End Class
