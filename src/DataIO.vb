' Moves the puzzle between the on-screen text boxes, the Cell model and files, and writes the
' error log. sInput parses each TextBox into values and candidate flags, sOutput writes the model
' back, and sSaveText and fOpenText store and load the .sav format. sSeveralAnsOutPut and
' sOutputForPaste write text reports. The log routines all use ERR_ADDRESS, so setErrLogAddress
' has to run first. Grids are addressed as getCell(column, row), with rows in the outer loop
' wherever text is written line by line.
Imports System.IO

Module DataIO

#Region "定数の定義"
    ''' <summary>
    ''' This stays empty until setErrLogAddress runs; after that the log file sits beside the
    ''' executable.
    ''' </summary>
    Public ERR_ADDRESS As String = "" '唯一のエラーログのアドレス
#End Region

#Region "エラーログの準備"
    Public Sub setErrLogAddress()
        ERR_ADDRESS = Path.Combine(Application.StartupPath, "Dokuseki_ErrLog.txt")
    End Sub
    Public Function getErrLogAddress() As String
        Return ERR_ADDRESS
    End Function
#End Region

#Region "入力関連"
    ''' <summary>
    ''' Reads every TextBox into its Cell. A text that fVntToInt turns into 0 clears the drop flag
    ''' and the stored text. A cell whose drop flag is still True takes the number as its value. Any
    ''' other cell is emptied, and if its text starts with x or o followed by digits, its candidates
    ''' are taken from that text.
    ''' </summary>
    Public Sub sInput(ByVal pgrid As Grid)

        Dim pCell As Cell

        For i As Integer = 0 To 8
            For j As Integer = 0 To 8
                pCell = pgrid.getCell(i, j)
                pCell.initAbleOnly()    '決め入りされる前に前回値を初期化

                Dim pTextValue As String = pCell.getCellStyle.getTextBox.Text

                If TypeChanger.fVntToInt(pTextValue) = 0 Then
                    pCell.setDrop(False, "")
                    ' A lone x or o is removed from the box, while longer x/o strings stay as
                    ' typed.
                    If pTextValue = "x" Then pCell.getCellStyle.getTextBox.Text = String.Empty
                    If pTextValue = "o" Then pCell.getCellStyle.getTextBox.Text = String.Empty
                End If

                If pCell.getDrop Then   '手入力フラグ自身がFalseなら推定数字
                    pCell.setValue(TypeChanger.fVntToInt(pTextValue))
                Else
                    ' setValue(0) allows all nine candidates again, so the x and o strings below
                    ' strike digits from a full set.
                    pCell.setValue(0)
                    '"x47896"みたいな推定数字は！
                    If pTextValue.Length > 1 AndAlso pTextValue.Substring(0, 1) = "x" Then
                        pCell.setDrop(False, pTextValue)
                        ' Each digit after the x is struck, so "x47" leaves every candidate except
                        ' 4 and 7. A character whose conversion falls outside 1–9 is ignored by
                        ' setAble's range check.
                        For k As Integer = 1 To (pTextValue.Length - 1)
                            pCell.setAble(TypeChanger.fVntToInt(pTextValue.Substring(k, 1)), False)
                        Next
                    End If
                    '"o12059"など推定数字は！
                    If pTextValue.Length > 1 AndAlso pTextValue.Substring(0, 1) = "o" Then
                        pCell.setDrop(False, pTextValue)
                        ' The o form lists the digits to keep. For "o25", each k from 1 to 9 not
                        ' found in the string (1, 3, 4, 6, 7, 8 and 9) is struck.
                        For k As Integer = 1 To 9
                            Dim be_ineq As Boolean = True
                            For m As Integer = 1 To (pTextValue.Length - 1)
                                If k = TypeChanger.fVntToInt(pTextValue.Substring(m, 1)) Then
                                    be_ineq = False
                                    Exit For
                                End If
                            Next
                            If be_ineq Then
                                pCell.setAble(k, False)
                            End If
                        Next
                    End If
                End If
                pCell = Nothing
            Next
        Next

    End Sub
#End Region

