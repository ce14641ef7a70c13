' Owns the TextBox that shows one square, along with the colours the box returns to. The
' constructor builds the box and paints it through init. setBackColor and setForeColor switch
' colours by a key string, and an empty key restores the base colour. setOmitFontSize swaps
' between the two shared fonts, while the copy constructor shares the source's TextBox instead of
' creating one.
Imports System.Windows.Forms
Public Class CellStyle

#Region "変数"
    Private textBox As TextBox
    Private baseBackColor As System.Drawing.Color
    Private baseForeColor As System.Drawing.Color
    Private dropForeColor As System.Drawing.Color
    ' The two sizes a cell shows (setOmitFontSize switches between them), made once for all cells,
    ' so that neither a new grid nor a refresh makes a font and leaves it to the finalizer.
    Private Shared ReadOnly normalFont As New System.Drawing.Font("Arial", 14)
    Private Shared ReadOnly omitFont As New System.Drawing.Font("Arial", 8)
#End Region

#Region "コンストラクタ"
    Public Sub New(ByVal i As Integer, ByVal j As Integer, ByVal blockNumber As Integer)

        Me.textBox = New TextBox()

        ' Even and odd box numbers alternate black and dark grey, so neighbouring 3×3 boxes
        ' differ: boxes 0, 2, 4, 6 and 8 are black.
        If blockNumber Mod 2 = 0 Then
            Me.baseBackColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Else
            Me.baseBackColor = System.Drawing.Color.FromArgb(50, 50, 50)
        End If

        Me.baseForeColor = System.Drawing.Color.White
        Me.dropForeColor = System.Drawing.Color.FromArgb(150, 255, 255)
        Me.textBox.Multiline = True
        Me.textBox.Height = 40
        Me.textBox.Width = 40
        Me.textBox.ForeColor = System.Drawing.Color.White
        Me.textBox.Font = normalFont
        Me.textBox.ImeMode = Windows.Forms.ImeMode.Disable
        Me.textBox.TextAlign = HorizontalAlignment.Center

        Call Me.init()

    End Sub
    ''' <summary>
    ''' This takes the same TextBox reference and the same colours but neither calls init nor sets a
    ''' font, so the control keeps whatever it shows now.
    ''' </summary>
    Public Sub New(ByVal pcellStyle As CellStyle)

        Me.textBox = pcellStyle.textBox
        Me.baseBackColor = pcellStyle.baseBackColor
        Me.baseForeColor = pcellStyle.baseForeColor
        Me.dropForeColor = pcellStyle.dropForeColor
    End Sub
#End Region

#Region "プロパティ"
    Public Sub init()

        Me.textBox.BackColor = Me.baseBackColor
        Me.textBox.ForeColor = Me.baseForeColor

    End Sub
    Public Sub setOmitFontSize(ByVal flg As Boolean)
        If flg Then
            Me.textBox.Font = omitFont
        Else
            Me.textBox.Font = normalFont
        End If
    End Sub
    Public Function getTextBox() As TextBox
        Return Me.textBox
    End Function
#End Region

#Region "その他"
    Public Sub setBackColor(ByVal pColor As String)
        ' A key not listed here leaves the back colour unchanged. "茶" is the key sErrDisp uses to
        ' mark conflicting cells.
        Select Case pColor
            Case "" : Me.textBox.BackColor = Me.baseBackColor
            Case "茶" : Me.textBox.BackColor = System.Drawing.Color.FromArgb(100, 50, 50)
            Case "黄" : Me.textBox.BackColor = System.Drawing.Color.FromArgb(100, 100, 50)
            Case "黒" : Me.textBox.BackColor = System.Drawing.Color.FromArgb(0, 0, 0)
            Case "灰" : Me.textBox.BackColor = System.Drawing.Color.FromArgb(50, 50, 50)

        End Select
    End Sub
    Public Sub setForeColor(ByVal pColor As String)
        Select Case pColor
            Case "" : Me.textBox.ForeColor = Me.baseForeColor
            ' The "手入力" key selects dropForeColor, the light cyan set in the constructor, which
            ' setDrop applies whenever a cell's drop flag is True.
            Case "手入力" : Me.textBox.ForeColor = Me.dropForeColor
            Case "白" : Me.textBox.ForeColor = System.Drawing.Color.White
            Case "赤" : Me.textBox.ForeColor = System.Drawing.Color.Red
            Case "桃" : Me.textBox.ForeColor = System.Drawing.Color.Pink
        End Select
    End Sub
#End Region

End Class