#Region "出力関連"
    ''' <summary>
    ''' Does the reverse of sInput: it writes each cell's value, or its stored x/o text, back into
    ''' its TextBox.
    ''' </summary>
    Public Sub sOutput(ByVal pgrid As Grid)
        Dim pCell As Cell

        For i As Integer = 0 To 8
            For j As Integer = 0 To 8
                pCell = pgrid.getCell(i, j)
                If pCell.getOmitDropStr = "" Then   '推定数字ではない
                    pCell.getCellStyle.getTextBox.Text = TypeChanger.fZeroToEmpty(pCell.getValue)
                Else                                'pCell.TextBox.Textをプロシージャ間でやり取りしたいため
                    pCell.getCellStyle.getTextBox.Text = pCell.getOmitDropStr   'setDropしてもpCellStyle初期化のせいで推定数字は持ってけないっぽい
                End If
                pCell.setDrop(pCell.getDrop, pCell.getOmitDropStr)  'Draw反映
                pCell = Nothing
            Next
        Next
    End Sub

    ''' <summary>
    ''' pFixObj is late-bound and must offer getErrMes and getErrCell(i, j). An empty message leaves
    ''' every colour as it is. Otherwise, after the message box, each flagged cell turns brown and
    ''' every other cell returns to its base colour.
    ''' </summary>
    Public Sub sErrDisp(ByRef pGrid As Grid, ByVal pFixObj As Object)
        '固定検証リターン値にエラー理由が含まれていれば
        If pFixObj.getErrMes <> "" Then

            'メッセージボックス経由で理由を説明
            MsgBox(pFixObj.getErrMes, MsgBoxStyle.Information)

            '競合対象セルは色つけして強調
            For i As Integer = 0 To 8
                For j As Integer = 0 To 8
                    If pFixObj.getErrCell(i, j) Then
                        pGrid.getCell(i, j).getCellStyle.setBackColor("茶")
                    Else
                        pGrid.getCell(i, j).getCellStyle.setBackColor("")
                    End If
                Next
            Next
        Else
            '正常動作
        End If
    End Sub

    ''' <summary>
    ''' Writes the .sav format: nine lines of digits, one per row, then a blank line, then one line
    ''' for each cell that holds x/o text.
    ''' </summary>
    Public Sub sSaveText(ByVal pGrid As Grid)

        Dim pWriteShori As String = ""  '"価格[数値]、が2回"みたいな
        Dim pCell As Cell

        Dim pfileDialog As New SaveFileDialog     'ファイルダイアログの作成
        pfileDialog.FileName = "ds" & Format(Now, "yyyyMMdd_HHmmss") & ".sav" 'ファイル名
        pfileDialog.Filter = "セーブファイル(*.sav)|*.sav" 'フィルタ
        pfileDialog.FilterIndex = 1 'はじめに表示されるファイルの種類、初期値は1
        pfileDialog.RestoreDirectory = False
        If pfileDialog.ShowDialog() = DialogResult.OK Then

            Using pSw As StreamWriter = New StreamWriter(pfileDialog.FileName)
                Dim pNum As Integer
                pSw.NewLine = vbCrLf    'fOpenTextが取り除くCR LFで行を終える

                pSw.Write("") '書き込み

                For i As Integer = 0 To 8
                    For j As Integer = 0 To 8
                        pCell = pGrid.getCell(j, i)
                        If pCell.getDrop Then  '! で囲わない方のセル値出力
                            ' Cells with the drop flag write the number from their box and all
                            ' others write 0, so a row line has one character per cell when each
                            ' conversion gives a single digit.
                            pNum = TypeChanger.fVntToInt(pCell.getCellStyle.getTextBox.Text)
                            pWriteShori &= pNum
                        Else
                            pWriteShori &= "0"
                        End If
                    Next j

                    pSw.WriteLine(pWriteShori) '書き込み

                    pWriteShori = ""    '初期化
                Next i

                pSw.WriteLine("") '書き込み

                For i As Integer = 0 To 8
                    For j As Integer = 0 To 8
                        pCell = pGrid.getCell(j, i)
                        If pCell.getOmitDropStr <> "" Then   '! で囲う方のセル値出力
                            ' Each line is * followed by the 1-based column and row, then the
                            ' text. The cell at zero-based column 2, row 4 holding "x47" is
                            ' written "*35x47".
                            pWriteShori = "*" & (j + 1).ToString & (i + 1).ToString & pCell.getCellStyle.getTextBox.Text

                            pSw.WriteLine(pWriteShori) '書き込み
                        End If
                    Next j
                Next i

                pSw.Close()
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Loads a .sav file into pGrid and returns True, or returns False if the dialog is cancelled.
    ''' </summary>
    Public Function fOpenText(ByVal pGrid As Grid) As Boolean
        Dim pAllText As String

        Dim pOpenFileDialog As New OpenFileDialog
        pOpenFileDialog.FileName = "" 'デフォルトのファイル名を入力してください
        pOpenFileDialog.Filter = "セーブファイル(*.sav)|*.sav" 'ファイルのフィルタを設定します
        pOpenFileDialog.FilterIndex = 1
        'ダイアログタイトルの指定
        pOpenFileDialog.Title = "開くファイルを選択してください"
        '前回のフォルダの復元を行わないようにする
        pOpenFileDialog.RestoreDirectory = False

        'ダイアログを表示する
        If pOpenFileDialog.ShowDialog = DialogResult.OK Then

            Using pFileOpen As New IO.StreamReader(pOpenFileDialog.FileName)
                ' Once line breaks and tabs are removed, the first 81 characters are the grid
                ' digits and the x/o entries follow, each still starting with *.
                pAllText = Replace(pFileOpen.ReadToEnd, vbCrLf, "")
                pAllText = Replace(pAllText, vbTab, "")
                pGrid.sAllClear()
                '81マス分を数値として吐きだし
                For j2 As Integer = 0 To 8
                    For i2 As Integer = 0 To 8
                        ' Character i2 + 1 + 9 × j2 belongs to column i2, row j2, so column 3, row
                        ' 1 reads position 13. A 0 shows as an empty box, and every cell is marked
                        ' drop so that sInput later takes a non-zero digit as its value.
                        pGrid.getCell(i2, j2).getCellStyle.getTextBox.Text = TypeChanger.fZeroToEmpty(TypeChanger.fVntToIntNum(Mid(pAllText, i2 + 1 + (j2 * 9), 1)))
                        pGrid.getCell(i2, j2).setDrop(True, "")
                    Next
                Next

                '推定数字追加
                Dim pEverText As String = Mid(pAllText, 82)
                If pEverText.Contains("*") Then
                    Dim pSplitText As String() = pEverText.Split("*")

                    For Each s As String In pSplitText
                        ' Each piece is a column digit, a row digit, then the text. The length
                        ' test keeps only pieces with at least two characters of text, so "35x47"
                        ' sets column 2, row 4 to "x47" and the empty piece before the first * is
                        ' skipped.
                        If s.Length > 3 Then    '3文字より長ければ
                            Dim pi As Integer = CInt(Mid(s, 1, 1)) - 1
                            Dim pj As Integer = CInt(Mid(s, 2, 1)) - 1
                            Dim pText As String = Mid(s, 3)

                            pGrid.getCell(pi, pj).getCellStyle.getTextBox.Text = pText
                            ' setDrop(False, text) stores the string and switches the box to the
                            ' pink small font, the same state sInput sets for that text.
                            pGrid.getCell(pi, pj).setDrop(False, pText)
                        End If
                    Next
                End If

                pFileOpen.Close()
            End Using

            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Writes the question grid, then each grid in Ans numbered from 1, all framed with box-drawing
    ''' characters.
    ''' </summary>
    Public Sub sSeveralAnsOutPut(ByRef Ans() As Grid, ByRef prg As Grid)
        Dim pWriteShori As String = ""  '"価格[数値]、が2回"みたいな

        Dim pfileDialog As New SaveFileDialog     'ファイルダイアログの作成
        pfileDialog.FileName = "AllAns" & Format(Now, "yyyyMMdd_HHmmss") & ".txt" 'ファイル名
        pfileDialog.Filter = "テキストファイル(*.txt)|*.txt" 'フィルタ
        pfileDialog.FilterIndex = 1 'はじめに表示されるファイルの種類、初期値は1
        pfileDialog.RestoreDirectory = False
        If pfileDialog.ShowDialog() = DialogResult.OK Then

            Using pSw As StreamWriter = New StreamWriter(pfileDialog.FileName)

                '出題時の画面は先出し
                pSw.Write("") '書き込み
                pSw.WriteLine("Question")
                pSw.WriteLine("┏━━━┳━━━┳━━━┓")

                For i As Integer = 0 To 8
                    For j As Integer = 0 To 8
                        Dim pCell As Cell
                        pCell = prg.getCell(j, i)
                        ' A bar opens each group of three columns and another bar closes the row
                        ' after the loop, giving four bars per line.
                        If j = 0 OrElse j = 3 OrElse j = 6 Then pWriteShori &= "┃"

                        If pCell.getDrop Then
                            pWriteShori &= TypeChanger.fVntTo2bitStr(pCell.getValue)
                        Else
                            ' Cells without the drop flag print a full-width space in place of a
                            ' digit.
                            pWriteShori &= "　"
                        End If
                    Next j
                    pWriteShori &= "┃"
                    pSw.WriteLine(pWriteShori) '書き込み
                    ' Separators follow rows 2 and 5 and the bottom edge follows row 8, which
                    ' draws the 3×3 box outline.
                    If i = 2 OrElse i = 5 Then
                        pSw.WriteLine("┣━━━╋━━━╋━━━┫")
                    ElseIf i = 8 Then
                        pSw.WriteLine("┗━━━┻━━━┻━━━┛")
                    End If
                    pWriteShori = ""    '初期化
                Next i

                pSw.WriteLine("") '書き込み

                '解答
                For k As Integer = 0 To Ans.Length - 1
                    pSw.WriteLine(k + 1)
                    pSw.WriteLine("┏━━━┳━━━┳━━━┓")

                    For i As Integer = 0 To 8
                        For j As Integer = 0 To 8
                            '枠線と区切り
                            If j = 0 OrElse j = 3 OrElse j = 6 Then pWriteShori &= "┃"

                            ' Answer grids print every cell's value, with no drop test.
                            pWriteShori &= TypeChanger.fVntTo2bitStr(Ans(k).getCell(j, i).getValue)
                        Next j
                        pWriteShori &= "┃"
                        pSw.WriteLine(pWriteShori) '書き込み
                        If i = 2 OrElse i = 5 Then
                            pSw.WriteLine("┣━━━╋━━━╋━━━┫")
                        ElseIf i = 8 Then
                            pSw.WriteLine("┗━━━┻━━━┻━━━┛")
                        End If
                        pWriteShori = ""    '初期化
                    Next i

                    pSw.WriteLine("") '書き込み
                Next

                pSw.Close()
            End Using
        End If
    End Sub
#End Region

#Region "エラーログ"

    'メッセージとエラーログをその時その時ログファイルに追記出力
    Public Sub sOutPutLogLine(ByVal pExMes As String, ByVal pStackTrace As String)
        ' Appending keeps earlier entries. Any failure, such as an unset path or a locked file, is
        ' caught, so logging does not raise.
        Try
            Using pStream As New StreamWriter(ERR_ADDRESS, True)
                pStream.WriteLine("---------------------------")
                pStream.WriteLine(Format(Now, "yyyy/MM/dd HH:mm:ss") & Space(1) & pExMes)
                pStream.WriteLine(pStackTrace)
                pStream.Close()
            End Using
        Catch ex As Exception
            'Err出力自体がコケたとき
        End Try
    End Sub
    'カレントグリッドをログに出力
    Public Sub sOutPutLogGrid(ByRef pGrid As Grid)
        Dim pReadText As String = ""
        Dim pTargetText As String = ""

        ' Rebuilds the file as its old text plus three sections of nine lines each (values,
        ' candidates and drop flags), one grid row per line. If the file does not exist, the read
        ' fails and the catch skips the grid dump.
        Try
            If pGrid Is Nothing Then Exit Sub

            'ログファイルを既に吐き出された中身を保持した状態で
            Using pStreamR As New StreamReader(ERR_ADDRESS)
                pReadText = pStreamR.ReadToEnd()
                pStreamR.Close()
            End Using

            Using pStream As New StreamWriter(ERR_ADDRESS)

                pStream.Write(pReadText)    'ログに書いてたものは維持しつつ

                pStream.WriteLine("")
                pStream.WriteLine("[Value]")

                For j As Integer = 0 To 8
                    pTargetText = ""
                    For i As Integer = 0 To 8
                        pTargetText &= pGrid.getCell(i, j).getValue
                    Next
                    pStream.WriteLine(pTargetText)
                Next

                pStream.WriteLine("")
                pStream.WriteLine("[Able]")

                For j As Integer = 0 To 8
                    pTargetText = ""
                    For i As Integer = 0 To 8
                        ' Each cell gives nine letters for digits 1–9 followed by a space; a cell
                        ' that allows only 3 and 7 reads "FFTFFFTFF ".
                        For k As Integer = 1 To 9
                            If pGrid.getCell(i, j).getAble(k) Then
                                pTargetText &= "T"
                            Else
                                pTargetText &= "F"
                            End If
                        Next
                        pTargetText &= " "
                    Next
                    pStream.WriteLine(pTargetText)
                Next

                pStream.WriteLine("")
                pStream.WriteLine("[Drop]")

                For j As Integer = 0 To 8
                    pTargetText = ""
                    For i As Integer = 0 To 8
                        If pGrid.getCell(i, j).getDrop Then
                            pTargetText &= "T"
                        Else
                            pTargetText &= "F"
                        End If
                    Next
                    pStream.WriteLine(pTargetText)
                Next

                pStream.Close()
            End Using

        Catch ex As Exception

        End Try

    End Sub
    'Errorログ管理
    Public Sub sErrManager()
        Dim pErrStr As String = ""
        Try
            'Errorログファイルがない時は作る
            If Dir(ERR_ADDRESS) = "" Then
                Dim pSW As System.IO.FileStream = System.IO.File.Create(ERR_ADDRESS)
                pSW.Close()
            End If

            ' The message text comes from resources through GetMsgStr, with the log path appended
            ' on its own line.
            pErrStr = TypeChanger.GetMsgStr(My.Resources.MSG_OTHER_ERR) & vbCr & vbCr & "エラーログ出力アドレス" & vbCr & getErrLogAddress()

            MsgBox(pErrStr, MsgBoxStyle.Critical)

        Catch ex As Exception
            '意味が無い
        End Try
    End Sub

#End Region

#Region "貼り付け用　出力"
    ''' <summary>
    ''' Writes a tab-separated file for pasting into a spreadsheet: the current box contents, then
    ''' the question with only drop cells filled, then the result-log rows that carry ◆.
    ''' </summary>
    Public Sub sOutputForPaste(ByVal pGrid As Grid, ByVal pResultLog As DataGridView)
        Dim pWriteShori As String = ""  '"価格[数値]、が2回"みたいな
        Dim pCell As Cell

        Dim pfileDialog As New SaveFileDialog     'ファイルダイアログの作成
        pfileDialog.FileName = "ds" & Format(Now, "yyyyMMdd_HHmmss") & ".tsv" 'ファイル名
        pfileDialog.Filter = "TSVファイル(*.tsv)|*.tsv" 'フィルタ
        pfileDialog.FilterIndex = 1 'はじめに表示されるファイルの種類、初期値は1
        pfileDialog.Title = "Excel貼り付け用 Tab区切りファイル出力"
        pfileDialog.RestoreDirectory = False
        If pfileDialog.ShowDialog() = DialogResult.OK Then

            Using pSw As StreamWriter = New StreamWriter(pfileDialog.FileName)
                Dim pNum As Integer

                pSw.WriteLine("")
                'ふつーのTSV貼り付け
                For i As Integer = 0 To 8
                    For j As Integer = 0 To 8
                        pCell = pGrid.getCell(j, i)
                        ' Each value ends with a tab, so every row line carries a trailing tab
                        ' after the ninth cell.
                        pWriteShori &= TypeChanger.fZeroToBrank(TypeChanger.fVntToInt(pCell.getCellStyle.getTextBox.Text)) & vbTab
                    Next j

                    pSw.WriteLine(pWriteShori) '書き込み

                    pWriteShori = ""    '初期化
                Next i
                '出題時の画面
                pSw.WriteLine("")
                pSw.WriteLine("Question")
                pSw.WriteLine("")

                For i As Integer = 0 To 8
                    For j As Integer = 0 To 8
                        pCell = pGrid.getCell(j, i)
                        If pCell.getDrop Then
                            pNum = TypeChanger.fVntToInt(pCell.getCellStyle.getTextBox.Text)
                            pWriteShori &= pNum & vbTab
                        Else
                            pWriteShori &= " " & vbTab
                        End If
                    Next j

                    pSw.WriteLine(pWriteShori) '書き込み

                    pWriteShori = ""    '初期化
                Next i
                '上級手筋指示書き
                pSw.WriteLine("")
                pSw.WriteLine("上級手筋")
                pSw.WriteLine("")
                For i As Integer = 0 To pResultLog.RowCount - 1
                    ' Columns 0 and 1 of each row are joined. Only rows containing ◆ are written,
                    ' with ◆ and spaces removed.
                    pWriteShori = pResultLog.Rows(i).Cells(0).Value & pResultLog.Rows(i).Cells(1).Value

                    '検証結果系表示については数字が確定した時になしに
                    If pWriteShori.IndexOf("◆") >= 0 Then
                        pWriteShori = pWriteShori.Replace("◆", "")
                        pWriteShori = pWriteShori.Replace(" ", "")

                        '長すぎを短く
                        If pWriteShori.IndexOf("いずれ") >= 0 Then
                            ' The text is cut just before いずれ, or just after 予約 or 井桁, where the +
                            ' 2 keeps the two-character word: "A予約B" becomes "A予約".
                            pWriteShori = pWriteShori.Substring(0, pWriteShori.IndexOf("いずれ"))
                        End If
                        If pWriteShori.IndexOf("予約") >= 0 Then
                            pWriteShori = pWriteShori.Substring(0, pWriteShori.IndexOf("予約") + 2)
                        End If
                        If pWriteShori.IndexOf("井桁") >= 0 Then
                            pWriteShori = pWriteShori.Substring(0, pWriteShori.IndexOf("井桁") + 2)
                        End If
                        pSw.WriteLine(pWriteShori) '書き込み
                    End If
                Next i

                pSw.Close()
            End Using
        End If
    End Sub
#End Region

End Module
